Partial Class FullCompressor2

    'UserControl overrides dispose to clean up the component list.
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

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents WOutlookBar1 As LumiSoft.UI.Controls.WOutlookBar.WOutlookBar
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents imageList10 As System.Windows.Forms.ImageList
    Friend WithEvents CgAnimation1 As CG.Animation.CGAnimation
    Friend WithEvents AxP As AxProject1.AxUserControl1
    Friend WithEvents LblPerS As System.Windows.Forms.Label
    Friend WithEvents Lbltext As System.Windows.Forms.Label
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents AxzL As AxZLIBTOOLLib.AxZlibTool
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Axlc As AxProject1.AxUserControl1
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu3 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ExplorerDrag1 As ExplorerInterface.ExplorerDrag
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LVFOP As System.Windows.Forms.ListView

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FullCompressor2))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.CgAnimation1 = New CG.Animation.CGAnimation
        Me.WOutlookBar1 = New LumiSoft.UI.Controls.WOutlookBar.WOutlookBar
        Me.imageList10 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Axlc = New AxProject1.AxUserControl1
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Lbltext = New System.Windows.Forms.Label
        Me.AxzL = New AxZLIBTOOLLib.AxZlibTool
        Me.LblPerS = New System.Windows.Forms.Label
        Me.AxP = New AxProject1.AxUserControl1
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.LVFOP = New System.Windows.Forms.ListView
        Me.Label2 = New System.Windows.Forms.Label
        Me.ExplorerDrag1 = New ExplorerInterface.ExplorerDrag
        Me.Label1 = New System.Windows.Forms.Label
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.ContextMenu3 = New System.Windows.Forms.ContextMenu
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.Panel1.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.Axlc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxzL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        'ImageList1
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.AntiqueWhite
        Me.Panel1.Controls.Add(Me.Panel10)
        Me.Panel1.Controls.Add(Me.Panel9)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(176, 464)
        Me.Panel1.TabIndex = 3
        'Panel10
        Me.Panel10.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Panel10.Controls.Add(Me.CgAnimation1)
        Me.Panel10.Controls.Add(Me.WOutlookBar1)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(174, 424)
        Me.Panel10.TabIndex = 6
        'CgAnimation1
        Me.CgAnimation1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.refresh_2
        Me.CgAnimation1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.CgAnimation1.Location = New System.Drawing.Point(3, 378)
        Me.CgAnimation1.Name = "CgAnimation1"
        Me.CgAnimation1.Size = New System.Drawing.Size(170, 44)
        Me.CgAnimation1.TabIndex = 5
        Me.CgAnimation1.TabStop = False
        Me.CgAnimation1.Text = "CgAnimation1"
        'WOutlookBar1
        Me.WOutlookBar1.AllowItemsStuck = False
        Me.WOutlookBar1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WOutlookBar1.AutoScroll = True
        Me.WOutlookBar1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.WOutlookBar1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WOutlookBar1.ForeColor = System.Drawing.Color.SteelBlue
        Me.WOutlookBar1.ImageList = Me.ImageList1
        Me.WOutlookBar1.ImageListSmall = Me.imageList10
        Me.WOutlookBar1.Location = New System.Drawing.Point(0, 0)
        Me.WOutlookBar1.Name = "WOutlookBar1"
        Me.WOutlookBar1.Size = New System.Drawing.Size(172, 372)
        Me.WOutlookBar1.TabIndex = 3
        Me.WOutlookBar1.UseStaticViewStyle = False
        Me.WOutlookBar1.ViewStyle.BarClientAreaColor = System.Drawing.Color.LightSkyBlue
        Me.WOutlookBar1.ViewStyle.BarColor = System.Drawing.Color.AliceBlue
        Me.WOutlookBar1.ViewStyle.BarHotTextColor = System.Drawing.Color.LightSlateGray
        Me.WOutlookBar1.ViewStyle.BarItemHotTextColor = System.Drawing.Color.DodgerBlue
        Me.WOutlookBar1.ViewStyle.BarItemSelectedTextColor = System.Drawing.Color.LightSlateGray
        Me.WOutlookBar1.ViewStyle.BarItemsStyle = LumiSoft.UI.Controls.WOutlookBar.ItemsStyle.LargeIconsWithText
        Me.WOutlookBar1.ViewStyle.BarItemTextColor = System.Drawing.Color.Indigo
        Me.WOutlookBar1.ViewStyle.EditColor = System.Drawing.Color.LightGray
        Me.WOutlookBar1.ViewStyle.Text3DColor = System.Drawing.Color.WhiteSmoke
        Me.WOutlookBar1.ViewStyle.TextColor = System.Drawing.Color.SteelBlue
        'imageList10
        Me.imageList10.ImageSize = New System.Drawing.Size(16, 16)
        Me.imageList10.ImageStream = CType(resources.GetObject("imageList10.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList10.TransparentColor = System.Drawing.Color.Transparent
        'Panel9
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.Controls.Add(Me.Label3)
        Me.Panel9.Controls.Add(Me.CheckBox1)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel9.Location = New System.Drawing.Point(0, 424)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(176, 40)
        Me.Panel9.TabIndex = 4
        'Label3
        Me.Label3.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(0, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 16)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Compression level: 9"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'CheckBox1
        Me.CheckBox1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.CheckBox1.Image = CType(resources.GetObject("CheckBox1.Image"), System.Drawing.Image)
        Me.CheckBox1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox1.Location = New System.Drawing.Point(0, 0)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(176, 24)
        Me.CheckBox1.TabIndex = 39
        Me.CheckBox1.Text = "Keep folders"
        Me.CheckBox1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.ToolBar1)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Lbltext)
        Me.Panel2.Controls.Add(Me.AxzL)
        Me.Panel2.Controls.Add(Me.LblPerS)
        Me.Panel2.Controls.Add(Me.AxP)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(176, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(464, 104)
        Me.Panel2.TabIndex = 32
        'ToolBar1
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 80)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(464, 28)
        Me.ToolBar1.TabIndex = 46
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        'ToolBarButton1
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButton1.Tag = "0"
        Me.ToolBarButton1.Text = "Selected files options"
        'ToolBarButton2
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButton2.Tag = "1"
        Me.ToolBarButton2.Text = "Archive files options"
        'Panel3
        Me.Panel3.Controls.Add(Me.Axlc)
        Me.Panel3.Controls.Add(Me.NumericUpDown1)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 64)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(464, 16)
        Me.Panel3.TabIndex = 45
        'Axlc
        Me.Axlc.ContainingControl = Me
        Me.Axlc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Axlc.Enabled = True
        Me.Axlc.Location = New System.Drawing.Point(280, 0)
        Me.Axlc.Name = "Axlc"
        Me.Axlc.OcxState = CType(resources.GetObject("Axlc.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Axlc.Size = New System.Drawing.Size(184, 16)
        Me.Axlc.TabIndex = 49
        'NumericUpDown1
        Me.NumericUpDown1.BackColor = System.Drawing.Color.SteelBlue
        Me.NumericUpDown1.Dock = System.Windows.Forms.DockStyle.Left
        Me.NumericUpDown1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.NumericUpDown1.Location = New System.Drawing.Point(216, 0)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(64, 20)
        Me.NumericUpDown1.TabIndex = 48
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown1.Value = New Decimal(New Integer() {9, 0, 0, 0})
        'Label4
        Me.Label4.BackColor = System.Drawing.Color.SteelBlue
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(216, 16)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Compression level: 9"
        'Lbltext
        Me.Lbltext.BackColor = System.Drawing.Color.AliceBlue
        Me.Lbltext.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbltext.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbltext.ForeColor = System.Drawing.Color.SteelBlue
        Me.Lbltext.Image = CType(resources.GetObject("Lbltext.Image"), System.Drawing.Image)
        Me.Lbltext.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbltext.Location = New System.Drawing.Point(0, 48)
        Me.Lbltext.Name = "Lbltext"
        Me.Lbltext.Size = New System.Drawing.Size(464, 16)
        Me.Lbltext.TabIndex = 41
        Me.Lbltext.Text = "File progress"
        'AxzL
        Me.AxzL.BackColor = System.Drawing.Color.White
        Me.AxzL.ContainingControl = Me
        Me.AxzL.Dock = System.Windows.Forms.DockStyle.Top
        Me.AxzL.Enabled = True
        Me.AxzL.Location = New System.Drawing.Point(0, 32)
        Me.AxzL.Name = "AxzL"
        Me.AxzL.OcxState = CType(resources.GetObject("AxzL.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxzL.Size = New System.Drawing.Size(464, 16)
        Me.AxzL.TabIndex = 40
        'LblPerS
        Me.LblPerS.BackColor = System.Drawing.Color.AliceBlue
        Me.LblPerS.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblPerS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPerS.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblPerS.Image = CType(resources.GetObject("LblPerS.Image"), System.Drawing.Image)
        Me.LblPerS.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPerS.Location = New System.Drawing.Point(0, 16)
        Me.LblPerS.Name = "LblPerS"
        Me.LblPerS.Size = New System.Drawing.Size(464, 16)
        Me.LblPerS.TabIndex = 39
        Me.LblPerS.Text = "Total progress"
        'AxP
        Me.AxP.ContainingControl = Me
        Me.AxP.Dock = System.Windows.Forms.DockStyle.Top
        Me.AxP.Enabled = True
        Me.AxP.Location = New System.Drawing.Point(0, 0)
        Me.AxP.Name = "AxP"
        Me.AxP.OcxState = CType(resources.GetObject("AxP.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxP.Size = New System.Drawing.Size(464, 16)
        Me.AxP.TabIndex = 36
        'Splitter1
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(176, 104)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(464, 8)
        Me.Splitter1.TabIndex = 33
        Me.Splitter1.TabStop = False
        'Panel4
        Me.Panel4.Controls.Add(Me.LVFOP)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.ExplorerDrag1)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(176, 112)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(464, 352)
        Me.Panel4.TabIndex = 34
        'LVFOP
        Me.LVFOP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LVFOP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LVFOP.CheckBoxes = True
        Me.LVFOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LVFOP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVFOP.ForeColor = System.Drawing.Color.SteelBlue
        Me.LVFOP.FullRowSelect = True
        Me.LVFOP.GridLines = True
        Me.LVFOP.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LVFOP.HoverSelection = True
        Me.LVFOP.LargeImageList = Me.ImageList1
        Me.LVFOP.Location = New System.Drawing.Point(0, 344)
        Me.LVFOP.Name = "LVFOP"
        Me.LVFOP.Size = New System.Drawing.Size(464, 8)
        Me.LVFOP.SmallImageList = Me.ImageList1
        Me.LVFOP.TabIndex = 36
        Me.LVFOP.View = System.Windows.Forms.View.Details
        'Label2
        Me.Label2.BackColor = System.Drawing.Color.AliceBlue
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Image = CType(resources.GetObject("Label2.Image"), System.Drawing.Image)
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(0, 328)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(464, 16)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Archive content"
        'ExplorerDrag1
        Me.ExplorerDrag1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ExplorerDrag1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExplorerDrag1.Location = New System.Drawing.Point(0, 16)
        Me.ExplorerDrag1.Name = "ExplorerDrag1"
        Me.ExplorerDrag1.Size = New System.Drawing.Size(464, 312)
        Me.ExplorerDrag1.TabIndex = 34
        'Label1
        Me.Label1.BackColor = System.Drawing.Color.AliceBlue
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(464, 16)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Files list"
        'ContextMenu1
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7})
        'MenuItem1
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Open file"
        'MenuItem2
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        'MenuItem3
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "View file using Wordpad"
        'MenuItem4
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "-"
        'MenuItem5
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "Find target"
        'MenuItem6
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "-"
        'MenuItem7
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "Remove file from list"
        'ContextMenu2
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem8, Me.MenuItem9, Me.MenuItem10})
        'MenuItem8
        Me.MenuItem8.Index = 0
        Me.MenuItem8.Text = "Open archive with Wordpad"
        'MenuItem9
        Me.MenuItem9.Index = 1
        Me.MenuItem9.Text = "-"
        'MenuItem10
        Me.MenuItem10.Index = 2
        Me.MenuItem10.Text = "Find target"
        'ContextMenu3
        Me.ContextMenu3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem11, Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem16, Me.MenuItem17})
        'MenuItem11
        Me.MenuItem11.Index = 0
        Me.MenuItem11.Text = "Open file"
        'MenuItem12
        Me.MenuItem12.Index = 1
        Me.MenuItem12.Text = "-"
        'MenuItem13
        Me.MenuItem13.Index = 2
        Me.MenuItem13.Text = "Find target"
        'MenuItem14
        Me.MenuItem14.Index = 3
        Me.MenuItem14.Text = "-"
        'MenuItem15
        Me.MenuItem15.Index = 4
        Me.MenuItem15.Text = "View file with Wordpad"
        'MenuItem16
        Me.MenuItem16.Index = 5
        Me.MenuItem16.Text = "-"
        'MenuItem17
        Me.MenuItem17.Index = 6
        Me.MenuItem17.Text = "Delete file"
        'FullCompressor2
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FullCompressor2"
        Me.Size = New System.Drawing.Size(640, 464)
        Me.Panel1.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.Axlc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxzL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
