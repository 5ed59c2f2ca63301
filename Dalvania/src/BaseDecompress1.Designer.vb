<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseDecompress1
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents CgAnimation1 As CG.Animation.CGAnimation
    Friend WithEvents AxZl As AxZLIBTOOLLib.AxZlibTool
    Friend WithEvents AXP As AxProject1.AxUserControl1
    Friend WithEvents LBSize As System.Windows.Forms.Label
    Friend WithEvents LVFS As System.Windows.Forms.ListView
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton

    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BaseDecompress1))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LBSize = New System.Windows.Forms.Label()
        Me.AXP = New AxProject1.AxUserControl1()
        Me.AxZl = New AxZLIBTOOLLib.AxZlibTool()
        Me.CgAnimation1 = New CG.Animation.CGAnimation()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LVFS = New System.Windows.Forms.ListView()
        Me.Panel1.SuspendLayout()
        CType(Me.AXP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxZl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LBSize)
        Me.Panel1.Controls.Add(Me.AXP)
        Me.Panel1.Controls.Add(Me.AxZl)
        Me.Panel1.Controls.Add(Me.CgAnimation1)
        Me.Panel1.Controls.Add(Me.ToolBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(648, 200)
        Me.Panel1.TabIndex = 0
        '
        'LBSize
        '
        Me.LBSize.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LBSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBSize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBSize.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBSize.Location = New System.Drawing.Point(0, 120)
        Me.LBSize.Name = "LBSize"
        Me.LBSize.Size = New System.Drawing.Size(648, 80)
        Me.LBSize.TabIndex = 63
        Me.LBSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AXP
        '
        Me.AXP.ContainingControl = Me
        Me.AXP.Dock = System.Windows.Forms.DockStyle.Top
        Me.AXP.Enabled = True
        Me.AXP.Location = New System.Drawing.Point(0, 96)
        Me.AXP.Name = "AXP"
        Me.AXP.OcxState = CType(resources.GetObject("AXP.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AXP.Size = New System.Drawing.Size(648, 24)
        Me.AXP.TabIndex = 62
        '
        'AxZl
        '
        Me.AxZl.ContainingControl = Me
        Me.AxZl.Dock = System.Windows.Forms.DockStyle.Top
        Me.AxZl.Enabled = True
        Me.AxZl.Location = New System.Drawing.Point(0, 82)
        Me.AxZl.Name = "AxZl"
        Me.AxZl.OcxState = CType(resources.GetObject("AxZl.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxZl.Size = New System.Drawing.Size(648, 14)
        Me.AxZl.TabIndex = 61
        '
        'CgAnimation1
        '
        Me.CgAnimation1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CgAnimation1.FileName = Nothing
        Me.CgAnimation1.Location = New System.Drawing.Point(0, 42)
        Me.CgAnimation1.Name = "CgAnimation1"
        Me.CgAnimation1.Size = New System.Drawing.Size(648, 40)
        Me.CgAnimation1.TabIndex = 60
        Me.CgAnimation1.TabStop = False
        Me.CgAnimation1.Text = "CgAnimation1"
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton4, Me.ToolBarButton2, Me.ToolBarButton5, Me.ToolBarButton3, Me.ToolBarButton6, Me.ToolBarButton7})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(648, 42)
        Me.ToolBar1.TabIndex = 0
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Tag = "0"
        Me.ToolBarButton1.Text = "Select the archive"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton4.Tag = "1"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Enabled = False
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Tag = "2"
        Me.ToolBarButton2.Text = "Select destination folder"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton5.Tag = "3"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Enabled = False
        Me.ToolBarButton3.ImageIndex = 2
        Me.ToolBarButton3.Tag = "4"
        Me.ToolBarButton3.Text = "Unpack the archive"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.DropDownMenu = Me.ContextMenu1
        Me.ToolBarButton7.Enabled = False
        Me.ToolBarButton7.ImageIndex = 2
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButton7.Tag = "6"
        Me.ToolBarButton7.Text = "Options"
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
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.SteelBlue
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 200)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(648, 4)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LVFS)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 204)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(648, 316)
        Me.Panel2.TabIndex = 2
        '
        'LVFS
        '
        Me.LVFS.AllowColumnReorder = True
        Me.LVFS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LVFS.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVFS.ForeColor = System.Drawing.Color.SteelBlue
        Me.LVFS.FullRowSelect = True
        Me.LVFS.GridLines = True
        Me.LVFS.Location = New System.Drawing.Point(0, 0)
        Me.LVFS.Name = "LVFS"
        Me.LVFS.Size = New System.Drawing.Size(648, 316)
        Me.LVFS.SmallImageList = Me.ImageList1
        Me.LVFS.TabIndex = 0
        Me.LVFS.View = System.Windows.Forms.View.Details
        '
        'BaseDecompress1
        '
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "BaseDecompress1"
        Me.Size = New System.Drawing.Size(648, 520)
        Me.Panel1.ResumeLayout(False)
        CType(Me.AXP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxZl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
