''' <summary>
''' Borderless window whose only content is BaseDecompress11, docked to fill it.
''' </summary>
Public Class BaseDFrm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
