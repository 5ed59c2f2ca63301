Imports Tools
Public Class ToolsRegistryFrm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Registry editor errors go to the shared message display rather than this form.
    ''' </summary>
    Private Sub RegistryEditor1_Eroare(ByVal ms As String) Handles RegistryEditor1.Eroare
        Module1.DisplayMesaj(ms)
    End Sub
End Class
