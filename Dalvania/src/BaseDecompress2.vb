' Extracts an archive into a folder chosen by the user. Toolbar buttons pick the archive and the
' target folder through the shared AddFolder instance, enabling later buttons only when the chosen
' paths exist on disk. Extraction shows a CancelFrm, creates a CompressFiles in cx and calls
' DeCompress. The handlers below receive its events to update the label, the file list and the
' progress bar, and a cancel request from rx sets a flag on cx.
Imports CG.Animation
Partial Public Class BaseDecompress2
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        initall()
    End Sub

#End Region
    Public WithEvents addfold As AddFolder
    Public WithEvents cx As CompressFiles
    Private WithEvents rx As CancelFrm
    ''' <summary>
    ''' Runs after InitializeComponent, so addfold exists before any toolbar click can reach it.
    ''' </summary>
    Private Sub initall()
        addfold = New AddFolder
        addfold = New AddFolder
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Try
            ' Tags 1 and 3 fall through with no action.
            Select Case e.Button.Tag
                Case 0
                    addfold.SelectArchive()
                    LBSize.Text = addfold.ArchiveName
                    ' Button 2 is enabled only when the archive file exists; otherwise button 4,
                    ' which starts extraction, is disabled too.
                    If System.IO.File.Exists(addfold.ArchiveName) Then
                        ToolBar1.Buttons(2).Enabled = True
                    Else
                        ToolBar1.Buttons(2).Enabled = False
                        ToolBar1.Buttons(4).Enabled = False
                    End If
                Case 1
                Case 2
                    addfold.SelectFolder()
                    LBSize.Text = addfold.FolderName
                    If System.IO.Directory.Exists(addfold.FolderName) Then
                        ToolBar1.Buttons(2).Enabled = True
                        ToolBar1.Buttons(4).Enabled = True
                    Else
                        ToolBar1.Buttons(2).Enabled = True
                        ToolBar1.Buttons(4).Enabled = False
                    End If
                Case 3
                Case 4
                    ' Both paths must be non-empty before extraction starts; any exception here is
                    ' reported through DisplayMesaj.
                    If addfold.FolderName.Length > 0 And addfold.ArchiveName.Length > 0 Then
                        CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                        rx = New CancelFrm
                        rx.Show()
                        cx = New CompressFiles
                        ' DeCompress runs on this thread, so rx closes only after it returns.
                        cx.DeCompress(addfold.ArchiveName, addfold.FolderName, AxZl)
                        rx.Close()
                    End If
            End Select
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub cx_AddFilesToList(ByVal FilePath As String) Handles cx.AddFilesToList
        Try
            ' AddFiles takes an array, so each reported path is wrapped in a one-element array.
            Dim adr(0) As String
            adr(0) = FilePath
            ShellList1.AddFiles(adr)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub cx_CompressFileProgres(ByVal Mesaj As String) Handles cx.CompressFileProgres
        LBSize.Text = Mesaj
    End Sub

    Private Sub cx_CompressFilesProgres(ByVal Perc As Integer) Handles cx.CompressFilesProgres
        Try
            ' An out-of-range percentage is ignored silently here, whereas the folder progress
            ' handler skips values above 100.
            AXP.Value = Perc
        Catch ex As Exception
        End Try
    End Sub

    Private Sub addfold_UpdatePercent(ByVal Percent As Integer) Handles addfold.UpdatePercent
        Try
            If Percent <= 100 Then AXP.Value = Percent
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub rx_CancelUser() Handles rx.CancelUser
        ' Only sets the flag on the instance held in cx; stopping is left to CompressFiles.
        cx.CancelD = True
    End Sub
End Class
