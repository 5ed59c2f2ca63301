Imports Tools
Public Class ToolsServicesFrm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Errors from the services control go to the shared message display.
    ''' </summary>
    Private Sub CtrlServices1_Eroare(ByVal ms As String) Handles CtrlServices1.Eroare
        Module1.DisplayMesaj(ms)
    End Sub
End Class
