Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32
Imports Xunit
Imports Dalvania

''' <summary>
''' Answers the modal windows opened on this thread and keeps their type names and texts. A file dialog
''' gets the next of Paths; OnModal may handle a window itself (return True); any other window is
''' answered with Answer.
''' </summary>
Friend NotInheritable Class WindowWatch
    Implements IDisposable
    Private WithEvents Clock As New System.Windows.Forms.Timer With {.Interval = 50}
    Public ReadOnly Paths As New Queue(Of String)
    Public ReadOnly Types As New List(Of String)
    Public ReadOnly Texts As New List(Of String)
    Public Answer As DialogResult = DialogResult.Cancel
    Public OnModal As Func(Of Form, Boolean)
    Private ReadOnly Answered As New HashSet(Of Form)

    Public Sub New()
        Clock.Start()
    End Sub

    Public ReadOnly Property AllText As String
        Get
            Return String.Join(vbLf, Texts)
        End Get
    End Property

    Public Shared Function Descendants(ByVal c As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In c.Controls
            all.Add(child)
            all.AddRange(Descendants(child))
        Next
        Return all
    End Function

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.IsDisposed OrElse Not (f.Modal AndAlso f.Visible) OrElse Answered.Contains(f) Then Continue For
            ' answered once each time it is shown
            Answered.Add(f)
            Dim shownForm = f
            Dim hidden As EventHandler = Nothing
            hidden = Sub()
                         If shownForm.Visible Then Return
                         Answered.Remove(shownForm)
                         RemoveHandler shownForm.VisibleChanged, hidden
                     End Sub
            AddHandler f.VisibleChanged, hidden
            Types.Add(f.GetType().Name)
            Texts.Add(ModalWatcher.TextOf(f))
            Dim all = Descendants(f)
            ' Mono's file dialog: an editable file name box and an Open or Save button
            Dim name = all.OfType(Of ComboBox).FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
            If name IsNot Nothing AndAlso Paths.Count > 0 Then
                name.Text = Paths.Dequeue()
                all.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save").PerformClick()
            ElseIf OnModal Is Nothing OrElse Not OnModal(f) Then
                f.DialogResult = Answer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Stop()
        Clock.Dispose()
    End Sub
End Class

Public Class InterfaceTests

    ''' <summary>The entries of Switchboard and All in one ("bar,item window mode"); S shown alone, M modal.</summary>
    Private Const MenuEntries As String =
        "0,0 Archive S; 0,1 BaseCompressor2 M; 0,2 BaseDecompress2 M; 0,3 BaseCFrm S; 0,4 BaseDFrm S; 0,5 CompressWizard M; 0,6 DecompressWizard M; 0,7 Helpfrm S;" &
        "1,0 EncryptFrm S; 1,1 BaseEncryptor S; 1,2 BaseDecryptor S; 1,3 WizardEncrypt M; 1,4 WizardDecrypt M; 1,5 EncryptionOptions S; 1,6 Helpfrm S;" &
        "2,0 SteganoForm S; 2,1 WizardHideFrm M; 2,2 WizardUnHideFrm M; 2,3 Helpfrm S;" &
        "3,0 ShredderFrm M; 3,1 SystemCleaner S; 3,2 WizardShreddder S; 3,3 ShredderFrm1 S; 3,4 Helpfrm S;" &
        "4,0 SynchroFolder S; 4,1 BurnCDFrm S; 4,2 FtpTransfer S; 4,3 MailFrm S; 4,4 HTTPFrm S; 4,5 SimplePad S; 4,6 Helpfrm S;" &
        "5,0 CompressWizard M; 5,1 DecompressWizard M; 5,2 WizardEncrypt M; 5,3 WizardDecrypt M; 5,4 WizardHideFrm M; 5,5 WizardUnHideFrm M; 5,6 WizardShreddder M; 5,7 Helpfrm S;" &
        "6,0 ToolsProcessViewFrm S; 6,2 ToolsEnvironmentFrm S; 6,3 ToolsRegistryFrm S; 6,4 ToolsEventsLogFrm S; 6,5 ToolsADSFrm S; 6,6 ToolsWindowsFrm S; 6,7 ToolsFindFilesFrm S; 6,8 Helpfrm S;" &
        "7,0 Helpfrm S; 7,1 About S"
    ' The services manager (6,1) is left out everywhere: Mono's ServiceController is not implemented.

    ''' <summary>Runs a job on a UI thread of its own, so that Application.Exit only ends that thread's windows.</summary>
    Private Shared Sub OnUiThread(ByVal job As Action)
        Dim failure As Exception = Nothing
        Dim earlier = Application.OpenForms.Cast(Of Form).ToList()
        Dim t As New Thread(Sub()
                                Try
                                    job()
                                Catch ex As Exception
                                    failure = ex
                                Finally
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).Except(earlier).ToList()
                                        f.Dispose()
                                    Next
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Raises a control's Click as a user's click does (labels and side bar items too).</summary>
    Private NotInheritable Class Clicker
        Inherits Control
        Public Shared Sub Click(ByVal target As Control)
            Using k As New Clicker
                k.InvokeOnClick(target, EventArgs.Empty)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' The help pages ship beside the program, and Helpfrm looks for them beside the executable: under the
    ''' test host that is the host's folder, so they are put there as an install would.
    ''' </summary>
    Private Shared Sub InstallHelpPages()
        Dim target = Path.GetDirectoryName(Application.ExecutablePath)
        Dim source = AppDomain.CurrentDomain.BaseDirectory
        Directory.CreateDirectory(Path.Combine(target, "xidietechnical"))
        For Each page In Directory.GetFiles(source, "*.rtf").Concat(Directory.GetFiles(Path.Combine(source, "xidietechnical")))
            File.Copy(page, Path.Combine(target, page.Substring(source.Length).TrimStart(Path.DirectorySeparatorChar)), True)
        Next
    End Sub

    Public Sub New()
        InstallHelpPages()
    End Sub

    Private Shared Sub CallHandler(ByVal owner As Object, ByVal name As String, ByVal ParamArray args As Object())
        owner.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(owner, args)
    End Sub

    Private Shared Sub ClickToolBar(ByVal owner As Form, ByVal bar As ToolBar, ByVal tag As String)
        Dim button = bar.Buttons.Cast(Of ToolBarButton).First(Function(b) CStr(b.Tag) = tag)
        CallHandler(owner, "ToolBar1_ButtonClick", bar, New ToolBarButtonClickEventArgs(button))
    End Sub

    Private Shared Function Shown() As List(Of Form)
        Return Application.OpenForms.Cast(Of Form).Where(Function(f) Not f.IsDisposed AndAlso f.Visible AndAlso f.TopLevel).ToList()
    End Function

    Private Shared Function Named(Of T As Control)(ByVal owner As Control, ByVal name As String) As T
        Return WindowWatch.Descendants(owner).OfType(Of T).First(Function(c) c.Name = name)
    End Function

    ''' <summary>A control the designer declared on the form (names repeat inside framed windows).</summary>
    Private Shared Function Declared(Of T As Control)(ByVal owner As Form, ByVal name As String) As T
        Return CType(owner.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner), T)
    End Function

    Private Shared Function Captioned(Of T As Control)(ByVal owner As Control, ByVal text As String) As T
        Return WindowWatch.Descendants(owner).OfType(Of T).First(Function(c) c.Text = text)
    End Function

    ''' <summary>An XP task item as the user reaches it: its group opened, then clicked.</summary>
    Private Shared Sub ClickTask(ByVal item As XPExplorerBar.TaskItem)
        CType(item.Parent, XPExplorerBar.Expando).Collapsed = False
        item.PerformClick()
    End Sub

    ''' <summary>
    ''' Clicks each entry ("key window mode"; ";" between entries) and checks the window it opens and how:
    ''' F framed in the WFrame pane, S shown as a window of its own, M modal. Windows opened are closed again,
    ''' and no entry may report an error.
    ''' </summary>
    Private Shared Sub CheckEntries(ByVal entries As String, ByVal click As Action(Of String), Optional ByVal frame As Func(Of Form) = Nothing)
        Using watch As New WindowWatch
            For Each entry In entries.Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim parts = entry.Trim().Split(" "c)
                Dim before = Shown()
                watch.Types.Clear()
                watch.Texts.Clear()
                WaitFor(Function() False, 50)
                click(parts(0))
                WaitFor(Function() False, 100)
                Dim opened = Shown().Except(before).ToList()
                Select Case parts(2)
                    Case "F"
                        Dim framed = frame()
                        Assert.True(framed IsNot Nothing AndAlso Not framed.IsDisposed AndAlso framed.GetType().Name = parts(1) AndAlso Not framed.TopLevel AndAlso framed.Visible,
                                    entry & " framed: " & If(framed Is Nothing, "nothing", framed.GetType().Name))
                    Case "S"
                        Assert.True(opened.Any(Function(f) f.GetType().Name = parts(1) AndAlso Not f.Modal), entry & " shown: " & String.Join(",", opened.Select(Function(f) f.GetType().Name)))
                    Case "M"
                        Assert.True(watch.Types.Contains(parts(1)), entry & " modal: " & String.Join(",", watch.Types))
                End Select
                ' the environment viewer shows Mono's missing WMI as an error on its first page
                If parts(1) <> "ToolsEnvironmentFrm" Then Assert.False(watch.Types.Contains("MsgBoxFrm"), entry & ": " & watch.AllText)
                For Each f In opened
                    f.Dispose()
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub LauncherChoicesOpenTheirWindowAndHideToTheTrayMenu()
        OnUiThread(Sub()
                       Dim choices = {"TaskItem1 StartUp", "TaskItem2 DinamicFrm3", "TaskItem3 DinamicFrm1", "TaskItem4 DinamicFrm2", "TaskItem5 AdvancedFrm", "TaskItem6 PasswordKeeper"}
                       Dim launcher As SwitchInterface = Nothing
                       For Each choice In choices
                           Dim parts = choice.Split(" "c)
                           launcher = New SwitchInterface
                           launcher.Show()
                           Dim before = Shown()
                           Declared(Of XPExplorerBar.TaskItem)(launcher, parts(0)).PerformClick()
                           Dim opened = Shown().Except(before).ToList()
                           Assert.True(opened.Any(Function(f) f.GetType().Name = parts(1)), choice)
                           Assert.False(launcher.Visible, choice)
                           Assert.Same(launcher.ContextMenu1, launcher.NotifyIcon1.ContextMenu)
                           opened.ForEach(Sub(f) f.Dispose())
                       Next
                       ' the tray menu repeats the choices
                       CheckEntries("MenuItem1 StartUp S; MenuItem3 DinamicFrm3 S; MenuItem5 DinamicFrm1 S; MenuItem7 DinamicFrm2 S; MenuItem12 AdvancedFrm S; MenuItem10 PasswordKeeper S",
                                    Sub(name) CType(launcher.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(launcher), MenuItem).PerformClick())
                       ' Quit asks first
                       Dim classic As New StartUp
                       Using watch As New WindowWatch With {.Answer = DialogResult.No}
                           launcher.MenuItem9.PerformClick()
                           Assert.Contains("Are you sure?", watch.AllText)
                           Assert.True(classic.Visible)
                           watch.Answer = DialogResult.Yes
                           launcher.MenuItem9.PerformClick()
                           WaitFor(Function() Shown().Count = 0, 3000)
                       End Using
                       Assert.Empty(Shown())
                   End Sub)
    End Sub

    <Fact>
    Public Sub ClassicInterfaceEntriesOpenTheirWindows()
        OnUiThread(Sub()
                       Dim classic As New StartUp
                       Dim entries = "0,0 Archive F; 0,1 BaseCompressor2 F; 0,2 BaseDecompress2 F; 0,3 BaseCFrm F; 0,4 BaseDFrm F; 0,5 CompressWizard F; 0,6 DecompressWizard F; 0,7 Helpfrm F;" &
                           "1,0 EncryptFrm F; 1,1 BaseEncryptor F; 1,2 BaseDecryptor F; 1,3 WizardEncrypt F; 1,4 WizardDecrypt F; 1,5 EncryptionOptions F; 1,6 Helpfrm F;" &
                           "2,0 SteganoForm F; 2,1 WizardHideFrm S; 2,2 WizardUnHideFrm S; 2,3 Helpfrm F;" &
                           "3,0 ShredderFrm F; 3,1 SystemCleaner F; 3,2 WizardShreddder F; 3,3 ShredderFrm1 F; 3,4 Helpfrm F;" &
                           "4,0 SynchroFolder F; 4,1 BurnCDFrm F; 4,2 FtpTransfer F; 4,3 MailFrm F; 4,4 HTTPFrm F; 4,5 SimplePad F; 4,6 Helpfrm F;" &
                           "5,0 CompressWizard M; 5,1 DecompressWizard M; 5,2 WizardEncrypt M; 5,3 WizardDecrypt M; 5,4 WizardHideFrm M; 5,5 WizardUnHideFrm M; 5,6 WizardShreddder M; 5,7 Helpfrm F;" &
                           "6,0 ToolsProcessViewFrm F; 6,2 ToolsEnvironmentFrm F; 6,3 ToolsRegistryFrm F; 6,4 ToolsEventsLogFrm F; 6,5 ToolsADSFrm F; 6,6 ToolsWindowsFrm F; 6,7 ToolsFindFilesFrm F; 6,8 Helpfrm F;" &
                           "7,0 Helpfrm F; 7,1 About F; 7,2 License F; 7,3 DalvaniaFrm F; 8,3 PasswordKeeper S"
                       ' each entry by its bar and item in the side bar
                       CheckEntries(entries, Sub(pair)
                                                 Dim p = pair.Split(","c)
                                                 Clicker.Click(WindowWatch.Descendants(classic.WOutlookBar1).Where(Function(c) c.GetType().Name = "BarButton").ElementAt(CInt(p(0))))
                                                 WaitFor(Function() False, 100)
                                                 Clicker.Click(WindowWatch.Descendants(classic.WOutlookBar1).Where(Function(c) c.GetType().Name = "ItemButton").ElementAt(CInt(p(1))))
                                             End Sub, Function() classic.WFrame1.Frame_Form)
                       ' the main menu and the tool bar reach them too
                       CheckEntries("7,1 About F", Sub(pair) classic.MainMenu1.MenuItems(7).MenuItems(1).PerformClick(), Function() classic.WFrame1.Frame_Form)
                       CheckEntries("5 CompressWizard M", Sub(tag) ClickToolBar(classic, classic.ToolBar1, tag))
                       ' switching hides the classic window; Exit ends the application
                       CheckEntries("8,0 DinamicFrm3 S", Sub(pair) classic.MainMenu1.MenuItems(8).MenuItems(0).PerformClick())
                       Assert.False(classic.Visible)
                       Dim xp As New DinamicFrm3
                       xp.Show()
                       ClickToolBar(classic, classic.ToolBar1, "9")
                       WaitFor(Function() Shown().Count = 0, 3000)
                       Assert.Empty(Shown())
                   End Sub)
    End Sub

    <Fact>
    Public Sub XpInterfaceEntriesOpenTheirWindows()
        OnUiThread(Sub()
                       Dim xp As New DinamicFrm3
                       xp.Show()
                       Dim entries = "TaskItem1 Archive F; TaskItem54 BaseCompressor2 F; TaskItem55 BaseDecompress2 F; TaskItem2 BaseCFrm F; TaskItem3 BaseDFrm F; TaskItem4 CompressWizard F; TaskItem5 DecompressWizard F; TaskItem6 Helpfrm F;" &
                           "TaskItem7 EncryptFrm F; TaskItem8 BaseEncryptor F; TaskItem9 BaseDecryptor F; TaskItem10 WizardEncrypt F; TaskItem11 WizardDecrypt F; TaskItem56 EncryptionOptions F; TaskItem12 Helpfrm F;" &
                           "TaskItem13 SteganoForm F; TaskItem16 WizardHideFrm S; TaskItem17 WizardUnHideFrm S; TaskItem18 Helpfrm F;" &
                           "TaskItem14 ShredderFrm F; TaskItem15 SystemCleaner F; TaskItem19 WizardShreddder S; TaskItem53 ShredderFrm1 F; TaskItem20 Helpfrm F;" &
                           "TaskItem21 SynchroFolder F; TaskItem22 BurnCDFrm F; TaskItem23 FtpTransfer F; TaskItem24 MailFrm F; TaskItem25 HTTPFrm F; TaskItem52 SimplePad F;" &
                           "TaskItem27 CompressWizard M; TaskItem28 DecompressWizard M; TaskItem29 WizardEncrypt M; TaskItem30 WizardDecrypt M; TaskItem31 WizardHideFrm M; TaskItem32 WizardUnHideFrm M; TaskItem33 WizardShreddder M; TaskItem34 Helpfrm F;" &
                           "TaskItem35 ToolsProcessViewFrm F; TaskItem37 ToolsEnvironmentFrm F; TaskItem38 ToolsRegistryFrm F; TaskItem39 ToolsEventsLogFrm F; TaskItem40 ToolsADSFrm F; TaskItem41 ToolsWindowsFrm F; TaskItem42 ToolsFindFilesFrm F; TaskItem43 Helpfrm F;" &
                           "TaskItem44 Helpfrm F; TaskItem45 About F; TaskItem57 PasswordKeeper S"
                       CheckEntries(entries, Sub(name) ClickTask(Declared(Of XPExplorerBar.TaskItem)(xp, name)), Function() xp.WFrame1.Frame_Form)
                       ' the tool bar opens and closes every group
                       Dim groups = WindowWatch.Descendants(xp).OfType(Of XPExplorerBar.Expando).ToList()
                       ClickToolBar(xp, xp.ToolBar1, "1")
                       Assert.True(groups.All(Function(g) g.Collapsed))
                       ClickToolBar(xp, xp.ToolBar1, "0")
                       Assert.True(groups.All(Function(g) Not g.Collapsed))
                       ' switching opens the other interface and closes this one; Quit ends the application
                       CheckEntries("TaskItem48 StartUp S; TaskItem49 DinamicFrm1 S; TaskItem50 DinamicFrm2 S",
                                    Sub(name)
                                        xp = New DinamicFrm3
                                        xp.Show()
                                        ClickTask(Declared(Of XPExplorerBar.TaskItem)(xp, name))
                                        Assert.True(xp.IsDisposed, name)
                                    End Sub)
                       CheckEntries("3 DinamicFrm1 S", Sub(tag)
                                                           xp = New DinamicFrm3
                                                           xp.Show()
                                                           ClickToolBar(xp, xp.ToolBar1, tag)
                                                       End Sub)
                       xp = New DinamicFrm3
                       xp.Show()
                       ClickTask(xp.TaskItem51)
                       WaitFor(Function() Shown().Count = 0, 3000)
                       Assert.Empty(Shown())
                   End Sub)
    End Sub

    <Fact>
    Public Sub SwitchboardEntriesOpenTheirWindows()
        OnUiThread(Sub()
                       ' the main menu opens each category in place of itself
                       For category = 0 To 7
                           Dim menu As New DinamicFrm1(8)
                           menu.Show()
                           Dim before = Shown()
                           Named(Of Button)(menu, "btn" & category).PerformClick()
                           Dim opened = Shown().Except(before).OfType(Of DinamicFrm1).Single()
                           Assert.True(menu.IsDisposed)
                           ' and each category's last button goes back to the main menu
                           Dim buttons = WindowWatch.Descendants(opened).OfType(Of OtherControls.ElongatedButton).Where(Function(b) b.Name.StartsWith("btn")).ToList()
                           Assert.Equal("Main menu", buttons.Last().Text)
                           buttons.Last().PerformClick()
                           Assert.True(opened.IsDisposed)
                           Shown().OfType(Of DinamicFrm1).Single().Dispose()
                       Next
                       ' each entry in its category window
                       CheckEntries(MenuEntries, Sub(pair)
                                                     Dim p = pair.Split(","c)
                                                     Dim category As New DinamicFrm1(CInt(p(0)))
                                                     category.Show()
                                                     Named(Of Button)(category, "btn" & p(1)).PerformClick()
                                                 End Sub)
                       ' the buttons on top switch interface; Quit ends the application
                       CheckEntries("ElongatedButton4 StartUp S; ElongatedButton2 DinamicFrm2 S; ElongatedButton3 DinamicFrm3 S",
                                    Sub(name)
                                        Dim menu As New DinamicFrm1(8)
                                        menu.Show()
                                        Named(Of Button)(menu, name).PerformClick()
                                        Assert.True(menu.IsDisposed)
                                    End Sub)
                       Dim last As New DinamicFrm1(8)
                       last.Show()
                       last.ElongatedButton1.PerformClick()
                       WaitFor(Function() Shown().Count = 0, 3000)
                       Assert.Empty(Shown())
                   End Sub)
    End Sub

    <Fact>
    Public Sub AllInOneEntriesOpenTheirWindows()
        OnUiThread(Sub()
                       Dim all As New DinamicFrm2
                       all.Show()
                       CheckEntries(MenuEntries, Sub(pair)
                                                     Dim p = pair.Split(","c)
                                                     Clicker.Click(Named(Of Control)(Named(Of Control)(all.Panel1, "ELX" & p(0)), "LbX" & p(1)))
                                                 End Sub)
                       ' the tool bar switches interface; Quit ends the application
                       CheckEntries("0 StartUp S; 1 DinamicFrm1 S; 2 DinamicFrm3 S",
                                    Sub(tag)
                                        all = New DinamicFrm2
                                        all.Show()
                                        ClickToolBar(all, all.ToolBar1, tag)
                                        Assert.True(all.IsDisposed)
                                    End Sub)
                       all = New DinamicFrm2
                       all.Show()
                       ClickToolBar(all, all.ToolBar1, "3")
                       WaitFor(Function() Shown().Count = 0, 3000)
                       Assert.Empty(Shown())
                   End Sub)
    End Sub

    <Fact>
    Public Sub CopyrightAndLicenceEntriesOpenTheWindowTheyName()
        OnUiThread(Sub()
                       Dim switchboard As New DinamicFrm1(7)
                       switchboard.Show()
                       CheckEntries("Copyright DalvaniaFrm S; License License S", Sub(text) Captioned(Of Button)(switchboard, text).PerformClick())
                       Dim all As New DinamicFrm2
                       all.Show()
                       CheckEntries("Copyright DalvaniaFrm S; License License S", Sub(text) Clicker.Click(Captioned(Of Label)(Named(Of Control)(all.Panel1, "ELX7"), text)))
                       Dim xp As New DinamicFrm3
                       xp.Show()
                       CheckEntries("Copyright DalvaniaFrm F; Licence License F", Sub(text) ClickTask(Captioned(Of XPExplorerBar.TaskItem)(xp.Expando8, text)), Function() xp.WFrame1.Frame_Form)
                   End Sub)
    End Sub

    <Fact>
    Public Sub XpBackupHelpOpensTheBackupTopic()
        OnUiThread(Sub()
                       Dim xp As New DinamicFrm3
                       xp.Show()
                       CheckEntries("Help Helpfrm F", Sub(text) ClickTask(Captioned(Of XPExplorerBar.TaskItem)(xp.Expando5, text)), Function() xp.WFrame1.Frame_Form)
                       Assert.StartsWith("Backup tools", CType(xp.WFrame1.Frame_Form, Helpfrm).RTF1.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub EveryStartRegistersTheArchiveTypesAndVerbs()
        For Each name In {".zxc", ".exc", "Dalvania_archive", "Dalvania_secure_archive", "*\Shell\Add to Dalvania archive"}
            Registry.ClassesRoot.DeleteSubKeyTree(name, False)
        Next
        ' Windows always has the key for every file; Mono's registry starts empty
        Registry.ClassesRoot.CreateSubKey("*").Close()
        ' a two-character argument that names no switch: only the registration runs
        Module1.Main(New String() {"ZZ"})
        Dim root = Registry.ClassesRoot
        Assert.Equal("Dalvania_archive", root.OpenSubKey(".zxc").GetValue(""))
        Assert.Equal("Dalvania_secure_archive", root.OpenSubKey(".exc").GetValue(""))
        Assert.EndsWith(",2", CStr(root.OpenSubKey("Dalvania_secure_archive\DefaultIcon").GetValue("")))
        Assert.EndsWith(""" %1""", CStr(root.OpenSubKey("Dalvania_archive\Shell\Open\Command").GetValue("")))
        Assert.EndsWith(" C %1""", CStr(root.OpenSubKey("Dalvania_archive\Shell\Unpack Dalvania archive1\Command").GetValue("")))
        Assert.Equal("Decrypt and unpack to current folder", root.OpenSubKey("Dalvania_secure_archive\Shell\Unpack Dalvania secure archive1").GetValue(""))
        Assert.EndsWith(" A %1""", CStr(root.OpenSubKey("*\Shell\Add to Dalvania archive\Command").GetValue("")))
        Assert.Equal("Dalvania.exe", Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\.exc").GetValue("Application"))
    End Sub

    <Fact>
    Public Sub HelpTopicsLoadTheirPage()
        OnUiThread(Sub()
                       Dim help As New Helpfrm(3)
                       help.Show()
                       Assert.StartsWith("Steganography", help.RTF1.Text)
                       Dim topics = {"TaskItem10 Dalvania Security Suite - Overview", "TaskItem4 Compress and decompress archives", "TaskItem5 Secure archives",
                                     "TaskItem6 Steganography", "TaskItem7 Shredder", "TaskItem8 Backup tools", "TaskItem9 System utilities", "TaskItem14 Password keeper"}
                       For Each topic In topics
                           Dim item = topic.Substring(0, topic.IndexOf(" "c))
                           Declared(Of XPExplorerBar.TaskItem)(help, item).PerformClick()
                           Assert.StartsWith(topic.Substring(item.Length + 1), help.RTF1.Text)
                       Next
                   End Sub)
    End Sub

    <Fact>
    Public Sub HelpSearchFindsWrapsAndReports()
        OnUiThread(Sub()
                       Dim help As New Helpfrm
                       help.Show()
                       Using watch As New WindowWatch With {.Answer = DialogResult.OK}
                           ' found whatever the case, each click the next match, then round to the first again
                           help.XpTextBox1.Text = "ARCHIVE"
                           Dim text = help.RTF1.Text.ToUpper()
                           Dim places As New List(Of Integer)
                           Dim place = text.IndexOf("ARCHIVE")
                           While place >= 0
                               places.Add(place)
                               place = text.IndexOf("ARCHIVE", place + 1)
                           End While
                           Assert.True(places.Count > 1)
                           For Each expected In places.Concat({places(0)})
                               help.Button1.PerformClick()
                               Assert.Equal(expected, help.RTF1.SelectionStart)
                               Assert.Equal("archive", help.RTF1.SelectedText.ToLower())
                           Next
                           Assert.Empty(watch.Texts)
                           help.XpTextBox1.Text = "no such words"
                           help.Button1.PerformClick()
                           Assert.Contains("Text not found!", watch.AllText)
                           ' a double click empties the box; searching for nothing asks for a topic
                           CallHandler(help, "XpTextBox1_DoubleClick", help.XpTextBox1, EventArgs.Empty)
                           help.Button1.PerformClick()
                           Assert.Contains("Enter a topic to search", watch.AllText)
                       End Using
                   End Sub)
    End Sub

    ''' <summary>The pages a print preview shows, as printing the same document sends them.</summary>
    Private Shared Function PreviewPages(ByVal preview As Form) As Integer
        Dim document = CType(preview, PrintPreviewDialog).Document
        Dim controller As New PreviewPrintController
        document.PrintController = controller
        document.Print()
        Return controller.GetPreviewPageInfo().Length
    End Function

    <Fact>
    Public Sub HelpPrintPreviewPageSetupAndHtmlFormat()
        OnUiThread(Sub()
                       Dim help As New Helpfrm(4)
                       help.Show()
                       Dim pages As New List(Of Integer)
                       Using watch As New WindowWatch
                           watch.OnModal = Function(f)
                                               If TypeOf f Is PrintPreviewDialog Then pages.Add(PreviewPages(f))
                                               Return False
                                           End Function
                           help.TaskItem1.PerformClick()
                           Assert.Single(watch.Types)
                           Assert.DoesNotContain("MessageBoxForm", watch.Types)
                           help.TaskItem2.PerformClick()
                           ' a topic longer than a page goes on over several pages
                           help.RTF1.Text = String.Join(vbLf, Enumerable.Range(1, 200).Select(Function(i) "Line " & i & " of a long topic"))
                           help.TaskItem2.PerformClick()
                           Assert.Equal(1, pages(0))
                           Assert.InRange(pages(1), 3, 6)
                           ' the HTML pages open on the topic shown last
                           help.TaskItem15.PerformClick()
                           Assert.Equal("HTMLHelp", watch.Types.Last())
                           Assert.Contains("The shredder overwrites files", watch.Texts.Last())
                           Assert.False(watch.Types.Contains("MsgBoxFrm"), watch.AllText)
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub LicenceShowsTheAgreementWithPreviewAndPageSetup()
        OnUiThread(Sub()
                       Dim licence As New License
                       licence.Show()
                       Assert.StartsWith("Dalvania Security Suite License Agreement", licence.TextBox1.Text)
                       Dim pages As Integer
                       Using watch As New WindowWatch
                           watch.OnModal = Function(f)
                                               If TypeOf f Is PrintPreviewDialog Then pages = PreviewPages(f)
                                               Return False
                                           End Function
                           licence.Button2.PerformClick()
                           licence.Button3.PerformClick()
                           Assert.Equal({"PrintPreviewDialog"}, watch.Types.Take(1))
                           Assert.Equal(2, watch.Types.Count)
                           Assert.False(watch.Types.Contains("MsgBoxFrm"), watch.AllText)
                       End Using
                       Assert.Equal(1, pages)
                   End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsNameVersionAndCopyrightAndOkCloses()
        OnUiThread(Sub()
                       Dim help As New Helpfrm
                       help.Show()
                       Dim closedByOk As Boolean
                       Using watch As New WindowWatch
                           watch.OnModal = Function(f)
                                               If TypeOf f IsNot About Then Return False
                                               AddHandler f.FormClosing, Sub() closedByOk = True
                                               Captioned(Of Button)(f, "OK").PerformClick()
                                               Return closedByOk
                                           End Function
                           help.TaskItem11.PerformClick()
                           Assert.Equal({"About"}, watch.Types)
                           Assert.Contains("Dalvania Security Suite", watch.AllText)
                           Assert.Contains("Version " & GetType(About).Assembly.GetName().Version.ToString(), watch.AllText)
                           Assert.Contains("Copyright (C):2004-2006 Alex Martin", watch.AllText)
                       End Using
                       Assert.True(closedByOk)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ExpertModeHoldsTheArchiveControlsOneTabEach()
        OnUiThread(Sub()
                       Dim expert As New AdvancedFrm
                       expert.Show()
                       Dim kinds = {GetType(TreeCompressor), GetType(FullCompressor2), GetType(BaseCompressor), GetType(BaseDecompress)}
                       Assert.Equal(kinds.Length, expert.TabControl1.TabPages.Count)
                       For i = 0 To kinds.Length - 1
                           expert.TabControl1.SelectedIndex = i
                           WaitFor(Function() False, 100)
                           Dim page = expert.TabControl1.TabPages(i)
                           Assert.IsType(kinds(i), page.Controls(0))
                           Assert.True(page.Controls(0).Visible AndAlso page.Controls(0).Width >= page.ClientSize.Width)
                       Next
                   End Sub)
    End Sub

    <Fact>
    Public Sub QuickNotepadSavesAndOpensText()
        Dim folder = NewFolder()
        Dim first = Path.Combine(folder, "first.txt")
        Dim second = Path.Combine(folder, "second.txt")
        OnUiThread(Sub()
                       Dim xp As New DinamicFrm3
                       xp.Show()
                       ClickTask(xp.TaskItem52)
                       Dim pad = xp.WFrame1.Frame_Form
                       Dim box = WindowWatch.Descendants(pad).OfType(Of TextBox).Single()
                       Dim menu = WindowWatch.Descendants(pad).OfType(Of MenuStrip).Single()
                       Dim command = Function(text As String) CType(menu.Items(0), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text.Replace("&", "") = text)
                       Using watch As New WindowWatch
                           watch.Paths.Enqueue(first)
                           box.Text = "first note" & vbCrLf & "second line"
                           command("Save").PerformClick()
                           Assert.Equal(box.Text, File.ReadAllText(first))
                           ' once named, Save writes the same file again without asking
                           box.AppendText("!")
                           command("Save").PerformClick()
                           Assert.Equal("first note" & vbCrLf & "second line!", File.ReadAllText(first))
                           watch.Paths.Enqueue(second)
                           box.Text = "another"
                           command("Save as...").PerformClick()
                           Assert.Equal("another", File.ReadAllText(second))
                           command("New").PerformClick()
                           Assert.Equal("", box.Text)
                           watch.Paths.Enqueue(first)
                           command("Open...").PerformClick()
                           Assert.Equal("first note" & vbCrLf & "second line!", box.Text)
                           Assert.Equal(3, watch.Types.Count)
                       End Using
                   End Sub)
    End Sub
End Class
