Imports System.IO
Imports Xunit
Imports Dalvania

Public Class BackupTests
    ''' <summary>A new folder standing for the disc in the burner.</summary>
    Private Shared Function NewDisc() As String
        ' The disc folder is only a path inside a fresh folder and is not created here. DiscFiles
        ' copes with it being absent. The environment variable is process-wide, so each test that
        ' calls this replaces the disc folder used by the tests before it.
        Dim disc = Path.Combine(NewFolder(), "disc")
        Environment.SetEnvironmentVariable("DALVANIA_DISC_FOLDER", disc)
        Return disc
    End Function

    ''' <summary>
    ''' When nothing was ever written, the result is an empty array, so a test can assert an empty
    ''' disc without the folder existing.
    ''' </summary>
    Private Shared Function DiscFiles(ByVal disc As String) As String()
        If Not Directory.Exists(disc) Then Return New String() {}
        ' Each full path is cut after the disc path and the separator that follows it (hence the
        ' +1), leaving names relative to the disc. The names are then sorted so they can be
        ' compared with a fixed expected array.
        Return Directory.GetFiles(disc, "*", SearchOption.AllDirectories).Select(Function(f) f.Substring(disc.Length + 1)).OrderBy(Function(f) f).ToArray()
    End Function

    ''' <summary>
    ''' Only the form's direct controls are searched, and First throws if no burner control is
    ''' there.
    ''' </summary>
    Private Shared Function Burner(ByVal frm As BurnCDFrm) As CDBurnerNew
        Return frm.Controls.OfType(Of CDBurnerNew)().First()
    End Function

    ''' <summary>A run with /w, whose end message resets the Start button for the next run.</summary>
    Private Shared Sub Synchronize(ByVal p As Folder)
        ' The box is set on every run, so a caller cannot forget it. The Assert turns a run that
        ' never re-enables Start into a test failure instead of a hang.
        p.chkW.Checked = True
        p.btnStart.PerformClick()
        Assert.True(WaitFor(Function() p.btnStart.Enabled))
    End Sub

    <Fact>
    Public Sub BurnWindowBurnsShowsAndErasesTheDisc()
        Dim disc = NewDisc()
        Dim work = NewFolder()
        Dim a = WriteFile(work, "a.txt")
        Dim b = WriteFile(work, "docs/sub/b.bin", 100000)
        ' A second a.txt from another folder goes to the disc beside the first, not over it.
        Dim twin = WriteFile(NewFolder(), "a.txt", 500)
        ' The three paths are given in the order the three picks below take them: a file, the docs
        ' folder, then the second a.txt.
        Using driver As New JobDriver(a, Path.Combine(work, "docs"), twin)
            Dim frm As New BurnCDFrm
            frm.Show()
            Dim c = Burner(frm)
            c.btChoose.PerformClick()
            c.Button1.PerformClick()
            c.btChoose.PerformClick()
            ' One list entry each for a.txt, the docs folder and the twin file.
            Assert.Equal(3, c.lstNewFiles.Items.Count)
            c.txtDestDir.Text = "Backup"
            c.btBurn.PerformClick()
            Assert.Contains("Burn completed successfully.", driver.AllText)
            ' The folder arrives with its whole subtree under the destination folder "Backup", and
            ' the twin is stored as 2_a.txt next to the first a.txt.
            Assert.Equal({"Backup/2_a.txt", "Backup/a.txt", "Backup/docs/sub/b.bin"}, DiscFiles(disc))
            AssertSameFile(b, Path.Combine(disc, "Backup/docs/sub/b.bin"))
            AssertSameFile(a, Path.Combine(disc, "Backup/a.txt"))
            AssertSameFile(twin, Path.Combine(disc, "Backup/2_a.txt"))

            ' Nodes(0) is taken as the tree's root, and Single fails unless exactly one child is
            ' named Backup.
            c.DirTree.SelectedNode = c.DirTree.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Backup")
            ' The file view shows the two files and the docs folder, not the nested b.bin.
            Assert.Equal({"2_a.txt", "a.txt", "docs"}, c.FileList.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            c.btnRefresh.PerformClick()
            ' After a burn the refreshed label must report that the media is not blank.
            Assert.Equal("Media Is Blank: False", c.lblMediaIsBlank.Text)

            c.MnuErase.PerformClick()
            Assert.Contains("Erase completed", driver.AllText)
            ' Erasing must empty the disc folder completely, subfolders included.
            Assert.Empty(Directory.GetFileSystemEntries(disc))
            c.Button3.PerformClick()
            c.btnRefresh.PerformClick()
            ' The usability label is read only after Button3 and a refresh.
            Assert.Equal("Media Is Usable: False", c.lblIsUsable.Text)
            c.btClearList.PerformClick()
            Assert.Empty(c.lstNewFiles.Items)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AbortedBurnLeavesNothingOnTheDisc()
        Dim disc = NewDisc()
        ' 3,000,000 bytes, so the burn runs long enough to raise BlockProgress before it ends.
        Dim big = WriteFile(NewFolder(), "big.bin", 3000000)
        Using driver As New JobDriver()
            Dim frm As New BurnCDFrm(New String() {big})
            frm.Show()
            Dim c = Burner(frm)
            ' The burner's cd field is read by name because it is not reachable from outside the
            ' control.
            Dim cd = CType(MemberValue(c, "cd"), XPBurn.XPBurnCD)
            ' The first progress event clicks Cancel. The Enabled check stops later events from
            ' clicking it again.
            AddHandler cd.BlockProgress, Sub(done, total) If c.btCancel.Enabled Then c.btCancel.PerformClick()
            c.btBurn.PerformClick()
            ' The stage label still reads "Burn completed !!!" after the abort, so the real
            ' outcome is checked through the driver's messages and the empty disc.
            Assert.Equal("Burn completed !!!", c.lblStage.Text)
            Assert.Contains("Burn did not complete successfully.", driver.AllText)
            Assert.DoesNotContain("Burn completed successfully.", driver.AllText)
            Assert.Empty(DiscFiles(disc))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CommandLineCDBurnsAtOnceAndCEListsTheFiles()
        Dim disc = NewDisc()
        Dim work = NewFolder()
        Dim a = WriteFile(work, "a.txt")
        Dim b = WriteFile(work, "b.txt")
        Dim listed As New List(Of String)
        ' The callback registered for BurnCDFrm records the names in the burner's list and then
        ' closes that window.
        Using driver = New JobDriver().On(Of BurnCDFrm)(Sub(f)
                                                            listed.AddRange(Burner(f).lstNewFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                                                            f.Close()
                                                        End Sub)
            ' The "CD" verb burns both files straight to the disc without any burner window being
            ' handled.
            Module1.Main(New String() {"CD", a, b})
            Assert.Equal({"a.txt", "b.txt"}, DiscFiles(disc).Select(Function(f) Path.GetFileName(f)))
            AssertSameFile(a, Path.Combine(disc, DiscFiles(disc)(0)))
            ' The "CE" verb only lists the files: the callback sees full paths, and the disc still
            ' holds the two files from the "CD" run.
            Module1.Main(New String() {"CE", a, b})
            Assert.Equal({a, b}, listed)
            Assert.Equal(2, DiscFiles(disc).Length)
        End Using
    End Sub

    <Fact>
    Public Sub BatchScriptStartsTheBurnerWithTheFiles()
        NewDisc()
        Dim work = NewFolder()
        ' The "&" in the name checks escaping: the Echo line must carry it as "^&", while the
        ' quoted argument keeps it unchanged.
        Dim a = WriteFile(work, "a&b.txt")
        Dim script = Path.Combine(work, "burn.bat")
        Using driver As New JobDriver(script)
            ' Yes answers the question asked while the script is written.
            driver.Answer = DialogResult.Yes
            Dim frm As New BurnCDFrm(New String() {a})
            frm.Show()
            Burner(frm).Button2.PerformClick()
            Dim text = File.ReadAllText(script)
            Assert.StartsWith("Title Dalvania Securiy Suite" & vbCrLf, text)
            Assert.Contains("Echo " & a.Replace("&", "^&") & vbCrLf, text)
            ' The last file line runs this program with the CE verb on the quoted file, followed
            ' by "Echo Finish".
            Assert.Contains("""" & Application.ExecutablePath & """ CE """ & a & """" & vbCrLf & "Echo Finish", text)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub FolderBackUpSynchronizesLogsAndReportsItsEnd()
        Dim work = NewFolder()
        Dim src = Path.Combine(work, "src")
        Dim tgt = Path.Combine(work, "tgt")
        Dim log = Path.Combine(work, "sync.log")
        Dim a = WriteFile(src, "a.txt")
        Dim b = WriteFile(src, "sub/b.bin")
        ' This file matches the ".tmp" exclusion and must not reach the target.
        WriteFile(src, "skip.tmp")
        ' An empty source folder must still be created in the target.
        Directory.CreateDirectory(Path.Combine(src, "empty"))
        Using driver As New JobDriver()
            Dim frm As New SynchroFolder
            frm.Show()
            Dim p = frm.Folder1
            p.txtSource.Text = src
            p.txtTarget.Text = tgt
            p.txtExclude.Text = ".tmp"
            p.chkL.Checked = True
            p.txtLogFile.Text = log
            p.chkW.Checked = True
            Synchronize(p)
            ' The timer is off once the run has ended.
            Assert.False(p.Timer1.Enabled)
            Assert.Contains("Finish!", driver.AllText)
            AssertSameFile(a, Path.Combine(tgt, "a.txt"))
            AssertSameFile(b, Path.Combine(tgt, "sub/b.bin"))
            Assert.True(Directory.Exists(Path.Combine(tgt, "empty")))
            Assert.False(File.Exists(Path.Combine(tgt, "skip.tmp")))
            ' Copied files appear in the list prefixed with "> ".
            Assert.Contains("> " & Path.Combine(tgt, "a.txt"), p.lstCopied.Items.Cast(Of String))
            Assert.Contains("Copied " & a, File.ReadAllText(log))
            ' A second run over an unchanged source must find nothing to copy.
            Synchronize(p)
            Assert.Contains("Nothing To Do!", driver.AllText)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SyncOptionsDoWhatTheirBoxesSay()
        Dim work = NewFolder()
        Dim src = Path.Combine(work, "src")
        Dim tgt = Path.Combine(work, "tgt")
        Dim older = DateTime.UtcNow.AddHours(-2)
        ' Setup: a.txt is newer in the source, n.txt is newer in the target, c.txt exists only in
        ' the source and only.txt only in the target.
        Dim a = WriteFile(src, "a.txt", 10)
        WriteFile(tgt, "a.txt", 20)
        File.SetLastWriteTimeUtc(Path.Combine(tgt, "a.txt"), older)
        WriteFile(src, "n.txt", 10)
        File.SetLastWriteTimeUtc(Path.Combine(src, "n.txt"), older)
        Dim n = WriteFile(tgt, "n.txt", 30)
        WriteFile(src, "c.txt")
        Dim only = WriteFile(tgt, "only.txt")
        Using driver As New JobDriver()
            Dim frm As New SynchroFolder
            frm.Show()
            Dim p = frm.Folder1
            p.txtSource.Text = src
            p.txtTarget.Text = tgt
            p.chkU.Checked = True
            p.chkD.Checked = True
            ' With U and D, the older target a.txt is replaced and the newer target n.txt is kept
            ' at 30 bytes. The source-only c.txt is not created.
            Synchronize(p)
            AssertSameFile(a, Path.Combine(tgt, "a.txt"))
            Assert.False(File.Exists(Path.Combine(tgt, "c.txt")))
            Assert.Equal(30, New FileInfo(Path.Combine(tgt, "n.txt")).Length)

            p.chkU.Checked = False
            p.chkD.Checked = False
            p.chkZ.Checked = True
            ' With only Z, files flow both ways: c.txt reaches the target, and only.txt plus the
            ' newer n.txt are copied back into the source.
            Synchronize(p)
            Assert.True(File.Exists(Path.Combine(tgt, "c.txt")))
            AssertSameFile(only, Path.Combine(src, "only.txt"))
            AssertSameFile(n, Path.Combine(src, "n.txt"))

            p.chkZ.Checked = False
            p.chkR.Checked = False
            ' Backdating the target a.txt makes it due for copying again, and making it read-only
            ' tests the R box.
            File.SetLastWriteTimeUtc(Path.Combine(tgt, "a.txt"), older)
            File.SetAttributes(Path.Combine(tgt, "a.txt"), FileAttributes.ReadOnly)
            Synchronize(p)
            ' With R off, the read-only target is listed with "! " instead of being overwritten.
            Assert.Contains("! " & Path.Combine(tgt, "a.txt"), p.lstCopied.Items.Cast(Of String))
            p.chkR.Checked = True
            Synchronize(p)
            ' With R on, the same file is copied and listed with "> ".
            Assert.Contains("> " & Path.Combine(tgt, "a.txt"), p.lstCopied.Items.Cast(Of String))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AbortStopsTheSynchronization()
        Dim work = NewFolder()
        Dim src = Path.Combine(work, "src")
        Dim tgt = Path.Combine(work, "tgt")
        WriteFile(src, "a.txt")
        WriteFile(src, "b.txt")
        Using driver As New JobDriver()
            Dim frm As New SynchroFolder
            frm.Show()
            Dim p = frm.Folder1
            p.txtSource.Text = src
            p.txtTarget.Text = tgt
            ' With N cleared, a question containing "Create " is asked, which the assert below
            ' checks.
            p.chkN.Checked = False
            p.chkW.Checked = True
            driver.Answer = DialogResult.No
            ' The stop handler is invoked through the driver's BeforeAnswer hook, and the question
            ' is then answered No.
            driver.BeforeAnswer = Sub() CallHandler(p, "btnStop_Click", p.btnStop, EventArgs.Empty)
            Synchronize(p)
            Assert.Contains("Create ", driver.AllText)
            Assert.Contains("Copy cancelled!", driver.AllText)
            ' GetFiles needs the target folder to exist, so the run must have created it while
            ' copying no file into it.
            Assert.Empty(Directory.GetFiles(tgt))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OptionSetsAreSavedAndOpened()
        Dim work = NewFolder()
        Dim script = Path.Combine(work, "set.syn")
        ' The same path is given twice, for the save pick and then the open pick.
        Using driver As New JobDriver(script, script)
            Dim frm As New SynchroFolder
            frm.Show()
            Dim p = frm.Folder1
            p.txtSource.Text = Path.Combine(work, "src")
            p.txtTarget.Text = Path.Combine(work, "tgt")
            p.txtLogFile.Text = Path.Combine(work, "log.txt")
            p.txtExclude.Text = ".bak"
            p.chkS.Checked = False
            p.chkD.Checked = True
            p.chkL.Checked = True
            p.Button2.PerformClick()
            ' The file holds exactly five lines: source, target, the options line for these boxes,
            ' log file and exclusion.
            Assert.Equal({p.txtSource.Text, p.txtTarget.Text, "1742", p.txtLogFile.Text, ".bak"}, File.ReadAllLines(script))
            ' Saving clears the dirty flag. Any edit afterwards sets it again.
            Assert.False(p.IsDirty)
            p.txtSource.Text = "elsewhere"
            p.chkD.Checked = False
            Assert.True(p.IsDirty)
            ' Opening the set restores the saved text and boxes and clears the dirty flag.
            p.Button1.PerformClick()
            Assert.Equal(Path.Combine(work, "src"), p.txtSource.Text)
            Assert.True(p.chkD.Checked)
            Assert.False(p.chkS.Checked)
            Assert.False(p.IsDirty)
            frm.Close()
        End Using
    End Sub
End Class
