<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HTTPFrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents UrlTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents AuthPasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AuthUserTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents AuthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ProxyPasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProxyUserTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProxyUrlTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProxyAuthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BrowserIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RecursionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TextEncodingComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents IFrameCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents AxUserControl11 As AxProject1.AxUserControl1
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton14 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents TxtTrace As System.Windows.Forms.TextBox
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents pbx As AxProject1.AxUserControl1
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ScriptCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(HTTPFrm))
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TxtTrace = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.AxUserControl11 = New AxProject1.AxUserControl1
        Me.pbx = Me.AxUserControl11
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.AuthPasswordTextBox = New System.Windows.Forms.TextBox
        Me.AuthUserTextBox = New System.Windows.Forms.TextBox
        Me.AuthCheckBox = New System.Windows.Forms.CheckBox
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ProxyPasswordTextBox = New System.Windows.Forms.TextBox
        Me.ProxyUserTextBox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ProxyUrlTextBox = New System.Windows.Forms.TextBox
        Me.ProxyAuthCheckBox = New System.Windows.Forms.CheckBox
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.BrowserIdTextBox = New System.Windows.Forms.TextBox
        Me.RecursionCheckBox = New System.Windows.Forms.CheckBox
        Me.TextEncodingComboBox = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.IFrameCheckBox = New System.Windows.Forms.CheckBox
        Me.ScriptCheckBox = New System.Windows.Forms.CheckBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.UrlTextBox = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.ToolBar2 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton14 = New System.Windows.Forms.ToolBarButton
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Panel1.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.AxUserControl11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton5})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(792, 44)
        Me.ToolBar1.TabIndex = 1
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 4
        Me.ToolBarButton1.Tag = "0"
        Me.ToolBarButton1.Text = "Open file in browser"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 7
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButton3.Tag = ""
        Me.ToolBarButton3.Text = "Save page"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 6
        Me.ToolBarButton4.Tag = "1"
        Me.ToolBarButton4.Text = "View page"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 1
        Me.ToolBarButton6.Tag = "2"
        Me.ToolBarButton6.Text = "Download file"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 8
        Me.ToolBarButton5.Tag = "3"
        Me.ToolBarButton5.Text = "Exit"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TxtTrace)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.TabControl3)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.UrlTextBox)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(376, 546)
        Me.Panel1.TabIndex = 67
        '
        'TxtTrace
        '
        Me.TxtTrace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtTrace.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtTrace.Location = New System.Drawing.Point(0, 352)
        Me.TxtTrace.Multiline = True
        Me.TxtTrace.Name = "TxtTrace"
        Me.TxtTrace.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtTrace.Size = New System.Drawing.Size(376, 194)
        Me.TxtTrace.TabIndex = 83
        Me.TxtTrace.Text = ""
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label15.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label15.Location = New System.Drawing.Point(0, 336)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(376, 16)
        Me.Label15.TabIndex = 82
        Me.Label15.Text = "Trace"
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBox1.Location = New System.Drawing.Point(0, 304)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(376, 32)
        Me.TextBox1.TabIndex = 81
        Me.TextBox1.Text = ""
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label24.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label24.Location = New System.Drawing.Point(0, 288)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(266, 16)
        Me.Label24.TabIndex = 79
        Me.Label24.Text = "Filename to generate, or target folder to generate to:"
        '
        'TabControl3
        '
        Me.TabControl3.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Controls.Add(Me.TabPage9)
        Me.TabControl3.Controls.Add(Me.TabPage1)
        Me.TabControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl3.ImageList = Me.ImageList1
        Me.TabControl3.Location = New System.Drawing.Point(0, 52)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(376, 236)
        Me.TabControl3.TabIndex = 72
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage7.Controls.Add(Me.AxUserControl11)
        Me.TabPage7.Controls.Add(Me.Label12)
        Me.TabPage7.Controls.Add(Me.Label10)
        Me.TabPage7.Controls.Add(Me.Label11)
        Me.TabPage7.Controls.Add(Me.AuthPasswordTextBox)
        Me.TabPage7.Controls.Add(Me.AuthUserTextBox)
        Me.TabPage7.Controls.Add(Me.AuthCheckBox)
        Me.TabPage7.ImageIndex = 15
        Me.TabPage7.Location = New System.Drawing.Point(4, 26)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(368, 206)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Text = "Authentication"
        '
        'AxUserControl11
        '
        Me.AxUserControl11.ContainingControl = Me
        Me.AxUserControl11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AxUserControl11.Enabled = True
        Me.AxUserControl11.Location = New System.Drawing.Point(0, 186)
        Me.AxUserControl11.Name = "AxUserControl11"
        Me.AxUserControl11.OcxState = CType(resources.GetObject("AxUserControl11.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxUserControl11.Size = New System.Drawing.Size(364, 16)
        Me.AxUserControl11.TabIndex = 66
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label12.Location = New System.Drawing.Point(232, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(136, 32)
        Me.Label12.TabIndex = 65
        Me.Label12.Text = "(leave blank to use current user credentials)"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label10.Location = New System.Drawing.Point(24, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 16)
        Me.Label10.TabIndex = 64
        Me.Label10.Text = "Password:"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label11.Location = New System.Drawing.Point(24, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 16)
        Me.Label11.TabIndex = 63
        Me.Label11.Text = "Username:"
        '
        'AuthPasswordTextBox
        '
        Me.AuthPasswordTextBox.ForeColor = System.Drawing.Color.SteelBlue
        Me.AuthPasswordTextBox.Location = New System.Drawing.Point(96, 56)
        Me.AuthPasswordTextBox.Name = "AuthPasswordTextBox"
        Me.AuthPasswordTextBox.Size = New System.Drawing.Size(128, 20)
        Me.AuthPasswordTextBox.TabIndex = 62
        Me.AuthPasswordTextBox.Text = ""
        '
        'AuthUserTextBox
        '
        Me.AuthUserTextBox.ForeColor = System.Drawing.Color.SteelBlue
        Me.AuthUserTextBox.Location = New System.Drawing.Point(96, 32)
        Me.AuthUserTextBox.Name = "AuthUserTextBox"
        Me.AuthUserTextBox.Size = New System.Drawing.Size(128, 20)
        Me.AuthUserTextBox.TabIndex = 61
        Me.AuthUserTextBox.Text = ""
        '
        'AuthCheckBox
        '
        Me.AuthCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.AuthCheckBox.ForeColor = System.Drawing.Color.SteelBlue
        Me.AuthCheckBox.Location = New System.Drawing.Point(8, 8)
        Me.AuthCheckBox.Name = "AuthCheckBox"
        Me.AuthCheckBox.Size = New System.Drawing.Size(188, 24)
        Me.AuthCheckBox.TabIndex = 60
        Me.AuthCheckBox.Text = "This URL requires authentication"
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage8.Controls.Add(Me.Label13)
        Me.TabPage8.Controls.Add(Me.Label9)
        Me.TabPage8.Controls.Add(Me.Label8)
        Me.TabPage8.Controls.Add(Me.ProxyPasswordTextBox)
        Me.TabPage8.Controls.Add(Me.ProxyUserTextBox)
        Me.TabPage8.Controls.Add(Me.Label1)
        Me.TabPage8.Controls.Add(Me.ProxyUrlTextBox)
        Me.TabPage8.Controls.Add(Me.ProxyAuthCheckBox)
        Me.TabPage8.ImageIndex = 14
        Me.TabPage8.Location = New System.Drawing.Point(4, 26)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(368, 206)
        Me.TabPage8.TabIndex = 1
        Me.TabPage8.Text = "Proxy"
        Me.TabPage8.Visible = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label13.Location = New System.Drawing.Point(216, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(128, 32)
        Me.Label13.TabIndex = 64
        Me.Label13.Text = "(leave blank to use current user credentials)"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(24, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 16)
        Me.Label9.TabIndex = 63
        Me.Label9.Text = "Password:"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(24, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 16)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "Username:"
        '
        'ProxyPasswordTextBox
        '
        Me.ProxyPasswordTextBox.ForeColor = System.Drawing.Color.SteelBlue
        Me.ProxyPasswordTextBox.Location = New System.Drawing.Point(96, 88)
        Me.ProxyPasswordTextBox.Name = "ProxyPasswordTextBox"
        Me.ProxyPasswordTextBox.TabIndex = 61
        Me.ProxyPasswordTextBox.Text = ""
        '
        'ProxyUserTextBox
        '
        Me.ProxyUserTextBox.ForeColor = System.Drawing.Color.SteelBlue
        Me.ProxyUserTextBox.Location = New System.Drawing.Point(96, 64)
        Me.ProxyUserTextBox.Name = "ProxyUserTextBox"
        Me.ProxyUserTextBox.TabIndex = 60
        Me.ProxyUserTextBox.Text = ""
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(24, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "Proxy URL:"
        '
        'ProxyUrlTextBox
        '
        Me.ProxyUrlTextBox.ForeColor = System.Drawing.Color.SteelBlue
        Me.ProxyUrlTextBox.Location = New System.Drawing.Point(96, 40)
        Me.ProxyUrlTextBox.Name = "ProxyUrlTextBox"
        Me.ProxyUrlTextBox.Size = New System.Drawing.Size(248, 20)
        Me.ProxyUrlTextBox.TabIndex = 58
        Me.ProxyUrlTextBox.Text = ""
        '
        'ProxyAuthCheckBox
        '
        Me.ProxyAuthCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.ProxyAuthCheckBox.ForeColor = System.Drawing.Color.SteelBlue
        Me.ProxyAuthCheckBox.Location = New System.Drawing.Point(8, 8)
        Me.ProxyAuthCheckBox.Name = "ProxyAuthCheckBox"
        Me.ProxyAuthCheckBox.Size = New System.Drawing.Size(268, 24)
        Me.ProxyAuthCheckBox.TabIndex = 57
        Me.ProxyAuthCheckBox.Text = "To get to this URL, we must go through a proxy:"
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage9.Controls.Add(Me.TextBox2)
        Me.TabPage9.Controls.Add(Me.Label25)
        Me.TabPage9.Controls.Add(Me.Button1)
        Me.TabPage9.Controls.Add(Me.Label14)
        Me.TabPage9.Controls.Add(Me.BrowserIdTextBox)
        Me.TabPage9.Controls.Add(Me.RecursionCheckBox)
        Me.TabPage9.Controls.Add(Me.TextEncodingComboBox)
        Me.TabPage9.Controls.Add(Me.Label7)
        Me.TabPage9.Controls.Add(Me.IFrameCheckBox)
        Me.TabPage9.Controls.Add(Me.ScriptCheckBox)
        Me.TabPage9.ImageIndex = 4
        Me.TabPage9.Location = New System.Drawing.Point(4, 26)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(368, 206)
        Me.TabPage9.TabIndex = 2
        Me.TabPage9.Text = "Other options"
        Me.TabPage9.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox2.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBox2.Location = New System.Drawing.Point(0, 184)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(368, 20)
        Me.TextBox2.TabIndex = 72
        Me.TextBox2.Text = ""
        '
        'Label25
        '
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label25.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label25.Location = New System.Drawing.Point(0, 164)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(368, 20)
        Me.Label25.TabIndex = 71
        Me.Label25.Text = "Default destination folder to generate to:"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button1.ForeColor = System.Drawing.Color.AliceBlue
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(0, 140)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(368, 24)
        Me.Button1.TabIndex = 70
        Me.Button1.Text = "Change"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label14.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label14.Location = New System.Drawing.Point(0, 124)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(368, 16)
        Me.Label14.TabIndex = 69
        Me.Label14.Text = "Browser ID:"
        '
        'BrowserIdTextBox
        '
        Me.BrowserIdTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.BrowserIdTextBox.ForeColor = System.Drawing.Color.SteelBlue
        Me.BrowserIdTextBox.Location = New System.Drawing.Point(0, 104)
        Me.BrowserIdTextBox.Name = "BrowserIdTextBox"
        Me.BrowserIdTextBox.Size = New System.Drawing.Size(368, 20)
        Me.BrowserIdTextBox.TabIndex = 68
        Me.BrowserIdTextBox.Text = ""
        '
        'RecursionCheckBox
        '
        Me.RecursionCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.RecursionCheckBox.Checked = True
        Me.RecursionCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RecursionCheckBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.RecursionCheckBox.ForeColor = System.Drawing.Color.SteelBlue
        Me.RecursionCheckBox.Location = New System.Drawing.Point(0, 84)
        Me.RecursionCheckBox.Name = "RecursionCheckBox"
        Me.RecursionCheckBox.Size = New System.Drawing.Size(368, 20)
        Me.RecursionCheckBox.TabIndex = 67
        Me.RecursionCheckBox.Text = "Allow recursive file retrieval (eg, <FRAME> and <IFRAME>)"
        '
        'TextEncodingComboBox
        '
        Me.TextEncodingComboBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextEncodingComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TextEncodingComboBox.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextEncodingComboBox.Items.AddRange(New Object() {"Autodetect", "Unicode", "Windows-1252", "UTF-8"})
        Me.TextEncodingComboBox.Location = New System.Drawing.Point(0, 64)
        Me.TextEncodingComboBox.Name = "TextEncodingComboBox"
        Me.TextEncodingComboBox.Size = New System.Drawing.Size(368, 20)
        Me.TextEncodingComboBox.TabIndex = 66
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label7.Location = New System.Drawing.Point(0, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(368, 16)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "Text Encoding:"
        '
        'IFrameCheckBox
        '
        Me.IFrameCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.IFrameCheckBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.IFrameCheckBox.ForeColor = System.Drawing.Color.SteelBlue
        Me.IFrameCheckBox.Location = New System.Drawing.Point(0, 24)
        Me.IFrameCheckBox.Name = "IFrameCheckBox"
        Me.IFrameCheckBox.Size = New System.Drawing.Size(368, 24)
        Me.IFrameCheckBox.TabIndex = 64
        Me.IFrameCheckBox.Text = "Remove <IFRAME> tags"
        '
        'ScriptCheckBox
        '
        Me.ScriptCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.ScriptCheckBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.ScriptCheckBox.ForeColor = System.Drawing.Color.SteelBlue
        Me.ScriptCheckBox.Location = New System.Drawing.Point(0, 0)
        Me.ScriptCheckBox.Name = "ScriptCheckBox"
        Me.ScriptCheckBox.Size = New System.Drawing.Size(368, 24)
        Me.ScriptCheckBox.TabIndex = 63
        Me.ScriptCheckBox.Text = "Remove <SCRIPT> tags"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.ComboBox1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.ImageIndex = 9
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(368, 206)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "History"
        '
        'ComboBox1
        '
        Me.ComboBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ComboBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.ComboBox1.Location = New System.Drawing.Point(0, 16)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(364, 186)
        Me.ComboBox1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(364, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "History"
        '
        'Label21
        '
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label21.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label21.Location = New System.Drawing.Point(0, 36)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(376, 16)
        Me.Label21.TabIndex = 71
        Me.Label21.Text = "Settings and options"
        '
        'UrlTextBox
        '
        Me.UrlTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.UrlTextBox.ForeColor = System.Drawing.Color.SteelBlue
        Me.UrlTextBox.Location = New System.Drawing.Point(0, 16)
        Me.UrlTextBox.Name = "UrlTextBox"
        Me.UrlTextBox.Size = New System.Drawing.Size(376, 20)
        Me.UrlTextBox.TabIndex = 70
        Me.UrlTextBox.Text = "http://www.dalvania.example/index.htm"
        '
        'Label22
        '
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label22.Location = New System.Drawing.Point(0, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(376, 16)
        Me.Label22.TabIndex = 69
        Me.Label22.Text = "URL"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem7, Me.MenuItem10, Me.MenuItem8, Me.MenuItem11, Me.MenuItem9})
        Me.MenuItem1.Text = "Web archive single file (.mht)"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 0
        Me.MenuItem7.Text = "In memory"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 1
        Me.MenuItem10.Text = "-"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 2
        Me.MenuItem8.Text = "On disk, temporary"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 3
        Me.MenuItem11.Text = "-"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 4
        Me.MenuItem9.Text = "On disk, permanent"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "Web page complete (.htm,. html)"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "-"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "Web page (HTML only)"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "-"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(376, 44)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 546)
        Me.Splitter1.TabIndex = 69
        Me.Splitter1.TabStop = False
        '
        'ToolBar2
        '
        Me.ToolBar2.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ToolBar2.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton10, Me.ToolBarButton11, Me.ToolBarButton12, Me.ToolBarButton13, Me.ToolBarButton14})
        Me.ToolBar2.DropDownArrows = True
        Me.ToolBar2.ImageList = Me.ImageList1
        Me.ToolBar2.Location = New System.Drawing.Point(379, 44)
        Me.ToolBar2.Name = "ToolBar2"
        Me.ToolBar2.ShowToolTips = True
        Me.ToolBar2.Size = New System.Drawing.Size(413, 44)
        Me.ToolBar2.TabIndex = 70
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 16
        Me.ToolBarButton8.Tag = "0"
        Me.ToolBarButton8.Text = "Print preview"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 19
        Me.ToolBarButton9.Tag = "1"
        Me.ToolBarButton9.Text = "Page setup"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.ImageIndex = 18
        Me.ToolBarButton10.Tag = "2"
        Me.ToolBarButton10.Text = "Print"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.ImageIndex = 13
        Me.ToolBarButton12.Tag = "3"
        Me.ToolBarButton12.Text = "Save as text"
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton13.Tag = ""
        '
        'ToolBarButton14
        '
        Me.ToolBarButton14.ImageIndex = 6
        Me.ToolBarButton14.Tag = "4"
        Me.ToolBarButton14.Text = "Remove tags"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.ForeColor = System.Drawing.Color.Black
        Me.RichTextBox1.Location = New System.Drawing.Point(379, 88)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(413, 502)
        Me.RichTextBox1.TabIndex = 71
        Me.RichTextBox1.Text = ""
        '
        'HTTPFrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(792, 590)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.ToolBar2)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Name = "HTTPFrm"
        Me.Text = "Dalvania HTTP download"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        CType(Me.AxUserControl11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
