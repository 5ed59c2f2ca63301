Imports Tools
''' <summary>
''' Borderless host whose watcher control is docked to fill the whole form.
''' </summary>
Public Class ToolsWindowsFrm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Error text from the watcher control goes to the shared message display.
    ''' </summary>
    Private Sub WindowWatchCtrl1_Eroare(ByVal ms As String) Handles WindowWatchCtrl1.Eroare
        Module1.DisplayMesaj(ms)
    End Sub

End Class
