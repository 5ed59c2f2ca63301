Imports System.IO
Imports System.Reflection
Imports Dalvania
Imports Xunit
Imports Outlook = LumiSoft.UI.Controls.WOutlookBar

''' <summary>
''' Answers the windows a secure-archive job opens on this thread: the password dialog gets Password,
''' Cipher and Hash (or whatever Options does), a file or folder dialog gets the next of Paths, any
''' other modal window is closed with Answer and its text kept. Actions are posted, so windows they
''' open in turn are answered on later ticks.
''' </summary>
Public NotInheritable Class SecureDialogs
    Implements IDisposable
    ''' <summary>
    ''' A WinForms timer ticks on the UI thread, so forms are answered only while that thread pumps
    ''' messages, for example inside a modal dialog's loop.
    ''' </summary>
    Private WithEvents Clock As New Timer With {.Interval = 50}
    ''' <summary>
    ''' A form can stay open across several ticks. This set makes each form be handled once.
    ''' </summary>
    Private ReadOnly Answered As New HashSet(Of Form)
    Public ReadOnly Texts As New List(Of String)
    ''' <summary>
    ''' Paths are taken first-in, first-out, so each Enqueue must come before the click whose dialog
    ''' uses it.
    ''' </summary>
    Public ReadOnly Paths As New Queue(Of String)
    Public Password As String
    ''' <summary>
    ''' Cipher and Hash are indexes into the radio-button arrays built in Fill.
    ''' </summary>
    Public Cipher As Integer
    Public Hash As Integer
    Public Answer As DialogResult = DialogResult.OK
    ''' <summary>
    ''' When set, this replaces Fill for every password dialog.
    ''' </summary>
    Public Options As Action(Of FrmOptions)
    ''' <summary>Modal windows of these types are left to the test.</summary>
    Public ReadOnly Ignore As New List(Of Type)

    Public Sub New(Optional ByVal password As String = "Secret123", Optional ByVal cipher As Integer = 0, Optional ByVal hash As Integer = 0)
        Me.Password = password
        Me.Cipher = cipher
        Me.Hash = hash
        ' The clock starts at once, so dialogs opened by the very first call the test makes are
        ' answered.
        Clock.Start()
    End Sub

    Public ReadOnly Property AllText As String
        Get
            ' Messages are joined with line feeds, so Contains checks can match text from any
            ' message.
            Return String.Join(vbLf, Texts)
        End Get
    End Property

    ''' <summary>
    ''' Depth-first and lazy: each control is yielded before its own children.
    ''' </summary>
    Public Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ''' <summary>Picks the cipher and hash radio buttons, types the password twice and validates it.</summary>
    Public Shared Sub Fill(ByVal f As FrmOptions, ByVal password As String, ByVal cipher As Integer, ByVal hash As Integer)
        ' ciphers(0) is RadioButton8 and ciphers(7) is RadioButton1, and hashes(0) is MD5. For
        ' example, cipher 7 and hash 3 click RadioButton1 and RadioButton13. An index outside 0–7
        ' or 0–4 throws.
        Dim c = f.EncDecControl1
        Dim ciphers = {c.RadioButton8, c.RadioButton7, c.RadioButton6, c.RadioButton5, c.RadioButton4, c.RadioButton3, c.RadioButton2, c.RadioButton1}
        Dim hashes = {c.MD5, c.RadioButton15, c.RadioButton14, c.RadioButton13, c.RadioButton12}
        ciphers(cipher).PerformClick()
        hashes(hash).PerformClick()
        Validate(c.SymControl1, password)
    End Sub

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        ' The list is copied first because answering a form can close it, which would change
        ' OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Forms that are disposed, hidden, already answered or of an ignored type are skipped
            ' on every tick.
            If f.IsDisposed OrElse Not f.Visible OrElse Answered.Contains(f) OrElse Ignore.Contains(f.GetType()) Then Continue For
            If TypeOf f Is FrmOptions Then
                Answered.Add(f)
                Dim o = DirectCast(f, FrmOptions)
                ' Filling is posted rather than run inside the tick, so any message box it raises
                ' is answered on a later tick.
                f.BeginInvoke(New MethodInvoker(Sub() If Options IsNot Nothing Then Options(o) Else Fill(o, Password, Cipher, Hash)))
            ElseIf f.Modal Then
                Answered.Add(f)
                ' A non-public instance field named owner is read by reflection. The ?. yields
                ' Nothing when the form type has no such field, and such forms fall to the
                ' plain-message branch.
                Dim owner = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f)
                If TypeOf owner Is FolderBrowserDialog AndAlso Paths.Count > 0 Then
                    DirectCast(owner, FolderBrowserDialog).SelectedPath = Paths.Dequeue()
                    f.DialogResult = DialogResult.OK
                ElseIf TypeOf owner Is FileDialog AndAlso Paths.Count > 0 Then
                    ' The path is typed into the first drop-down combo box, and the Open or Save
                    ' button is clicked on a later message. First throws if either is missing.
                    AllControls(f).OfType(Of ComboBox)().First(Function(b) b.DropDownStyle = ComboBoxStyle.DropDown).Text = Paths.Dequeue()
                    Dim ok = AllControls(f).OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save")
                    f.BeginInvoke(New MethodInvoker(AddressOf ok.PerformClick))
                Else
                    Texts.Add(ModalWatcher.TextOf(f))
                    f.DialogResult = Answer
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stopping the clock ends all automatic answering for the rest of the test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Stop()
        Clock.Dispose()
    End Sub
