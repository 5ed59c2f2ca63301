Partial Public Class SteganoForm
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

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents imageList10 As System.Windows.Forms.ImageList
    Friend WithEvents WOutlookBar1 As LumiSoft.UI.Controls.WOutlookBar.WOutlookBar
    Friend WithEvents AxZlib As AxZLIBTOOLLib.AxZlibTool
    Friend WithEvents Lbltext As System.Windows.Forms.Label
    Friend WithEvents axp As AxProject1.AxUserControl1
    Friend WithEvents CgAnimation1 As CG.Animation.CGAnimation
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents ExplorerDrag1 As ExplorerInterface.ExplorerDrag
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SteganoForm))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.WOutlookBar1 = New LumiSoft.UI.Controls.WOutlookBar.WOutlookBar
        Me.imageList10 = New System.Windows.Forms.ImageList(Me.components)
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ExplorerDrag1 = New ExplorerInterface.ExplorerDrag
        Me.AxZlib = New AxZLIBTOOLLib.AxZlibTool
        Me.Lbltext = New System.Windows.Forms.Label
        Me.axp = New AxProject1.AxUserControl1
        Me.CgAnimation1 = New CG.Animation.CGAnimation
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.AxZlib, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.axp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.WOutlookBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(168, 518)
        Me.Panel1.TabIndex = 0
        '
        'WOutlookBar1
        '
        Me.WOutlookBar1.AllowItemsStuck = False
        Me.WOutlookBar1.AutoScroll = True
        Me.WOutlookBar1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.WOutlookBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WOutlookBar1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WOutlookBar1.ForeColor = System.Drawing.Color.SteelBlue
        Me.WOutlookBar1.ImageList = Nothing
        Me.WOutlookBar1.ImageListSmall = Me.imageList10
        Me.WOutlookBar1.Location = New System.Drawing.Point(0, 0)
        Me.WOutlookBar1.Name = "WOutlookBar1"
        Me.WOutlookBar1.Size = New System.Drawing.Size(168, 518)
        Me.WOutlookBar1.TabIndex = 4
        Me.WOutlookBar1.UseStaticViewStyle = False
        Me.WOutlookBar1.ViewStyle.BarClientAreaColor = System.Drawing.Color.WhiteSmoke
        Me.WOutlookBar1.ViewStyle.BarColor = System.Drawing.Color.SlateGray
        Me.WOutlookBar1.ViewStyle.BarHotTextColor = System.Drawing.Color.LightSlateGray
        Me.WOutlookBar1.ViewStyle.BarItemHotTextColor = System.Drawing.Color.DodgerBlue
        Me.WOutlookBar1.ViewStyle.BarItemSelectedTextColor = System.Drawing.Color.LightSlateGray
        Me.WOutlookBar1.ViewStyle.BarItemsStyle = LumiSoft.UI.Controls.WOutlookBar.ItemsStyle.IE
        Me.WOutlookBar1.ViewStyle.BarItemTextColor = System.Drawing.Color.SteelBlue
        Me.WOutlookBar1.ViewStyle.BarTextColor = System.Drawing.Color.WhiteSmoke
        Me.WOutlookBar1.ViewStyle.EditColor = System.Drawing.Color.LightGray
        Me.WOutlookBar1.ViewStyle.Text3DColor = System.Drawing.Color.WhiteSmoke
        Me.WOutlookBar1.ViewStyle.TextColor = System.Drawing.Color.SteelBlue
        '
        'imageList10
        '
        Me.imageList10.ImageSize = New System.Drawing.Size(16, 16)
        Me.imageList10.ImageStream = CType(resources.GetObject("imageList10.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList10.TransparentColor = System.Drawing.Color.Transparent
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Splitter1.Location = New System.Drawing.Point(168, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 518)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel2.Controls.Add(Me.ExplorerDrag1)
        Me.Panel2.Controls.Add(Me.AxZlib)
        Me.Panel2.Controls.Add(Me.Lbltext)
        Me.Panel2.Controls.Add(Me.axp)
        Me.Panel2.Controls.Add(Me.CgAnimation1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(176, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(632, 518)
        Me.Panel2.TabIndex = 2
        '
        'ExplorerDrag1
        '
        Me.ExplorerDrag1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ExplorerDrag1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExplorerDrag1.Location = New System.Drawing.Point(0, 16)
        Me.ExplorerDrag1.Name = "ExplorerDrag1"
        Me.ExplorerDrag1.Size = New System.Drawing.Size(632, 400)
        Me.ExplorerDrag1.TabIndex = 68
        '
        'AxZlib
        '
        Me.AxZlib.BackColor = System.Drawing.Color.White
        Me.AxZlib.ContainingControl = Me
        Me.AxZlib.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AxZlib.Enabled = True
        Me.AxZlib.Location = New System.Drawing.Point(0, 416)
        Me.AxZlib.Name = "AxZlib"
        Me.AxZlib.OcxState = CType(resources.GetObject("AxZlib.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxZlib.Size = New System.Drawing.Size(632, 23)
        Me.AxZlib.TabIndex = 65
        '
        'Lbltext
        '
        Me.Lbltext.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Lbltext.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbltext.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbltext.ForeColor = System.Drawing.Color.SteelBlue
        Me.Lbltext.Image = CType(resources.GetObject("Lbltext.Image"), System.Drawing.Image)
        Me.Lbltext.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbltext.Location = New System.Drawing.Point(0, 0)
        Me.Lbltext.Name = "Lbltext"
        Me.Lbltext.Size = New System.Drawing.Size(632, 16)
        Me.Lbltext.TabIndex = 64
        '
        'axp
        '
        Me.axp.ContainingControl = Me
        Me.axp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.axp.Enabled = True
        Me.axp.Location = New System.Drawing.Point(0, 439)
        Me.axp.Name = "axp"
        Me.axp.OcxState = CType(resources.GetObject("axp.OcxState"), System.Windows.Forms.AxHost.State)
        Me.axp.Size = New System.Drawing.Size(632, 23)
        Me.axp.TabIndex = 63
        '
        'CgAnimation1
        '
        Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.aviDocSend
        Me.CgAnimation1.BackColor = System.Drawing.Color.White
        Me.CgAnimation1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CgAnimation1.Location = New System.Drawing.Point(0, 462)
        Me.CgAnimation1.Name = "CgAnimation1"
        Me.CgAnimation1.Size = New System.Drawing.Size(632, 56)
        Me.CgAnimation1.TabIndex = 62
        Me.CgAnimation1.TabStop = False
        Me.CgAnimation1.Text = "CgAnimation1"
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
        'SteganoForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(808, 518)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "SteganoForm"
        Me.Text = "Dalvania steganography"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.AxZlib, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.axp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
