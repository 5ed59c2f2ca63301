''' <summary>
''' A form that drives archive building and compression through one DoCompress object, which uses
''' the form's zlib control and reports progress back through events. The constructor connects FC to
''' AxZlib, sets KeepSt, and selects maximum compression, so every button action uses those
''' settings. FC's domsg, SetPbMax and SetPBValue events go to the status label and progress bar.
''' Each button plays an animation, makes one FC call, stops the animation, and shows any exception
''' through DisplayMesaj.
''' </summary>
Public Class BaseCompressor

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.aviOpen_RegularLow
        ' The clip is chosen but stopped, so nothing plays until a button starts it.
        CgAnimation1.Stop()


        ' FC is assigned before any button can be clicked, so the WithEvents handlers below are
        ' hooked up for every FC call.
        FC = New DoCompress
        FC.AXZ = Me.AxZlib
        FC.KeepSt = True
        AxZlib.Level = ZLIBTOOLLib.enumCompressionLevel.Maximum

    End Sub

    Public WithEvents FC As DoCompress

    Private Sub FC_domsg(ByVal ms As String) Handles FC.domsg
        Try
            Me.LblPer.Text = ms
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FC_SetPbMax(ByVal Vmax As Integer) Handles FC.SetPbMax
        Try

            Me.PbProg.Maximum = Vmax
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FC_SetPBValue(ByVal VValue As Integer) Handles FC.SetPBValue
        Try
            ' ProgressBar.Value must lie between Minimum and Maximum, so an out-of-range value
            ' from FC throws and is silently ignored here.
            Me.PbProg.Value = VValue

        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnAddFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddFolder.Click
        Try
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.aviOpen_RegularMedium
            CgAnimation1.Play()
            FC.AddFolderToArchive(LVFS)
            CgAnimation1.Stop()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub BtnAddFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddFiles.Click
        Try
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.aviOpen_RegularLow
            CgAnimation1.Play()
            FC.AddFilesToArchive(LVFS)
            CgAnimation1.Stop()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub BtnSaveName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSaveName.Click
        Try
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.aviOpen_RegularLow
            CgAnimation1.Play()
            FC.SaveArchiveName()
            CgAnimation1.Stop()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub BtnCompress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCompress.Click
        Try
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.aviSearching_FindStandardLap
            CgAnimation1.Play()
            ' This uses AxZlib at the maximum level that was set in the constructor.
            FC.CompressArchive()
            CgAnimation1.Stop()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
End Class