End Class

Public Module CryptoSupport
    ''' <summary>Runs a Handles sub of a form or control, as its event would.</summary>
    Public Sub Handle(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        ' Public or non-public instance methods are found by name. A missing name makes GetMethod
        ' return Nothing and the Invoke fail, and overloaded names throw.
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    ''' <summary>Clicks an item of the advanced interface's outlook bar.</summary>
    Public Sub ClickItem(ByVal ec As EncryptCompress, ByVal bar As Integer, ByVal item As Integer)
        ' The outlook bar control is passed as the sender, with event args built around the chosen
        ' item of the chosen bar.
        Handle(ec, "WOutlookBar1_ItemClicked", ec.WOutlookBar1, New Outlook.ItemClicked_EventArgs(ec.WOutlookBar1.Bars(bar).Items(item)))
    End Sub

    Public Sub ClickBar(ByVal ec As EncryptCompress, ByVal bar As Integer)
        Handle(ec, "WOutlookBar1_BarClicked", ec.WOutlookBar1, New Outlook.BarClicked_EventArgs(ec.WOutlookBar1.Bars(bar)))
    End Sub

    ''' <summary>
    ''' The toolbar is passed as the sender, with the button at the given index inside the args.
    ''' </summary>
    Public Sub ClickButton(ByVal target As Object, ByVal handler As String, ByVal bar As ToolBar, ByVal index As Integer)
        Handle(target, handler, bar, New ToolBarButtonClickEventArgs(bar.Buttons(index)))
    End Sub

    ''' <summary>Lists the scripts of a script bar, runs the named one and deletes its file.</summary>
    Public Sub RunScript(ByVal ec As EncryptCompress, ByVal bar As Integer, ByVal script As String)
        ' The bar is clicked first so its script items are listed. The item is then found by
        ' caption, and First throws if no caption matches.
        ClickBar(ec, bar)
        Dim items = ec.WOutlookBar1.Bars(bar).Items
        ClickItem(ec, bar, Enumerable.Range(0, items.Count).First(Function(i) items(i).Caption = script))
        ' The script file is deleted from the Scripts folder under the startup path after it has
        ' run.
        File.Delete(Path.Combine(Application.StartupPath, "Scripts", script))
    End Sub

    ''' <summary>Types the password and its confirmation into a password panel and validates it.</summary>
    Public Sub Validate(ByVal sym As SymControl, ByVal password As String, Optional ByVal confirmation As String = Nothing)
        sym.TxtPassword.Text = password
        ' A Nothing confirmation means the password is confirmed with itself.
        sym.TxtConfirm.Text = If(confirmation, password)
        sym.BtnValidate.PerformClick()
    End Sub

    ''' <summary>A folder "src" with a text file, a binary file and a subfolder file.</summary>
    Public Function MakeFiles(ByVal root As String) As String
        Dim src = Path.Combine(root, "src")
        Directory.CreateDirectory(Path.Combine(src, "sub"))
        File.WriteAllText(Path.Combine(src, "a.txt"), "hello secure world")
        ' bytes(70000) holds 70,001 bytes. The fixed seed 7 makes b.bin identical on every run.
        Dim bytes(70000) As Byte
        Dim rnd As New System.Random(7)
        rnd.NextBytes(bytes)
        File.WriteAllBytes(Path.Combine(src, "b.bin"), bytes)
        ' c.txt holds "1,2,...,3000" on one line.
        File.WriteAllText(Path.Combine(src, "sub", "c.txt"), String.Join(",", Enumerable.Range(1, 3000)))
        Return src
    End Function

    ''' <summary>Every relative name has the same bytes under both folders.</summary>
    Public Sub AssertSame(ByVal srcDir As String, ByVal outDir As String, ByVal ParamArray names() As String)
        ' Existence is checked first, so a missing file fails with its name rather than a
        ' file-not-found exception.
        For Each n In names
            Assert.True(File.Exists(Path.Combine(outDir, n)), n & " missing in " & outDir)
            Assert.Equal(File.ReadAllBytes(Path.Combine(srcDir, n)), File.ReadAllBytes(Path.Combine(outDir, n)))
        Next
    End Sub

End Module

Public Class CryptoTests

    <Fact>
    Public Sub AdvancedInterfaceEncryptsFilesRunsTheirScriptAndDecryptsThemBack()
        ' The archive name ends with the fresh folder's name, so the script named from it ("A" +
        ' name + ".xsc") differs on every run.
        Dim root = NewFolder(), src = MakeFiles(root), name = "adv" & Path.GetFileName(root)
        Dim archive = Path.Combine(root, name & ".exc"), out = Path.Combine(root, "out")
        Using frm As New EncryptFrm, dialogs As New SecureDialogs("AdvPass1", 7, 3)
            frm.Show()
            Dim ec = frm.EncryptCompress1
            dialogs.Paths.Enqueue(Path.Combine(src, "a.txt"))
            ClickItem(ec, 1, 1)
            dialogs.Paths.Enqueue(Path.Combine(src, "b.bin"))
            ClickItem(ec, 1, 1)
            dialogs.Paths.Enqueue(archive)
            ClickItem(ec, 1, 3)
            ClickItem(ec, 1, 4)
            ' The password dialog answered with cipher 7 and hash 3 sets these values on the
            ' control.
            Assert.Equal({"AdvPass1", "7", "3"}, {ec.Password, CStr(ec.EncryptAlg), CStr(ec.EncryptHash)})
            ClickItem(ec, 1, 5)
            Assert.True(File.Exists(archive))
            ClickItem(ec, 1, 6)
            ' The archive is deleted, so the next existence check can only pass if running the
            ' saved script rebuilds it.
            File.Delete(archive)

            RunScript(ec, 3, "A" & name & ".xsc")
            Assert.True(File.Exists(archive), dialogs.AllText)

            ' Bar 0 decrypts: the archive is picked, then the output folder, then items 2 and 3
            ' run.
            ClickBar(ec, 0)
            dialogs.Paths.Enqueue(archive)
            ClickItem(ec, 0, 0)
            dialogs.Paths.Enqueue(out)
            ClickItem(ec, 0, 1)
            ClickItem(ec, 0, 2)
            ClickItem(ec, 0, 3)
            AssertSame(src, out, "a.txt", "b.bin")
            ' Two entries, one for each encrypted file.
            Assert.Equal(2, ec.LVFOP.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AdvancedInterfaceEncryptsAFolderAndRunsItsEAndBScripts()
        Dim root = NewFolder(), src = MakeFiles(root), name = "fold" & Path.GetFileName(root)
        Dim archive = Path.Combine(root, name & ".exc"), out = Path.Combine(root, "out")
        Directory.CreateDirectory(out)
        Using frm As New EncryptFrm, dialogs As New SecureDialogs("FolderPass", 4, 2)
            frm.Show()
            Dim ec = frm.EncryptCompress1
            ' Bar 2 works on a whole folder rather than single files.
            ClickBar(ec, 2)
            dialogs.Paths.Enqueue(src)
            ClickItem(ec, 2, 0)
            dialogs.Paths.Enqueue(archive)
            ClickItem(ec, 2, 1)
            ClickItem(ec, 2, 2)
            ClickItem(ec, 2, 3)
            ' "Finish!" is checked here, right after item 3.
            Assert.Contains("Finish!", dialogs.AllText)
            ClickItem(ec, 2, 4)
            File.Delete(archive)

            RunScript(ec, 5, "E" & name & ".xsc")
            Assert.True(File.Exists(archive), dialogs.AllText)

            ClickBar(ec, 0)
            dialogs.Paths.Enqueue(archive)
            ClickItem(ec, 0, 0)
            dialogs.Paths.Enqueue(out)
            ClickItem(ec, 0, 1)
            ClickItem(ec, 0, 4)
            ' The temp folder is listed before the "B" script runs, so any file the script leaves
            ' there shows up in the Except below.
            Dim temp = Directory.GetFiles(Path.GetTempPath())
            RunScript(ec, 4, "B" & name & ".xsc")
            Assert.Empty(Directory.GetFiles(Path.GetTempPath()).Except(temp))
            ' A folder archive unpacks into a subfolder named after the source folder.
            AssertSame(src, Path.Combine(out, "src"), "a.txt", "b.bin", Path.Combine("sub", "c.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub AdvancedInterfaceHandsTheArchiveOnAndWritesBatchFiles()
        Dim root = NewFolder(), src = MakeFiles(root), archive = Path.Combine(root, "hand.exc")
        Using frm As New EncryptFrm, dialogs As New SecureDialogs()
            frm.Show()
            Dim ec = frm.EncryptCompress1
            dialogs.Paths.Enqueue(Path.Combine(src, "a.txt"))
            ClickItem(ec, 1, 1)
            dialogs.Paths.Enqueue(archive)
            ClickItem(ec, 1, 3)
            ClickItem(ec, 1, 4)
            ' Items 7 to 10 each rebuild the archive and open another window.
            For Each hand In {7, 8, 9, 10}
                File.Delete(archive)
                ClickItem(ec, 1, hand)
                Assert.True(File.Exists(archive))
            Next
            ' The windows opened by items 7 to 10 stay open; each is looked up by type here.
            Assert.NotNull(OpenForm(Of BurnCDFrm)())
            Assert.NotNull(OpenForm(Of FTPandMail.MailFrm)())
            Assert.NotNull(OpenForm(Of FTPandMail.FtpTransfer)())
            Assert.NotNull(OpenForm(Of PasswordKeeper)())
            dialogs.Paths.Enqueue(Path.Combine(root, "c3.bat"))
            ClickItem(ec, 1, 11)
            ' Each batch line names its verb followed by the quoted archive and the quoted source.
            Assert.Contains("C3 """ & archive & """ """ & Path.Combine(src, "a.txt") & """", File.ReadAllText(Path.Combine(root, "c3.bat")))

            ClickBar(ec, 2)
            dialogs.Paths.Enqueue(src)
            ClickItem(ec, 2, 0)
            dialogs.Paths.Enqueue(archive)
            ClickItem(ec, 2, 1)
            dialogs.Paths.Enqueue(Path.Combine(root, "c4.bat"))
            ClickItem(ec, 2, 8)
            Assert.Contains("C4 """ & archive & """ """ & src & """", File.ReadAllText(Path.Combine(root, "c4.bat")))

            ClickBar(ec, 0)
            dialogs.Paths.Enqueue(archive)
            ClickItem(ec, 0, 0)
            dialogs.Paths.Enqueue(root)
            ClickItem(ec, 0, 1)
            dialogs.Paths.Enqueue(Path.Combine(root, "d2.bat"))
            ClickItem(ec, 0, 5)
            Assert.Contains("D2 """ & archive & """ """ & root & """", File.ReadAllText(Path.Combine(root, "d2.bat")))
        End Using
        ' The windows opened by the hand-on items outlive the Using block and are disposed here,
        ' so later tests do not find them open.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) TypeOf x Is BurnCDFrm OrElse TypeOf x Is FTPandMail.MailFrm OrElse TypeOf x Is FTPandMail.FtpTransfer OrElse TypeOf x Is PasswordKeeper).ToList()
            f.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub AdvancedInterfaceHelpLevelAndListMenu()
        Dim root = NewFolder(), src = MakeFiles(root)
        Using frm As New EncryptFrm, dialogs As New SecureDialogs()
            frm.Show()
            Dim ec = frm.EncryptCompress1
            ' Bar 6 shows a message containing "Help".
            ClickBar(ec, 6)
            Assert.Contains("Help", dialogs.AllText)
            ' The spin box value passes straight to the zlib level.
            ec.NumericUpDown1.Value = 3
            Assert.Equal(3, CInt(ec.AxZlib.Level))
            dialogs.Paths.Enqueue(src)
            ClickItem(ec, 1, 0)
            ' Adding src lists its three files, including the one in sub.
            Assert.Equal(3, ec.LVFS.Items.Count)
            ec.LVFS.Items(0).Selected = True
            ' Removing the selected entry must update both the list and the file count together.
            ec.MenuItem7.PerformClick()
            Assert.Equal(2, ec.LVFS.Items.Count)
            Assert.Equal(2, CInt(ec.addfold.FileNos))
        End Using
    End Sub

    <Fact>
    Public Sub BasicEncryptorArchiveOpensInTheBasicDecryptor()
        Dim root = NewFolder(), src = MakeFiles(root), archive = Path.Combine(root, "basic.exc"), out = Path.Combine(root, "out")
        Directory.CreateDirectory(out)
        Using enc As New BaseEncryptor, dec As New BaseDecryptor, dialogs As New SecureDialogs()
            enc.Show()
            Dim be = enc.BaseEncrypt1
            dialogs.Paths.Enqueue(Path.Combine(src, "b.bin"))
            ' TB1 button 1 adds a file, button 6 picks the archive and button 8 encrypts.
            ClickButton(be, "TB1_ButtonClick", be.TB1, 1)
            Validate(be.SymControl1, "BasicPass")
            dialogs.Paths.Enqueue(archive)
            ClickButton(be, "TB1_ButtonClick", be.TB1, 6)
            ClickButton(be, "TB1_ButtonClick", be.TB1, 8)
            Assert.Contains("Done", dialogs.AllText)

            dec.Show()
            Dim bd = dec.BaseDecrypt1
            dialogs.Paths.Enqueue(archive)
            ' ToolBar1 button 0 opens the archive, button 2 picks the output folder and button 4
            ' decrypts.
            ClickButton(bd, "ToolBar1_ButtonClick", bd.ToolBar1, 0)
            dialogs.Paths.Enqueue(out)
            ClickButton(bd, "ToolBar1_ButtonClick", bd.ToolBar1, 2)
            Validate(bd.SymControl1, "BasicPass")
            Dim temp = Directory.GetFiles(Path.GetTempPath())
            ClickButton(bd, "ToolBar1_ButtonClick", bd.ToolBar1, 4)
            AssertSame(src, out, "b.bin")
            Assert.Empty(Directory.GetFiles(Path.GetTempPath()).Except(temp))
            Assert.Equal(1, bd.LVFS.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub EncryptWizardArchiveOpensInTheDecryptWizard()
        Dim root = NewFolder(), src = MakeFiles(root), archive = Path.Combine(root, "wizard.exc"), out = Path.Combine(root, "out")
        Directory.CreateDirectory(out)
        Using we As New WizardEncrypt, wd As New WizardDecrypt, dialogs As New SecureDialogs()
            we.Show()
            dialogs.Paths.Enqueue(Path.Combine(src, "a.txt"))
            ' Button2 moves the wizard forward. Button6 and Button8 pick the file and the archive.
            we.Button6.PerformClick()
            we.Button2.PerformClick()
            dialogs.Paths.Enqueue(archive)
            we.Button8.PerformClick()
            we.Button2.PerformClick()
            ' Validating the password performs the encryption, so the archive exists before the
            ' final Button2.
            Validate(we.SymControl1, "WizPass")
            Assert.True(File.Exists(archive))
            we.Button2.PerformClick()
            Assert.True(we.IsDisposed)

            wd.Show()
            dialogs.Paths.Enqueue(archive)
            wd.Button4.PerformClick()
            wd.Button2.PerformClick()
            dialogs.Paths.Enqueue(out)
            wd.Button5.PerformClick()
            wd.Button2.PerformClick()
            Validate(wd.SymControl1, "WizPass")
            AssertSame(src, out, "a.txt")
            ' After decrypting, the wizard's Next button reads "Finish", and clicking it disposes
            ' the wizard.
            Assert.Equal("Finish", wd.Button2.Text)
            wd.Button2.PerformClick()
            Assert.True(wd.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub CommandLineC3ArchiveUnpacksWithD2()
        Dim root = NewFolder(), src = MakeFiles(root), archive = Path.Combine(root, "c3.exc"), out = Path.Combine(root, "out")
        Directory.CreateDirectory(out)
        Using dialogs As New SecureDialogs("LinePass", 5, 1)
            ' The password dialog this verb opens is filled with cipher 5 and hash 1.
            Module1.Main({"C3", archive, Path.Combine(src, "a.txt"), Path.Combine(src, "b.bin")})
            Assert.Contains("Successfully create archive", dialogs.AllText)
            Module1.Main({"D2", archive, out})
            Assert.Contains("Successfully unpack archive", dialogs.AllText)
        End Using
        AssertSame(src, out, "a.txt", "b.bin")
    End Sub

    <Fact>
    Public Sub CommandLineC4ArchiveUnpacksWithTheCVerb()
        Dim root = NewFolder(), src = MakeFiles(root), there = Path.Combine(root, "there")
        Directory.CreateDirectory(there)
        Using dialogs As New SecureDialogs("VerbPass", 6, 4)
            Module1.Main({"C4", Path.Combine(there, "c4.exc"), src})
            Assert.True(File.Exists(Path.Combine(there, "c4.exc")), dialogs.AllText)
            ' The verb and its path come as one argument with leading spaces. The archive is
            ' unpacked into the folder it sits in.
            Module1.Main({" C " & Path.Combine(there, "c4.exc")})
            Assert.Contains("Successfully unpack archive", dialogs.AllText)
        End Using
        AssertSame(src, Path.Combine(there, "src"), "a.txt", "b.bin", Path.Combine("sub", "c.txt"))
    End Sub

    <Fact>
    Public Sub BVerbArchiveOpensOnTheDecryptScreen()
        Dim root = NewFolder(), src = MakeFiles(root), out = Path.Combine(root, "out")
        Directory.CreateDirectory(out)
        Using dialogs As New SecureDialogs("OpenPass", 1, 0)
            ' EncryptFrm is left to the watch timer below, so the clock neither fills nor closes
            ' it.
            dialogs.Ignore.Add(GetType(EncryptFrm))
            Module1.Main({" B " & Path.Combine(src, "b.bin")})
            Assert.Contains("Successfully create secure archive", dialogs.AllText)
            Dim shown As Boolean
            Dim watch As New Timer With {.Interval = 100}
            ' The handler waits until the form is visible, stops its own timer so it runs only
            ' once, and then decrypts through bar 0.
            AddHandler watch.Tick, Sub()
                                       Dim frm = OpenForm(Of EncryptFrm)()
                                       If frm Is Nothing OrElse Not frm.Visible Then Return
                                       watch.Stop()
                                       Dim ec = frm.EncryptCompress1
                                       ' The decrypt screen must open on bar 0 with the archive
                                       ' named after b.bin, its extension changed to .exc.
                                       shown = ec.WOutlookBar1.ActiveBar Is ec.WOutlookBar1.Bars(0) AndAlso ec.addfold.ArchiveName = Path.Combine(src, "b.exc")
                                       dialogs.Paths.Enqueue(out)
                                       ClickItem(ec, 0, 1)
                                       ClickItem(ec, 0, 2)
                                       ClickItem(ec, 0, 3)
                                       frm.Close()
                                   End Sub
            watch.Start()
            Module1.Main({Path.Combine(src, "b.exc")})
            Assert.Contains("Select destination folder, set the password then press decrypt!", dialogs.AllText)
            Assert.True(shown)
        End Using
        AssertSame(src, out, "b.bin")
    End Sub

    <Fact>
    Public Sub BVerbArchiveOfAFileWithoutExtensionLiesBesideIt()
        Dim root = NewFolder(), src = MakeFiles(root), plain = Path.Combine(src, "notes")
        File.WriteAllText(plain, "no extension here")
        Using dialogs As New SecureDialogs("NotePass", 0, 0)
            Module1.Main({" B " & plain})
            ' A name without an extension gets ".exc" appended.
            Assert.Contains("Archive: " & plain & ".exc", dialogs.AllText)
        End Using
        Assert.True(File.Exists(plain & ".exc"))
    End Sub

    <Fact>
    Public Sub DecryptingAMissingArchiveLeavesNoFileBehind()
        Dim root = NewFolder(), missing = Path.Combine(root, "missing.exc")
        Using dialogs As New SecureDialogs()
            ' Decrypting a missing archive must report something and must not leave the missing
            ' path behind.
            Call New CryptDecrypt().Decrypt(missing, Path.Combine(root, "out.zxc"), "AnyPass")
            Assert.NotEmpty(dialogs.Texts)
        End Using
        Assert.False(File.Exists(missing))
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefusedAndTheWizardAsksAgain()
        Dim root = NewFolder(), src = MakeFiles(root), archive = Path.Combine(root, "wrong.exc"), out = Path.Combine(root, "out")
        Directory.CreateDirectory(out)
        Dim tmp = Path.GetTempFileName()
        Using z As New AxZLIBTOOLLib.AxZlibTool
            ' The archive is built directly, compressing a.txt into a temp file and encrypting
            ' that with cipher 3, hash 2.
            Call New CompressFiles().compress({Path.Combine(src, "a.txt")}, {"a.txt"}, tmp, z)
        End Using
        Call New CryptDecrypt().Encrypt(tmp, archive, 3, 2, "RightPass")
        Using wd As New WizardDecrypt, dialogs As New SecureDialogs()
            wd.Show()
            wd.TextBox1.Text = archive
            wd.Button2.PerformClick()
            wd.TextBox2.Text = out
            wd.Button2.PerformClick()
            Validate(wd.SymControl1, "WrongPass")
            ' Usually "Incorect hash!"; a wrong key can also misread the header's cipher digit and fail on that.
            Assert.NotEmpty(dialogs.Texts)
            ' A refused password writes nothing to the output folder.
            Assert.Empty(Directory.GetFileSystemEntries(out))
            ' The wizard stays on the password page, so validating again with the right password
            ' finishes the job.
            Assert.Same(wd.TabPage3, wd.TabControl1.SelectedTab)
            Validate(wd.SymControl1, "RightPass")
            AssertSame(src, out, "a.txt")
        End Using
    End Sub

    <Fact>
    Public Sub PasswordPanelRefusesShortOrUnconfirmedPasswords()
        Dim given As New List(Of String)
        Using frm As New Form, sym As New SymControl, dialogs As New SecureDialogs()
            frm.Controls.Add(sym)
            AddHandler sym.ValidatePassword, Sub(p) given.Add(p)
            frm.Show()
            ' Three pairs: too short, a mismatched confirmation, and a valid one. Only the last
            ' may reach ValidatePassword.
            For Each pair In {({"ab", "ab"}), ({"abc", "abd"}), ({"abc", "abc"})}
                Validate(sym, pair(0), pair(1))
                ' The wait gives the clock ticks to answer the refusal messages.
                WaitFor(Function() dialogs.Texts.Count >= 2 OrElse given.Count > 0, 300)
            Next
            Assert.Equal({"abc"}, given)
            Assert.Equal("abc", sym.EncryptionKey)
            Assert.Contains("at least 3 characters", dialogs.AllText)
            Assert.Contains("confirmation", dialogs.AllText)
        End Using
    End Sub

    <Fact>
    Public Sub EncryptWizardAsksForThePasswordAndFinishDoesNotEncryptAgain()
        Dim root = NewFolder(), src = MakeFiles(root), archive = Path.Combine(root, "once.exc")
        Using we As New WizardEncrypt, dialogs As New SecureDialogs()
            we.Show()
            ' The file is added directly instead of through a dialog.
            we.addfold.AddFiles({Path.Combine(src, "a.txt")})
            we.Button2.PerformClick()
            we.TextBox1.Text = archive
            we.Button2.PerformClick()
            we.Button2.PerformClick()
            ' Moving on with no validated password is refused with a message.
            Assert.Contains("Please set and validate the password!", dialogs.AllText)
            ' Button1 goes back a page.
            we.Button1.PerformClick()
            Assert.Same(we.TabPage2, we.TabControl1.SelectedTab)
            we.Button2.PerformClick()
            Validate(we.SymControl1, "OncePass")
            ' The archive's bytes are kept, so the final check shows that Finish did not write it
            ' again.
            Dim made = File.ReadAllBytes(archive)
            we.Button2.PerformClick()
            Assert.True(we.IsDisposed)
            Assert.Equal(made, File.ReadAllBytes(archive))
        End Using
    End Sub

    <Fact>
    Public Sub EveryCipherAndHashOfThePasswordDialogRoundTrips()
        Dim root = NewFolder(), plain = Path.Combine(root, "plain.bin")
        Dim bytes(5000) As Byte
        Call New System.Random(3).NextBytes(bytes)
        File.WriteAllBytes(plain, bytes)
        ' Hash is cipher Mod 5, so ciphers 0 to 4 use hashes 0 to 4 and ciphers 5, 6, 7 reuse
        ' hashes 0, 1, 2. For cipher 6 the dialog must report "pass6/6/1".
        For cipher = 0 To 7
            Dim got As String = Nothing
            Using f As New FrmOptions
                ' CloseMe hands over the password, algorithm and hash, joined here with "/" and
                ' split apart again below.
                AddHandler f.CloseMe, Sub(ps, al, hs) got = ps & "/" & al & "/" & hs
                f.Show()
                SecureDialogs.Fill(f, "pass" & cipher, cipher, cipher Mod 5)
            End Using
            Assert.Equal("pass" & cipher & "/" & cipher & "/" & (cipher Mod 5), got)
            Dim parts = got.Split("/"c), exc = Path.Combine(root, cipher & ".exc"), back = Path.Combine(root, cipher & ".out")
            ' The values reported by the dialog drive a real encrypt and decrypt, whose output
            ' must equal the 5,001 original bytes.
            Call New CryptDecrypt().Encrypt(plain, exc, CInt(parts(1)), CInt(parts(2)), parts(0))
            Call New CryptDecrypt().Decrypt(exc, back, parts(0))
            Assert.Equal(bytes, File.ReadAllBytes(back))
        Next
    End Sub

End Class
