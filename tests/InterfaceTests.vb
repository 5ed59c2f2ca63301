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
    ''' <summary>
    ''' A Windows Forms timer ticks on the thread that created it, and it keeps ticking inside the
    ''' loop a modal ShowDialog runs. That is how this watch sees and answers modal windows of its
    ''' own thread. Every tick looks at all open forms.
    ''' </summary>
    Private WithEvents Clock As New System.Windows.Forms.Timer With {.Interval = 50}
    ''' <summary>
    ''' Each file dialog takes the next queued path in order. When the queue is empty, a file dialog
    ''' is treated like any other window.
    ''' </summary>
    Public ReadOnly Paths As New Queue(Of String)
    Public ReadOnly Types As New List(Of String)
    Public ReadOnly Texts As New List(Of String)
    ''' <summary>
    ''' A window that neither a queued path nor OnModal handles is closed with this result; it is
    ''' Cancel unless set.
    ''' </summary>
    Public Answer As DialogResult = DialogResult.Cancel
    Public OnModal As Func(Of Form, Boolean)
    ''' <summary>
    ''' This holds the forms answered while they are visible. An entry is dropped once its form
    ''' hides, so the same form shown modally again is answered again.
    ''' </summary>
    Private ReadOnly Answered As New HashSet(Of Form)

    Public Sub New()
        Clock.Start()
    End Sub

    Public ReadOnly Property AllText As String
        Get
            Return String.Join(vbLf, Texts)
        End Get
    End Property

    ''' <summary>
    ''' Walks depth-first, adding each child before that child's own descendants. The starting
    ''' control is not included.
    ''' </summary>
    Public Shared Function Descendants(ByVal c As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In c.Controls
            all.Add(child)
            all.AddRange(Descendants(child))
        Next
        Return all
    End Function

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        ' A copy of OpenForms is iterated, because answering a form can close it and change the
        ' collection during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.IsDisposed OrElse Not (f.Modal AndAlso f.Visible) OrElse Answered.Contains(f) Then Continue For
            ' answered once each time it is shown
            Answered.Add(f)
            Dim shownForm = f
            Dim hidden As EventHandler = Nothing
            ' The handler waits until the form is no longer visible, then releases it from
            ' Answered and unhooks itself, so handlers don't pile up on a form that is shown many
            ' times.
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
            ' With no path queued, a file dialog falls through to OnModal and Answer, which closes
            ' it with Cancel by default.
            If name IsNot Nothing AndAlso Paths.Count > 0 Then
                name.Text = Paths.Dequeue()
                ' The button is matched on its text with "&" removed. First throws if neither
                ' button is found, and that failure surfaces from the timer tick.
                all.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save").PerformClick()
            ElseIf OnModal Is Nothing OrElse Not OnModal(f) Then
                ' Setting DialogResult on a modal form ends its ShowDialog with that result. When
                ' OnModal returns True, it has handled the window itself and this line is skipped.
                f.DialogResult = Answer
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stopping the clock ends the answering. Windows opened after Dispose are left open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Stop()
        Clock.Dispose()
    End Sub
End Class

Public Class InterfaceTests

    ''' <summary>
    ''' The windows behind bars 0-7, by bar and item, in every interface. Left out: the services manager (6,1;
    ''' Mono has no ServiceController) and Copyright/License (7,2 and 7,3), which have a test of their own.
    ''' </summary>
    Private Const Windows As String =
        "0,0 Archive; 0,1 BaseCompressor2; 0,2 BaseDecompress2; 0,3 BaseCFrm; 0,4 BaseDFrm; 0,5 CompressWizard; 0,6 DecompressWizard; 0,7 Helpfrm;" &
        "1,0 EncryptFrm; 1,1 BaseEncryptor; 1,2 BaseDecryptor; 1,3 WizardEncrypt; 1,4 WizardDecrypt; 1,5 EncryptionOptions; 1,6 Helpfrm;" &
        "2,0 SteganoForm; 2,1 WizardHideFrm; 2,2 WizardUnHideFrm; 2,3 Helpfrm; 3,0 ShredderFrm; 3,1 SystemCleaner; 3,2 WizardShreddder; 3,3 ShredderFrm1; 3,4 Helpfrm;" &
        "4,0 SynchroFolder; 4,1 BurnCDFrm; 4,2 FtpTransfer; 4,3 MailFrm; 4,4 HTTPFrm; 4,5 SimplePad; 4,6 Helpfrm;" &
        "5,0 CompressWizard; 5,1 DecompressWizard; 5,2 WizardEncrypt; 5,3 WizardDecrypt; 5,4 WizardHideFrm; 5,5 WizardUnHideFrm; 5,6 WizardShreddder; 5,7 Helpfrm;" &
        "6,0 ToolsProcessViewFrm; 6,2 ToolsEnvironmentFrm; 6,3 ToolsRegistryFrm; 6,4 ToolsEventsLogFrm; 6,5 ToolsADSFrm; 6,6 ToolsWindowsFrm; 6,7 ToolsFindFilesFrm; 6,8 Helpfrm;" &
        "7,0 Helpfrm; 7,1 About"
    Private Const Wizards As String = "5,0 5,1 5,2 5,3 5,4 5,5 5,6"
    ''' <summary>The entries that Switchboard and All in one open modally; the others they show maximized.</summary>
    Private Const MenuModal As String = "M:0,1 0,2 0,5 0,6 1,3 1,4 2,1 2,2 3,0 " & Wizards

    ''' <summary>The table with a mode on each entry: usual, or the one named before the pairs it is for ("S:2,1 2,2|M:...").</summary>
    Private Shared Function WithModes(ByVal usual As String, ByVal others As String) As String
        ' Example: for "S:2,1 2,2|M:5,0", the first two characters of each group are cut off,
        ' leaving the pairs. 2,1 and 2,2 map to "S" and 5,0 maps to "M". A pair named in two
        ' groups keeps the later group's letter.
        Dim modes As New Dictionary(Of String, String)
        For Each group In others.Split("|"c)
            For Each pair In group.Substring(2).Split(" "c)
                modes(pair) = group.Substring(0, 1)
            Next
        Next
        ' Each table entry is matched on its first word, the "bar,item" key, and gets the mode
        ' letter appended. With usual "F", "0,0 Archive" becomes "0,0 Archive F", while 2,1 above
        ' becomes "2,1 WizardHideFrm S".
        Return String.Join(";", Windows.Split(";"c).Select(Function(e) e.Trim() & " " & If(modes.ContainsKey(e.Trim().Split(" "c)(0)), modes(e.Trim().Split(" "c)(0)), usual)))
    End Function

    ''' <summary>
    ''' Runs a job on a UI thread of its own, in a message loop with a main window, as the program runs: Mono's
    ''' Application.Exit posts its quit message to the main window of the calling thread (without one, to a
    ''' window of the first UI thread, which would end the next modal window of another test). After a quit,
    ''' no message may be pumped before the loop gets it (Application.DoEvents would take it).
    ''' </summary>
    Private Shared Sub OnUiThread(ByVal job As Action)
        ' An exception from the job is caught on the UI thread and rethrown on the test thread
        ' once that thread has ended.
        Dim failure As Exception = Nothing
        ' Only forms opened while the job runs are disposed afterwards; forms that were already
        ' open stay.
        Dim earlier = Application.OpenForms.Cast(Of Form).ToList()
        Dim t As New Thread(Sub()
                                ' The main window is borderless, 1 by 1 pixel, placed off screen
                                ' and kept out of the taskbar. It is there to receive the quit
                                ' message, not to be seen.
                                Dim main As New Form With {.FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual, .Bounds = New Rectangle(-50, -50, 1, 1)}
                                ' The job starts from Shown, so the message loop is already
                                ' running and the main window exists when the job calls into the
                                ' program.
                                AddHandler main.Shown, Sub()
                                                           Try
                                                               job()
                                                           Catch ex As Exception
                                                               failure = ex
                                                           Finally
                                                               ' The main form is among the new forms. Disposing it
                                                               ' ends Application.Run if the job has not already
                                                               ' quit, so the thread ends and Join returns.
                                                               For Each f As Form In Application.OpenForms.Cast(Of Form).Except(earlier).ToList()
                                                                   f.Dispose()
                                                               Next
                                                           End Try
                                                       End Sub
                                Application.Run(main)
                            End Sub)
        ' Windows Forms and its dialogs need a single-threaded apartment.
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        ' The job's message becomes the test failure, with the original exception kept as inner
        ' exception for its stack.
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Raises a control's Click as a user's click does (labels and side bar items too).</summary>
    Private NotInheritable Class Clicker
        Inherits Control
        ''' <summary>
        ''' InvokeOnClick is protected, so a throwaway Control subclass is what gives access to it.
        ''' It raises Click on any control, including labels and side bar items that have no
        ''' PerformClick.
        ''' </summary>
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
        ' The copy goes into the folder of Application.ExecutablePath, which under the test host
        ' is the host's folder, not the build output in BaseDirectory.
        Dim target = Path.GetDirectoryName(Application.ExecutablePath)
        Dim source = AppDomain.CurrentDomain.BaseDirectory
        Directory.CreateDirectory(Path.Combine(target, "xidietechnical"))
        For Each page In Directory.GetFiles(source, "*.rtf").Concat(Directory.GetFiles(Path.Combine(source, "xidietechnical")))
            ' Cutting off the source prefix keeps each page's relative path, and TrimStart removes
            ' the separator left when BaseDirectory has none at its end. Overwrite is on, because
            ' the copy runs again for every test.
            File.Copy(page, Path.Combine(target, page.Substring(source.Length).TrimStart(Path.DirectorySeparatorChar)), True)
        Next
    End Sub

    Public Sub New()
        ' xUnit makes a new instance for each test, so the pages are installed before every test.
        InstallHelpPages()
    End Sub

    Private Shared Sub CallHandler(ByVal owner As Object, ByVal name As String, ByVal ParamArray args As Object())
        ' The handler gets exactly the arguments given, so the caller supplies sender and event
        ' arguments itself.
        owner.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(owner, args)
    End Sub

    Private Shared Sub ClickToolBar(ByVal owner As Form, ByVal bar As ToolBar, ByVal tag As String)
        ' Buttons are found by their Tag compared as a string. First throws when no button has the
        ' tag.
        Dim button = bar.Buttons.Cast(Of ToolBarButton).First(Function(b) CStr(b.Tag) = tag)
        ' Only forms whose toolbar handler is named ToolBar1_ButtonClick can be driven this way.
        CallHandler(owner, "ToolBar1_ButtonClick", bar, New ToolBarButtonClickEventArgs(button))
    End Sub

    Private Shared Function Shown() As List(Of Form)
        ' Windows framed inside WFrame are not top-level, so only separate windows are counted
        ' here. CheckEntries compares this list before and after a click.
        Return Application.OpenForms.Cast(Of Form).Where(Function(f) Not f.IsDisposed AndAlso f.Visible AndAlso f.TopLevel).ToList()
    End Function

    Private Shared Function Named(Of T As Control)(ByVal owner As Control, ByVal name As String) As T
        ' When names repeat, the first control in depth-first order wins.
        Return WindowWatch.Descendants(owner).OfType(Of T).First(Function(c) c.Name = name)
    End Function

    ''' <summary>A control the designer declared on the form (names repeat inside framed windows).</summary>
    Private Shared Function Declared(Of T)(ByVal owner As Form, ByVal name As String) As T
        ' The designer's WithEvents controls compile to non-public properties. Reading the
        ' property returns the form's own control, even when a window framed inside it has a
        ' control of the same name.
        Return CType(owner.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner), T)
    End Function

    Private Shared Function Captioned(Of T As Control)(ByVal owner As Control, ByVal text As String) As T
        Return WindowWatch.Descendants(owner).OfType(Of T).First(Function(c) c.Text = text)
    End Function

    ''' <summary>An XP task item as the user reaches it: its group opened, then clicked.</summary>
    Private Shared Sub ClickTask(ByVal item As XPExplorerBar.TaskItem)
        ' Opening the item's group first makes the item reachable as it is for a user.
        CType(item.Parent, XPExplorerBar.Expando).Collapsed = False
        item.PerformClick()
    End Sub

    ''' <summary>
    ''' Clicks each entry ("key window mode"; ";" between entries) and checks the window it opens and how:
    ''' F framed in the WFrame pane, S shown as a window of its own, M modal. Windows opened are closed again,
    ''' and no entry may report an error.
    ''' </summary>
    Private Shared Sub CheckEntries(ByVal entries As String, ByVal click As Action(Of String), Optional ByVal frame As Func(Of Form) = Nothing)
        ' One watch answers modal windows for the whole list; its records are cleared per entry.
        Using watch As New WindowWatch
            For Each entry In entries.Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
                ' Example: "0,1 BaseCompressor2 M" gives the key that click receives, the window's
                ' type name and the mode letter.
                Dim parts = entry.Trim().Split(" "c)
                Dim before = Shown()
                ' Clearing per entry keeps the modal check and the error check to the windows this
                ' entry opened.
                watch.Types.Clear()
                watch.Texts.Clear()
                ' A condition that never holds makes each WaitFor a plain pause, first before the
                ' click and then after it for the window to open.
                WaitFor(Function() False, 50)
                click(parts(0))
                WaitFor(Function() False, 100)
                Dim opened = Shown().Except(before).ToList()
                Select Case parts(2)
                    ' A framed entry reads the window from the frame callback, so every list
                    ' containing an F entry has to pass a frame.
                    Case "F"
                        Dim framed = frame()
                        Assert.True(framed IsNot Nothing AndAlso Not framed.IsDisposed AndAlso framed.GetType().Name = parts(1) AndAlso Not framed.TopLevel AndAlso framed.Visible,
                                    entry & " framed: " & If(framed Is Nothing, "nothing", framed.GetType().Name))
                    Case "S"
                        Assert.True(opened.Any(Function(f) f.GetType().Name = parts(1) AndAlso Not f.Modal), entry & " shown: " & String.Join(",", opened.Select(Function(f) f.GetType().Name)))
                    Case "M"
                        ' A modal window is already answered and closed by the time the click
                        ' returns, so it is looked for in the watch's records, not in opened.
                        Assert.True(watch.Types.Contains(parts(1)), entry & " modal: " & String.Join(",", watch.Types))
                End Select
                ' the environment viewer shows Mono's missing WMI as an error on its first page
                If parts(1) <> "ToolsEnvironmentFrm" Then Assert.False(watch.Types.Contains("MsgBoxFrm"), entry & ": " & watch.AllText)
                ' Separate windows are disposed before the next entry, so each entry's
                ' before-and-after difference holds only its own windows.
                For Each f In opened
                    f.Dispose()
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub LauncherChoicesOpenTheirWindowAndHideToTheTrayMenu()
        OnUiThread(Sub()
            Dim launcher As SwitchInterface = Nothing
            ' A new launcher is made for every entry, because each choice hides the one in use.
            ' The last one stays in launcher for the tray menu checks below.
            CheckEntries("TaskItem1 StartUp S; TaskItem2 DinamicFrm3 S; TaskItem3 DinamicFrm1 S; TaskItem4 DinamicFrm2 S; TaskItem5 AdvancedFrm S; TaskItem6 PasswordKeeper S",
                         Sub(name)
                             launcher = New SwitchInterface
                             launcher.Show()
                             Declared(Of XPExplorerBar.TaskItem)(launcher, name).PerformClick()
                             ' the launcher hides to its tray menu
                             Assert.False(launcher.Visible)
                             Assert.Same(launcher.ContextMenu1, launcher.NotifyIcon1.ContextMenu)
                         End Sub)
            ' which repeats the choices
            CheckEntries("MenuItem1 StartUp S; MenuItem3 DinamicFrm3 S; MenuItem5 DinamicFrm1 S; MenuItem7 DinamicFrm2 S; MenuItem12 AdvancedFrm S; MenuItem10 PasswordKeeper S",
                         Sub(name) Declared(Of MenuItem)(launcher, name).PerformClick())
            ' Quit asks first
            Dim classic As New StartUp
            ' With the answer No, Quit leaves the classic window open; with Yes, every window
            ' closes.
            Using watch As New WindowWatch With {.Answer = DialogResult.No}
                launcher.MenuItem9.PerformClick()
                Assert.Contains("Are you sure?", watch.AllText)
                Assert.True(classic.Visible)
                watch.Answer = DialogResult.Yes
                launcher.MenuItem9.PerformClick()
            End Using
            Assert.Empty(Shown())
        End Sub)
    End Sub

    <Fact>
    Public Sub ClassicInterfaceEntriesOpenTheirWindows()
        OnUiThread(Sub()
            Dim classic As New StartUp
            ' Entries default to framed. 2,1 and 2,2 open as separate windows and the wizards open
            ' modally, and three entries outside the table are added.
            Dim entries = WithModes("F", "S:2,1 2,2|M:" & Wizards) & "; 7,2 License F; 7,3 DalvaniaFrm F; 8,3 PasswordKeeper S"
            ' each entry by its bar and item in the side bar
            CheckEntries(entries, Sub(pair)
                                      Dim p = pair.Split(","c)
                                      ' The bar's button is clicked first. The pause lets the side
                                      ' bar show that bar's items before the item button is looked
                                      ' up by its index.
                                      Clicker.Click(WindowWatch.Descendants(classic.WOutlookBar1).Where(Function(c) c.GetType().Name = "BarButton").ElementAt(CInt(p(0))))
                                      WaitFor(Function() False, 100)
                                      Clicker.Click(WindowWatch.Descendants(classic.WOutlookBar1).Where(Function(c) c.GetType().Name = "ItemButton").ElementAt(CInt(p(1))))
                                  End Sub, Function() classic.WFrame1.Frame_Form)
            ' the main menu and the tool bar reach them too
            CheckEntries("7,1 About F", Sub(pair) classic.MainMenu1.MenuItems(7).MenuItems(1).PerformClick(), Function() classic.WFrame1.Frame_Form)
            ' A toolbar tag picks the button, and this entry opens a wizard modally, so it needs
            ' no frame.
            CheckEntries("5 CompressWizard M", Sub(tag) ClickToolBar(classic, classic.ToolBar1, tag))
            ' switching hides the classic window; Exit ends the application
            CheckEntries("8,0 DinamicFrm3 S", Sub(pair) classic.MainMenu1.MenuItems(8).MenuItems(0).PerformClick())
            Assert.False(classic.Visible)
            ' Another interface window is opened first, so Exit is seen closing windows beyond the
            ' classic one.
            Dim xp As New DinamicFrm3
            xp.Show()
            ClickToolBar(classic, classic.ToolBar1, "9")
            Assert.Empty(Shown())
        End Sub)
    End Sub

    <Fact>
    Public Sub XpInterfaceEntriesOpenTheirWindows()
        OnUiThread(Sub()
            Dim xp As New DinamicFrm3
            xp.Show()
            ' the task items in the order of the table, and the password keeper
            Dim items = "1 54 55 2 3 4 5 6 7 8 9 10 11 56 12 13 16 17 18 14 15 19 53 20 21 22 23 24 25 52 26 27 28 29 30 31 32 33 34 35 37 38 39 40 41 42 43 44 45".Split(" "c)
            ' The "bar,item" key is cut off and replaced with the task item name. Example: with
            ' items(0) = "1", "0,0 Archive F" becomes "TaskItem1 Archive F". Here 3,2 also opens
            ' as a separate window.
            Dim entries = String.Join(";", WithModes("F", "S:2,1 2,2 3,2|M:" & Wizards).Split(";"c).Select(Function(e, i) "TaskItem" & items(i) & e.Substring(e.IndexOf(" "c)))) & "; TaskItem57 PasswordKeeper S"
            CheckEntries(entries, Sub(name) ClickTask(Declared(Of XPExplorerBar.TaskItem)(xp, name)), Function() xp.WFrame1.Frame_Form)
            ' the tool bar opens and closes every group
            Dim groups = WindowWatch.Descendants(xp).OfType(Of XPExplorerBar.Expando).ToList()
            ' Going by the asserts, tag "1" collapses every group and tag "0" opens them all.
            ClickToolBar(xp, xp.ToolBar1, "1")
            Assert.True(groups.All(Function(g) g.Collapsed))
            ClickToolBar(xp, xp.ToolBar1, "0")
            Assert.True(groups.All(Function(g) Not g.Collapsed))
            ' switching opens the other interface and closes this one; Quit ends the application
            CheckEntries("TaskItem48 StartUp S; TaskItem49 DinamicFrm1 S; TaskItem50 DinamicFrm2 S",
                         Sub(name)
                             ' Each switch starts from a new window, because switching disposes
                             ' the one it was made from.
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
            ' TaskItem51 quits and closes every window, the main window from OnUiThread excepted
            ' since it is not visible.
            ClickTask(xp.TaskItem51)
            Assert.Empty(Shown())
        End Sub)
    End Sub

    <Fact>
    Public Sub SwitchboardEntriesOpenTheirWindows()
        OnUiThread(Sub()
            ' the main menu opens each category in place of itself
            For category = 0 To 7
                ' The argument 8 opens the main menu; 0 to 7 open a category.
                Dim menu As New DinamicFrm1(8)
                menu.Show()
                Dim before = Shown()
                Named(Of Button)(menu, "btn" & category).PerformClick()
                ' Single requires that the button opened exactly one new switchboard window.
                Dim opened = Shown().Except(before).OfType(Of DinamicFrm1).Single()
                Assert.True(menu.IsDisposed)
                ' and each category's last button goes back to the main menu
                Dim buttons = WindowWatch.Descendants(opened).OfType(Of OtherControls.ElongatedButton).Where(Function(b) b.Name.StartsWith("btn")).ToList()
                Assert.Equal("Main menu", buttons.Last().Text)
                buttons.Last().PerformClick()
                Assert.True(opened.IsDisposed)
                ' Going back opened a new main menu. It is disposed here, so the next round finds
                ' only its own window.
                Shown().OfType(Of DinamicFrm1).Single().Dispose()
            Next
            ' each entry in its category window
            CheckEntries(WithModes("S", MenuModal), Sub(pair)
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
            ' ElongatedButton1 quits, leaving no window shown.
            last.ElongatedButton1.PerformClick()
            Assert.Empty(Shown())
        End Sub)
    End Sub

    <Fact>
    Public Sub AllInOneEntriesOpenTheirWindows()
        OnUiThread(Sub()
            Dim all As New DinamicFrm2
            all.Show()
            CheckEntries(WithModes("S", MenuModal), Sub(pair)
                                          Dim p = pair.Split(","c)
                                          ' Panel ELX plus the bar number holds the label LbX plus
                                          ' the item number. Labels have no PerformClick, so
                                          ' Clicker raises the click.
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
            ' In this interface the task item reads "Licence", and both windows open framed.
            CheckEntries("Copyright DalvaniaFrm F; Licence License F", Sub(text) ClickTask(Captioned(Of XPExplorerBar.TaskItem)(xp.Expando8, text)), Function() xp.WFrame1.Frame_Form)
        End Sub)
    End Sub

    <Fact>
    Public Sub XpBackupHelpOpensTheBackupTopic()
        OnUiThread(Sub()
            Dim xp As New DinamicFrm3
            xp.Show()
            CheckEntries("Help Helpfrm F", Sub(text) ClickTask(Captioned(Of XPExplorerBar.TaskItem)(xp.Expando5, text)), Function() xp.WFrame1.Frame_Form)
            ' The help window framed from the backup group opens on that group's topic.
            Assert.StartsWith("Backup tools", CType(xp.WFrame1.Frame_Form, Helpfrm).RTF1.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub EveryStartRegistersTheArchiveTypesAndVerbs()
        For Each name In {".zxc", ".exc", "Dalvania_archive", "Dalvania_secure_archive", "*\Shell\Add to Dalvania archive"}
            ' The keys are deleted first, so the asserts only see what this start writes. Passing
            ' False makes a missing key no error.
            Registry.ClassesRoot.DeleteSubKeyTree(name, False)
        Next
        ' Windows always has the key for every file; Mono's registry starts empty
        Registry.ClassesRoot.CreateSubKey("*").Close()
        ' a two-character argument that names no switch: only the registration runs
        Module1.Main(New String() {"ZZ"})
        Dim root = Registry.ClassesRoot
        ' GetValue("") reads a key's default value.
        Assert.Equal("Dalvania_archive", root.OpenSubKey(".zxc").GetValue(""))
        Assert.Equal("Dalvania_secure_archive", root.OpenSubKey(".exc").GetValue(""))
        Assert.EndsWith(",2", CStr(root.OpenSubKey("Dalvania_secure_archive\DefaultIcon").GetValue("")))
        Assert.EndsWith(""" %1""", CStr(root.OpenSubKey("Dalvania_archive\Shell\Open\Command").GetValue("")))
        ' The verb commands differ only in the switch letter before %1, C here and A for the verb
        ' on every file.
        Assert.EndsWith(" C %1""", CStr(root.OpenSubKey("Dalvania_archive\Shell\Unpack Dalvania archive1\Command").GetValue("")))
        Assert.Equal("Decrypt and unpack to current folder", root.OpenSubKey("Dalvania_secure_archive\Shell\Unpack Dalvania secure archive1").GetValue(""))
        Assert.EndsWith(" A %1""", CStr(root.OpenSubKey("*\Shell\Add to Dalvania archive\Command").GetValue("")))
        Assert.Equal("Dalvania.exe", Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\.exc").GetValue("Application"))
    End Sub

    <Fact>
    Public Sub HelpTopicsLoadTheirPage()
        OnUiThread(Sub()
            ' The number given to Helpfrm picks the opening page, here the Steganography topic.
            Dim help As New Helpfrm(3)
            help.Show()
            Assert.StartsWith("Steganography", help.RTF1.Text)
            Dim topics = {"TaskItem10 Dalvania Security Suite - Overview", "TaskItem4 Compress and decompress archives", "TaskItem5 Secure archives",
                          "TaskItem6 Steganography", "TaskItem7 Shredder", "TaskItem8 Backup tools", "TaskItem9 System utilities", "TaskItem14 Password keeper"}
            For Each topic In topics
                ' Each topic is the task item's name up to the first space, then the text its page
                ' is expected to start with.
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
                ' Every start of "ARCHIVE" in the upper-cased text is collected, overlapping ones
                ' included, because the search starts again one place after each hit.
                Dim place = text.IndexOf("ARCHIVE")
                While place >= 0
                    places.Add(place)
                    place = text.IndexOf("ARCHIVE", place + 1)
                End While
                ' At least two matches are needed, so going back to the first one is told apart
                ' from staying on a single match.
                Assert.True(places.Count > 1)
                ' The expected places are each match in order and then the first again, one per
                ' click.
                For Each expected In places.Concat({places(0)})
                    help.Button1.PerformClick()
                    Assert.Equal(expected, help.RTF1.SelectionStart)
                    Assert.Equal("archive", help.RTF1.SelectedText.ToLower())
                Next
                ' Found searches show no message window.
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
        ' The preview's document is printed again through a PreviewPrintController, which keeps
        ' one page info per page printed. Its count is the number of pages the document makes.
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
                ' Preview dialogs have their pages counted. False is returned, so the watch still
                ' closes them with its Answer.
                watch.OnModal = Function(f)
                                    If TypeOf f Is PrintPreviewDialog Then pages.Add(PreviewPages(f))
                                    Return False
                                End Function
                ' TaskItem1 opens exactly one modal window, and it is not a message box.
                help.TaskItem1.PerformClick()
                Assert.Single(watch.Types)
                Assert.DoesNotContain("MessageBoxForm", watch.Types)
                help.TaskItem2.PerformClick()
                ' a topic longer than a page goes on over several pages
                help.RTF1.Text = String.Join(vbLf, Enumerable.Range(1, 200).Select(Function(i) "Line " & i & " of a long topic"))
                help.TaskItem2.PerformClick()
                ' The first preview shows the short topic on one page. After 200 lines are set,
                ' the second preview takes three to six pages.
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
                ' Button2 and Button3 open one modal window each, the first of them a print
                ' preview.
                licence.Button2.PerformClick()
                licence.Button3.PerformClick()
                Assert.Equal({"PrintPreviewDialog"}, watch.Types.Take(1))
                Assert.Equal(2, watch.Types.Count)
                Assert.False(watch.Types.Contains("MsgBoxFrm"), watch.AllText)
            End Using
            ' The agreement prints on a single page.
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
                ' The About window is closed with its own OK button and never by the watch.
                ' Returning the closing flag makes the watch set no result, so the final assert
                ' only holds when OK closed it.
                watch.OnModal = Function(f)
                                    If TypeOf f IsNot About Then Return False
                                    AddHandler f.FormClosing, Sub() closedByOk = True
                                    Captioned(Of Button)(f, "OK").PerformClick()
                                    Return closedByOk
                                End Function
                help.TaskItem11.PerformClick()
                Assert.Equal({"About"}, watch.Types)
                Assert.Contains("Dalvania Security Suite", watch.AllText)
                ' The expected version is read from the assembly that holds About.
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
            ' Tab i must hold a control of the i-th type as its first control.
            Dim kinds = {GetType(TreeCompressor), GetType(FullCompressor2), GetType(BaseCompressor), GetType(BaseDecompress)}
            Assert.Equal(kinds.Length, expert.TabControl1.TabPages.Count)
            For i = 0 To kinds.Length - 1
                expert.TabControl1.SelectedIndex = i
                ' The pause lets the selected page lay out before its control's visibility and
                ' width are checked.
                WaitFor(Function() False, 100)
                Dim page = expert.TabControl1.TabPages(i)
                Assert.IsType(kinds(i), page.Controls(0))
                Assert.True(page.Controls(0).Visible AndAlso page.Controls(0).Width >= page.ClientSize.Width)
            Next
        End Sub)
    End Sub

    <Fact>
    Public Sub QuickNotepadSavesAndOpensText()
        ' The folder and file paths are made on the test thread and reach the UI thread through
        ' the closure.
        Dim folder = NewFolder()
        Dim first = Path.Combine(folder, "first.txt")
        Dim second = Path.Combine(folder, "second.txt")
        OnUiThread(Sub()
            Dim xp As New DinamicFrm3
            xp.Show()
            ' TaskItem52 frames the notepad window in the XP window's frame.
            ClickTask(xp.TaskItem52)
            Dim pad = xp.WFrame1.Frame_Form
            Dim box = WindowWatch.Descendants(pad).OfType(Of TextBox).Single()
            Dim menu = WindowWatch.Descendants(pad).OfType(Of MenuStrip).Single()
            ' Items of the first menu are found by their text with "&" removed; First throws if no
            ' item matches.
            Dim command = Function(text As String) CType(menu.Items(0), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text.Replace("&", "") = text)
            Using watch As New WindowWatch
                ' Each queued path answers one file dialog: Save takes first, Save as takes
                ' second, and Open takes first again.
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
                ' Only three modal windows appeared, so neither the second Save nor New opened a
                ' dialog.
                Assert.Equal(3, watch.Types.Count)
            End Using
        End Sub)
    End Sub
End Class
