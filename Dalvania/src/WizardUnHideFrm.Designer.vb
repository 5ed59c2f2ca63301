Partial Class WizardUnHideFrm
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

    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PnlHide As System.Windows.Forms.Panel
    Friend WithEvents PnlPass As System.Windows.Forms.Panel
    Friend WithEvents SymControl1 As SymControl
    Friend WithEvents PnlFiles As System.Windows.Forms.Panel
    Friend WithEvents LVFS As System.Windows.Forms.ListView
    Friend WithEvents AxZlib As AxZLIBTOOLLib.AxZlibTool
    Friend WithEvents Lbltext As System.Windows.Forms.Label
    Friend WithEvents axp As AxProject1.AxUserControl1
    Friend WithEvents CgAnimation1 As CG.Animation.CGAnimation
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(WizardUnHideFrm))
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PnlHide = New System.Windows.Forms.Panel()
        Me.PnlPass = New System.Windows.Forms.Panel()
        Me.SymControl1 = New SymControl()
        Me.PnlFiles = New System.Windows.Forms.Panel()
        Me.LVFS = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.AxZlib = New AxZLIBTOOLLib.AxZlibTool()
        Me.Lbltext = New System.Windows.Forms.Label()
        Me.axp = New AxProject1.AxUserControl1()
        Me.CgAnimation1 = New CG.Animation.CGAnimation()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.Panel1.SuspendLayout()
        Me.PnlPass.SuspendLayout()
        Me.PnlFiles.SuspendLayout()
        CType(Me.AxZlib, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.axp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Last modified"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader14.Width = 99
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(120, 403)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 40)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Description"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.SteelBlue
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.AliceBlue
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.ImageList = Me.ImageList1
        Me.Button3.Location = New System.Drawing.Point(8, 403)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(104, 40)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = "Cancel"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.SteelBlue
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.AliceBlue
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.ImageList = Me.ImageList1
        Me.Button2.Location = New System.Drawing.Point(520, 403)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(104, 40)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Next"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.AliceBlue
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.ImageList = Me.ImageList1
        Me.Button1.Location = New System.Drawing.Point(408, 403)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 40)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Back"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Visible = False
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 384)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(632, 10)
        Me.Splitter1.TabIndex = 7
        Me.Splitter1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel1.Controls.Add(Me.PnlHide)
        Me.Panel1.Controls.Add(Me.PnlPass)
        Me.Panel1.Controls.Add(Me.PnlFiles)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(632, 384)
        Me.Panel1.TabIndex = 6
        '
        'PnlHide
        '
        Me.PnlHide.BackColor = System.Drawing.Color.AliceBlue
        Me.PnlHide.Location = New System.Drawing.Point(120, 264)
        Me.PnlHide.Name = "PnlHide"
        Me.PnlHide.Size = New System.Drawing.Size(456, 112)
        Me.PnlHide.TabIndex = 2
        '
        'PnlPass
        '
        Me.PnlPass.BackColor = System.Drawing.Color.AliceBlue
        Me.PnlPass.Controls.Add(Me.SymControl1)
        Me.PnlPass.Location = New System.Drawing.Point(264, 0)
        Me.PnlPass.Name = "PnlPass"
        Me.PnlPass.Size = New System.Drawing.Size(320, 256)
        Me.PnlPass.TabIndex = 1
        '
        'SymControl1
        '
        Me.SymControl1.BackColor = System.Drawing.Color.AliceBlue
        Me.SymControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SymControl1.Location = New System.Drawing.Point(0, 0)
        Me.SymControl1.Name = "SymControl1"
        Me.SymControl1.Size = New System.Drawing.Size(320, 256)
        Me.SymControl1.TabIndex = 0
        '
        'PnlFiles
        '
        Me.PnlFiles.BackColor = System.Drawing.Color.AliceBlue
        Me.PnlFiles.Controls.Add(Me.LVFS)
        Me.PnlFiles.Controls.Add(Me.AxZlib)
        Me.PnlFiles.Controls.Add(Me.Lbltext)
        Me.PnlFiles.Controls.Add(Me.axp)
        Me.PnlFiles.Controls.Add(Me.CgAnimation1)
        Me.PnlFiles.Location = New System.Drawing.Point(0, 0)
        Me.PnlFiles.Name = "PnlFiles"
        Me.PnlFiles.Size = New System.Drawing.Size(240, 264)
        Me.PnlFiles.TabIndex = 0
        '
        'LVFS
        '
        Me.LVFS.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LVFS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LVFS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.LVFS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LVFS.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVFS.ForeColor = System.Drawing.Color.SteelBlue
        Me.LVFS.FullRowSelect = True
        Me.LVFS.GridLines = True
        Me.LVFS.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LVFS.HoverSelection = True
        Me.LVFS.Location = New System.Drawing.Point(0, 104)
        Me.LVFS.Name = "LVFS"
        Me.LVFS.Size = New System.Drawing.Size(240, 160)
        Me.LVFS.TabIndex = 77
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
        'AxZlib
        '
        Me.AxZlib.BackColor = System.Drawing.Color.White
        Me.AxZlib.ContainingControl = Me
        Me.AxZlib.Dock = System.Windows.Forms.DockStyle.Top
        Me.AxZlib.Enabled = True
        Me.AxZlib.Location = New System.Drawing.Point(0, 88)
        Me.AxZlib.Name = "AxZlib"
        Me.AxZlib.OcxState = CType(resources.GetObject("AxZlib.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxZlib.Size = New System.Drawing.Size(240, 16)
        Me.AxZlib.TabIndex = 76
        '
        'Lbltext
        '
        Me.Lbltext.BackColor = System.Drawing.Color.AliceBlue
        Me.Lbltext.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbltext.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbltext.ForeColor = System.Drawing.Color.SteelBlue
        Me.Lbltext.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbltext.Location = New System.Drawing.Point(0, 72)
        Me.Lbltext.Name = "Lbltext"
        Me.Lbltext.Size = New System.Drawing.Size(240, 16)
        Me.Lbltext.TabIndex = 75
        Me.Lbltext.Text = "File"
        '
        'axp
        '
        Me.axp.ContainingControl = Me
        Me.axp.Dock = System.Windows.Forms.DockStyle.Top
        Me.axp.Enabled = True
        Me.axp.Location = New System.Drawing.Point(0, 56)
        Me.axp.Name = "axp"
        Me.axp.OcxState = CType(resources.GetObject("axp.OcxState"), System.Windows.Forms.AxHost.State)
        Me.axp.Size = New System.Drawing.Size(240, 16)
        Me.axp.TabIndex = 74
        '
        'CgAnimation1
        '
        Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.BeforeYouVote
        Me.CgAnimation1.BackColor = System.Drawing.Color.White
        Me.CgAnimation1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CgAnimation1.Location = New System.Drawing.Point(0, 0)
        Me.CgAnimation1.Name = "CgAnimation1"
        Me.CgAnimation1.Size = New System.Drawing.Size(240, 56)
        Me.CgAnimation1.TabIndex = 73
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
        'WizardUnHideFrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "WizardUnHideFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dalvania unhide wizard"
        Me.Panel1.ResumeLayout(False)
        Me.PnlPass.ResumeLayout(False)
        Me.PnlFiles.ResumeLayout(False)
        CType(Me.AxZlib, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.axp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
