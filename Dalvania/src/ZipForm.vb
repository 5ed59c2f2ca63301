''' <summary>
''' Has no controls or logic; its designer sets only size and title.
''' </summary>
Public Class ZipForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
