Imports System.IO
Imports System.Threading
''' <summary>
''' Copies strSource to strTarget in the background, as synOptions say. A file is copied when it is
''' missing in the target or its time differs (with /d or /z only when it is newer). strCopied grows
''' with each processed file, prefixed "> " (copied to the target), "< " (copied back to the source,
''' /z), "+ " (folder created, /e) or "! " (failed). SynchroDone reports the end on the window's
''' thread.
''' </summary>
Public Class Synchro
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised from Finish. When the control has a window handle this happens on the window's
    ''' thread; otherwise it happens on the worker thread.
    ''' </summary>
    Public Event SynchroDone(ByVal sender As Object, ByVal e As SynchroResults)

    Public strSource As String
    Public strTarget As String
    Public strExcludedStrings As String
    Public strLogFile As String
    Public synOptions As SyncOptions
    ''' <summary>
    ''' The file being processed.
    ''' </summary>
    Public strWhatsOn As String
    ''' <summary>
    ''' Emptied by SyncStart and then replaced whole by Added for each entry, so readers only ever
    ''' see complete arrays.
    ''' </summary>
    Public strCopied() As String

    Private Worker As Thread
    ''' <summary>
    ''' Polled before each file and each subfolder, so a stop takes effect between copies and never
    ''' in the middle of one.
    ''' </summary>
    Private StopAsked As Boolean
    Private Errors As Integer
    Private Log As StreamWriter
    Private Excludes() As String
    Private lblState As New Label

    Public Sub New()
        MyBase.New()
        lblState.Dock = DockStyle.Fill
        lblState.Text = "Ready"
        Me.Controls.Add(lblState)
    End Sub

    Public Sub SyncStart()
        ' Only one run can happen at a time. Once the worker has ended, SyncStart can be called
        ' again.
        If Not Worker Is Nothing AndAlso Worker.IsAlive Then Throw New InvalidOperationException("The synchronization is already running.")
        StopAsked = False
        Errors = 0
        strWhatsOn = ""
        strCopied = New String() {}
        lblState.Text = "Synchronizing " & strSource & " to " & strTarget
        Worker = New Thread(AddressOf Run)
        ' A background thread does not keep the process alive when the application exits.
        Worker.IsBackground = True
        Worker.Start()
    End Sub

    Public Sub SyncStop()
        StopAsked = True
    End Sub

    Private Function Has(ByVal opt As SyncOptions) As Boolean
        ' True only when every bit of opt is set. For example, with synOptions = SyncLog Or
        ' SyncSynchronize, Has(SyncLog) is True.
        Return (synOptions And opt) = opt
    End Function

    Private Sub Run()
        Dim status As SyncStatus
        Try
            ' Appending "" turns Nothing into an empty string, which gives no excludes. For
            ' example, "bin;.tmp,obj" gives {"bin", ".tmp", "obj"}.
            Excludes = (strExcludedStrings & "").Split(New Char() {";"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            If Has(SyncOptions.SyncLog) AndAlso strLogFile <> "" Then Log = File.AppendText(strLogFile)
            WriteLog("Synchronize " & strSource & " -> " & strTarget)
            If Not Directory.Exists(strSource) Then Throw New DirectoryNotFoundException("Source folder not found: " & strSource)
            If strTarget = "" Then Throw New DirectoryNotFoundException("No target folder was chosen.")
            ' Creates the target if it is missing and does nothing if it already exists.
            Directory.CreateDirectory(strTarget)
            SyncTree(strSource, strTarget, strSource, "> ")
            ' The reverse pass uses the target as its root. Files copied in the first pass already
            ' carry the source time, so they compare as equal and are not copied back.
            If Has(SyncOptions.SyncSynchronize) Then SyncTree(strTarget, strSource, strTarget, "< ")
            ' Cancel takes precedence over errors, and errors over nothing-to-do. Because "+ "
            ' entries count too, a run that only created folders still succeeds.
            If StopAsked Then
                status = SyncStatus.SyncCancelled
            ElseIf Errors > 0 Then
                status = SyncStatus.SyncFailed
            ElseIf strCopied.Length = 0 Then
                status = SyncStatus.SyncNothingToDo
            Else
                status = SyncStatus.SyncSucceeded
            End If
        Catch ex As Exception
            ' This also catches copy errors that SyncTree rethrows when SyncDontStopOnErrors is
            ' off.
            WriteLog("Error: " & ex.Message)
            status = SyncStatus.SyncFailed
        End Try
        strWhatsOn = ""
        WriteLog("End: " & status.ToString & ", " & strCopied.Length & " processed, " & Errors & " errors")
        If Not Log Is Nothing Then Log.Close() : Log = Nothing
        Dim result As New SynchroResults(synOptions, status)
        ' BeginInvoke hands Finish to the window's thread without waiting. A control with no
        ' handle has nothing to marshal to, so Finish runs here instead.
        If Me.IsHandleCreated Then
            Me.BeginInvoke(New Action(Of SynchroResults)(AddressOf Finish), result)
        Else
            Finish(result)
        End If
    End Sub

    Private Sub Finish(ByVal result As SynchroResults)
        lblState.Text = "Finished: " & strCopied.Length & " processed, " & Errors & " errors"
        RaiseEvent SynchroDone(Me, result)
    End Sub

    ''' <summary>
    ''' Root is the top folder of this side, so the exclude strings are matched on the path under it.
    ''' </summary>
    Private Sub SyncTree(ByVal FromDir As String, ByVal ToDir As String, ByVal Root As String, ByVal Prefix As String)
        ' Files come first, then subfolders by recursion. Root and Prefix stay the same all the
        ' way down so that exclude matching and entry markers are consistent.
        Dim cFile As String
        For Each cFile In Directory.GetFiles(FromDir)
            If StopAsked Then Exit Sub
            If Excluded(cFile, Root) Then Continue For
            strWhatsOn = cFile
            Dim target As String = Path.Combine(ToDir, Path.GetFileName(cFile))
            Try
                If CopyNeeded(cFile, target) Then
                    ' The target folder is created only when a file is actually copied into it.
                    Directory.CreateDirectory(ToDir)
                    File.Copy(cFile, target, True)
                    ' Copying the source time makes later comparisons see the two files as equal,
                    ' so a repeat run or the reverse pass skips them.
                    File.SetLastWriteTimeUtc(target, File.GetLastWriteTimeUtc(cFile))
                    Added(Prefix & target)
                    WriteLog("Copied " & cFile & " -> " & target)
                End If
            Catch ex As Exception
                Errors = Errors + 1
                Added("! " & target)
                WriteLog("Error: " & ex.Message)
                ' Without SyncDontStopOnErrors the exception is rethrown, which ends the whole run
                ' in Run's Catch with SyncFailed.
                If Not Has(SyncOptions.SyncDontStopOnErrors) Then Throw
            End Try
        Next
        If Not Has(SyncOptions.SyncCopySubDirectories) Then Exit Sub
        Dim cFolder As String
        For Each cFolder In Directory.GetDirectories(FromDir)
            If StopAsked Then Exit Sub
            If Excluded(cFolder, Root) Then Continue For
            Dim subTarget As String = Path.Combine(ToDir, Path.GetFileName(cFolder))
            ' Empty folders are created only if they are missing and not limited to existing
            ' files. Otherwise the folder appears only once a file is copied into it.
            If Has(SyncOptions.SyncCopyEmptySubDirectories) AndAlso Not Has(SyncOptions.SyncCopyOnlyExistingFiles) AndAlso Not Directory.Exists(subTarget) Then
                Directory.CreateDirectory(subTarget)
                Added("+ " & subTarget)
                WriteLog("Created " & subTarget)
            End If
            SyncTree(cFolder, subTarget, Root, Prefix)
        Next
    End Sub

    Private Function CopyNeeded(ByVal Source As String, ByVal Target As String) As Boolean
        If File.Exists(Target) Then
            ' The difference is source minus target, in seconds. Source 10:00:05 and target
            ' 10:00:00 give 5, so the file is copied. Reversed they give -5, and the file is kept
            ' when newer files are preserved or during synchronize.
            Dim diff As Double = (File.GetLastWriteTimeUtc(Source) - File.GetLastWriteTimeUtc(Target)).TotalSeconds
            ' Times within 2 seconds are the same (FAT keeps 2-second times).
            If Math.Abs(diff) < 2 Then Return False
            If diff < 0 AndAlso (Has(SyncOptions.SyncPreserveNewerFiles) OrElse Has(SyncOptions.SyncSynchronize)) Then Return False
            ' The replace prompt comes before the read-only check, so the user may be asked about
            ' a file that is then refused.
            If Not Has(SyncOptions.SyncDontPromptBeforeDeletingFiles) AndAlso Not Ask("Replace " & Target & "?") Then Return False
            If (File.GetAttributes(Target) And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                If Not Has(SyncOptions.SyncOverWriteReadOnly) Then Throw New IOException(Target & " is read-only.")
                ' Clearing the attributes to Normal removes every attribute of the target, not
                ' only read-only.
                File.SetAttributes(Target, FileAttributes.Normal)
            End If
            Return True
        End If
        ' A missing target is copied unless the run is limited to existing files, or the user
        ' declines the create prompt.
        If Has(SyncOptions.SyncCopyOnlyExistingFiles) Then Return False
        If Not Has(SyncOptions.SyncDontPromptBeforeCreatingFiles) AndAlso Not Ask("Create " & Target & "?") Then Return False
        Return True
    End Function

    Private Function Excluded(ByVal FilePath As String, ByVal Root As String) As Boolean
        ' Only the part under Root is matched. With Root "C:\src", the file "C:\src\bin\a.dll"
        ' gives "\bin\a.dll". The match is a case-insensitive substring, so "bin" also matches
        ' "\cabinet.txt".
        Dim name As String = FilePath.Substring(Root.Length)
        Dim s As String
        For Each s In Excludes
            If s.Trim <> "" AndAlso name.IndexOf(s.Trim, StringComparison.OrdinalIgnoreCase) >= 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Asks on the window's thread.
    ''' </summary>
    Private Function Ask(ByVal Question As String) As Boolean
        ' The MsgBox runs inside the lambda, so Invoke shows it on the window's thread and blocks
        ' the worker until the user answers.
        Dim q As Func(Of Boolean) = Function() MsgBox(Question, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Synchronize") = MsgBoxResult.Yes
        If Me.IsHandleCreated Then Return CBool(Me.Invoke(q))
        Return q()
    End Function

    ''' <summary>
    ''' A new array is filled before it replaces strCopied, so the window never reads a half-made one.
    ''' </summary>
    Private Sub Added(ByVal Entry As String)
        ' Dim list(n) has n+1 slots. An array of length 2 becomes 3 long, and the new entry goes
        ' in the last slot.
        Dim list(strCopied.Length) As String
        Array.Copy(strCopied, list, strCopied.Length)
        list(strCopied.Length) = Entry
        strCopied = list
    End Sub

    Private Sub WriteLog(ByVal Line As String)
        ' Writes nothing unless a log file was opened for this run.
        If Not Log Is Nothing Then Log.WriteLine(Now.ToString & "  " & Line)
    End Sub
End Class
