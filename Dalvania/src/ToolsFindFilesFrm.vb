Imports Tools
Public Class ToolsFindFilesFrm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Errors from the file search control go to the shared message display.
    ''' </summary>
    Private Sub FindFilesCtrl1_Eroare(ByVal ms As String) Handles FindFilesCtrl1.Eroare
        Module1.DisplayMesaj(ms)
    End Sub

End Class
