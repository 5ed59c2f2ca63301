Imports Tools
''' <summary>
''' Keeps the default border, and the docked control resizes with the client area.
''' </summary>
Public Class ToolsEnvironmentFrm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Errors from the environment control go to the shared message display.
    ''' </summary>
    Private Sub EnvironCtrl1_Eroare(ByVal ms As String) Handles EnvironCtrl1.Eroare
        Module1.DisplayMesaj(ms)
    End Sub
End Class
