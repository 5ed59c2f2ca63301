' Builds the main launcher window. It holds a side bar of ten captioned groups of tool entries,
' and the main menu mirrors those groups. Each entry either opens a tool form inside the WFrame1
' frame or opens a separate window. Every input path funnels into two methods: bar item clicks,
' bar header clicks, menu clicks, toolbar buttons and DinFrm events. BarChanged selects a group
' and closes the framed tool, and ItemBarClicked maps a bar index and item index to the form it
' creates. The indices are positional, so the order of the Add calls in initall, the menu indexes
' and the Case branches in ItemBarClicked must stay aligned.
Partial Public Class StartUp
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' initall runs only after InitializeComponent, because it uses WOutlookBar1, WFrame1 and
	''' MainMenu1, which the designer code creates.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		'
		initall()
	End Sub

	Dim BarInd, BarItemInd As Integer

    ''' <summary>
    ''' WithEvents lets the three Handles DinFrm handlers below receive events, but only from
    ''' whichever instance is assigned to this field.
    ''' </summary>
    Private WithEvents DinFrm As DinamicForm

    ''' <summary>
    ''' Fills the side bar, loads a first tool, copies the bars into the main menu and shows the
    ''' form. Any exception is swallowed, so a failure partway through leaves the bar and menu
    ''' partly built and shows no message.
    ''' </summary>
    Private Sub initall()
        'agregam toate interfetele
        Try
            WFrame1.Frame_BarControl = WOutlookBar1

            WOutlookBar1.Dock = DockStyle.Fill
            ' Bars.Add appends, so each group's index is its position in this sequence. This group
            ' is bar 0, and the literal Bars(n) indexes below depend on that order.
            WOutlookBar1.Bars.Add("Compress, decompress archives")
            WOutlookBar1.Bars(0).Items.Add("Compress-decompress advanced interface", 10)
            WOutlookBar1.Bars(0).Items.Add("New archive Explorer interface", 10)
            WOutlookBar1.Bars(0).Items.Add("Unpack archive Explorer interface", 10)
            WOutlookBar1.Bars(0).Items.Add("Compress simplified interface", 10)
            WOutlookBar1.Bars(0).Items.Add("Decompress simplified interface", 10)
            WOutlookBar1.Bars(0).Items.Add("Archive wizard", 10)
            WOutlookBar1.Bars(0).Items.Add("Unpack wizard", 10)
            ' Groups 0 to 6 each end with a Help item. Its position is the item index that the
            ' matching Case tests in ItemBarClicked, for example bar 0 item 7.
            WOutlookBar1.Bars(0).Items.Add("Help", 18)
            WOutlookBar1.Bars.Add("Secure archives")
            WOutlookBar1.Bars(1).Items.Add("Secure archives advanced interface", 10)
            WOutlookBar1.Bars(1).Items.Add("Basic Encryptor", 10)
            WOutlookBar1.Bars(1).Items.Add("Basic Decryptor", 10)
            WOutlookBar1.Bars(1).Items.Add("Encrypt wizard", 10)
            WOutlookBar1.Bars(1).Items.Add("Decrypt wizard", 10)
            WOutlookBar1.Bars(1).Items.Add("Public key manager", 10)
            WOutlookBar1.Bars(1).Items.Add("Help", 18)
            WOutlookBar1.Bars.Add("Steganography")
            WOutlookBar1.Bars(2).Items.Add("Steganography advanced interface", 10)
            WOutlookBar1.Bars(2).Items.Add("Hide wizard", 10)
            WOutlookBar1.Bars(2).Items.Add("Unhide wizard", 10)
            WOutlookBar1.Bars(2).Items.Add("Help", 18)
            WOutlookBar1.Bars.Add("Shredder")
            WOutlookBar1.Bars(3).Items.Add("Secure delete Explorer like interface", 10)
            WOutlookBar1.Bars(3).Items.Add("System cleaner", 10)
            WOutlookBar1.Bars(3).Items.Add("Shredder wizard", 10)
            WOutlookBar1.Bars(3).Items.Add("Secure delete", 10)
            WOutlookBar1.Bars(3).Items.Add("Help", 18)
            WOutlookBar1.Bars.Add("Backup tools")
            WOutlookBar1.Bars(4).Items.Add("Folder back-up", 10)
            WOutlookBar1.Bars(4).Items.Add("CD back-up(Burn CD)", 10)
            WOutlookBar1.Bars(4).Items.Add("FTP transfer", 10)
            WOutlookBar1.Bars(4).Items.Add("Direct mail", 10)
            WOutlookBar1.Bars(4).Items.Add("HTTP download", 10)
            WOutlookBar1.Bars(4).Items.Add("Quick Notepad", 10)
            WOutlookBar1.Bars(4).Items.Add("Help", 18)
            WOutlookBar1.Bars.Add("Wizards")
            WOutlookBar1.Bars(5).Items.Add("Create a new archive", 10)
            WOutlookBar1.Bars(5).Items.Add("Unpack existing archive", 10)
            WOutlookBar1.Bars(5).Items.Add("Create encrypted archive", 10)
            WOutlookBar1.Bars(5).Items.Add("Decrypt secure archive", 10)
            WOutlookBar1.Bars(5).Items.Add("Hide wizard", 10)
            WOutlookBar1.Bars(5).Items.Add("Unhide wizard", 10)
            WOutlookBar1.Bars(5).Items.Add("Shredder wizard", 10)
            WOutlookBar1.Bars(5).Items.Add("Help", 18)
            WOutlookBar1.Bars.Add("Other tools")
            WOutlookBar1.Bars(6).Items.Add("Task manager (Processes viewer)", 10)
            WOutlookBar1.Bars(6).Items.Add("Services manager", 10)
            WOutlookBar1.Bars(6).Items.Add("Environment viewer", 10)
            WOutlookBar1.Bars(6).Items.Add("Registry editor", 10)
            WOutlookBar1.Bars(6).Items.Add("Events log viewer", 10)
            WOutlookBar1.Bars(6).Items.Add("ADS Scanner", 10)
            WOutlookBar1.Bars(6).Items.Add("Windows viewer", 10)
            WOutlookBar1.Bars(6).Items.Add("Find files and folders", 10)
            WOutlookBar1.Bars(6).Items.Add("Help", 18)
            WOutlookBar1.Bars.Add("Help")
            WOutlookBar1.Bars(7).Items.Add("Help", 10)
            WOutlookBar1.Bars(7).Items.Add("About", 10)
            WOutlookBar1.Bars(7).Items.Add("License", 10)
            WOutlookBar1.Bars(7).Items.Add("Copyrights", 10)
            ' The items in this group replace or add top-level windows instead of filling the
            ' frame; see Case 8 in ItemBarClicked.
            WOutlookBar1.Bars.Add("Change interface")
            WOutlookBar1.Bars(8).Items.Add("Switch to XP like interface", 10)
            WOutlookBar1.Bars(8).Items.Add("Switch to switchboard interface", 10)
            WOutlookBar1.Bars(8).Items.Add("Switch to All in one interface", 10)
            WOutlookBar1.Bars(8).Items.Add("Run Password keeper", 10)
            ' Selecting this bar already makes BarChanged call Application.Exit, so its single
            ' item is a second route to the same call.
            WOutlookBar1.Bars.Add("Exit")
            WOutlookBar1.Bars(9).Items.Add("Quit application", 2)

            ' Starts on the Help group and loads its first item, Helpfrm(0), into the frame so the
            ' window does not open empty.
            WOutlookBar1.ActiveBar = WOutlookBar1.Bars(7)
            ItemBarClicked(7, 0)

            Dim i, j As Integer
            ' Copies every bar into a top-level menu with one child per bar item. MenuClick reads
            ' the Index values set here back as the bar and item numbers, so "Backup tools" > "FTP
            ' transfer" yields 4 and 2.
            For i = 0 To WOutlookBar1.Bars.Count - 1
                Dim mnu As New MenuItem
                mnu.Text = WOutlookBar1.Bars(i).Caption
                ' Top-level items are also wired to MenuClick. Every bar has at least one item, so
                ' each top-level item is a parent, and MenuClick ignores parents.
                AddHandler mnu.Click, AddressOf MenuClick
                For j = 0 To WOutlookBar1.Bars(i).Items.Count - 1
                    Dim mnui As New MenuItem
                    mnui.Text = WOutlookBar1.Bars(i).Items(j).Caption
                    AddHandler mnui.Click, AddressOf MenuClick
                    mnui.Index = j
                    mnu.MenuItems.Add(mnui)
                Next
                mnu.Index = i
                MainMenu1.MenuItems.Add(mnu)
            Next
            ' Show is called from the constructor, so creating a StartUp also displays it.
            Me.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Turns a menu click into the same calls a side-bar click makes. It uses the parent menu's
    ''' Index as the bar and the clicked item's Index as the item. Unlike the bar handlers, it
    ''' reports errors through DisplayMesaj.
    ''' </summary>
    Private Sub MenuClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim mn As MenuItem
            ' Senders that are not MenuItems are ignored.
            If TypeOf sender Is MenuItem Then mn = CType(sender, MenuItem) Else Return
            ' Only leaf items act; opening a submenu does nothing.
            If Not mn.IsParent Then
                Dim itemIndex As Integer = mn.Index
                Dim barIndex As Integer
                ' With no parent, barIndex keeps its default 0 and only bar 0 is activated.
                If mn.Parent Is Nothing Then
                    BarChanged(barIndex)
                Else
                    Dim parentMenu As MenuItem = CType(mn.Parent, MenuItem)
                    barIndex = parentMenu.Index
                    ' BarChanged runs first so the old tool is closed and bar 9 exits before any
                    ' item form is created.
                    BarChanged(barIndex)
                    ItemBarClicked(barIndex, itemIndex)
                End If

            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' ItemBarClicked catches and reports its own errors, so this empty Catch only hides failures
    ''' in reading the bar and item indexes from the event arguments.
    ''' </summary>
    Private Sub WOutlookBar1_ItemClicked(ByVal sender As System.Object, ByVal e As LumiSoft.UI.Controls.WOutlookBar.ItemClicked_EventArgs) Handles WOutlookBar1.ItemClicked
        Try
            ItemBarClicked(e.Item.Bar.Index, e.Item.Index())
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clicking a group header only changes the active bar and clears the frame, and for bar 9 it
    ''' quits. No item is opened until one is clicked.
    ''' </summary>
    Private Sub WOutlookBar1_BarClicked(ByVal sender As System.Object, ByVal e As LumiSoft.UI.Controls.WOutlookBar.BarClicked_EventArgs) Handles WOutlookBar1.BarClicked
        Try
            BarChanged(e.Bar.Index)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Setting ActiveBar is outside the Try, so an index outside 0 to 9 throws to
    ''' the caller. Bar 9 ends the application; any other bar closes the framed tool, leaving the
    ''' frame empty until an item is picked.
    ''' </summary>
    Private Sub BarChanged(ByVal barIndex As Integer)
        WOutlookBar1.ActiveBar = WOutlookBar1.Bars(barIndex)
        Try
            ' Any exception from Close or Exit is discarded, so selecting a bar still succeeds
            ' when closing the old tool fails.
            If barIndex = 9 Then Application.Exit() Else WFrame1.Frame_Form.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' barIndex and itemIndex are both in the order added in initall. A pair with no
    ''' matching Case only closes the current tool.
    ''' </summary>
    Private Sub ItemBarClicked(ByVal barIndex As Integer, ByVal itemIndex As Integer)
        Try
            ' Closing has its own Try, so a failure here does not stop the new tool from being
            ' created below.
            WFrame1.Frame_Form.Close()
        Catch ex As Exception

        End Try
        Try
            ' Most branches assign a new form to WFrame1.Frame_Form. The exceptions are the bar 2
            ' wizards, the whole of bar 5 except Help, bar 8 and bar 9, which open their own
            ' windows or exit, and these leave the frame empty.
            Select Case barIndex
                Case 0
                    Select Case itemIndex
                        Case 0
                            WFrame1.Frame_Form = New Archive
                        Case 1
                            WFrame1.Frame_Form = New BaseCompressor2
                        Case 2
                            WFrame1.Frame_Form = New BaseDecompress2
                        Case 3
                            WFrame1.Frame_Form = New BaseCFrm
                        Case 4
                            WFrame1.Frame_Form = New BaseDFrm
                        Case 5
                            WFrame1.Frame_Form = New CompressWizard
                        Case 6
                            WFrame1.Frame_Form = New DecompressWizard
                        Case 7
                            ' Only this Help entry and the one in bar 7 pass an argument to
                            ' Helpfrm, 1 here and 0 there. The other groups use the parameterless
                            ' constructor.
                            WFrame1.Frame_Form = New Helpfrm(1)
                    End Select
                Case 1
                    Select Case itemIndex
                        Case 0
                            WFrame1.Frame_Form = New EncryptFrm
                        Case 1
                            WFrame1.Frame_Form = New BaseEncryptor
                        Case 2
                            WFrame1.Frame_Form = New BaseDecryptor
                        Case 3
                            WFrame1.Frame_Form = New WizardEncrypt
                        Case 4
                            WFrame1.Frame_Form = New WizardDecrypt
                        Case 5
                            WFrame1.Frame_Form = New EncryptionOptions
                        Case 6
                            WFrame1.Frame_Form = New Helpfrm
                    End Select
                Case 2
                    Select Case itemIndex
                        Case 0
                            WFrame1.Frame_Form = New SteganoForm
                        Case 1
                            ' These two wizards open as modeless windows here, while the same
                            ' classes are shown modally under bar 5.
                            Dim shw As New WizardHideFrm
                            shw.Show()
                        Case 2
                            Dim unhw As New WizardUnHideFrm
                            unhw.Show()
                        Case 3
                            WFrame1.Frame_Form = New Helpfrm
                    End Select
                Case 3
                    Select Case itemIndex
                        Case 0
                            WFrame1.Frame_Form = New ShredderFrm
                        Case 1
                            WFrame1.Frame_Form = New SystemCleaner
                        Case 2
                            WFrame1.Frame_Form = New WizardShreddder
                        Case 3
                            WFrame1.Frame_Form = New ShredderFrm1
                        Case 4
                            WFrame1.Frame_Form = New Helpfrm
                    End Select
                Case 4
                    Select Case itemIndex
                        Case 0
                            WFrame1.Frame_Form = New SynchroFolder
                        Case 1
                            WFrame1.Frame_Form = New BurnCDFrm
                        Case 2
                            WFrame1.Frame_Form = New FTPandMail.FtpTransfer
                        Case 3
                            WFrame1.Frame_Form = New FTPandMail.MailFrm
                        Case 4
                            WFrame1.Frame_Form = New FTPandMail.HTTPFrm
                        Case 5
                            WFrame1.Frame_Form = New MyNotepad.SimplePad
                        Case 6
                            WFrame1.Frame_Form = New Helpfrm
                    End Select
                ' Each wizard runs with ShowDialog, which blocks this window until the wizard
                ' closes, and is then disposed. The frame stays empty because it was cleared
                ' above.
                Case 5
                    Select Case itemIndex
                        Case 0
                            Dim w0 As New CompressWizard
                            w0.ShowDialog()
                            w0.Dispose()
                        Case 1
                            Dim w1 As New DecompressWizard
                            w1.ShowDialog()
                            w1.Dispose()
                        Case 2
                            Dim w2 As New WizardEncrypt
                            w2.ShowDialog()
                            w2.Dispose()
                        Case 3
                            Dim w3 As New WizardDecrypt
                            w3.ShowDialog()
                            w3.Dispose()
                        Case 4
                            Dim w4 As New WizardHideFrm
                            w4.ShowDialog()
                            w4.Dispose()
                        Case 5
                            Dim w5 As New WizardUnHideFrm
                            w5.ShowDialog()
                            w5.Dispose()
                        Case 6
                            Dim w6 As New WizardShreddder
                            w6.ShowDialog()
                            w6.Dispose()
                        Case 7
                            WFrame1.Frame_Form = New Helpfrm
                    End Select
                Case 6
                    Select Case itemIndex
                        Case 0
                            WFrame1.Frame_Form = New ToolsProcessViewFrm
                        Case 1
                            WFrame1.Frame_Form = New ToolsServicesFrm
                        Case 2
                            WFrame1.Frame_Form = New ToolsEnvironmentFrm
                        Case 3
                            WFrame1.Frame_Form = New ToolsRegistryFrm
                        Case 4
                            WFrame1.Frame_Form = New ToolsEventsLogFrm
                        Case 5
                            WFrame1.Frame_Form = New ToolsADSFrm
                        Case 6
                            WFrame1.Frame_Form = New ToolsWindowsFrm
                        Case 7
                            WFrame1.Frame_Form = New ToolsFindFilesFrm
                        Case 8
                            WFrame1.Frame_Form = New Helpfrm
                    End Select
                Case 7
                    Select Case itemIndex
                        Case 0
                            WFrame1.Frame_Form = New Helpfrm(0)
                        Case 1
                            WFrame1.Frame_Form = New About
                        Case 2
                            Dim l As New License
                            WFrame1.Frame_Form = l
                        Case 3
                            WFrame1.Frame_Form = New DalvaniaFrm
                    End Select
                ' The first three items show a different main window and hide this one, which
                ' stays alive but invisible. Password keeper opens beside this window without
                ' hiding it.
                Case 8
                    Select Case itemIndex
                        Case 0
                            Dim ds3 As New DinamicFrm3
                            ds3.Show()
                            ds3.Focus()
                            Me.Hide()
                        Case 1
                            Dim ds1 As New DinamicFrm1(8)
                            ds1.Show()
                            ds1.Focus()
                            Me.Hide()
                        Case 2
                            Dim ds2 As New DinamicFrm2
                            ds2.Show()
                            ds2.Focus()
                            Me.Hide()
                        Case 3
                            Dim pk As New PasswordKeeper
                            pk.Show()
                            pk.Focus()
                    End Select
                Case 9
                    Select Case itemIndex
                        Case 0
                            Application.Exit()
                    End Select
            End Select
        Catch ex As Exception
            ' Errors from any form constructor or Show call are reported here. The frame is then
            ' left empty, because the previous tool was already closed.
            DisplayMesaj(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' br chooses what ind means. When br is False, ind is an item within the current bar, so (2,
    ''' False) with bar 4 active opens FTP transfer. When br is True, ind is a bar index: the bar is
    ''' selected, the tool is closed, and the application exits if ind is 9.
    ''' </summary>
    Private Sub DinFrm_ButtonPressed(ByVal ind As Integer, ByVal br As Boolean) Handles DinFrm.ButtonPressed
        Try
            If br = False Then
                ItemBarClicked(WOutlookBar1.ActiveBar.Index, ind)
            Else
                WOutlookBar1.ActiveBar = WOutlookBar1.Bars(ind)
                BarChanged(ind)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Receives the bar and item directly, so (6, 3) opens the registry editor. It never calls
    ''' BarChanged, so bar 9 exits only through ItemBarClicked item 0.
    ''' </summary>
    Private Sub DinFrm_ButtonPressed1(ByVal indb As Integer, ByVal indi As Integer) Handles DinFrm.ButtonPressed1
        Try
            WOutlookBar1.ActiveBar = WOutlookBar1.Bars(indb)
            ' ActiveBar.Index is read back after the assignment above, so it equals indb whenever
            ' Bars(indb) exists; an out-of-range indb throws and is swallowed.
            ItemBarClicked(WOutlookBar1.ActiveBar.Index, indi)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Toggles the frame's HideBar flag on each event.
    ''' </summary>
    Private Sub DinFrm_ButtonPressed2() Handles DinFrm.ButtonPressed2
        Try
            If WFrame1.HideBar = True Then
                WFrame1.HideBar = False
            Else
                WFrame1.HideBar = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each toolbar button's Tag holds a bar index. The handler selects that bar and, for bars 0 to
    ''' 7, opens the bar's first item, so Tag 3 opens ShredderFrm. Bar 8 is only selected, because
    ''' its item 0 would switch windows, and bar 9 exits inside BarChanged.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Try
            ' The Object Tag is converted implicitly; a tag that is not numeric throws, and the
            ' empty Catch swallows it.
            Dim i As Integer = e.Button.Tag
            BarChanged(i)
            If i < 8 Then ItemBarClicked(i, 0)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub WFrame1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
