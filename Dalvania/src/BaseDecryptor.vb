''' <summary>
''' Bordered window whose only content is BaseDecrypt1, docked to fill it.
''' </summary>
Public Class BaseDecryptor
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
