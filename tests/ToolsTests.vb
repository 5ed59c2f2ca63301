Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports Xunit
Imports Dalvania

Public Class ToolsTests

    ''' <summary>
    ''' Copies the rows into a List so that LINQ calls such as Single, First and Select can be used
    ''' on them, and so later changes to the view do not alter a snapshot already taken.
    ''' </summary>
    Private Shared Function Rows(ByVal list As ListView) As List(Of ListViewItem)
        Return list.Items.Cast(Of ListViewItem).ToList()
    End Function

    ''' <summary>A column of the first row named item (the value column of a Property/Value list).</summary>
    Private Shared Function ValueOf(ByVal list As ListView, ByVal item As String, Optional ByVal column As Integer = 1) As String
        ' First throws when no row has that text, so a missing property fails the test with an
        ' exception instead of yielding Nothing. The registry editor passes column 2 because its
        ' value sits in the third column.
        Return Rows(list).First(Function(r) r.Text = item).SubItems(column).Text
    End Function

    Private Shared Sub Run(ByVal file As String, ByVal args As String)
        ' Blocks until the tool exits, but its exit code is not checked, so a failing chmod or
        ' setfattr only shows up in later assertions.
        Process.Start(file, args).WaitForExit()
    End Sub

    Private Shared Function Xattrs(ByVal file As String) As String
        ' RedirectStandardOutput needs UseShellExecute off. getfattr -d dumps the file's user
        ' attributes as name=value lines, which the stream test searches for "user.hidden".
        Dim info As New ProcessStartInfo("getfattr", "-d """ & file & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(info)
            ' Reading all output before WaitForExit keeps the child from blocking on a full pipe
            ' while this thread waits for it.
            Dim text = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return text
        End Using
    End Function

    ''' <summary>Clicks a toolbar button of the ADS scanner window through its ButtonClick handler.</summary>
    Private Shared Sub ClickTool(ByVal frm As ToolsADSFrm, ByVal tag As String)
        ' Buttons are matched by their Tag string, "0" to "3". First throws if no button carries
        ' that tag.
        Dim button = frm.ToolBar1.Buttons.Cast(Of ToolBarButton).First(Function(b) CStr(b.Tag) = tag)
        ' A ToolBarButton has no PerformClick, so the private handler is invoked by reflection
        ' with the same sender and event arguments the toolbar would pass.
        GetType(ToolsADSFrm).GetMethod("ToolBar1_ButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(frm, New Object() {frm.ToolBar1, New ToolBarButtonClickEventArgs(button)})
    End Sub

    <Fact>
    Public Sub TaskManagerRefreshesShowsDetailsAndModulesAndEndsAProcess()
        ' The driver is created on this thread before the window is shown, so its timer ticks
        ' inside any modal loop the window starts.
        Using dialogs As New JobDriver(), frm As New ToolsProcessViewFrm()
            frm.Show()
            Dim view = frm.ProcessViewControl1
            ' sleep 300 gives a known process that outlives the test. The Finally kills it if the
            ' window's end-process command did not.
            Dim sleeper = Process.Start("sleep", "300")
            Try
                view.MenuItem1.PerformClick()
                ' Column 1 holds the decimal pid, and Single fails if the sleeper is listed zero
                ' times or more than once.
                Dim row = Rows(view.lvProcesses).Single(Function(r) r.SubItems(1).Text = sleeper.Id.ToString)
                ' The name column is the process name plus the lowercase hex pid, e.g. pid 4660
                ' gives "sleep (0x1234)".
                Assert.Equal("sleep (0x" & Hex(sleeper.Id).ToLower & ")", row.Text)
                ' A process without processor time shows 0%, not NaN.
                Assert.DoesNotContain(Rows(view.lvProcesses), Function(r) r.SubItems(3).Text = "NaN" OrElse r.SubItems(4).Text = "NaN")
                Assert.Contains(Rows(view.lvProcesses), Function(r) r.Text = "_Total (0x0)" AndAlso r.SubItems(1).Text = "N/A")

                row.Selected = True
                ' WaitFor pumps messages for up to 10 s until the detail list has rows, so the
                ' check holds even if the list is filled only after later events.
                Assert.True(WaitFor(Function() view.lvProcessDetail.Items.Count > 0))
                Assert.Equal(sleeper.Threads.Count.ToString, ValueOf(view.lvProcessDetail, "Thread Count"))
                ' StartsWith matches versioned file names such as libc.so.6.
                Dim libc = Rows(view.lvModules).First(Function(r) r.Text.StartsWith("libc"))
                ' The count taken here lets the later equality prove that selecting a module
                ' opened no message box.
                Dim shown = dialogs.Texts.Count
                libc.Selected = True
                Dim modul = sleeper.Modules.Cast(Of ProcessModule).First(Function(m) m.ModuleName = libc.Text)
                Assert.Equal(modul.FileName, ValueOf(view.lvModDetail, "File Name"))
                ' The base address is expected in lowercase hex without a prefix, and the memory
                ' size with group separators from "N0", e.g. 1,234,567.
                Assert.Equal(Hex(modul.BaseAddress.ToInt64).ToLower, ValueOf(view.lvModDetail, "Base Address"))
                Assert.Equal(modul.ModuleMemorySize.ToString("N0"), ValueOf(view.lvModDetail, "Memory Size"))
                Assert.Equal(shown, dialogs.Texts.Count)

                view.MenuItem3.PerformClick()
                ' WaitForExit returns False if the process is still alive after 5 s, which fails
                ' the test.
                Assert.True(sleeper.WaitForExit(5000))
                Assert.DoesNotContain(Rows(view.lvProcesses), Function(r) r.SubItems(1).Text = sleeper.Id.ToString)
            Finally
                If Not sleeper.HasExited Then sleeper.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TaskManagerStartsTheProgramChosen()
        Dim folder = NewFolder()
        Dim program = Path.Combine(folder, "program.sh"), pidFile = Path.Combine(folder, "pid")
        ' The script writes its own pid ($$) and then execs sleep, so the recorded pid stays the
        ' pid of the running process.
        File.WriteAllText(program, "#!/bin/sh" & vbLf & "echo $$ > """ & pidFile & """" & vbLf & "exec sleep 60" & vbLf)
        ' The program is only run if it is executable.
        Run("chmod", "+x """ & program & """")
        ' The driver's one queued path answers the file dialog that MenuItem5 opens, then clicks
        ' its Open button.
        Using dialogs As New JobDriver(program), frm As New ToolsProcessViewFrm()
            frm.Show()
            frm.ProcessViewControl1.MenuItem5.PerformClick()
            ' The file can exist before echo has written to it, so the wait also requires
            ' non-empty text.
            Assert.True(WaitFor(Function() File.Exists(pidFile) AndAlso File.ReadAllText(pidFile).Trim() <> ""))
            Dim pid = File.ReadAllText(pidFile).Trim()
            Try
                Assert.Empty(dialogs.Texts)
                Assert.Contains(Rows(frm.ProcessViewControl1.lvProcesses), Function(r) r.SubItems(1).Text = pid)
            Finally
                ' Because of the exec, this pid is the sleep process, so killing it ends what the
                ' window started.
                Process.GetProcessById(CInt(pid)).Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ServicesManagerOpensAndShowsMonosError()
        Using dialogs As New JobDriver(), frm As New ToolsServicesFrm()
            frm.Show()
            ' The error arrives as a modal message box that the driver records, so the test waits
            ' for it rather than checking right after Show.
            Assert.True(WaitFor(Function() dialogs.Texts.Count > 0))
            Assert.Contains("not implemented", dialogs.AllText)
            Assert.Empty(frm.CtrlServices1.lvServices.Items)
        End Using
    End Sub

    <Fact>
    Public Sub EnvironmentViewerListsFoldersVariablesAndSystemInformation()
        ' The variable is set in this process before the window reads the environment, so it must
        ' show up in the variables node.
        Environment.SetEnvironmentVariable("DALVANIA_TOOLS_TEST", "forty-two")
        Using dialogs As New JobDriver(), frm As New ToolsEnvironmentFrm()
            frm.Show()
            Dim tree = frm.EnvironCtrl1.TreeView1, list = frm.EnvironCtrl1.ListView1
            ' System properties (the first node, selected when shown): the Environment rows, then Mono's WMI error.
            tree.SelectedNode = tree.Nodes(0)
            Assert.Equal(Environment.MachineName, ValueOf(list, "Computer name"))
            Assert.Equal(1, dialogs.Texts.Count)
            ' Setting SelectedNode raises the tree's selection events at once, so the list can be
            ' read without pumping messages. Nodes are addressed by index: 1 folders, 3 variables,
            ' 4 system information.
            tree.SelectedNode = tree.Nodes(1)
            Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ValueOf(list, "Personal"))
            tree.SelectedNode = tree.Nodes(3)
            Assert.Equal("forty-two", ValueOf(list, "DALVANIA_TOOLS_TEST"))
            tree.SelectedNode = tree.Nodes(4)
            Assert.Equal(SystemInformation.ComputerName, ValueOf(list, "ComputerName"))
            ' Still one: the folder, variable and system information nodes opened no message box.
            Assert.Equal(1, dialogs.Texts.Count)
            ' Logical drives: WMI only.
            tree.SelectedNode = tree.Nodes(2)
            ' The logical drives node adds exactly one message, the second in total.
            Assert.Equal(2, dialogs.Texts.Count)
            Assert.All(dialogs.Texts, Sub(t) Assert.Contains("not implemented", t))
        End Using
        Environment.SetEnvironmentVariable("DALVANIA_TOOLS_TEST", Nothing)
    End Sub

    <Fact>
    Public Sub RegistryEditorShowsValuesAddsAndDeletesKeys()
        ' A GUID in the key name keeps runs from colliding with each other or with existing keys.
        Dim name = "DalvaniaToolsTest" & Guid.NewGuid().ToString("N")
        Using made = Registry.CurrentUser.CreateSubKey(name)
            made.SetValue("Greeting", "hello")
            made.SetValue("Count", 7, RegistryValueKind.DWord)
            made.SetValue("Bytes", New Byte() {1, 2}, RegistryValueKind.Binary)
        End Using
        Try
            Using dialogs As New JobDriver(), frm As New ToolsRegistryFrm()
                frm.Show()
                Dim editor = frm.RegistryEditor1
                Dim user = editor.RegTree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Current_User")
                ' Registry key names are case-insensitive, so the tree node is matched without
                ' regard to case.
                Dim node = user.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text.Equals(name, StringComparison.OrdinalIgnoreCase))
                editor.RegTree.SelectedNode = node
                Assert.Equal("hello", ValueOf(editor.ListView1, "Greeting", 2))
                Assert.Equal("7", ValueOf(editor.ListView1, "Count", 2))
                ' A binary value gets its row too, and stops none of the others.
                Assert.All(Rows(editor.ListView1), Sub(r) Assert.Equal(3, r.SubItems.Count))
                ' Selecting a row opens a message box holding the value, which the driver records
                ' and answers.
                Rows(editor.ListView1).First(Function(r) r.Text = "Greeting").Selected = True
                Assert.Contains("Value hello", dialogs.AllText)

                editor.TextBox3.Text = "Child"
                ' Button5 creates a key named by TextBox3 under the selected node and selects the
                ' new node.
                editor.Button5.PerformClick()
                Assert.NotNull(Registry.CurrentUser.OpenSubKey(name & "\Child"))
                Assert.Equal("Child", editor.RegTree.SelectedNode.Text)
                ' Button3 asks for confirmation first, and the driver answers OK, so the key is
                ' deleted.
                editor.Button3.PerformClick()
                Assert.Null(Registry.CurrentUser.OpenSubKey(name & "\Child"))

                ' A key right under a hive is deleted from the hive.
                editor.RegTree.SelectedNode = node
                editor.Button3.PerformClick()
                Assert.Null(Registry.CurrentUser.OpenSubKey(name))
                ' The four messages are the value box from the row selection plus one confirmation
                ' for each of the three deletes.
                Assert.Equal(4, dialogs.Texts.Count) ' the value, then "Are you sure?" three times

                ' With a hive selected, the new key goes right under that hive.
                editor.RegTree.SelectedNode = user
                editor.TextBox3.Text = name & "Top"
                editor.Button5.PerformClick()
                Assert.NotNull(Registry.CurrentUser.OpenSubKey(name & "Top"))
                ' Assert.Same proves the new node was added beneath the hive node itself, not
                ' beneath a copy of it.
                Assert.Same(user, editor.RegTree.SelectedNode.Parent)
            End Using
        Finally
            ' Passing False makes DeleteSubKeyTree ignore missing keys, so cleanup works whether
            ' the test deleted them or failed early.
            Registry.CurrentUser.DeleteSubKeyTree(name, False)
            Registry.CurrentUser.DeleteSubKeyTree(name & "Top", False)
        End Try
    End Sub

    <Fact>
    Public Sub EventsLogViewerListsTheEntriesOfALogAndTheirDetails()
        Dim before = Environment.GetEnvironmentVariable("MONO_EVENTLOG_TYPE")
        ' A "local:" store in a fresh folder makes Mono's EventLog keep its logs as files there,
        ' so no system log is needed and nothing is left behind.
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & NewFolder())
        Try
            EventLog.CreateEventSource("DalvaniaTests", "DalvaniaLog")
            EventLog.WriteEntry("DalvaniaTests", "first entry", EventLogEntryType.Information, 11)
            ' The message holds a bare LF. The viewer is expected to show it with CRLF.
            EventLog.WriteEntry("DalvaniaTests", "second entry" & vbLf & "on two lines", EventLogEntryType.Error, 12)
            Using dialogs As New JobDriver(), frm As New ToolsEventsLogFrm()
                frm.Show()
                Dim viewer = frm.Evctrl1
                Dim node = viewer.TreeView1.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "DalvaniaLog")
                viewer.TreeView1.SelectedNode = node
                Dim entries = Rows(viewer.ListView1)
                ' The newer entry, the error with ID 12, comes first.
                Assert.Equal({"Error", "Information"}, entries.Select(Function(r) r.Text))
                ' Column 3 holds only the message's first line; the full text appears in TextBox1.
                Assert.Equal({"DalvaniaTests", "second entry"}, {entries(0).SubItems(2).Text, entries(0).SubItems(3).Text})
                entries(0).Selected = True
                Assert.Contains("Event ID: 12", viewer.TextBox1.Text)
                Assert.EndsWith("second entry" & vbCrLf & "on two lines", viewer.TextBox1.Text)
                Assert.Empty(dialogs.Texts)
            End Using
        Finally
            ' This runs in Finally so the log is removed even when an assertion fails, before the
            ' variable is restored.
            If EventLog.Exists("DalvaniaLog") Then EventLog.Delete("DalvaniaLog")
            Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", before)
        End Try
    End Sub

    <Fact>
    Public Sub AdsScannerScansAFolderAndAFileAndDeletesAFilesStreams()
        Dim folder = NewFolder()
        Dim marked = Path.Combine(folder, "marked.txt")
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        Dim deeper = Path.Combine(folder, "sub", "deeper.txt")
        File.WriteAllText(marked, "main data")
        File.WriteAllText(deeper, "other data")
        File.WriteAllText(Path.Combine(folder, "plain.txt"), "no streams")
        ' User extended attributes stand in for streams. The third column is the value's length:
        ' "secret" gives 6, "1234567890" gives 10. plain.txt has none and must not be listed.
        Run("setfattr", "-n user.hidden -v secret """ & marked & """")
        Run("setfattr", "-n user.note -v 1234567890 """ & deeper & """")
        ' Paths are dequeued in the order the pickers open: the folder goes to the first,
        ' marked.txt to the next two.
        Using dialogs As New JobDriver(folder, marked, marked), frm As New ToolsADSFrm()
            frm.Show()
            Assert.True(frm.ToolBar1.Enabled)
            Dim found = frm.aaxps.Controls.OfType(Of ListView).Single()
            ClickTool(frm, "0")
            ClickTool(frm, "1")
            ' The rows are sorted because scan order is not fixed. Finding deeper.txt shows that
            ' the folder scan enters subfolders.
            Assert.Equal({marked & "|hidden|6", deeper & "|note|10"},
                         Rows(found).Select(Function(r) r.Text & "|" & r.SubItems(1).Text & "|" & r.SubItems(2).Text).OrderBy(Function(s) s))
            ClickTool(frm, "2")
            Assert.Equal({"hidden"}, Rows(found).Select(Function(r) r.SubItems(1).Text))
            ClickTool(frm, "3")
            ' Deleting the streams removes the attribute but leaves the file's main content
            ' unchanged.
            Assert.DoesNotContain("user.hidden", Xattrs(marked))
            Assert.Equal("main data", File.ReadAllText(marked))
            Assert.Empty(dialogs.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub AdsScannerAsksForAFolderBeforeScanning()
        Using dialogs As New JobDriver(), frm As New ToolsADSFrm()
            frm.Show()
            ' With no folder chosen, the scan asks for one in a message box instead of running.
            ClickTool(frm, "1")
            Assert.Contains("Select from where to start the search!", dialogs.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub WindowsViewerListsTheProcessesMainWindows()
        Using dialogs As New JobDriver(), frm As New ToolsWindowsFrm()
            frm.Show()
            Dim watch = frm.WindowWatchCtrl1
            ' A stale row is added first, so the exact count check also proves the button clears
            ' the list before filling it.
            watch.ListView1.Items.Add("stale")
            watch.Button1.PerformClick()
            Dim windows = Process.GetProcesses().Count(Function(p) p.MainWindowHandle <> IntPtr.Zero)
            Assert.Equal(windows, watch.ListView1.Items.Count)
            ' The label starts with the same count, e.g. "3 window(s)".
            Assert.StartsWith(windows & " window(s)", watch.Label1.Text)
            Assert.Empty(dialogs.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub FindFilesListsMatchesWithAndWithoutSubfoldersAndOpensTheirFolder()
        Dim folder = NewFolder()
        ' A folder named notes.txt.d matches *.txt*, showing that folders are listed too, with an
        ' empty size column.
        Directory.CreateDirectory(Path.Combine(folder, "sub", "notes.txt.d"))
        File.WriteAllText(Path.Combine(folder, "a.txt"), "12345")
        File.WriteAllText(Path.Combine(folder, "b.log"), "x")
        File.WriteAllText(Path.Combine(folder, "sub", "c.txt"), "1234567")
        ' A stand-in for the desktop's opener, which Mono calls to open a folder.
        Dim opener = NewFolder()
        ' The fake xdg-open writes its argument to a file. Putting its folder first on PATH makes
        ' it the one that is found.
        File.WriteAllText(Path.Combine(opener, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & opener & "/opened""" & vbLf)
        Run("chmod", "+x """ & Path.Combine(opener, "xdg-open") & """")
        Dim searchPath = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", opener & ":" & searchPath)
        Try
            Using dialogs As New JobDriver(folder), frm As New ToolsFindFilesFrm()
                frm.Show()
                Dim find = frm.FindFilesCtrl1
                ' Button1 opens a folder dialog that the driver answers with the queued folder.
                find.Button1.PerformClick()
                Assert.Equal(folder, find.TextBox1.Text)
                find.TextBox2.Text = "*.txt*"
                find.Button2.PerformClick()
                ' Each row is name, folder and size in bytes: "12345" gives 5 and "1234567" gives
                ' 7.
                Assert.Equal({"a.txt|" & folder & "|5", "c.txt|" & Path.Combine(folder, "sub") & "|7", "notes.txt.d|" & Path.Combine(folder, "sub") & "|"},
                             Rows(find.ListView1).Select(Function(r) r.Text & "|" & r.SubItems(1).Text & "|" & r.SubItems(2).Text).OrderBy(Function(s) s))
                Assert.Equal("3 file(s) and folder(s) found", find.Label3.Text)
                ' Turning off CheckBox1 leaves only the top folder's match.
                find.CheckBox1.Checked = False
                find.Button2.PerformClick()
                Assert.Equal({"a.txt"}, Rows(find.ListView1).Select(Function(r) r.Text))

                find.ListView1.Items(0).Selected = True
                find.Button3.PerformClick()
                Assert.True(WaitFor(Function() File.Exists(Path.Combine(opener, "opened"))))
                ' The opener runs as a separate process, so both its file and its text are waited
                ' for.
                Assert.True(WaitFor(Function() File.ReadAllText(Path.Combine(opener, "opened")).Trim() = folder))
                Assert.Empty(dialogs.Texts)
            End Using
        Finally
            ' PATH is restored in Finally so later tests do not pick up the fake opener.
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
    End Sub

    <Fact>
    Public Sub FindFilesReportsAMissingOrUnknownFolder()
        Using dialogs As New JobDriver(), frm As New ToolsFindFilesFrm()
            frm.Show()
            Dim find = frm.FindFilesCtrl1
            find.Button2.PerformClick()
            find.TextBox1.Text = Path.Combine(NewFolder(), "missing")
            find.Button2.PerformClick()
            find.Button3.PerformClick()
            ' Each click's message box is answered before PerformClick returns, so the texts come
            ' in click order: no folder, missing folder, no selection.
            Assert.Equal(3, dialogs.Texts.Count)
            Assert.Contains("Select the folder to search in!", dialogs.Texts(0))
            Assert.Contains("missing", dialogs.Texts(1))
            Assert.Contains("Select a file or folder from the list first!", dialogs.Texts(2))
        End Using
    End Sub
End Class
