''' <summary>
''' Each constructor creates the burner panel after InitializeComponent and docks it to fill the
''' borderless form.
''' </summary>
Public Class BurnCDFrm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        rd = New CDBurnerNew
        rd.Dock = DockStyle.Fill
        Me.Controls.Add(rd)
    End Sub
    Public Sub New(ByVal FolderName As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        rd = New CDBurnerNew(FolderName)
        rd.Dock = DockStyle.Fill
        Me.Controls.Add(rd)
    End Sub
    Public Sub New(ByVal Files As String())
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        rd = New CDBurnerNew(Files)
        rd.Dock = DockStyle.Fill
        Me.Controls.Add(rd)
    End Sub
    Public Sub New(ByVal Files As String(), ByVal DirectBurn As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        rd = New CDBurnerNew(Files, DirectBurn)
        rd.Dock = DockStyle.Fill
        Me.Controls.Add(rd)
    End Sub
    Public Sub New(ByVal folders As String(), ByVal Files As String())
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        rd = New CDBurnerNew(folders, Files)
        rd.Dock = DockStyle.Fill
        Me.Controls.Add(rd)
    End Sub

    ''' <summary>
    ''' WithEvents lets the Handles clause below follow whichever panel the constructor assigns.
    ''' </summary>
    Private WithEvents rd As CDBurnerNew

    ''' <summary>
    ''' Application.Exit closes every open form, not just this window.
    ''' </summary>
    Private Sub rd_FinishThisJob() Handles rd.FinishThisJob
        DisplayMesaj("Finish")
        Application.Exit()
    End Sub
End Class
