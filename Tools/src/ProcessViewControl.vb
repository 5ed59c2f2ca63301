' Lists every running process with its processor time split into kernel and user shares. Selecting
' a row fills the detail, thread and module lists for that process, and selecting a module fills a
' module detail list. EnumProcesses takes a snapshot and keeps each Process in a collection keyed
' by its decimal ID; the selection handler looks the Process up again by the ID shown in the row's
' second column. Two shared fields join the steps: mits points at the list AddNameValuePair writes
' to, and mcolModules holds modules in the same order as the rows of lvModules. Menu handlers
' refresh the list, end a process, start a file, and log off, restart or shut down Windows.
Imports System.ServiceProcess
Imports System.Runtime.InteropServices

Public Class ProcessViewControl
Inherits Windows.Forms.UserControl


   ''' <summary>
   ''' Raised with the exception message when a listing or menu action fails, so the host decides
   ''' how to show errors instead of the control throwing them.
   ''' </summary>
   Public Event Eroare(ByVal ms As String)
   ''' <summary>
   ''' Holds the Process objects of the latest snapshot, keyed by the decimal PID text, and is
   ''' rebuilt on every EnumProcesses call.
   ''' </summary>
   Private mcolProcesses As New Collection
   ''' <summary>
   ''' Shown wherever a value cannot be read, and placed in the PID column of the _Total row; the
   ''' selection handler treats this PID as "no real process".
   ''' </summary>
   Private Const PID_NA As String = "N/A"
   ''' <summary>
   ''' Label of the summary row that EnumProcesses appends after all real processes.
   ''' </summary>
   Private Const PROCESS_NAME_TOTAL As String = "_Total (0x0)"
   Private Const PROCESS_IDLE As String = "Idle"
   Private Const PROCESS_SYSTEM As String = "System"
   ''' <summary>
   ''' Parallel to the rows of lvModules: element i is the module shown in row i, which is how a
   ''' clicked row index becomes a module.
   ''' </summary>
   Private mcolModules() As System.Diagnostics.ProcessModule
   ''' <summary>
   ''' Target collection for AddNameValuePair; each detail method must point it at its own list
   ''' before adding pairs.
   ''' </summary>
   Private mits As ListView.ListViewItemCollection

#Region " Windows API Functions and Declarations "


''' <summary>
''' The EWX_ flags are combined with Or; the menu handlers add EWX_FORCE to log off, restart or shut
''' down.
''' </summary>
Declare Function ExitWindowsEx Lib "user32" (ByVal uFlags As Long, ByVal dwReserved As Long) As Long
Public Const EWX_FORCE As Integer = 4
Public Const EWX_LOGOFF As Integer = 0
Public Const EWX_REBOOT As Integer = 2
Public Const EWX_SHUTDOWN As Integer = 1


''' <summary>
''' Managed layouts passed to the token API below; LookupPrivilegeValue fills pLuid and Attributes
''' is set to SE_PRIVILEGE_ENABLED or 0.
''' </summary>
Public Structure LUID_AND_ATTRIBUTES
  Dim pLuid As LARGE_INTEGER
  Dim Attributes As Long
End Structure

Public Structure Luid
  Dim lowpart As Long
  Dim highpart As Long
End Structure

Public Structure LARGE_INTEGER
  Dim lowpart As Long
  Dim highpart As Long
End Structure


''' <summary>
''' PrivilegeCount tells the API how many entries of Privileges are in use; InitiateShutdownMachine
''' sizes the array to ANYSIZE_ARRAY, one entry.
''' </summary>
Public Structure TOKEN_PRIVILEGES
  Dim PrivilegeCount     As Long
  Dim Privileges() As LUID_AND_ATTRIBUTES
End Structure

Public Const SE_PRIVILEGE_ENABLED As Integer = &H2
Public Const TokenPrivileges As Integer = 3
Public Const TOKEN_ASSIGN_PRIMARY As Integer = 1
Public Const TOKEN_DUPLICATE As Integer = 2
Public Const TOKEN_IMPERSONATE As Integer = 4
Public Const TOKEN_QUERY As Integer = 8
Public Const TOKEN_QUERY_SOURCE As Integer = 16
Public Const TOKEN_ADJUST_PRIVILEGES As Integer = 32
Public Const TOKEN_ADJUST_GROUPS As Integer = 64
Public Const TOKEN_ADJUST_DEFAULT As Integer = 128

Public Const SE_SHUTDOWN_NAME As String = "SeShutdownPrivilege"
Public Const ANYSIZE_ARRAY As Integer = 1


''' <summary>
''' Takes a machine name with leading backslashes, a message, a countdown in seconds and nonzero
''' values for the force and reboot flags.
''' </summary>
Declare Function InitiateSystemShutdown Lib "advapi32.dll" Alias "InitiateSystemShutdownA" (ByVal lpMachineName As String, ByVal lpMessage As String, ByVal dwTimeout As Long, ByVal bForceAppsClosed As Long, ByVal bRebootAfterShutdown As Long) As Long

Declare Function OpenProcessToken Lib "advapi32.dll" ( _
ByVal ProcessHandle As Long, _
ByVal DesiredAccess As Long, _
ByRef TokenHandle As Long) As Long

Declare Function GetCurrentProcess Lib "kernel32" () As Long

Declare Function LookupPrivilegeValue Lib "advapi32.dll" Alias "LookupPrivilegeValueA" ( _
ByVal lpSystemName As String, _
ByVal lpName As String, _
ByRef lpLuid As LARGE_INTEGER) As Long

Declare Function AdjustTokenPrivileges Lib "advapi32.dll" ( _
ByVal TokenHandle As Long, _
ByVal DisableAllPrivileges As Long, _
ByVal NewState As TOKEN_PRIVILEGES, _
ByVal BufferLength As Long, _
ByRef PreviousState As TOKEN_PRIVILEGES, _
ByRef ReturnLength As Long) As Long

''' <summary>
''' Writes the computer name into the buffer and updates nSize to the number of characters written;
''' GetMyMachineName trims with that count.
''' </summary>
Declare Function GetComputerName Lib "kernel32" Alias "GetComputerNameA" ( _
ByVal lpBuffer As String, _
ByRef nSize As Long) As Long

Declare Function GetLastError Lib "kernel32" () As Long
#End Region

#Region " Windows Form Designer generated code "

''' <summary>
''' InitializeComponent must run before InitView, because InitView fills list views that are created
''' there.
''' </summary>
Public Sub New()
	MyBase.New()

	'This call is required by the Windows Form Designer.
	InitializeComponent()

	'Add any initialization after the InitializeComponent() call
       InitView()
End Sub

#End Region

   ''' <summary>
   ''' Fills the process list once when the control is constructed; later refreshes go through the
   ''' menu.
   ''' </summary>
   Private Sub InitView()
       EnumProcesses()

   End Sub

   ''' <summary>
   ''' Adds a row to whatever collection mits references: the name in the first column with image
   ''' index 1 and the value as the second column. Any failure is swallowed, so one bad value does
   ''' not stop the rest of a detail list.
   ''' </summary>
   Private Sub AddNameValuePair(ByVal Item As String, ByVal SubItem As String)
       Try
           With mits
               Dim lvi As ListViewItem = .Add(Item, 1)
               lvi.SubItems.Add(SubItem)
               lvi = Nothing
           End With
       Catch ex As Exception
       End Try
   End Sub

   ''' <summary>
   ''' Fills lvThreads with one row per thread of p: priorities, kernel share, start address, start
   ''' time, total CPU time and user share. Properties that can throw for a single thread show
   ''' PID_NA instead. Any other failure stops the list and raises Eroare.
   ''' </summary>
   Private Sub EnumThreads(ByVal p As Process)
       Try
           With lvThreads
               Dim strPID As String
               Dim pt As System.Diagnostics.ProcessThread
               Dim tsPriv As System.TimeSpan
               Dim tsUser As System.TimeSpan
               Dim tsTotal As System.TimeSpan
               Dim strPriv As String
               Dim strUser As String
               Dim strTotal As String
               Dim pct As Double
               Dim di As Integer
               Dim hr As Integer
               Dim mi As Integer
               Dim se As Integer
               Dim lvi As ListViewItem
               Dim iva As IntPtr
               Dim tpEx As ComponentModel.Win32Exception
               Dim tpEx2 As ComponentModel.Win32Exception
               Dim tpExXTra As Exception
               Dim temp1 As Date
               Dim temp2 As Date
               Dim tb As Boolean
               Dim strSTA As String()

               ' Cleared first so rows from the previously selected process do not remain.
               .Items.Clear()

               If strPID = PID_NA Then
                   ' Idle process
                   .Items.Add(PID_NA)
               Else
                   For Each pt In p.Threads
                       tsPriv = pt.PrivilegedProcessorTime
                       tsUser = pt.UserProcessorTime
                       tsTotal = pt.TotalProcessorTime
                       ' User share of total time; for example 3 s of user time out of 4 s total
                       ' gives 0.75, shown as "75%". When user time is zero the next line forces
                       ' "0%", which also covers a zero total, where 0/0 would give NaN.
                       pct = tsUser.Ticks / tsTotal.Ticks
                       strUser = pct.ToString("#0%")
                       If tsUser.Ticks = 0 Then strUser = "0%"
                       pct = tsPriv.Ticks / tsTotal.Ticks
                       strPriv = pct.ToString("#0%")
                       If tsPriv.Ticks = 0 Then strPriv = "0%"
                       ' Builds total CPU time as "dd.hh:mm:ss"; for example 1 day, 2 h, 3 min, 4
                       ' s becomes "01.02:03:04".
                       strSTA = New String(6) {}
                       strSTA(0) = tsTotal.Days.ToString("00")
                       strSTA(1) = "."
                       strSTA(2) = tsTotal.Hours.ToString("00")
                       strSTA(3) = ":"
                       strSTA(4) = tsTotal.Minutes.ToString("00")
                       strSTA(5) = ":"
                       strSTA(6) = tsTotal.Seconds.ToString("00")
                       strTotal = String.Concat(strSTA)
                       ' Row text is the decimal thread ID with image index 2. The sub-items must
                       ' be added in the same order as the columns of lvThreads.
                       With .Items.Add(pt.Id.ToString, 2)
                           With .SubItems
                               .Add(pt.BasePriority.ToString)
                               .Add(pt.CurrentPriority.ToString)
                               Try
                                   .Add(pt.PriorityBoostEnabled.ToString)
                               Catch tpEx2
                                   .Add(PID_NA)
                               End Try
                               Try
                                   .Add(pt.PriorityLevel.ToString())
                               Catch tpEx
                                   .Add(PID_NA)
                               End Try

                               .Add(strPriv)
                               ' Start address is shown as lowercase hex with no "0x" prefix.
                               .Add(Hex(pt.StartAddress.ToInt64).ToLower)
                               Try
                                   ' Reading the start time can throw for a thread, so it has its
                                   ' own handler and the rest of the row is still filled.
                                   .Add(pt.StartTime.ToShortDateString & " " & pt.StartTime.ToShortTimeString)
                               Catch tpExXTra
                                   .Add(PID_NA)
                               End Try
                               .Add(strTotal)
                               .Add(strUser)
                           End With
                       End With
                   Next
               End If
           End With
       Catch ex As Exception
           RaiseEvent Eroare(ex.Message)
       End Try
   End Sub

   ''' <summary>
   ''' Rebuilds lvProcesses from a fresh snapshot: one row per readable process, then a _Total row
   ''' with the summed times. Processes that exit or deny access while being read are skipped. Any
   ''' other failure raises Eroare and leaves the list partly filled.
   ''' </summary>
   Private Sub EnumProcesses()
       Try
           Dim i As Integer
           Dim tsPriv As System.TimeSpan
           Dim tsUser As System.TimeSpan
           Dim tsTotal As System.TimeSpan

           Dim tsT As System.TimeSpan
           Dim tsP As System.TimeSpan
           Dim tsS As System.TimeSpan

           Dim strPriv As String
           Dim strUser As String
           Dim strTotal As String
           Dim strName As String

           Dim p As Process
           Dim col() As Process
           Dim lvi As ListViewItem
           Dim pct As Double

           Dim di As Integer
           Dim hr As Integer
           Dim mi As Integer
           Dim se As Integer

           Dim mcolor As Color
           Dim isev As Integer
           Dim inta As IntPtr


           ' A new collection is needed because Collection.Add throws on a duplicate key, so
           ' reusing the old one would fail as soon as a PID from the last snapshot appeared
           ' again.
           If Not mcolProcesses Is Nothing Then mcolProcesses = New Collection

           With lvProcesses
               ' Clearing the list drops the selection, so the detail, thread and module lists are
               ' cleared too; otherwise they would show a process that no longer has a row.
               If .Items.Count > 0 Then
                   .Items.Clear()
                   lvProcessDetail.Items.Clear()
                   lvThreads.Items.Clear()
                   lvModules.Items.Clear()
                   lvModDetail.Items.Clear()
               End If
           End With

           col = Process.GetProcesses
           For Each p In col
               ' Stored before its times are read, so a process skipped below still has a
               ' collection entry but no row.
               mcolProcesses.Add(p, p.Id.ToString)

               Try
                   tsPriv = p.PrivilegedProcessorTime
                   tsUser = p.UserProcessorTime
                   tsTotal = p.TotalProcessorTime
                   strName = p.ProcessName
               Catch exExited As InvalidOperationException
                   ' The process ended after the snapshot was taken, so it is left out.
                   Continue For
               Catch exDenied As ComponentModel.Win32Exception
                   ' A protected process denies access, so it is left out and the rest are listed.
                   Continue For
               End Try

               ' The totals include only processes that were read successfully and therefore got a
               ' row.
               tsT = tsT.Add(tsTotal)
               tsP = tsP.Add(tsPriv)
               tsS = tsS.Add(tsUser)

               pct = tsUser.Ticks / tsTotal.Ticks
               strUser = pct.ToString("#0%")
               If tsUser.Ticks = 0 Then strUser = "0%"
               pct = tsPriv.Ticks / tsTotal.Ticks
               strPriv = pct.ToString("#0%")
               If tsPriv.Ticks = 0 Then strPriv = "0%"

               Dim lst(6) As String
               lst(0) = tsTotal.Days.ToString("00")
               lst(1) = "."
               lst(2) = tsTotal.Hours.ToString("00")
               lst(3) = ":"
               lst(4) = tsTotal.Minutes.ToString("00")
               lst(5) = ":"
               lst(6) = tsTotal.Seconds.ToString("00")
               strTotal = String.Concat(lst)

               ' Display name is the process name followed by its PID in lowercase hex; for
               ' example, PID 1234 gives "(0x4d2)".
               lvi = lvProcesses.Items.Add(strName & " (0x" & Hex(p.Id).ToLower & ")", 0)
               With lvi.SubItems
                   ' Decimal PID in the second column; the selection and end-process handlers use
                   ' this text as the collection key.
                   .Add(p.Id.ToString)
                   .Add(strTotal)
                   .Add(strPriv)
                   .Add(strUser)
               End With
               ' Rows alternate colors by count after adding: the first row (count 1) gets
               ' WhiteSmoke and the second gets Gainsboro.
               If lvProcesses.Items.Count Mod 2 = 0 Then
                   mcolor = Color.Gainsboro
               Else
                   mcolor = Color.WhiteSmoke
               End If
               lvProcesses.Items.Item(lvProcesses.Items.Count - 1).BackColor = mcolor
               lvi = Nothing
           Next

           ' add _Total
           pct = tsS.Ticks / tsT.Ticks
           ' Shares are taken over the summed times; for example, 30 s of user time out of 40 s
           ' total gives "75%".
           strUser = pct.ToString("#0%")
           pct = tsP.Ticks / tsT.Ticks
           strPriv = pct.ToString("#0%")
           Dim tb(6) As String
           tb(0) = tsT.Days.ToString("00")
           tb(1) = "."
           tb(2) = tsT.Hours.ToString("00")
           tb(3) = ":"
           tb(4) = tsT.Minutes.ToString("00")
           tb(5) = ":"
           tb(6) = tsT.Seconds.ToString("00")
           strTotal = String.Concat(tb)
           ' The _Total row gets PID_NA as its PID, so selecting it clears the detail lists
           ' instead of looking up a process.
           lvi = lvProcesses.Items.Add(PROCESS_NAME_TOTAL, 0)
           lvi.SubItems.Add(PID_NA)
           lvi.SubItems.Add(strTotal)
           lvi.SubItems.Add(strPriv)
           lvi.SubItems.Add(strUser)
           lvi = Nothing
       Catch ex As Exception
           RaiseEvent Eroare(ex.Message)
       End Try
   End Sub

   ''' <summary>
   ''' Fills lvProcessDetail with name/value rows for p, and leaves it empty for the Idle process.
   ''' Properties that can be denied are each wrapped to show "Not Authorized". Any other exception
   ''' stops the list at that point, keeps the rows already added and raises Eroare.
   ''' </summary>
   Private Sub EnumProcess(ByVal p As Process)
       Dim lv As ListView
       lv = lvProcessDetail
       lv.Items.Clear()
       If p.ProcessName = PROCESS_IDLE Then
           ' Idle process
       Else
           With lv ' lvProcessDetail
               ' mits must point at this list before any AddNameValuePair call, or the pairs would
               ' go to the module detail list.
               mits = lv.Items
               Try
                   AddNameValuePair("Start Time", p.StartTime.ToLongDateString & " " & p.StartTime.ToLongTimeString)
                   AddNameValuePair("Responding", p.Responding.ToString)
                   Try
                       AddNameValuePair("Handle", p.Handle.ToString)
                   Catch tpEx As ComponentModel.Win32Exception
                       AddNameValuePair("Handle", "Not Authorized")
                   End Try
                   AddNameValuePair("Handle Count", p.HandleCount.ToString("N0"))
                   Try
                       AddNameValuePair("Main Window Handle", p.MainWindowHandle.ToString)
                   Catch tpEx As ComponentModel.Win32Exception
                       AddNameValuePair("Main Window Handle", "Not Authorized")
                   End Try
                   Try
                       AddNameValuePair("Main Window Title", p.MainWindowTitle)
                   Catch tpEx As ComponentModel.Win32Exception
                       AddNameValuePair("Main Window Title", "Not Authorized")
                   End Try
                   Try
                       ' A Nothing main module gives an empty value rather than an error.
                       If p.MainModule Is Nothing Then
                           AddNameValuePair("Main Module", String.Empty)
                       Else
                           AddNameValuePair("Main Module", p.MainModule.ModuleName)
                       End If
                   Catch tpEx As ComponentModel.Win32Exception
                       AddNameValuePair("Main Module", "Not Authorized")
                   End Try
                   Try
                       AddNameValuePair("Module Count", p.Modules.Count.ToString("N0"))
                   Catch tpEx As ComponentModel.Win32Exception
                       AddNameValuePair("Module Count", "Not Authorized")
                   End Try
                   AddNameValuePair("Base Priority", p.BasePriority.ToString)
                   Try
                       AddNameValuePair("Priority Boost Enabled", p.PriorityBoostEnabled.ToString)
                   Catch tpEx As ComponentModel.Win32Exception
                       AddNameValuePair("Priority Boost Enabled", "Not Authorized")
                   End Try
                   Try
                       AddNameValuePair("Priority Class", p.PriorityClass.ToString)
                   Catch tpEx As ComponentModel.Win32Exception
                       AddNameValuePair("Priority Class", "Not Authorized")
                   End Try
                   Try
                       AddNameValuePair("Processor Affinity", p.ProcessorAffinity.ToInt64.ToString)
                   Catch tpEx As ComponentModel.Win32Exception
                       AddNameValuePair("Processor Affinity", "Not Authorized")
                   End Try
                   AddNameValuePair("Thread Count", p.Threads.Count.ToString)

                   Try
                       ' Working-set limits are converted from IntPtr to Int32 and formatted with
                       ' thousands separators.
                       AddNameValuePair("Min Working Set", p.MinWorkingSet.ToInt32.ToString("N0"))
                   Catch tpEx As ComponentModel.Win32Exception
                       AddNameValuePair("Min Working Set", "Not Authorized")
                   End Try
                   Try
                       AddNameValuePair("Max Working Set", p.MaxWorkingSet.ToInt32.ToString("N0"))
                   Catch tpEx As ComponentModel.Win32Exception
                       AddNameValuePair("Max Working Set", "Not Authorized")
                   End Try
                   ' The memory figures below are not wrapped individually, so a failure in any of
                   ' them ends the list there.
                   AddNameValuePair("Working Set", p.WorkingSet.ToString("N0"))
                   AddNameValuePair("Peak Working Set", p.PeakWorkingSet.ToString("N0"))
                   AddNameValuePair("Private Memory Size", p.PrivateMemorySize.ToString("N0"))
                   AddNameValuePair("Nonpaged System Memory Size", p.NonpagedSystemMemorySize.ToString("N0"))
                   AddNameValuePair("Paged Memory Size", p.PagedMemorySize.ToString("N0"))
                   AddNameValuePair("Peak Paged Memory Size", p.PeakPagedMemorySize.ToString("N0"))
                   AddNameValuePair("Virtual Memory Size", p.VirtualMemorySize.ToString("N0"))
                   AddNameValuePair("Peak Virtual Memory Size", p.PeakVirtualMemorySize.ToString("N0"))
               Catch ex As Exception
                   RaiseEvent Eroare(ex.Message)
               End Try
           End With
       End If
   End Sub

   ''' <summary>
   ''' A row index maps straight into mcolModules because EnumModules stores each module at the
   ''' index of the row it adds.
   ''' </summary>
   Private Sub lvModules_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvModules.SelectedIndexChanged
       Try
           Dim lv As ListView = CType(sender, ListView)
           If lv.SelectedItems.Count = 1 Then
               Dim m As System.Diagnostics.ProcessModule
               m = mcolModules(lv.SelectedItems(0).Index)
               EnumModule(m)
           End If
       Catch ex As Exception
           RaiseEvent Eroare(ex.Message)
       End Try
   End Sub

   ''' <summary>
   ''' Fills lvModDetail with the selected module's addresses in lowercase hex, file details and
   ''' memory size, through the shared mits field.
   ''' </summary>
   Private Sub EnumModule(ByVal m As System.Diagnostics.ProcessModule)
       lvModDetail.Items.Clear()
       mits = lvModDetail.Items
       Try
           AddNameValuePair("Base Address", Hex(m.BaseAddress.ToInt64).ToLower)
           AddNameValuePair("Entry Point Address", Hex(m.EntryPointAddress.ToInt64).ToLower)
           AddNameValuePair("File Name", m.FileName)
           AddNameValuePair("File Version", m.FileVersionInfo.FileVersion)
           AddNameValuePair("File Description", m.FileVersionInfo.FileDescription)
           AddNameValuePair("Memory Size", m.ModuleMemorySize.ToString("N0"))
       Catch ex As Exception
           RaiseEvent Eroare(ex.Message)
       End Try
   End Sub

   ''' <summary>
   ''' Adds one lvModules row per module of the process, with image index 3, and stores the module
   ''' at the matching index. For example, the third module grows the array with ReDim Preserve to
   ''' upper bound 2 and is stored at index 2, matching row index 2. With no modules, the array
   ''' keeps the single empty slot from ReDim mcolModules(0), and no row refers to it.
   ''' </summary>
   Private Sub EnumModules(ByVal m As System.Diagnostics.Process)
       Dim i As Integer
       Dim ex As Exception
       Dim pm As System.Diagnostics.ProcessModule
       Try
           lvModules.Items.Clear()
           ReDim mcolModules(0)
           i = 0
           For Each pm In m.Modules
               lvModules.Items.Add(pm.ModuleName, 3)
               Try
                   ReDim Preserve mcolModules(i)
                   mcolModules(i) = pm
                   i += 1
               Catch exArg As ArgumentException
               Catch ex2 As Exception
                   MessageBox.Show(ex2.Message, ex2.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
               End Try
           Next
           ' No module is selected after a reload, so the module detail list is cleared.
           lvModDetail.Items.Clear()
       Catch ex
           RaiseEvent Eroare(ex.Message)
       End Try
   End Sub

   ''' <summary>
   ''' Reads the PID from the selected row's second column and clears all detail lists for the
   ''' _Total row. Otherwise it fetches the stored Process and fills details, threads and modules in
   ''' that order.
   ''' </summary>
   Private Sub lvProcesses_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvProcesses.SelectedIndexChanged
       Try
           Dim lv As ListView = CType(sender, ListView)
           If lv.SelectedItems.Count = 1 Then
               Dim pid As String
               Dim p As System.Diagnostics.Process
               pid = lv.SelectedItems(0).SubItems(1).Text
               If pid = PID_NA Then
                   lvProcessDetail.Items.Clear()
                   lvThreads.Items.Clear()
                   lvModules.Items.Clear()
                   lvModDetail.Items.Clear()
                   Exit Sub
               End If
               p = CType(mcolProcesses.Item(pid), Process)
               ' Refresh discards the property values the Process object cached earlier, so the
               ' details reflect the process now rather than at snapshot time.
               p.Refresh()

               EnumProcess(p)
               EnumThreads(p)
               EnumModules(p)
           End If
       Catch ex As Exception
           RaiseEvent Eroare(ex.Message)
       End Try
   End Sub

   ''' <summary>
   ''' Refresh menu: takes a new snapshot, which also clears the detail lists.
   ''' </summary>
   Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
       EnumProcesses()
   End Sub

   ''' <summary>
   ''' Ends the selected process, found by the PID in its row, then rebuilds the list. A failure,
   ''' such as the process no longer existing, is reported through Eroare.
   ''' </summary>
   Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
       Try
           If lvProcesses.SelectedItems.Count = 1 Then
               Dim pid As String
               Dim p As System.Diagnostics.Process
               pid = lvProcesses.SelectedItems(0).SubItems(1).Text
               ' The detail lists are cleared before the kill so they do not keep showing the
               ' process being ended.
               lvProcessDetail.Items.Clear()
               lvThreads.Items.Clear()
               lvModules.Items.Clear()
               lvModDetail.Items.Clear()
               p = CType(mcolProcesses.Item(pid), Process)
               p.Kill()
               EnumProcesses()
           End If
       Catch ex As Exception
           RaiseEvent Eroare(ex.Message)
       End Try
   End Sub

   ''' <summary>
   ''' Lets the user choose a file, starts it with Process.Start, then refreshes the list so the new
   ''' process can appear.
   ''' </summary>
   Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
       Try
           Dim ofd As New OpenFileDialog
           With ofd
               .Multiselect = False
               .Filter = "Exe files|*.exe|All files|*.*"
               .FilterIndex = 0
               .Title = "Dalvania: Select application to run or file to open!"
               .ShowDialog()
               ' A cancelled dialog leaves FileName empty, so nothing is started.
               If ofd.FileName Is Nothing OrElse ofd.FileName.Length = 0 Then Exit Sub
           End With
           Process.Start(ofd.FileName)
           EnumProcesses()
       Catch ex As Exception
           RaiseEvent Eroare(ex.Message)
       End Try
   End Sub

   ''' <summary>
   ''' On a right-click with exactly one row selected, names that process in the end-process menu
   ''' item and shows the context menu at the pointer.
   ''' </summary>
   Private Sub lvProcesses_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvProcesses.MouseUp
       Try
           If e.Button = MouseButtons.Right Then
               If lvProcesses.SelectedItems.Count = 1 Then
                   MenuItem3.Text = "End process: " & lvProcesses.SelectedItems(0).SubItems(0).Text
                   ProcessMenu.Show(lvProcesses, New Point(e.X, e.Y))
               End If
           End If
       Catch ex As Exception
       End Try
   End Sub

   ''' <summary>
   ''' Strips leading "\\" from Machine and compares it, ignoring case, with the local computer
   ''' name. For the local machine, it enables SeShutdownPrivilege on this process's token, requests
   ''' the shutdown, then disables the privilege again; a remote machine gets only the request.
   ''' Because of On Error Resume Next, errors do not throw. Every Exit Function returns the default
   ''' False, so True means every step was reached.
   ''' </summary>
   Public Function InitiateShutdownMachine(ByVal Machine As String, _
   Optional ByVal Force As Boolean = False, _
   Optional ByVal Restart As Boolean = False, _
   Optional ByVal AllowLocalShutdown As Boolean = True, _
   Optional ByVal Delay As Integer = 0, _
   Optional ByVal Message As String = "Dalvania initiate shut down") _
   As Boolean
       On Error Resume Next

       ' InStr is 1-based, so a match at 1 means a leading "\\"; for example "\\PC1" becomes
       ' "PC1".
       If InStr(Machine, "\\") = 1 Then
           Machine = Machine.Substring(2)
       End If

       If LCase(GetMyMachineName()) = LCase(Machine) Then
           ' With AllowLocalShutdown False, a local target returns False without touching the
           ' token.
           If AllowLocalShutdown = False Then Exit Function

           Dim hdlProcessHandle As Long
           Dim hdlTokenHandle As Long
           Dim tkp As TOKEN_PRIVILEGES
           Dim tkpNewButIgnored As TOKEN_PRIVILEGES
           Dim lBufferLength As Long
           Dim lBufferNeeded As Long
           Dim lReturnLength As Long

           hdlProcessHandle = GetCurrentProcess()

           ' Get the token for this process.
           If OpenProcessToken(hdlProcessHandle, (TOKEN_ADJUST_PRIVILEGES Or TOKEN_QUERY), hdlTokenHandle) = 0 Then
               Exit Function
           End If

           ' One privilege entry is enough, since only the shutdown privilege is changed.
           ReDim tkp.Privileges(ANYSIZE_ARRAY - 1)
           If LookupPrivilegeValue(vbNullString, SE_SHUTDOWN_NAME, tkp.Privileges(0).pLuid) = 0 Then
               Exit Function
           End If

           tkp.PrivilegeCount = 1
           tkp.Privileges(0).Attributes = SE_PRIVILEGE_ENABLED

           ' The buffer length passed to the API comes from Len of the managed structure.
           lBufferLength = Len(tkp)
           lBufferNeeded = Len(tkp)

           ' And set the shutdown privilege to this process.
           If AdjustTokenPrivileges(hdlTokenHandle, 0, tkp, lBufferLength, tkpNewButIgnored, lReturnLength) = 0 Then
               Exit Function
           End If

           ' Delay is the countdown in seconds shown with Message before the machine goes down;
           ' Restart chooses reboot over power-off.
           If InitiateSystemShutdown("\\" & Machine, Message, Delay, Force, Restart) = 0 Then
               Exit Function
           End If

           ' The privilege is disabled again once the request is made. If that step fails, the
           ' function returns False even though the shutdown was already requested.
           tkp.Privileges(0).Attributes = 0

           If AdjustTokenPrivileges(hdlTokenHandle, 0, tkp, Len(tkp), tkpNewButIgnored, Len(tkpNewButIgnored)) = 0 Then
               ' again - failed.
               Exit Function
           End If


       Else
           If InitiateSystemShutdown("\\" & Machine, Message, Delay, Force, Restart) = 0 Then
               Exit Function
           End If
       End If

       Return True

   End Function

   ''' <summary>
   ''' Passes a 100-character buffer and, on success, trims it to the length the API reports. If the
   ''' call fails, the result stays 100 spaces, which will not match a real machine name.
   ''' </summary>
   Public Function GetMyMachineName() As String
       On Error Resume Next
       Dim Bufsize As Long
       Bufsize = 100
       GetMyMachineName = Space$(Bufsize)
       If GetComputerName(GetMyMachineName, Bufsize) <> 0 Then GetMyMachineName = GetMyMachineName.Substring(0, CInt(Bufsize))
   End Function

   ''' <summary>
   ''' Calls ExitWindowsEx with shutdown and force first. On Error Resume Next means a failure there
   ''' still falls through to a forced local shutdown request with a 10-second countdown.
   ''' </summary>
   Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
       On Error Resume Next
       ExitWindowsEx(EWX_SHUTDOWN Or EWX_FORCE, 0)
       InitiateShutdownMachine(GetMyMachineName(), True, False, True, 10, "Dalvania initiated a system shutdown...")
   End Sub

   ''' <summary>
   ''' Same two-step path as shutdown, but with the reboot flag for ExitWindowsEx and Restart set to
   ''' True.
   ''' </summary>
   Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
       On Error Resume Next
       ExitWindowsEx(EWX_REBOOT Or EWX_FORCE, 0)
       InitiateShutdownMachine(GetMyMachineName(), True, True, True, 10, "Dalvania initiated a system restart...")
   End Sub

   ''' <summary>
   ''' Forces a log-off of the current session; unlike the other two handlers, it makes no shutdown
   ''' request.
   ''' </summary>
   Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
       On Error Resume Next
       ExitWindowsEx(EWX_LOGOFF Or EWX_FORCE, 0)
   End Sub
End Class
