<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShredderFrm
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
    Friend WithEvents AxF As AxProject1.AxUserControl1
    Friend WithEvents AxC As AxProject1.AxUserControl1
    Friend WithEvents CgAnimation1 As CG.Animation.CGAnimation
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ExplorerDrag1 As ExplorerInterface.ExplorerDrag
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ShredderFrm))
        Me.AxF = New AxProject1.AxUserControl1
        Me.AxC = New AxProject1.AxUserControl1
        Me.CgAnimation1 = New CG.Animation.CGAnimation
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.ExplorerDrag1 = New ExplorerInterface.ExplorerDrag
        CType(Me.AxF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AxF
        '
        Me.AxF.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AxF.Enabled = True
        Me.AxF.Location = New System.Drawing.Point(0, 623)
        Me.AxF.Name = "AxF"
        Me.AxF.OcxState = CType(resources.GetObject("AxF.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxF.Size = New System.Drawing.Size(800, 15)
        Me.AxF.TabIndex = 105
        '
        'AxC
        '
        Me.AxC.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AxC.Enabled = True
        Me.AxC.Location = New System.Drawing.Point(0, 608)
        Me.AxC.Name = "AxC"
        Me.AxC.OcxState = CType(resources.GetObject("AxC.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxC.Size = New System.Drawing.Size(800, 15)
        Me.AxC.TabIndex = 111
        '
        'CgAnimation1
        '
        Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Empty
        Me.CgAnimation1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CgAnimation1.Location = New System.Drawing.Point(0, 560)
        Me.CgAnimation1.Name = "CgAnimation1"
        Me.CgAnimation1.Size = New System.Drawing.Size(800, 48)
        Me.CgAnimation1.TabIndex = 112
        Me.CgAnimation1.TabStop = False
        Me.CgAnimation1.Text = "CgAnimation1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 535)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 25)
        Me.Panel1.TabIndex = 113
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(504, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(296, 25)
        Me.Label1.TabIndex = 116
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ComboBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.ComboBox1.Location = New System.Drawing.Point(304, 0)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(200, 22)
        Me.ComboBox1.TabIndex = 109
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.SteelBlue
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label8.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label8.Location = New System.Drawing.Point(168, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 25)
        Me.Label8.TabIndex = 108
        Me.Label8.Text = "Select the delete method"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.SteelBlue
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button4.Enabled = False
        Me.Button4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.AliceBlue
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.Location = New System.Drawing.Point(0, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(168, 25)
        Me.Button4.TabIndex = 107
        Me.Button4.Text = "Run shredder"
        '
        'ExplorerDrag1
        '
        Me.ExplorerDrag1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ExplorerDrag1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExplorerDrag1.Location = New System.Drawing.Point(0, 0)
        Me.ExplorerDrag1.Name = "ExplorerDrag1"
        Me.ExplorerDrag1.Size = New System.Drawing.Size(800, 535)
        Me.ExplorerDrag1.TabIndex = 114
        '
        'ShredderFrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 638)
        Me.Controls.Add(Me.ExplorerDrag1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CgAnimation1)
        Me.Controls.Add(Me.AxC)
        Me.Controls.Add(Me.AxF)
        Me.Name = "ShredderFrm"
        Me.Text = "Dalvania shredder"
        CType(Me.AxF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
