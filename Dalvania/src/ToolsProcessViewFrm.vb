Imports Tools
''' <summary>
''' Unlike most tool forms, this one keeps its default border and title bar.
''' </summary>
Public Class ToolsProcessViewFrm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub ProcessViewControl1_Eroare(ByVal ms As String) Handles ProcessViewControl1.Eroare
        Module1.DisplayMesaj(ms)
    End Sub
End Class
