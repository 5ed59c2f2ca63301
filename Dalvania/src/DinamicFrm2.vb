' Builds a menu screen when the form is constructed. Category titles and each category's item list
' come from a hard-coded lookup, and they are laid out as rounded group boxes, two per row, inside
' Panel1, each filled with clickable labels. Every group box and label stores its index in Tag, so
' one shared click handler can recover the (group, item) pair and pass it to ItemBarClicked.
' ItemBarClicked creates the matching form and shows it either maximized or as a centred modal
' dialog. The toolbar swaps to other menu screens or exits, and errors at each stage are reported
' through DisplayMesaj instead of being thrown.
Imports System.Windows.Forms

Public Class DinamicFrm2

    ''' <summary>
    ''' InitAll has to run after InitializeComponent, because it adds controls to Panel1 and assigns
    ''' ImageList1, and both are created by the designer code.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'build interface
        InitAll()

    End Sub

#Region "private methods"

    ''' <summary>
    ''' Creates one group box for each category title and places a label inside it for each entry in
    ''' that category. It relies on GetMenuByIndex using the same index for a title's position in
    ''' list 8 and for that category's item list.
    ''' </summary>
    Private Sub InitAll()

        Try
            Dim ncount As Integer
            Dim mCount As Integer
            Dim aGroupBar() As String
            Dim MuyGroupBar As String()
            Dim NextGroupBar As String()
            Dim ActualHeight As Long
            Dim MyGbHeight As Long

            Dim itmColor, itmBgColor As Color
            Dim drawArea As OtherControls.RoundedRectangularGroupbox

            Dim _label As Label


            ' List 8 holds the category titles. The loop stops at Length - 2, so the final title
            ' ("Exit") gets no group box and only groups 0 to 7 are built.
            aGroupBar = CType(GetMenuByIndex(8), String())
            ActualHeight = 0
            For ncount = 0 To aGroupBar.Length - 2

                drawArea = New OtherControls.RoundedRectangularGroupbox
                ' Tag carries the group index, and myButtonHandler_Click reads it back through the
                ' clicked label's Parent. If Tag changed, clicks would be routed to the wrong
                ' form.
                drawArea.Name = "ELX" & ncount.ToString()
                drawArea.Text = aGroupBar(ncount)
                drawArea.Tag = ncount
                MuyGroupBar = CType(GetMenuByIndex(ncount), String())
                ' Inside this loop ncount never exceeds Length - 2, so this condition is always
                ' true. On the last pass (ncount = 7) the fetch returns the title list 8.
                If ncount < aGroupBar.Length - 1 Then
                    NextGroupBar = CType(GetMenuByIndex(ncount + 1), String())
                End If

                drawArea.Font = New System.Drawing.Font("Arial", 8.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

                ' Groups are paired into rows: even indexes go in the left column at x = 0 and odd
                ' indexes in the right column at x = 300. The row height is computed only on the
                ' even pass, from whichever group of the pair has more items, so it fits both
                ' boxes.
                If ncount Mod 2 = 0 Then

                    NextGroupBar = CType(GetMenuByIndex(ncount + 1), String())
                    If NextGroupBar.Length > MuyGroupBar.Length Then
                        ' Each item takes 20 pixels, plus 40 for the caption and margins. For
                        ' groups 0 and 1 (8 and 7 items) the height is 8 * 20 + 40 = 200, so group
                        ' 2 starts at y = 200.
                        MyGbHeight = NextGroupBar.Length * 20 + 40

                    Else
                        MyGbHeight = MuyGroupBar.Length * 20 + 40
                    End If

                    drawArea.Location = New Point(0, CType(ActualHeight, Integer))
                Else
                    ' The odd group reuses the MyGbHeight left over from the previous even pass.
                    ' The running row offset advances only after the right-hand box has been
                    ' placed, which gives rows at y = 0, 200, 340 and 540.
                    drawArea.Location = New Point(300, CType(ActualHeight, Integer))
                    ActualHeight = ActualHeight + MyGbHeight

                End If

                drawArea.ColorScheme = OtherControls.EnmColorScheme.Highlight
                drawArea.BorderWidth = 2

                ' Both boxes in a row share MyGbHeight, so their bottom edges line up even when
                ' the smaller group has spare space.
                drawArea.Size = New Size(300, CType(MyGbHeight, Integer))

                ' Add the label controls to each group
                itmColor = Color.SteelBlue
                itmBgColor = Color.WhiteSmoke

                ' Each label is 16 pixels tall and spaced 20 apart, starting at y = 25. The last
                ' of n labels ends at 20n + 21, inside the 20n + 40 box height.
                For mCount = 0 To MuyGroupBar.Length - 1
                    _label = New Label
                    _label.Name = "LbX" & mCount.ToString()
                    ' The label's Tag is its item index within the group. Together with the
                    ' parent's Tag, it selects the case in ItemBarClicked.
                    _label.Tag = mCount
                    _label.Text = MuyGroupBar(mCount)
                    _label.Location = New Point(25, mCount * 20 + 25)
                    _label.Size = New Size(250, 16)

                    ' Even and odd rows swap the foreground and background colours, which produces
                    ' alternating stripes.
                    If mCount Mod 2 = 0 Then
                        _label.ForeColor = itmColor
                        _label.BackColor = itmBgColor
                    Else
                        _label.ForeColor = itmBgColor
                        _label.BackColor = itmColor
                    End If
                    _label.ImageList = ImageList1
                    _label.ImageIndex = 0
                    _label.ImageAlign = ContentAlignment.MiddleRight
                    ' Every label shares one handler. The handler identifies the item purely from
                    ' Tag values, not from the label text or the "LbX" name, which repeats across
                    ' groups.
                    AddHandler _label.Click, AddressOf myButtonHandler_Click
                    drawArea.Controls.Add(_label)

                Next

                'add the group to the Panel
                Panel1.Controls.Add(drawArea)

            Next

        Catch ex As Exception
            ' Any failure while building is shown as a message, and the boxes added before the
            ' failure stay on the panel.
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Converts a label click into (group index, item index) from the parent box's Tag and the
    ''' label's Tag. Clicks from anything other than a Label are ignored.
    ''' </summary>
    Private Sub myButtonHandler_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If TypeOf sender Is Label Then
                Dim CrtIndex As Integer
                Dim MainCrtIndex As Integer
                CrtIndex = CType(CType(sender, Label).Tag, Integer)
                ' This works only because InitAll adds each label directly to its group box's
                ' Controls, so Parent is the box whose Tag holds the group index.
                MainCrtIndex = CType(CType(sender, Label).Parent.Tag, Integer)
                ItemBarClicked(MainCrtIndex, CrtIndex)
            End If

        Catch ex As Exception
            DisplayMesaj(ex.Message)

        End Try


    End Sub

    ''' <summary>
    ''' Indexes 0 to 7 return the item list for each category, in the order ItemBarClicked expects.
    ''' Index 8 returns the category titles themselves.
    ''' </summary>
    Private Function GetMenuByIndex(ByVal CrtMainIndex As Integer) As Array
        Try
            ' Any other index matches no case, so the function falls through and returns Nothing.
            ' It also returns Nothing after an exception has been reported.
            Select Case CrtMainIndex
                Case 0

                    Dim temp(7) As String
                    temp(0) = "Compress-decompress advanced interface"
                    temp(1) = "New archive Explorer interface"
                    temp(2) = "Unpack archive Explorer interface"
                    temp(3) = "Compress simplified interface"
                    temp(4) = "Decompress simplified interface"
                    temp(5) = "Archive wizard"
                    temp(6) = "Unpack wizard"
                    temp(7) = "Help"
                    Return temp


                Case 1
                    Dim temp(6) As String
                    temp(0) = "Secure archives advanced interface"
                    temp(1) = "Basic Encryptor"
                    temp(2) = "Basic Decryptor"
                    temp(3) = "Encrypt wizard"
                    temp(4) = "Decrypt wizard"
                    temp(5) = "Public key manager"
                    temp(6) = "Help"
                    Return temp

                Case 2
                    Dim temp(3) As String
                    temp(0) = "Steganography advanced interface"
                    temp(1) = "Hide wizard"
                    temp(2) = "Unhide wizard"
                    temp(3) = "Help"
                    Return temp

                Case 3
                    Dim temp(4) As String
                    temp(0) = "Secure delete Explorer like interface"
                    temp(1) = "System cleaner"
                    temp(2) = "Shredder wizard"
                    temp(3) = "Secure delete"
                    temp(4) = "Help"
                    Return temp

                Case 4
                    Dim temp(6) As String
                    temp(0) = "Folder back-up"
                    temp(1) = "CD back-up(Burn CD)"
                    temp(2) = "FTP transfer"
                    temp(3) = "Direct mail"
                    temp(4) = "HTTP download"
                    temp(5) = "Quick Notepad"
                    temp(6) = "Help"
                    Return temp

                Case 5
                    Dim temp(7) As String
                    temp(0) = "Create a new archive"
                    temp(1) = "Unpack existing archive"
                    temp(2) = "Create encrypted archive"
                    temp(3) = "Decrypt secure archive"
                    temp(4) = "Hide wizard"
                    temp(5) = "Unhide wizard"
                    temp(6) = "Shredder wizard"
                    temp(7) = "Help"
                    Return temp

                Case 6
                    Dim temp(8) As String
                    temp(0) = "Task manager (Processes viewer)"
                    temp(1) = "Services manager"
                    temp(2) = "Environment viewer"
                    temp(3) = "Registry editor"
                    temp(4) = "Events log viewer"
                    temp(5) = "ADS Scanner"
                    temp(6) = "Windows viewer"
                    temp(7) = "Find files and folders"
                    temp(8) = "Help"
                    Return temp

                Case 7
                    Dim temp(3) As String
                    temp(0) = "Help"
                    temp(1) = "About"
                    temp(2) = "Copyright"
                    temp(3) = "License"
                    Return temp

                Case 8
                    Dim temp(8) As String
                    temp(0) = "Compress, decompress archives"
                    temp(1) = "Secure archives"
                    temp(2) = "Steganography"
                    temp(3) = "Shredder"
                    temp(4) = "Backup tools"
                    temp(5) = "Wizards"
                    temp(6) = "Other tools"
                    temp(7) = "Help"
                    temp(8) = "Exit"
                    Return temp

            End Select

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' v is the group index and r the item index. Each nested case must stay aligned with the item
    ''' order in GetMenuByIndex. For example, "Hide wizard" at position 1 of group 2 reaches the
    ''' WizardHideFrm case.
    ''' </summary>
    Private Sub ItemBarClicked(ByVal v As Integer, ByVal r As Integer)
        ' Branches that set IsModal show their form as a blocking dialog. All other branches open
        ' a non-modal window.
        Dim IsModal As Boolean = False
        Dim F As Form

        Try

            Select Case v
                Case 0
                    Select Case r
                        Case 0
                            F = New Archive

                        Case 1
                            F = New BaseCompressor2()
                            IsModal = True

                        Case 2
                            F = New BaseDecompress2()
                            IsModal = True

                        Case 3
                            F = New BaseCFrm()

                        Case 4
                            F = New BaseDFrm()

                        Case 5
                            F = New CompressWizard()
                            IsModal = True

                        Case 6
                            F = New DecompressWizard()
                            IsModal = True

                        Case 7
                            F = New Helpfrm

                    End Select
                Case 1
                    Select Case r
                        Case 0
                            F = New EncryptFrm()

                        Case 1
                            F = New BaseEncryptor()

                        Case 2
                            F = New BaseDecryptor()

                        Case 3
                            F = New WizardEncrypt()
                            IsModal = True

                        Case 4
                            F = New WizardDecrypt()
                            IsModal = True

                        Case 5
                            F = New EncryptionOptions()

                        Case 6
                            F = New Helpfrm

                    End Select

                Case 2
                    Select Case r
                        Case 0
                            F = New SteganoForm()

                        Case 1
                            F = New WizardHideFrm()
                            IsModal = True

                        Case 2
                            F = New WizardUnHideFrm()
                            IsModal = True

                        Case 3
                            F = New Helpfrm

                    End Select

                Case 3
                    Select Case r
                        Case 0
                            F = New ShredderFrm()
                            IsModal = True

                        Case 1
                            F = New SystemCleaner()

                        Case 2
                            F = New WizardShreddder()

                        Case 3
                            F = New ShredderFrm1()

                        Case 4
                            F = New Helpfrm

                    End Select

                Case 4
                    Select Case r
                        Case 0
                            F = New SynchroFolder()

                        Case 1
                            F = New BurnCDFrm()

                        Case 2
                            F = New FTPandMail.FtpTransfer()


                        Case 3
                            F = New FTPandMail.MailFrm()

                        Case 4
                            F = New FTPandMail.HTTPFrm()

                        Case 5
                            F = New MyNotepad.SimplePad()

                        Case 6
                            F = New Helpfrm()

                    End Select


                Case 5
                    Select Case r
                        Case 0
                            F = New CompressWizard()
                            IsModal = True

                        Case 1
                            F = New DecompressWizard()
                            IsModal = True

                        Case 2
                            F = New WizardEncrypt()
                            IsModal = True

                        Case 3
                            F = New WizardDecrypt()
                            IsModal = True

                        Case 4
                            F = New WizardHideFrm()
                            IsModal = True

                        Case 5
                            F = New WizardUnHideFrm()
                            IsModal = True

                        Case 6
                            F = New WizardShreddder()
                            IsModal = True

                        Case 7
                            F = New Helpfrm()

                    End Select

                Case 6
                    Select Case r
                        Case 0
                            F = New ToolsProcessViewFrm

                        Case 1
                            F = New ToolsServicesFrm()

                        Case 2
                            F = New ToolsEnvironmentFrm()

                        Case 3
                            F = New ToolsRegistryFrm()

                        Case 4
                            F = New ToolsEventsLogFrm()

                        Case 5
                            F = New ToolsADSFrm()

                        Case 6
                            F = New ToolsWindowsFrm()

                        Case 7
                            F = New ToolsFindFilesFrm()

                        Case 8
                            F = New Helpfrm()
                    End Select

                Case 7

                    Select Case r
                        Case 0
                            F = New Helpfrm

                        Case 1
                            F = New About()

                        Case 2
                            F = New DalvaniaFrm

                        Case 3
                            F = New License()

                    End Select


            End Select

            ' A (v, r) pair with no matching case leaves F as Nothing, and the method returns
            ' without showing anything.
            If F Is Nothing Then
                Exit Sub
            End If

            With F
                .FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle

                ' Non-modal forms are shown maximized and returned to immediately. They are not
                ' disposed here, so their lifetime ends when the user closes them.
                If Not IsModal Then

                    .WindowState = FormWindowState.Maximized
                    .ControlBox = True
                    .Show()

                Else

                    .WindowState = FormWindowState.Normal
                    .StartPosition = FormStartPosition.CenterScreen
                    ' ShowDialog blocks until the dialog closes. Dispose is called explicitly
                    ' afterwards because closing a form shown with ShowDialog hides it rather than
                    ' releasing it.
                    .ShowDialog()
                    .Dispose()
                End If
            End With

        Catch ex As Exception

            DisplayMesaj(ex.Message)

        End Try
    End Sub


#End Region

    ''' <summary>
    ''' The clicked button's Tag selects the target. Branches 0 to 2 open another screen and then
    ''' close this one, and Tag 3 ends the application.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Try
            Select Case e.Button.Tag
                Case 0
                    Dim DinFrm As New StartUp()
                    DinFrm.Show()
                    Me.Close()

                Case 1
                    ' The value 8 is passed through as given; DinamicFrm1 decides its meaning.
                    Dim DinFrm As New DinamicFrm1(8)
                    DinFrm.Show()
                    Me.Close()

                Case 2
                    Dim DinFrm As New DinamicFrm3()
                    DinFrm.Show()
                    Me.Close()

                Case 3
                    ' Application.Exit closes all open forms, including any non-modal forms opened
                    ' from this menu.
                    Application.Exit()

            End Select

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

End Class
