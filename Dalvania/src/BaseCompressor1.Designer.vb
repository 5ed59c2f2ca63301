<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseCompressor1
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BaseCompressor1))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.LVFS = New System.Windows.Forms.ListView
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.Label1 = New System.Windows.Forms.Label
        Me.Splitter4 = New System.Windows.Forms.Splitter
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.LBSize = New System.Windows.Forms.Label
        Me.AXP = New AxProject1.AxUserControl1
        Me.AxZl = New AxZLIBTOOLLib.AxZlibTool
        Me.CgAnimation1 = New CG.Animation.CGAnimation
        Me.TB1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.Panel2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.AXP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxZl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Controls.Add(Me.Splitter4)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(800, 640)
        Me.Panel2.TabIndex = 2
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.LVFS)
        Me.Panel7.Controls.Add(Me.Label1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 200)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(800, 440)
        Me.Panel7.TabIndex = 49
        '
        'LVFS
        '
        Me.LVFS.AllowColumnReorder = True
        Me.LVFS.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LVFS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.LVFS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LVFS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVFS.ForeColor = System.Drawing.Color.Black
        Me.LVFS.FullRowSelect = True
        Me.LVFS.GridLines = True
        Me.LVFS.HoverSelection = True
        Me.LVFS.Location = New System.Drawing.Point(0, 16)
        Me.LVFS.MultiSelect = False
        Me.LVFS.Name = "LVFS"
        Me.LVFS.Size = New System.Drawing.Size(800, 424)
        Me.LVFS.TabIndex = 47
        Me.LVFS.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "File Name"
        Me.ColumnHeader11.Width = 83
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "File Path"
        Me.ColumnHeader12.Width = 297
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "File size"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader13.Width = 80
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Last modified"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader14.Width = 135
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.AliceBlue
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(800, 16)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Files added to archive"
        '
        'Splitter4
        '
        Me.Splitter4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter4.Location = New System.Drawing.Point(0, 192)
        Me.Splitter4.Name = "Splitter4"
        Me.Splitter4.Size = New System.Drawing.Size(800, 8)
        Me.Splitter4.TabIndex = 48
        Me.Splitter4.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.LBSize)
        Me.Panel6.Controls.Add(Me.AXP)
        Me.Panel6.Controls.Add(Me.AxZl)
        Me.Panel6.Controls.Add(Me.CgAnimation1)
        Me.Panel6.Controls.Add(Me.TB1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(800, 192)
        Me.Panel6.TabIndex = 47
        '
        'LBSize
        '
        Me.LBSize.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LBSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBSize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBSize.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBSize.Location = New System.Drawing.Point(0, 130)
        Me.LBSize.Name = "LBSize"
        Me.LBSize.Size = New System.Drawing.Size(800, 62)
        Me.LBSize.TabIndex = 62
        Me.LBSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AXP
        '
        Me.AXP.ContainingControl = Me
        Me.AXP.Dock = System.Windows.Forms.DockStyle.Top
        Me.AXP.Enabled = True
        Me.AXP.Location = New System.Drawing.Point(0, 106)
        Me.AXP.Name = "AXP"
        Me.AXP.OcxState = CType(resources.GetObject("AXP.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AXP.Size = New System.Drawing.Size(800, 24)
        Me.AXP.TabIndex = 61
        '
        'AxZl
        '
        Me.AxZl.ContainingControl = Me
        Me.AxZl.Dock = System.Windows.Forms.DockStyle.Top
        Me.AxZl.Enabled = True
        Me.AxZl.Location = New System.Drawing.Point(0, 83)
        Me.AxZl.Name = "AxZl"
        Me.AxZl.OcxState = CType(resources.GetObject("AxZl.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxZl.Size = New System.Drawing.Size(800, 23)
        Me.AxZl.TabIndex = 60
        '
        'CgAnimation1
        '
        Me.CgAnimation1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CgAnimation1.FileName = Nothing
        Me.CgAnimation1.Location = New System.Drawing.Point(0, 43)
        Me.CgAnimation1.Name = "CgAnimation1"
        Me.CgAnimation1.Size = New System.Drawing.Size(800, 40)
        Me.CgAnimation1.TabIndex = 59
        Me.CgAnimation1.TabStop = False
        Me.CgAnimation1.Text = "CgAnimation1"
        '
        'TB1
        '
        Me.TB1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.ToolBarButton9})
        Me.TB1.DropDownArrows = True
        Me.TB1.ImageList = Me.ImageList1
        Me.TB1.Location = New System.Drawing.Point(0, 0)
        Me.TB1.Name = "TB1"
        Me.TB1.ShowToolTips = True
        Me.TB1.Size = New System.Drawing.Size(800, 43)
        Me.TB1.TabIndex = 55
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Tag = "0"
        Me.ToolBarButton1.Text = "Add folder to archive"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Tag = "1"
        Me.ToolBarButton2.Text = "Add files to archive"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 3
        Me.ToolBarButton3.Tag = "2"
        Me.ToolBarButton3.Text = "Verify files integrity"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 6
        Me.ToolBarButton4.Pushed = True
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton4.Tag = "3"
        Me.ToolBarButton4.Text = "Keep folder structure"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 2
        Me.ToolBarButton5.Tag = "4"
        Me.ToolBarButton5.Text = "Clear selection list"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton6.Tag = "5"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Enabled = False
        Me.ToolBarButton7.ImageIndex = 4
        Me.ToolBarButton7.Tag = "6"
        Me.ToolBarButton7.Text = "Set archive name"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton8.Tag = "7"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.Enabled = False
        Me.ToolBarButton9.ImageIndex = 5
        Me.ToolBarButton9.Tag = "8"
        Me.ToolBarButton9.Text = "Create archive"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Delete selected item"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "Open selected item"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "-"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "Open selected item with Wordpad"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "-"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "Find target "
        '
        'BaseCompressor1
        '
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.Panel2)
        Me.Name = "BaseCompressor1"
        Me.Size = New System.Drawing.Size(800, 640)
        Me.Panel2.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.AXP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxZl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Splitter4 As System.Windows.Forms.Splitter
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LVFS As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CgAnimation1 As CG.Animation.CGAnimation
    Friend WithEvents AxZl As AxZLIBTOOLLib.AxZlibTool
    Friend WithEvents LBSize As System.Windows.Forms.Label
    Friend WithEvents TB1 As System.Windows.Forms.ToolBar
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents AXP As AxProject1.AxUserControl1
End Class
