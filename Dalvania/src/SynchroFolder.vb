Public Class SynchroFolder

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Folder1 stays Nothing until InitializeComponent below has run.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

End Class
