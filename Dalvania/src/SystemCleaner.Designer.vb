Partial Public Class SystemCleaner
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CgAnimation1 As CG.Animation.CGAnimation
    Friend WithEvents LbFname As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents AXP As AxProject1.AxUserControl1
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ElongatedButton3 As OtherControls.ElongatedButton
    Friend WithEvents ElongatedButton2 As OtherControls.ElongatedButton
    Friend WithEvents ElongatedButton1 As OtherControls.ElongatedButton
    Friend WithEvents LVFS As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ElongatedButton4 As OtherControls.ElongatedButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader

    'required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SystemCleaner))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.AXP = New AxProject1.AxUserControl1
        Me.CgAnimation1 = New CG.Animation.CGAnimation
        Me.LbFname = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.ElongatedButton4 = New OtherControls.ElongatedButton
        Me.ElongatedButton3 = New OtherControls.ElongatedButton
        Me.ElongatedButton2 = New OtherControls.ElongatedButton
        Me.ElongatedButton1 = New OtherControls.ElongatedButton
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.LVFS = New System.Windows.Forms.ListView
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.Panel1.SuspendLayout()
        CType(Me.AXP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.AXP)
        Me.Panel1.Controls.Add(Me.CgAnimation1)
        Me.Panel1.Controls.Add(Me.LbFname)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(664, 168)
        Me.Panel1.TabIndex = 31
        '
        'AXP
        '
        Me.AXP.ContainingControl = Me
        Me.AXP.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AXP.Enabled = True
        Me.AXP.Location = New System.Drawing.Point(0, 141)
        Me.AXP.Name = "AXP"
        Me.AXP.OcxState = CType(resources.GetObject("AXP.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AXP.Size = New System.Drawing.Size(660, 23)
        Me.AXP.TabIndex = 100
        '
        'CgAnimation1
        '
        Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.cgSearchForFiles
        Me.CgAnimation1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CgAnimation1.Location = New System.Drawing.Point(0, 96)
        Me.CgAnimation1.Name = "CgAnimation1"
        Me.CgAnimation1.Size = New System.Drawing.Size(660, 48)
        Me.CgAnimation1.TabIndex = 99
        Me.CgAnimation1.TabStop = False
        Me.CgAnimation1.Text = "CgAnimation1"
        '
        'LbFname
        '
        Me.LbFname.Dock = System.Windows.Forms.DockStyle.Top
        Me.LbFname.Location = New System.Drawing.Point(0, 38)
        Me.LbFname.Name = "LbFname"
        Me.LbFname.Size = New System.Drawing.Size(660, 58)
        Me.LbFname.TabIndex = 98
        Me.LbFname.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.ComboBox1.Location = New System.Drawing.Point(0, 16)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(660, 22)
        Me.ComboBox1.TabIndex = 97
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.AliceBlue
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(660, 16)
        Me.Label8.TabIndex = 96
        Me.Label8.Text = "Select the delete method"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ToolBar1)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.ElongatedButton4)
        Me.Panel2.Controls.Add(Me.ElongatedButton3)
        Me.Panel2.Controls.Add(Me.ElongatedButton2)
        Me.Panel2.Controls.Add(Me.ElongatedButton1)
        Me.Panel2.Controls.Add(Me.CheckBox7)
        Me.Panel2.Controls.Add(Me.CheckBox6)
        Me.Panel2.Controls.Add(Me.CheckBox5)
        Me.Panel2.Controls.Add(Me.CheckBox4)
        Me.Panel2.Controls.Add(Me.CheckBox3)
        Me.Panel2.Controls.Add(Me.CheckBox2)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 168)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(664, 200)
        Me.Panel2.TabIndex = 42
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6})
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 142)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(664, 42)
        Me.ToolBar1.TabIndex = 52
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButton1.Tag = "0"
        Me.ToolBarButton1.Text = "Files options"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Tag = "1"
        Me.ToolBarButton3.Text = "Check all files"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Tag = "2"
        Me.ToolBarButton4.Text = "Uncheck all files"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 1
        Me.ToolBarButton6.Tag = "3"
        Me.ToolBarButton6.Text = "Delete files"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Location = New System.Drawing.Point(0, 184)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(664, 16)
        Me.Label1.TabIndex = 51
        '
        'ElongatedButton4
        '
        Me.ElongatedButton4.BackgroundGradientBottomColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton4.BackgroundGradientTopColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton4.BorderGradientBottomColor = System.Drawing.Color.Bisque
        Me.ElongatedButton4.BorderGradientTopColor = System.Drawing.Color.AntiqueWhite
        Me.ElongatedButton4.ColorScheme = OtherControls.EnmColorScheme.CustomColor
        Me.ElongatedButton4.DefaultBorderColor = System.Drawing.Color.Azure
        Me.ElongatedButton4.DisabledFontColor = System.Drawing.Color.BlanchedAlmond
        Me.ElongatedButton4.DisabledGradientBottomColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton4.DisabledGradientTopColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton4.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.ElongatedButton4.Location = New System.Drawing.Point(216, 112)
        Me.ElongatedButton4.MouseDownFontColor = System.Drawing.Color.Black
        Me.ElongatedButton4.MouseUpFontColor = System.Drawing.Color.MidnightBlue
        Me.ElongatedButton4.Name = "ElongatedButton4"
        Me.ElongatedButton4.Size = New System.Drawing.Size(72, 24)
        Me.ElongatedButton4.TabIndex = 49
        Me.ElongatedButton4.Text = "Delete files"
        '
        'ElongatedButton3
        '
        Me.ElongatedButton3.BackgroundGradientBottomColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton3.BackgroundGradientTopColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton3.BorderGradientBottomColor = System.Drawing.Color.Bisque
        Me.ElongatedButton3.BorderGradientTopColor = System.Drawing.Color.AntiqueWhite
        Me.ElongatedButton3.ColorScheme = OtherControls.EnmColorScheme.CustomColor
        Me.ElongatedButton3.DefaultBorderColor = System.Drawing.Color.Azure
        Me.ElongatedButton3.DisabledFontColor = System.Drawing.Color.BlanchedAlmond
        Me.ElongatedButton3.DisabledGradientBottomColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton3.DisabledGradientTopColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton3.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.ElongatedButton3.Location = New System.Drawing.Point(144, 112)
        Me.ElongatedButton3.MouseDownFontColor = System.Drawing.Color.Black
        Me.ElongatedButton3.MouseUpFontColor = System.Drawing.Color.MidnightBlue
        Me.ElongatedButton3.Name = "ElongatedButton3"
        Me.ElongatedButton3.Size = New System.Drawing.Size(72, 24)
        Me.ElongatedButton3.TabIndex = 48
        Me.ElongatedButton3.Text = "View files"
        '
        'ElongatedButton2
        '
        Me.ElongatedButton2.BackgroundGradientBottomColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton2.BackgroundGradientTopColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton2.BorderGradientBottomColor = System.Drawing.Color.Bisque
        Me.ElongatedButton2.BorderGradientTopColor = System.Drawing.Color.AntiqueWhite
        Me.ElongatedButton2.ColorScheme = OtherControls.EnmColorScheme.CustomColor
        Me.ElongatedButton2.DefaultBorderColor = System.Drawing.Color.Azure
        Me.ElongatedButton2.DisabledFontColor = System.Drawing.Color.BlanchedAlmond
        Me.ElongatedButton2.DisabledGradientBottomColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton2.DisabledGradientTopColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton2.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.ElongatedButton2.Location = New System.Drawing.Point(72, 112)
        Me.ElongatedButton2.MouseDownFontColor = System.Drawing.Color.Black
        Me.ElongatedButton2.MouseUpFontColor = System.Drawing.Color.MidnightBlue
        Me.ElongatedButton2.Name = "ElongatedButton2"
        Me.ElongatedButton2.Size = New System.Drawing.Size(72, 24)
        Me.ElongatedButton2.TabIndex = 47
        Me.ElongatedButton2.Text = "Uncheck all"
        '
        'ElongatedButton1
        '
        Me.ElongatedButton1.BackgroundGradientBottomColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton1.BackgroundGradientTopColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton1.BorderGradientBottomColor = System.Drawing.Color.Bisque
        Me.ElongatedButton1.BorderGradientTopColor = System.Drawing.Color.AntiqueWhite
        Me.ElongatedButton1.ColorScheme = OtherControls.EnmColorScheme.CustomColor
        Me.ElongatedButton1.DefaultBorderColor = System.Drawing.Color.Azure
        Me.ElongatedButton1.DisabledFontColor = System.Drawing.Color.BlanchedAlmond
        Me.ElongatedButton1.DisabledGradientBottomColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton1.DisabledGradientTopColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.ElongatedButton1.Location = New System.Drawing.Point(0, 112)
        Me.ElongatedButton1.MouseDownFontColor = System.Drawing.Color.Black
        Me.ElongatedButton1.MouseUpFontColor = System.Drawing.Color.MidnightBlue
        Me.ElongatedButton1.Name = "ElongatedButton1"
        Me.ElongatedButton1.Size = New System.Drawing.Size(72, 24)
        Me.ElongatedButton1.TabIndex = 46
        Me.ElongatedButton1.Text = "Check all"
        '
        'CheckBox7
        '
        Me.CheckBox7.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox7.Checked = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox7.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox7.ForeColor = System.Drawing.Color.SteelBlue
        Me.CheckBox7.Location = New System.Drawing.Point(0, 96)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(664, 16)
        Me.CheckBox7.TabIndex = 45
        Me.CheckBox7.Text = "Recycle bin"
        '
        'CheckBox6
        '
        Me.CheckBox6.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox6.Checked = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox6.ForeColor = System.Drawing.Color.SteelBlue
        Me.CheckBox6.Location = New System.Drawing.Point(0, 80)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(664, 16)
        Me.CheckBox6.TabIndex = 44
        Me.CheckBox6.Text = "Recent documents"
        '
        'CheckBox5
        '
        Me.CheckBox5.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox5.ForeColor = System.Drawing.Color.SteelBlue
        Me.CheckBox5.Location = New System.Drawing.Point(0, 64)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(664, 16)
        Me.CheckBox5.TabIndex = 43
        Me.CheckBox5.Text = "History"
        '
        'CheckBox4
        '
        Me.CheckBox4.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox4.ForeColor = System.Drawing.Color.SteelBlue
        Me.CheckBox4.Location = New System.Drawing.Point(0, 48)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(664, 16)
        Me.CheckBox4.TabIndex = 42
        Me.CheckBox4.Text = "Favorites"
        '
        'CheckBox3
        '
        Me.CheckBox3.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox3.ForeColor = System.Drawing.Color.SteelBlue
        Me.CheckBox3.Location = New System.Drawing.Point(0, 32)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(664, 16)
        Me.CheckBox3.TabIndex = 41
        Me.CheckBox3.Text = "Temporary files"
        '
        'CheckBox2
        '
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox2.ForeColor = System.Drawing.Color.SteelBlue
        Me.CheckBox2.Location = New System.Drawing.Point(0, 16)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(664, 16)
        Me.CheckBox2.TabIndex = 40
        Me.CheckBox2.Text = "Temporary internet files"
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.CheckBox1.Location = New System.Drawing.Point(0, 0)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(664, 16)
        Me.CheckBox1.TabIndex = 39
        Me.CheckBox1.Text = "Cookies"
        '
        'LVFS
        '
        Me.LVFS.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LVFS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LVFS.CheckBoxes = True
        Me.LVFS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.LVFS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LVFS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVFS.ForeColor = System.Drawing.Color.Black
        Me.LVFS.FullRowSelect = True
        Me.LVFS.GridLines = True
        Me.LVFS.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LVFS.HoverSelection = True
        Me.LVFS.Location = New System.Drawing.Point(0, 368)
        Me.LVFS.Name = "LVFS"
        Me.LVFS.Size = New System.Drawing.Size(664, 222)
        Me.LVFS.TabIndex = 44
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
        Me.ColumnHeader12.Width = 179
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "File size"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader13.Width = 72
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Last modified"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader14.Width = 99
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Open file"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "View file using Wordpad"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "-"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "Find target"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "-"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "Remove file from list"
        '
        'SystemCleaner
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(664, 590)
        Me.Controls.Add(Me.LVFS)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "SystemCleaner"
        Me.Text = "Dalvania system cleaner"
        Me.Panel1.ResumeLayout(False)
        CType(Me.AXP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
