Public Class Archive

    Public Sub New(ByVal FilesList As String(), ByVal AddTo As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        FullCompressor1.PackAdd(FilesList)

    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call


    End Sub

    Public Sub New(ByVal FileName As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        FullCompressor1.UnpackDirect(FileName)
    End Sub

    Public Sub New(ByVal FileName As String, ByVal t As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        FullCompressor1.UnpackDirect(FileName, True)
    End Sub

    Public Sub New(ByVal FileName() As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        FullCompressor1.PackDirect(FileName)
    End Sub

    Public Sub New(ByVal ArchiveName As String, ByVal DestFolder As String, ByVal comp As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        If comp = True Then
            If System.IO.File.Exists(ArchiveName) = True Then System.IO.File.Delete(ArchiveName)
            FullCompressor1.RunScriptC2(DestFolder, ArchiveName)
        Else
            FullCompressor1.RunScriptD1(DestFolder, ArchiveName)
        End If
    End Sub

    Public Sub New(ByVal ArchiveName As String, ByVal FilesList() As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        If System.IO.File.Exists(ArchiveName) = True Then System.IO.File.Delete(ArchiveName)
        FullCompressor1.RunScriptC1(FilesList, ArchiveName)

    End Sub

    Private Sub FullCompressor1_FinishScript() Handles FullCompressor1.FinishScript
        Try
            Dim frmm As New MsgBoxFrm("Finish this job")
            frmm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FullCompressor1_FinishScript1(ByVal vs() As String) Handles FullCompressor1.FinishScript1
        Try
            Dim i As Integer
            Dim vss As String
            For i = 0 To vs.Length - 1
                vss = vss & vs(i) & vbCrLf
            Next
            Dim frmm As New MsgBoxFrm(vss)
            frmm.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub FullCompressor1_ErrorMesaj(ByVal ms As String) Handles FullCompressor1.ErrorMesaj
        Try
            Dim frmm As New MsgBoxFrm(ms)
            frmm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
End Class
