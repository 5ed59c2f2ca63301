Partial Class TreeCompressor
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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LVFOP As System.Windows.Forms.ListView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LVFS As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents AxZlib As AxZLIBTOOLLib.AxZlibTool
    Friend WithEvents LblPer As System.Windows.Forms.Label
    Friend WithEvents PbProg As System.Windows.Forms.ProgressBar
    Friend WithEvents LblPerS As System.Windows.Forms.Label
    Friend WithEvents StatusBar2 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel7 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel8 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel9 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents imageList10 As System.Windows.Forms.ImageList
    Friend WithEvents Tree As System.Windows.Forms.TreeView
    Friend WithEvents CgAnimation1 As CG.Animation.CGAnimation

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TreeCompressor))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Tree = New System.Windows.Forms.TreeView()
        Me.imageList10 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LVFOP = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LVFS = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.AxZlib = New AxZLIBTOOLLib.AxZlibTool()
        Me.LblPer = New System.Windows.Forms.Label()
        Me.PbProg = New System.Windows.Forms.ProgressBar()
        Me.LblPerS = New System.Windows.Forms.Label()
        Me.StatusBar2 = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel7 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel8 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel9 = New System.Windows.Forms.StatusBarPanel()
        Me.CgAnimation1 = New CG.Animation.CGAnimation()
        Me.Panel1.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.AxZlib, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel10)
        Me.Panel1.Controls.Add(Me.Panel9)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(184, 480)
        Me.Panel1.TabIndex = 4
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.Controls.Add(Me.CgAnimation1)
        Me.Panel10.Controls.Add(Me.Tree)
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(183, 440)
        Me.Panel10.TabIndex = 6
        '
        'Tree
        '
        Me.Tree.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Tree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Tree.ImageList = Me.imageList10
        Me.Tree.Location = New System.Drawing.Point(3, 0)
        Me.Tree.Name = "Tree"
        Me.Tree.Size = New System.Drawing.Size(177, 379)
        Me.Tree.TabIndex = 0
        '
        'imageList10
        '
        Me.imageList10.ImageSize = New System.Drawing.Size(16, 16)
        Me.imageList10.ImageStream = CType(resources.GetObject("imageList10.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList10.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.CadetBlue
        Me.Panel9.Controls.Add(Me.Label3)
        Me.Panel9.Controls.Add(Me.CheckBox1)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel9.Location = New System.Drawing.Point(0, 440)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(184, 40)
        Me.Panel9.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(0, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(184, 16)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Compression level: 9"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.White
        Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.CheckBox1.Image = CType(resources.GetObject("CheckBox1.Image"), System.Drawing.Image)
        Me.CheckBox1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox1.Location = New System.Drawing.Point(0, 0)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(184, 24)
        Me.CheckBox1.TabIndex = 39
        Me.CheckBox1.Text = "Keep folders"
        Me.CheckBox1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.SteelBlue
        Me.Splitter1.Location = New System.Drawing.Point(184, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(2, 480)
        Me.Splitter1.TabIndex = 5
        Me.Splitter1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.LVFOP)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.LVFS)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(186, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(454, 392)
        Me.Panel3.TabIndex = 6
        '
        'LVFOP
        '
        Me.LVFOP.AllowColumnReorder = True
        Me.LVFOP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LVFOP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LVFOP.CheckBoxes = True
        Me.LVFOP.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10})
        Me.LVFOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LVFOP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVFOP.ForeColor = System.Drawing.Color.Black
        Me.LVFOP.FullRowSelect = True
        Me.LVFOP.GridLines = True
        Me.LVFOP.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LVFOP.HoverSelection = True
        Me.LVFOP.Location = New System.Drawing.Point(0, 224)
        Me.LVFOP.Name = "LVFOP"
        Me.LVFOP.Size = New System.Drawing.Size(454, 168)
        Me.LVFOP.TabIndex = 25
        Me.LVFOP.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "File Name"
        Me.ColumnHeader9.Width = 280
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "File size (bytes)"
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader10.Width = 92
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.AliceBlue
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Image = CType(resources.GetObject("Label2.Image"), System.Drawing.Image)
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(0, 208)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(454, 16)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Archive content"
        '
        'LVFS
        '
        Me.LVFS.AllowColumnReorder = True
        Me.LVFS.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LVFS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LVFS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.LVFS.Dock = System.Windows.Forms.DockStyle.Top
        Me.LVFS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVFS.ForeColor = System.Drawing.Color.Black
        Me.LVFS.FullRowSelect = True
        Me.LVFS.GridLines = True
        Me.LVFS.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LVFS.HoverSelection = True
        Me.LVFS.Location = New System.Drawing.Point(0, 16)
        Me.LVFS.MultiSelect = False
        Me.LVFS.Name = "LVFS"
        Me.LVFS.Size = New System.Drawing.Size(454, 192)
        Me.LVFS.TabIndex = 23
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
        Me.ColumnHeader12.Width = 148
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "File size"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader13.Width = 49
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Last modified"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader14.Width = 77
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
        Me.Label1.Size = New System.Drawing.Size(454, 16)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Files list"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.AxZlib)
        Me.Panel2.Controls.Add(Me.LblPer)
        Me.Panel2.Controls.Add(Me.PbProg)
        Me.Panel2.Controls.Add(Me.LblPerS)
        Me.Panel2.Controls.Add(Me.StatusBar2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(186, 392)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(454, 88)
        Me.Panel2.TabIndex = 33
        '
        'AxZlib
        '
        Me.AxZlib.ContainingControl = Me
        Me.AxZlib.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AxZlib.Enabled = True
        Me.AxZlib.Location = New System.Drawing.Point(0, 0)
        Me.AxZlib.Name = "AxZlib"
        Me.AxZlib.OcxState = CType(resources.GetObject("AxZlib.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxZlib.Size = New System.Drawing.Size(454, 16)
        Me.AxZlib.TabIndex = 36
        '
        'LblPer
        '
        Me.LblPer.BackColor = System.Drawing.Color.AliceBlue
        Me.LblPer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LblPer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPer.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblPer.Image = CType(resources.GetObject("LblPer.Image"), System.Drawing.Image)
        Me.LblPer.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPer.Location = New System.Drawing.Point(0, 16)
        Me.LblPer.Name = "LblPer"
        Me.LblPer.Size = New System.Drawing.Size(454, 16)
        Me.LblPer.TabIndex = 35
        Me.LblPer.Text = "File progress"
        '
        'PbProg
        '
        Me.PbProg.BackColor = System.Drawing.Color.SteelBlue
        Me.PbProg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PbProg.Location = New System.Drawing.Point(0, 32)
        Me.PbProg.Name = "PbProg"
        Me.PbProg.Size = New System.Drawing.Size(454, 16)
        Me.PbProg.Step = 1
        Me.PbProg.TabIndex = 34
        '
        'LblPerS
        '
        Me.LblPerS.BackColor = System.Drawing.Color.AliceBlue
        Me.LblPerS.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LblPerS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPerS.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblPerS.Image = CType(resources.GetObject("LblPerS.Image"), System.Drawing.Image)
        Me.LblPerS.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPerS.Location = New System.Drawing.Point(0, 48)
        Me.LblPerS.Name = "LblPerS"
        Me.LblPerS.Size = New System.Drawing.Size(454, 16)
        Me.LblPerS.TabIndex = 33
        Me.LblPerS.Text = "Total progress"
        '
        'StatusBar2
        '
        Me.StatusBar2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar2.Location = New System.Drawing.Point(0, 64)
        Me.StatusBar2.Name = "StatusBar2"
        Me.StatusBar2.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel7, Me.StatusBarPanel8, Me.StatusBarPanel9})
        Me.StatusBar2.ShowPanels = True
        Me.StatusBar2.Size = New System.Drawing.Size(454, 24)
        Me.StatusBar2.TabIndex = 32
        '
        'StatusBarPanel8
        '
        Me.StatusBarPanel8.Width = 150
        '
        'CgAnimation1
        '
        Me.CgAnimation1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CgAnimation1.AVIFileType = CType(166, CG.Animation.CGAVIFileType)
        Me.CgAnimation1.BackColor = System.Drawing.Color.White
        Me.CgAnimation1.Location = New System.Drawing.Point(3, 379)
        Me.CgAnimation1.Name = "CgAnimation1"
        Me.CgAnimation1.Size = New System.Drawing.Size(177, 54)
        Me.CgAnimation1.TabIndex = 4
        Me.CgAnimation1.TabStop = False
        Me.CgAnimation1.Text = "CgAnimation1"
        '
        'TreeCompressor
        '
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "TreeCompressor"
        Me.Size = New System.Drawing.Size(640, 480)
        Me.Panel1.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.AxZlib, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
