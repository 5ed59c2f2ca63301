' A three-page wizard collects files, a password, and then a steganography target, and walks the
' user through them with Next and Back buttons. The Pagina counter selects the page, and only the
' matching panel is shown and docked to fill the form. Page 0 fills LVFS through AddFolder. Page 1
' waits for SymControl1 to validate a password. The step from page 1 to page 2 compresses the
' chosen files into a temporary file, encrypts that into a second temporary file, and hands the
' result and the password to the embedded MainStegano control, whose CloseAndOther event then
' decides which follow-up form opens before the wizard closes.
Option Strict Off
Option Explicit On 
Imports WaveClass
Imports System.Windows.Forms
Public Class WizardHideFrm
    ''' <summary>
    ''' WithEvents, so assigning the control in initall attaches the CloseAndOther and WActivateFrm
    ''' handlers below.
    ''' </summary>
    Private WithEvents MainStegano1 As SteganoTools.MainStegano
    Private stare As Boolean = False
    Public WithEvents addfold As AddFolder
    ''' <summary>
    ''' Left empty until page 1 is passed. Each new CompressFiles assigned here rewires its progress
    ''' handlers automatically, because the field is WithEvents.
    ''' </summary>
    Public WithEvents cx As CompressFiles

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Call initall()
    End Sub

    ''' <summary>
    ''' Puts the form on page 0. Only PnlFiles is visible and filled, and the other panels are
    ''' hidden and undocked, so they do not compete for the client area. The stegano control is
    ''' created in code and hosted inside PnlHide, ready for the final page. Any exception is
    ''' swallowed.
    ''' </summary>
    Private Sub initall()
        Try
            addfold = New AddFolder

            Keepf = True
            With PnlFiles
                .Visible = True
                .Dock = DockStyle.Fill
            End With
            With PnlPass
                .Visible = False
                .Dock = DockStyle.None
            End With
            With PnlHide
                .Visible = False
                .Dock = DockStyle.None
            End With
            MainStegano1 = New SteganoTools.MainStegano
            MainStegano1.Dock = DockStyle.Fill
            Me.PnlHide.Controls.Add(MainStegano1)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the AddFolder status text and keeps Next enabled exactly while at least one file is in
    ''' the list.
    ''' </summary>
    Private Sub addfold_UpdatingFileList(ByVal Mesaj As String) Handles addfold.UpdatingFileList
        Try
            Me.Lbltext.Text = Mesaj
            If addfold.FileReturns.Length > 0 Then
                Me.Button2.Enabled = True
            Else
                Me.Button2.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub addfold_UpdatePercent(ByVal Percent As Integer) Handles addfold.UpdatePercent
        Try
            ' Values above 100 are dropped before reaching axp. Lower values, including negatives,
            ' pass through, and any error is swallowed.
            If Percent <= 100 Then
                Me.axp.Value = Percent
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub cx_CompressFileProgres(ByVal Mesaj As String) Handles cx.CompressFileProgres
        lbltext.Text = Mesaj
    End Sub

    ''' <summary>
    ''' Unlike the AddFolder handler, there is no range check here; an out-of-range value only ends
    ''' in the empty Catch.
    ''' </summary>
    Private Sub cx_CompressFilesProgres(ByVal Perc As Integer) Handles cx.CompressFilesProgres
        Try
            axp.Value = Perc
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Try
            ' Tag is an Object, compared late-bound against integers under Option Strict Off. Tag
            ' 0 browses files, 1 browses a folder, and 2 clears the selection, each first setting
            ' the matching animation.
            Select Case e.Button.Tag
                Case 0
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource151
                    Call addfold.BrowseFiles(Me.LVFS)
                Case 1
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.URAVIFILETYPE_AllOther
                    ' BeginUpdate and EndUpdate suspend repainting of LVFS while a whole folder's
                    ' entries are added.
                    Me.LVFS.BeginUpdate()
                    Call addfold.BrowseFolder(Me.LVFS, True)
                    Me.LVFS.EndUpdate()

                Case 2
                    Call addfold.ResetAll(LVFS)
            End Select
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' VB names are case-insensitive, so password here is the public Password field later used for
    ''' encryption and passed to MainStegano. Validation is what re-enables Next on page 1.
    ''' </summary>
    Private Sub SymControl1_ValidatePassword(ByVal Pass As String) Handles SymControl1.ValidatePassword
        Try
            password = Pass
            Me.Button2.Enabled = True

        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Sub


    Private Sub MainStegano1_CloseAndOther(ByVal ind As Integer, ByVal filename As String) Handles MainStegano1.CloseAndOther

        Try
            ' Code 5 closes at once. All other codes fall through to the Select and then reach the
            ' Close after it, so the wizard closes after opening any follow-up form, and it also
            ' closes on a code it does not recognise.
            If ind = 5 Then
                Me.Close()
                Exit Sub
            End If
            Select Case ind
                Case 1
                    ' Codes 1 to 3 each open a maximized, fixed-border follow-up form; codes 1 and
                    ' 2 pass on the output file name, while code 3 opens its form without it.
                    Dim im() As String = {filename}
                    Dim ff As BurnCDFrm = New BurnCDFrm(im)

                    ff.WindowState = FormWindowState.Maximized
                    ff.FormBorderStyle = FormBorderStyle.Fixed3D
                    ff.ControlBox = True
                    ff.Show()
                Case 2
                    Dim ff As FTPandMail.MailFrm = New FTPandMail.MailFrm(filename)
                    ff.WindowState = FormWindowState.Maximized
                    ff.FormBorderStyle = FormBorderStyle.Fixed3D
                    ff.ControlBox = True
                    ff.Show()
                Case 3
                    Dim ff As FTPandMail.FtpTransfer = New FTPandMail.FtpTransfer
                    ff.WindowState = FormWindowState.Maximized
                    ff.FormBorderStyle = FormBorderStyle.Fixed3D
                    ff.ControlBox = True
                    ff.Show()

                Case 4
                    Try

                        Dim len As Integer = filename.Length
                        ' filename carries the output file and the password joined by Chr(255). If
                        ' that separator is absent, i is -1, Substring throws, and the inner Catch
                        ' swallows it. The wizard then closes without opening PasswordKeeper.
                        Dim i As Integer = filename.IndexOf(Chr(255))
                        'the end of the strings
                        Dim outputFile As String = filename.Substring(0, i)
                        ' Example: "a.bmp" & Chr(255) & "xy" has len 8 and i 5, so outputFile is
                        ' "a.bmp" and passw is Substring(6, 8 - 5 - 1), which is "xy".
                        Dim passw As String = filename.Substring(i + 1, len - i - 1)

                        Dim wizardfrm As PasswordKeeper = New PasswordKeeper(outputFile, passw)
                        wizardfrm.WindowState = FormWindowState.Maximized
                        wizardfrm.FormBorderStyle = FormBorderStyle.Fixed3D
                        wizardfrm.Show()
                    Catch ex As Exception
                    End Try
            End Select
            Me.Close()
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Brings focus back to the wizard whenever the stegano control asks for it.
    ''' </summary>
    Private Sub MainStegano1_WActivateFrm() Handles MainStegano1.WActivateFrm
        Try
            Me.Focus()
        Catch ex As Exception

        End Try
    End Sub

    'pagina este o variabila prin care se monitoarizeaza cat pas s-a parcurs.
    Private Pagina As Integer = 0
    '1 cand e vorba de cautarea fisierelor de arhivat
    '2 cand se cauta pass care va fi folosit pentru a cripta si a descripta il va ceare si extract


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Try
            ' Next button. Page 0 advances only if files were chosen, and it disables Next until a
            ' password is validated. Page 1 builds the archive and moves to page 2.
            Select Case Pagina
                Case 0
                    If addfold.FileReturns.Length > 0 Then
                        With PnlFiles
                            .Visible = False
                            .Dock = DockStyle.None
                        End With
                        With PnlPass
                            .Visible = True
                            .Dock = DockStyle.Fill
                        End With
                        With PnlHide
                            .Visible = False
                            .Dock = DockStyle.None
                        End With
                        Pagina = 1
                        Me.Button1.Visible = True
                        Me.Button2.Enabled = False
                    End If

                Case 1

                    Pagina = 2
                    Dim i As Integer
                    ' Log text listing the file count and names, handed to MainStegano with start
                    ' and finish times.
                    Dim s As String = "Archive content: " & addfold.FileNos & " files: " & vbCrLf
                    For i = 0 To addfold.FileNamess.Length - 1
                        s = s + addfold.FileNamess(i) & "; "
                    Next
                    s = s & vbCrLf & Now.ToLongTimeString & ": Starting to compress and encrypt" & vbCrLf
                    cx = New CompressFiles
                    ' GetTempFileName creates an empty unique file, which compress then writes the
                    ' archive into.
                    Dim StegTempFile As String = System.IO.Path.GetTempFileName
                    cx.compress(addfold.FileReturns, addfold.FileNamess, StegTempFile, AxZlib)
                    ' Lets pending paint and progress messages run after compression, since this
                    ' handler runs on the UI thread.
                    Application.DoEvents()

                    Dim z As New CryptDecrypt
                    Dim TempArchive As String = System.IO.Path.GetTempFileName
                    ' The compressed file is encrypted into a second temporary file. The
                    ' intermediate is then deleted, so only the encrypted copy remains for hiding.
                    z.Encrypt(StegTempFile, TempArchive, EncryptAlg, EncryptHash, Password)
                    System.IO.File.Delete(StegTempFile)
                    Me.TempArchive = TempArchive

                    MainStegano1.FileIn = Me.TempArchive
                    MainStegano1.Password = Password
                    s = s & Now.ToLongTimeString & ": Finished  to compress and encrypt" & vbCrLf
                    Call MainStegano1.UpdateMesaj(s)

                    With PnlFiles
                        .Visible = False
                        .Dock = DockStyle.None
                    End With
                    With PnlPass
                        .Visible = False
                        .Dock = DockStyle.None
                    End With
                    With PnlHide
                        .Visible = True
                        .Dock = DockStyle.Fill
                    End With
                    ' Next is hidden on the last page; finishing is left to the MainStegano
                    ' control and its CloseAndOther event.
                    Me.Button2.Text = "Finish"
                    Me.Button2.Visible = False
                Case 2
                    Me.Close()
            End Select
            ' Refreshes the instruction label for whatever page Pagina now holds.
            Call LoadDescription(Pagina)
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Back button. From page 1 it returns to file selection with Next enabled. From page 2 it
    ''' restores the password page and the Next button. Pressing Next again then compresses and
    ''' encrypts anew into fresh temporary files.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Select Case Pagina
                Case 1
                    Pagina = 0
                    Me.Button1.Visible = False
                    Me.Button2.Enabled = True
                    With PnlFiles
                        .Visible = True
                        .Dock = DockStyle.Fill
                    End With
                    With PnlPass
                        .Visible = False
                        .Dock = DockStyle.None
                    End With
                    With PnlHide
                        .Visible = False
                        .Dock = DockStyle.None
                    End With
                Case 2
                    Pagina = 1
                    Me.Button1.Visible = True
                    Me.Button2.Text = "Next"
                    Me.Button2.Visible = True

                    With PnlFiles
                        .Visible = False
                        .Dock = DockStyle.None
                    End With
                    With PnlPass
                        .Visible = True
                        .Dock = DockStyle.Fill
                    End With
                    With PnlHide
                        .Visible = False
                        .Dock = DockStyle.None
                    End With
            End Select
            Call LoadDescription(Pagina)
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the wizard from any page without finishing.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Maps a page number to its instruction text in Label1. Each case joins two sentences.
    ''' </summary>
    Private Sub LoadDescription(ByVal pag As Integer)
        Try
            Dim descn As String
            Select Case pag
                Case 0
                    descn = "Select the files and folders you want to hide. Right click on file list for more options.  "
                    descn = descn + "After you finish the selection press Next button."
                Case 1
                    descn = "Set the password or generate a new one or import one from disk. Press Validate password to confirm selection."
                    descn = descn + "After you finish the selection press Next button."
                Case 2
                    descn = "Select the image carrier and the output file."
                    descn = descn + "After you finish the selection press Hide button."
            End Select

            Me.Label1.Text = descn
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Sub
    'Pentru cazurile cand se pun pass 
    Private TempArchive As String
    ''' <summary>
    ''' Passed unchanged to CryptDecrypt.Encrypt to select its algorithm and hash.
    ''' </summary>
    Private Const EncryptAlg As Integer = 3
    Private Const EncryptHash As Integer = 2
    Public Password As String
    Public Keepf As Boolean
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Try
            ' Acts only with exactly one selected row. The second column of LVFS holds the file
            ' path, which Process.Start opens with its associated program.
            If LVFS.SelectedItems.Count = 1 Then
                Dim filepath As String = LVFS.SelectedItems(0).SubItems(1).Text
                System.Diagnostics.Process.Start(filepath)

            End If
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try
            ' Reads the first selected row without a count check; with nothing selected the index
            ' throws and DisplayMesaj reports it. Quoting keeps paths with spaces as one argument
            ' to wordpad.
            Dim ns As String = LVFS.SelectedItems(0).SubItems(1).Text
            Dim pr As String = """" & ns & """"
            System.Diagnostics.Process.Start("wordpad.exe", pr)

        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Try
            ' Opens the folder that contains the selected file in Explorer, quoted for spaces.
            Dim fiin As New System.IO.FileInfo(LVFS.SelectedItems(0).SubItems(1).Text)
            Dim pr As String = """" & fiin.DirectoryName & """"
            System.Diagnostics.Process.Start("explorer.exe", pr)

        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Sub


    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Try
            ' addfold.RemoveFile drops the entry and rebuilds LVFS from what is left.
            Dim i As Integer = LVFS.SelectedItems(0).Index
            Call addfold.RemoveFile(i, LVFS)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LVFS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVFS.MouseUp
        Try
            ' The menu appears at the cursor, in LVFS coordinates, only for a right-click with
            ' exactly one row selected.
            If e.Button = MouseButtons.Right Then
                If LVFS.SelectedItems.Count = 1 Then
                    Me.ContextMenu1.Show(LVFS, New Point(e.X, e.Y))
                End If
            End If

        Catch ex As Exception
        End Try

    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup

        Try
            ' Disables the first seven menu items when the selection is not exactly one row. A
            ' menu with fewer items makes the loop throw into the empty Catch.
            If LVFS.SelectedItems.Count <> 1 Then
                Dim i As Integer
                For i = 0 To 6
                    Me.ContextMenu1.MenuItems(i).Enabled = False
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
