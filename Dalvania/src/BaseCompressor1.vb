''' <summary>
''' A UserControl that gathers files into the LVFS list view through an AddFolder helper, lets the
''' user choose an archive name, and then passes the collected file list and names to a
''' CompressFiles instance. Toolbar clicks are dispatched by button tag. AddFolder events keep the
''' label and the archive-name button in step with the list, and compression events update the label
''' and AXP. A right-click menu acts on the first selected list item.
''' </summary>
Public Class BaseCompressor1
    Inherits System.Windows.Forms.UserControl

#Region "Variables"

    Public WithEvents cx As CompressFiles
    Private WithEvents rx As CancelFrm
    Public WithEvents addfold As AddFolder
    ''' <summary>
    ''' Starts True and follows the pushed state of the tag 3 toggle button; it is passed to
    ''' BrowseFolder on each folder browse.
    ''' </summary>
    Public Keepf As Boolean

#End Region

#Region "Initialize Components"

    Public Sub New()

        InitializeComponent()
        ' Assigning addfold attaches its WithEvents handlers, so it must exist before any toolbar
        ' click reaches it.
        initall()

    End Sub

    Private Sub initall()
        addfold = New AddFolder
        Keepf = True
    End Sub


#End Region

#Region "Toolbar Buttons Events"

    Private Sub TB1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TB1.ButtonClick
        Try


            ' The branch is chosen by the clicked button's Tag, not by its position; tags 5 and 7
            ' are spacers and do nothing.
            Select Case e.Button.Tag

                Case 0
                    'Button 1 - Browse Folder to be compressed
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CGAVI_COPYFILES

                    ' Redraw is suspended while a whole folder's files are added, then resumed.
                    LVFS.BeginUpdate()

                    addfold.BrowseFolder(LVFS, Keepf)
                    LVFS.EndUpdate()
                    ' Each action sets its own animation first and restores the CGAVI_FINDFILE
                    ' animation when it finishes.
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CGAVI_FINDFILE

                Case 1
                    'Browse Files to be compressed
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CGAVI_COPYFILE


                    addfold.BrowseFiles(LVFS)

                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CGAVI_FINDFILE

                Case 2
                    'verify files

                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CGAVI_DOCUMENT
                    ' The confirmation is shown only when VerifyFileS returns True.
                    If addfold.VerifyFileS = True Then
                        DisplayMesaj("All files are OK!")
                    End If
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CGAVI_FINDFILE

                Case 3
                    ' Keepf copies the toggle's current pushed state, so it is only read by later
                    ' folder browses.
                    If e.Button.Pushed Then Keepf = True Else Keepf = False

                Case 4
                    'button  5 
                    'Clears LF
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CGAVI_RECYCLE


                    'Clear List 
                    addfold.ResetAll(LVFS)

                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CGAVI_FINDFILE


                Case 5
                    'spacer

                Case 6
                    'choose archive name
                    addfold.SaveArchive()
                    ' The create button is enabled only when a name was chosen; an empty name
                    ' disables it again.
                    If addfold.ArchiveName.Length > 0 Then
                        LBSize.Text = addfold.ArchiveName
                        Me.TB1.Buttons(8).Enabled = True
                    Else
                        Me.TB1.Buttons(8).Enabled = False
                    End If


                Case 7
                    'spacer

                Case 8

                    'create archives

                    If addfold.FileNos > 0 And addfold.ArchiveName.Length > 0 Then

                        ' Fresh instances are made on each run, and reassigning the WithEvents
                        ' fields attaches the progress and cancel handlers to them.
                        cx = New CompressFiles
                        rx = New CancelFrm
                        rx.Show()


                        ' The cancel form is closed and "Finish!" is shown only after compress
                        ' returns.
                        cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, Me.AxZl)

                        Me.rx.Close()
                        DisplayMesaj("Finish!")
                    End If

            End Select
        Catch ex As Exception
            ' An exception from any toolbar action is shown to the user rather than propagated.
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub cx_CompressFileProgres(ByVal Mesaj As String) Handles cx.CompressFileProgres
        LBSize.Text = Mesaj
    End Sub

    Private Sub cx_CompressFilesProgres(ByVal Perc As Integer) Handles cx.CompressFilesProgres
        Try
            ' Any exception from setting the value, such as one the control rejects, is ignored.
            AXP.Value = Perc
        Catch ex As Exception

        End Try
    End Sub


    Private Sub addfold_UpdatingFileList(ByVal Mesaj As String) Handles addfold.UpdatingFileList
        Try
            LBSize.Text = Mesaj
            ' Choosing an archive name is possible only while at least one file is listed.
            If addfold.FileNos > 0 Then
                Me.TB1.Buttons(6).Enabled = True
            Else
                Me.TB1.Buttons(6).Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub addfold_UpdatePercent(ByVal Percent As Integer) Handles addfold.UpdatePercent
        Try
            ' A Percent above 100, for example 105, leaves the bar unchanged.
            If Percent <= 100 Then
                Me.AXP.Value = Percent
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub rx_CancelUser() Handles rx.CancelUser
        ' Sets CancelD on the current cx when the user cancels on the rx form.
        cx.CancelD = True
    End Sub
#End Region

    Private Sub LVFS_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVFS.MouseDown
        If e.Button = MouseButtons.Right Then

            ' The menu is shown only with a selection, because every menu item reads
            ' SelectedItems(0).
            If Me.LVFS.SelectedItems.Count > 0 Then
                ContextMenu1.Show(LVFS, New System.Drawing.Point(e.X, e.Y))
            Else
                DisplayMesaj("Select an item for more options!")
            End If
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'delete
        Try
            ' Only the first selected item is removed, even when several are selected.
            addfold.RemoveFile(LVFS.SelectedItems(0).Index, LVFS)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        'open w default program

        Try
            addfold.OpenFile(LVFS.SelectedItems(0).Index)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        'open with wordpad
        Try
            ' The path comes from the second column and is wrapped in quotes so that a path with
            ' spaces stays one argument.
            Dim MyCom As String = Chr(34) & LVFS.SelectedItems(0).SubItems(1).Text & Chr(34)
            System.Diagnostics.Process.Start("wordpad.exe", MyCom)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        'find target
        Try
            Dim mys As String = LVFS.SelectedItems(0).SubItems(1).Text
            Dim myinf As New System.IO.FileInfo(mys)
            ' Explorer is opened on the quoted folder that contains the file.
            Dim MyD As String = Chr(34) & myinf.DirectoryName & Chr(34)

            System.Diagnostics.Process.Start("explorer.exe", MyD)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub


End Class
