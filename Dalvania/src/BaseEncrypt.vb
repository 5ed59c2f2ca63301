' Builds an encrypted archive from files the user collects in a list view: the toolbar adds
' folders or files through AddFolder, saves an archive name, then compresses the list into a
' temporary file and encrypts it into the archive with the entered password. AddFolder and
' CompressFiles report back through events that update a label and the progress bar. The save
' button is enabled only once files and a password exist, and the build button only after a save
' that leaves an archive name. A CancelFrm shown during the build can set the compressor's CancelD
' flag. The right-click menu acts on the first selected row.
Partial Public Class BaseEncrypt

    Public WithEvents addfold As AddFolder
    ''' <summary>
    ''' Passed to BrowseFolder when a folder is added; it starts True and then follows the pushed
    ''' state of the toolbar button tagged 3.
    ''' </summary>
    Public Keepf As Boolean
    Public WithEvents cx As CompressFiles
    Private WithEvents rx As CancelFrm

    ''' <summary>
    ''' Both constants are handed unchanged to CryptDecrypt.Encrypt as its algorithm and hash
    ''' arguments.
    ''' </summary>
    Private Const EncryptAlg = 3
    Private Const EncryptHash = 2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        initall()

    End Sub

    Private Sub initall()
        addfold = New AddFolder
        Keepf = True


    End Sub

    Private Sub TB1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TB1.ButtonClick
        Try
            Dim cry As CryptDecrypt
            ' Cases go by each button's Tag, while Buttons.Item(6) and Item(8) elsewhere address
            ' buttons by their position in the toolbar.
            Select Case e.Button.Tag
                Case 0
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.AVI_COPY_FILE
                    Me.LVFS.BeginUpdate()
                    Me.addfold.BrowseFolder(Me.LVFS, Keepf)
                    Me.LVFS.EndUpdate()
                Case 1
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.AVI_COPY_FILES
                    Me.addfold.BrowseFiles(Me.LVFS)
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.AVI_POPUP_MENU
                Case 2
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.AVI_UP_DOC_FIND
                    ' A message appears only when verification succeeds.
                    If Me.addfold.VerifyFileS = True Then
                        MsgBox("All files are OK!", MsgBoxStyle.OkOnly)
                    End If
                Case 3
                    If e.Button.Pushed = True Then
                        Me.Keepf = True

                    Else
                        Me.Keepf = False
                    End If
                Case 4
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.AVI_UP_FILE_FIND
                    Me.addfold.ResetAll(Me.LVFS)
                Case 5

                Case 6
                    Me.addfold.SaveArchiveE()
                    ' Button 8 is enabled only when SaveArchiveE leaves an archive name and a
                    ' password is set; otherwise it is disabled again.
                    If Me.addfold.ArchiveName <> Nothing And Password <> String.Empty Then
                        Me.LBSize.Text = Me.addfold.ArchiveName

                        TB1.Buttons.Item(8).Enabled = True
                    Else
                        TB1.Buttons.Item(8).Enabled = False
                    End If
                Case 7
                Case 8
                    ' The file count, archive name and password are checked again here, so the
                    ' build needs all three even if the button state is stale.
                    If Me.addfold.FileNos > 0 And Me.addfold.ArchiveName <> Nothing And Me.Password <> String.Empty Then
                        Me.cx = New CompressFiles
                        ' GetTempFileName creates an empty temporary file. Compress writes into it
                        ' and Encrypt reads from it into the archive. It is then deleted whether
                        ' or not the user cancelled.
                        Dim namet As String = System.IO.Path.GetTempFileName
                        Me.rx = New CancelFrm
                        Me.rx.Show()
                        Me.cx.compress(Me.addfold.FileReturns, Me.addfold.FileNamess, namet, AxZl)
                        ' This lets pending window messages, such as a click on the cancel form,
                        ' be handled before CancelD is read.
                        Application.DoEvents()
                        cry = New CryptDecrypt
                        ' A cancelled compress leaves nothing to encrypt, so no archive is written.
                        If Not Me.cx.CancelD Then cry.Encrypt(namet, Me.addfold.ArchiveName, EncryptAlg, EncryptHash, Me.Password)
                        System.IO.File.Delete(namet)
                        Me.rx.Close()
                        If Not Me.cx.CancelD Then MsgBox("Done")
                    End If
            End Select
            ' Every case that finishes without an exception returns the animation to the
            ' popup-menu clip. The error path skips this reset.
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.AVI_POPUP_MENU
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub cx_CompressFileProgres(ByVal Mesaj As String) Handles cx.CompressFileProgres
        LBSize.Text = Mesaj
    End Sub
    Private Sub cx_CompressFilesProgres(ByVal Perc As Integer) Handles cx.CompressFilesProgres
        Try
            ' Any exception from setting the progress value is swallowed.
            AXP.Value = Perc
        Catch ex As Exception

        End Try
    End Sub
    Private Sub addfold_UpdatingFileList(ByVal Mesaj As String) Handles addfold.UpdatingFileList
        Me.LBSize.Text = Mesaj
        ' This is re-evaluated on each list change, so removing the last file disables button 6
        ' again.
        If Me.addfold.FileNos > 0 And Me.Password <> String.Empty Then
            Me.TB1.Buttons.Item(6).Enabled = True
        Else
            Me.TB1.Buttons.Item(6).Enabled = False
        End If
    End Sub

    Private Sub addfold_UpdatePercent(ByVal Percent As Integer) Handles addfold.UpdatePercent
        Try

            ' Values above 100 are skipped, and any other failure is swallowed.
            If Percent <= 100 Then Me.AXP.Value = Percent
        Catch ex As Exception

        End Try
    End Sub

    Private Sub rx_CancelUser() Handles rx.CancelUser
        ' Only the flag is set. The build reads it after compress returns to skip encryption and
        ' the Done message.
        Me.cx.CancelD = True
    End Sub

    Public Password As String
    Private Sub SymControl1_ValidatePassword(ByVal Pass As String) Handles SymControl1.ValidatePassword
        Try
            Me.Password = Pass
            ' Unlike the list-update handler, this path only enables button 6 and never disables
            ' it.
            If Me.addfold.FileNos <> 0 And Me.Password <> String.Empty Then
                Me.TB1.Buttons.Item(6).Enabled = True
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub LVFS_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVFS.MouseDown
        If e.Button = MouseButtons.Right Then
            ' The menu opens only with a selection, so the menu handlers can index
            ' SelectedItems(0). A failure there is caught and shown.
            If LVFS.SelectedItems.Count > 0 Then
                ContextMenu1.Show(LVFS, New Point(e.X, e.Y))
            Else
                MsgBox("Select an item for more options!")
            End If
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        Try
            Me.addfold.RemoveFile(Me.LVFS.SelectedItems(0).Index, Me.LVFS)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click

        Try
            Me.addfold.OpenFile(Me.LVFS.SelectedItems(0).Index)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

        Try
            ' The path in the second column is wrapped in quotes so that spaces keep it as one
            ' argument.
            Dim stringt As String = """" + LVFS.SelectedItems.Item(0).SubItems(1).Text + """"
            Process.Start("wordpad.exe", stringt)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click

        Try
            Dim Adresa As String = Me.LVFS.SelectedItems.Item(0).SubItems(1).Text
            Dim dir As New System.IO.FileInfo(Adresa)
            ' Explorer opens the folder that contains the selected file, with the folder path
            ' quoted.
            Dim dirn As String = """" + dir.DirectoryName + """"
            Process.Start("explorer.exe", dirn)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
