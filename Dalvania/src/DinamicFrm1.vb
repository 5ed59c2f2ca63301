''' <summary>
''' Builds a menu window whose buttons come from one of nine label lists, chosen by the index passed
''' to the constructor, and routes each click either to another menu or to a tool form. The
''' constructor stores the index and then calls loadMenu, which reads the labels from GetMenuByIndex
''' and creates one button per label, tagging each with its position. myButtonHandler_Click reads
''' that tag and calls Reload to swap in a new menu window or ItemBarClicked to open a form. Moving
''' between menus always creates a new instance and closes the current one, so CrtMainIndex never
''' changes after construction.
''' </summary>
Public Class DinamicFrm1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Selects the menu: 0 to 7 are submenus and 8 is the main menu. Both GetMenuByIndex and
    ''' ItemBarClicked branch on it, so their cases must use the same numbering.
    ''' </summary>
    Private CrtMainIndex As Integer

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The index must be stored before loadMenu runs, because GetMenuByIndex reads CrtMainIndex to
    ''' pick the labels.
    ''' </summary>
    Public Sub New(ByVal ind As Integer)
        MyBase.New()

        'This call is required by the windows form designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        CrtMainIndex = ind
        loadMenu()
    End Sub

#End Region

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick raises opacity by 0.05, so a fade from 0 to fully opaque takes about 20 ticks.
        ' Once opacity reaches 1 the timer is switched off.
        If Me.Opacity < 1 Then
            Me.Opacity = Me.Opacity + 0.05
            Me.Refresh()


        Else : Timer1.Enabled = False
        End If
    End Sub

   
    ''' <summary>
    ''' A label's position in its array becomes the button's Tag and the r value in ItemBarClicked.
    ''' Reordering, adding or removing a label therefore means updating the matching Case there too.
    ''' For an index outside 0 to 8 no case matches and Nothing is returned.
    ''' </summary>
    Private Function GetMenuByIndex() As Array
        Try
            Dim a() As String
            Select Case CrtMainIndex
                Case 0
                    a = New String() {"Compress-decompress advanced interface", "New archive Explorer interface", "Unpack archive Explorer interface", "Compress simplified interface", "Decompress simplified interface", "Archive wizard", "Unpack wizard", "Help", "Main menu"}

                Case 1
                    a = New String() {"Secure archives advanced interface", "Basic Encryptor", "Basic Decryptor", "Encrypt wizard", "Decrypt wizard", "Public key manager", "Help", "Main menu"}

                Case 2
                    a = New String() {"Steganography advanced interface", "Hide wizard", "Unhide wizard", "Help", "Main menu"}
                Case 3
                    a = New String() {"Secure delete Explorer like interface", "System cleaner", "Shredder wizard", "Secure delete", "Help", "Main menu"}
                Case 4
                    a = New String() {"Folder back-up", "CD back-up(Burn CD)", "FTP transfer", "Direct mail", "HTTP download", "Quick Notepad", "Help", "Main menu"}
                Case 5
                    a = New String() {"Create a new archive", "Unpack existing archive", "Create encrypted archive", "Decrypt secure archive", "Hide wizard", "Unhide wizard", "Shredder wizard", "Help", "Main menu"}
                Case 6
                    a = New String() {"Task manager (Processes viewer)", "Services manager", "Environment viewer", "Registry editor", "Events log viewer", "ADS Scanner", "Windows viewer", "Find files and folders", "Help", "Main menu"}
                Case 7
                    a = New String() {"Help", "About", "Copyright", "License", "Main menu"}
              
                Case 8
                    ' In this main-menu list, the labels at positions 0 to 7 match menu indexes 0
                    ' to 7. myButtonHandler_Click passes the position straight to Reload, so the
                    ' order here decides which submenu each button opens.
                    a = New String() {"Compress, decompress archives", "Secure archives", "Steganography", "Shredder", "Backup tools", "Wizards", "Other tools", "Help", "Exit"}

            End Select
            Return a
        Catch ex As Exception
            ' When an exception is caught, the message goes to DisplayMesaj and the function
            ' returns no array.
            DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Loads menu in window according to actual CrtMainIndex
    ''' Calls GetMenuByIndex and appends buttons
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub loadMenu()
        Try
            Dim i As Integer
            ' The array comes back typed as Array and is assigned to String(). This works because
            ' GetMenuByIndex only ever builds String arrays.
            Dim sButtons() As String = GetMenuByIndex()

            'dinamically resize window according to number of buttons
            Me.Size = New System.Drawing.Size(360, sButtons.Length * 30 + 40)

            Me.StartPosition = FormStartPosition.CenterScreen

            For i = 0 To sButtons.Length - 1
                Dim elNewButton As New OtherControls.ElongatedButton

                elNewButton.Name = "btn" & i.ToString
                ' Buttons are stacked 30 pixels apart, starting at y = 30. A 25-pixel-high button
                ' leaves a 5-pixel gap to the next. The 300-pixel width at x = 30 leaves an equal
                ' 30-pixel margin inside the 360-pixel form.
                elNewButton.Location = New Point(30, i * 30 + 30)  'calculez in functie de size
                ' The Tag holds the label's position, and the click handler uses it to identify
                ' the chosen entry.
                elNewButton.Tag = i
                elNewButton.Size = New Size(300, 25)

                elNewButton.BackColor = Color.WhiteSmoke
                elNewButton.Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                elNewButton.ForeColor = Color.SteelBlue
                ' Cycles the schemes 0, 1, 2, 3, 0, … down the list. For example, the fifth button
                ' (i = 4) gets scheme 0.
                elNewButton.ColorScheme = i Mod 4

                elNewButton.Text = sButtons(i)

                ' Every generated button shares this one handler, which tells them apart only by
                ' Tag.
                AddHandler elNewButton.Click, AddressOf myButtonHandler_Click
                Me.RDG.Controls.Add(elNewButton)
            Next
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub myButtonHandler_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The Tag is read only when the sender is a Button. For any other sender the click
            ' does nothing.
            If TypeOf (sender) Is Button Then
                Dim IndexItem As Integer = CType(CType(sender, Button).Tag, Integer)
                ' On the main menu, entries 0 to 7 open the submenu with that index. Entry 8
                ' ("Exit") falls through to ItemBarClicked, whose case 8 with r = 8 calls
                ' Application.Exit. In a submenu every entry goes to ItemBarClicked. Both sides of
                ' the And are evaluated, but neither has side effects.
                If CrtMainIndex = 8 And IndexItem <> 8 Then 'main menu
                    Reload(IndexItem)
                Else
                    ItemBarClicked(IndexItem)
                End If
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ' daca form respectiv poate fi afisat in mod maximizat sau numa ca dialog
    Private Sub ItemBarClicked(ByVal r As Integer)
        Try
            Dim onlyDialog As Boolean = False
            Dim frm As System.Windows.Forms.Form
            Select Case CrtMainIndex
                Case 0
                    Select Case r
                        Case 0
                            frm = New Archive
                        Case 1
                            frm = New BaseCompressor2
                            onlyDialog = True
                        Case 2
                            frm = New BaseDecompress2
                            onlyDialog = True
                        Case 3
                            frm = New BaseCFrm
                        Case 4
                            frm = New BaseDFrm
                        Case 5
                            frm = New CompressWizard
                            onlyDialog = True
                        Case 6
                            frm = New DecompressWizard
                            onlyDialog = True
                        Case 7
                            frm = New Helpfrm
                        Case 8
                            Me.Reload(8) 'main menu 
                    End Select

                Case 1
                    Select Case r
                        Case 0
                            frm = New EncryptFrm
                        Case 1
                            frm = New BaseEncryptor
                        Case 2
                            frm = New BaseDecryptor
                        Case 3
                            frm = New WizardEncrypt
                            onlyDialog = True
                        Case 4
                            frm = New WizardDecrypt
                            onlyDialog = True
                        Case 5
                            frm = New EncryptionOptions
                        Case 6
                            frm = New Helpfrm
                        Case 7
                            Me.Reload(8) 'main menu
                    End Select

                Case 2

                    Select Case r
                        Case 0
                            frm = New SteganoForm
                        Case 1
                            frm = New WizardHideFrm
                            onlyDialog = True
                        Case 2
                            frm = New WizardUnHideFrm
                            onlyDialog = True
                        Case 3
                            frm = New Helpfrm
                        Case 4
                            Me.Reload(8) 'main menu
                    End Select
                Case 3

                    Select Case r
                        Case 0
                            frm = New ShredderFrm
                            onlyDialog = True
                        Case 1
                            frm = New SystemCleaner
                        Case 2
                            frm = New WizardShreddder
                        Case 3
                            frm = New ShredderFrm1
                        Case 4
                            frm = New Helpfrm
                        Case 5
                            Me.Reload(8) 'main menu
                    End Select

                Case 4
                    Select Case r
                        Case 0
                            frm = New SynchroFolder
                        Case 1
                            frm = New BurnCDFrm
                        Case 2
                            frm = New FTPandMail.FtpTransfer
                        Case 3
                            frm = New FTPandMail.MailFrm
                        Case 4
                            frm = New FTPandMail.HTTPFrm
                        Case 5
                            frm = New MyNotepad.SimplePad
                        Case 6
                            frm = New Helpfrm
                        Case 7
                            Me.Reload(8) 'main menu
                    End Select

                Case 5
                    Select Case r
                        Case 0
                            frm = New CompressWizard
                            onlyDialog = True
                        Case 1
                            frm = New DecompressWizard
                            onlyDialog = True
                        Case 2
                            frm = New WizardEncrypt
                            onlyDialog = True
                        Case 3
                            frm = New WizardDecrypt
                            onlyDialog = True
                        Case 4
                            frm = New WizardHideFrm
                            onlyDialog = True
                        Case 5
                            frm = New WizardUnHideFrm
                            onlyDialog = True
                        Case 6
                            frm = New WizardShreddder
                            onlyDialog = True
                        Case 7
                            frm = New Helpfrm
                        Case 8
                            Me.Reload(8)
                    End Select
                Case 6
                    Select Case r
                        Case 0
                            frm = New ToolsProcessViewFrm
                        Case 1
                            frm = New ToolsServicesFrm
                        Case 2
                            frm = New ToolsEnvironmentFrm
                        Case 3
                            frm = New ToolsRegistryFrm
                        Case 4
                            frm = New ToolsEventsLogFrm
                        Case 5
                            frm = New ToolsADSFrm
                        Case 6
                            frm = New ToolsWindowsFrm
                        Case 7
                            frm = New ToolsFindFilesFrm
                        Case 8
                            frm = New Helpfrm
                        Case 9
                            Me.Reload(8) 'main menu
                    End Select
                Case 7
                    Select Case r
                        Case 0
                            frm = New Helpfrm
                        Case 1
                            frm = New About
                        Case 2
                            frm = New DalvaniaFrm
                        Case 3
                            frm = New License
                        Case 4
                            Me.Reload(8) 'main menu
                    End Select
                Case 8 'MainMenu
                    ' This branch handles only the "Exit" entry (r = 8) when reached from
                    ' myButtonHandler_Click, because that handler sends the other main-menu
                    ' entries to Reload directly.
                    If r = 8 Then Application.Exit() Else Me.Reload(r)
                Case 9
                    Application.Exit()

            End Select

            ' After a Reload, or after an r that matches no case, no form has been created and
            ' nothing more happens here.
            If frm Is Nothing Then Exit Sub
            frm.FormBorderStyle = FormBorderStyle.FixedSingle
            ' A modeless form is shown and left open after this method returns. A dialog blocks
            ' here until it closes, then it is disposed straight away, since it is not reused.
            If Not onlyDialog Then
                frm.WindowState = FormWindowState.Maximized
                frm.ControlBox = True
                frm.Show()
            Else
                frm.WindowState = FormWindowState.Normal
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                frm.Dispose()
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves to another menu by creating a new instance rather than rebuilding this one's buttons.
    ''' The new form is shown before this one closes, so a window is on screen throughout.
    ''' </summary>
    Private Sub Reload(ByVal ind As Integer)
        Try
            Dim form As New DinamicFrm1(ind)
            form.Show()
            Me.Close()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns to the StartUp form and closes this menu, in the same show-then-close order as
    ''' Reload.
    ''' </summary>
    Private Sub ElongatedButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElongatedButton4.Click
        Try
            Dim form As New StartUp
            form.Show()
            Me.Close()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the About form as a normal, modeless window with a fixed border, and leaves this menu
    ''' open.
    ''' </summary>
    Private Sub ElongatedButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim form As New About
            form.FormBorderStyle = FormBorderStyle.FixedSingle
            form.WindowState = FormWindowState.Normal
            form.ControlBox = True
            form.Show()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces this menu with a DinamicFrm2 window, using the same show-then-close order as
    ''' Reload.
    ''' </summary>
    Private Sub ElongatedButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElongatedButton2.Click
        Try
            Dim form As New DinamicFrm2
            form.Show()
            Me.Close()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces this menu with a DinamicFrm3 window in the same way.
    ''' </summary>
    Private Sub ElongatedButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElongatedButton3.Click
        Try
            Dim form As New DinamicFrm3
            form.Show()
            Me.Close()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub ElongatedButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElongatedButton1.Click
        ' Ends the application outright, closing all of its forms.
        Application.Exit()
    End Sub
End Class
