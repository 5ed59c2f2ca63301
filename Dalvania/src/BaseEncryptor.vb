''' <summary>
''' Host window only; its whole client area is the BaseEncrypt panel.
''' </summary>
Public Class BaseEncryptor

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

End Class
