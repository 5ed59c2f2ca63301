Imports Tools
''' <summary>
''' Borderless form whose only content is Evctrl1, docked to fill it.
''' </summary>
Public Class ToolsEventsLogFrm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
