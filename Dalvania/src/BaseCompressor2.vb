' Builds an archive from what the user has selected in the explorer control. Toolbar button 1 asks
' for an archive name and enables button 2 only when that name is not empty. Button 2 gathers the
' selection into the shared addfold list and passes it, with the name, to cx.compress. Button 0's
' pushed state sets Keepf, which goes to every AddFolder call. Status and progress events from
' addfold and cx write into the same LBSize label and AXP bar, and the cancel form's event sets
' cx.CancelD while compressing runs.
Imports Tools
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Checksums
Imports ICSharpCode.SharpZipLib
Public Class BaseCompressor2
    Inherits System.Windows.Forms.Form
    Public WithEvents addfold As AddFolder
    Public WithEvents cx As CompressFiles
    ''' <summary>
    ''' Set True in initall and changed only by toolbar button 0; passed to each AddFolder call in
    ''' GetAllFiles.
    ''' </summary>
    Public Keepf As Boolean
#Region " Windows Form Designer generated code "

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent, so addfold exists before any toolbar click can reach it.
        initall()
        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

#Region " init and show"
    Private Sub initall()
        addfold = New AddFolder()
        Keepf = True
    End Sub
#End Region
#Region " Toolbar"

    Private Sub TB1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TB1.ButtonClick
        Try

            ' Tag is matched against the numbers 0, 1 and 2; a button whose Tag holds anything
            ' else falls through and does nothing.
            Select Case e.Button.Tag
                Case 0
                    If e.Button.Pushed = True Then
                        Keepf = True
                    Else
                        Keepf = False
                    End If
                Case 1
                    addfold.SaveArchive()
                    ' An empty archive name keeps button 2 disabled, so compressing cannot start
                    ' without a target.
                    If addfold.ArchiveName.Length > 0 Then
                        LBSize.Text = addfold.ArchiveName
                        TB1.Buttons(2).Enabled = True
                    Else
                        TB1.Buttons(2).Enabled = False
                    End If
                Case 2
                    If addfold.ArchiveName.Length > 0 Then
                        GetAllFiles()
                        ' If nothing was gathered, compressing is skipped and no cancel form
                        ' appears.
                        If addfold.FileNos > 0 Then
                            cx = New CompressFiles
                            rx = New CancelFrm
                            ' The form is shown before compress so that its CancelUser event can
                            ' set cx.CancelD while compress runs.
                            rx.Show()
                            cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, AxZl)
                            rx.Close()
                            ' The view is reset and the selection cleared only after compress
                            ' returns; an exception skips both and leaves the selection as it was.
                            ExplorerDrag1.WSetToDesktop()
                            ExplorerDrag1.WClearSelectionList()
                        End If
                    End If
            End Select

        Catch ee As Exception
            Module1.DisplayMesaj(ee.Message)
        End Try
    End Sub
#End Region

#Region " labels routines"


    Private Sub GetAllFiles()
        CgAnimation1.AVIFileType = CType(162, CG.Animation.CGAVIFileType)
        CgAnimation1.Play()
        Try
            Dim i As Integer
            Dim al As Long
            ' The archive holds what the selection list holds now, not what an earlier archive took.
            addfold.FileNos = 0
            ExplorerDrag1.WGetFiles()
            al = ExplorerDrag1.WFiles.Length
            If al > 0 Then
                addfold.AddFiles(ExplorerDrag1.WFiles)
            End If
            al = ExplorerDrag1.WFolder.Length
            If al > 0 Then
                For i = 0 To al - 1
                    addfold.AddFolder(ExplorerDrag1.WFolder(i), Keepf)
                Next
            End If
        Catch ee As Exception
            Module1.DisplayMesaj(ee.Message)
        End Try
    End Sub
#End Region


#Region " compress progress"
    Private Sub cx_CompressFileProgres(ByVal Mesaj As String) Handles cx.CompressFileProgres
        LBSize.Text = Mesaj
    End Sub
    Private Sub cx_CompressFilesProgres(ByVal Perc As Integer) Handles cx.CompressFilesProgres
        AXP.Value = Perc
    End Sub


#End Region

#Region "Add folder  routines"


    Private Sub addfold_UpdatingFileList(ByVal Mesaj As String) Handles addfold.UpdatingFileList
        LBSize.Text = Mesaj
    End Sub
    Private Sub addfold_UpdatePercent(ByVal Percent As Integer) Handles addfold.UpdatePercent
        Try
            ' Values above 100 are ignored, and the empty catch drops any other failure in setting
            ' the bar.
            If Percent <= 100 Then
                AXP.Value = Percent
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "cancel form Handles"
    Private WithEvents rx As CancelFrm
    Private Sub rx_CancelUser() Handles rx.CancelUser
        cx.CancelD = True
    End Sub
#End Region

#Region "Interface events"

    Private Sub ExplorerDrag1_ErrorMesaj(ByVal ms As String) Handles ExplorerDrag1.ErrorMesaj
        Module1.DisplayMesaj(ms)
    End Sub


#End Region

End Class
