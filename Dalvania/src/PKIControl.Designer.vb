Option Explicit On
Option Strict On
Partial Public Class PKIControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents BtnVerKey As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents LblSysK As System.Windows.Forms.Label
    Friend WithEvents LblYK As System.Windows.Forms.Label
    Friend WithEvents LblMyK As System.Windows.Forms.Label
    Friend WithEvents CmbYourKey As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents BtnKeyGenerator As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Txt2Key As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Txt1Key As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CmbSysKey As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CmbMyKey As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PKIControl))
        Me.BtnVerKey = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.LblSysK = New System.Windows.Forms.Label
        Me.LblYK = New System.Windows.Forms.Label
        Me.LblMyK = New System.Windows.Forms.Label
        Me.CmbYourKey = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.BtnKeyGenerator = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.Txt2Key = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Txt1Key = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.CmbSysKey = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.CmbMyKey = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'BtnVerKey
        '
        Me.BtnVerKey.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnVerKey.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnVerKey.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnVerKey.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.BtnVerKey.Image = CType(resources.GetObject("BtnVerKey.Image"), System.Drawing.Image)
        Me.BtnVerKey.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnVerKey.Location = New System.Drawing.Point(392, 280)
        Me.BtnVerKey.Name = "BtnVerKey"
        Me.BtnVerKey.Size = New System.Drawing.Size(112, 40)
        Me.BtnVerKey.TabIndex = 72
        Me.BtnVerKey.Text = "Verify  keys"
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.CheckBox1.Location = New System.Drawing.Point(288, 280)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(104, 40)
        Me.CheckBox1.TabIndex = 76
        Me.CheckBox1.Text = "Use password characters"
        '
        'LblSysK
        '
        Me.LblSysK.BackColor = System.Drawing.Color.White
        Me.LblSysK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSysK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LblSysK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSysK.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblSysK.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.LblSysK.Location = New System.Drawing.Point(256, 24)
        Me.LblSysK.Name = "LblSysK"
        Me.LblSysK.Size = New System.Drawing.Size(250, 72)
        Me.LblSysK.TabIndex = 75
        '
        'LblYK
        '
        Me.LblYK.BackColor = System.Drawing.Color.White
        Me.LblYK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblYK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LblYK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblYK.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblYK.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.LblYK.Location = New System.Drawing.Point(250, 144)
        Me.LblYK.Name = "LblYK"
        Me.LblYK.Size = New System.Drawing.Size(256, 112)
        Me.LblYK.TabIndex = 74
        '
        'LblMyK
        '
        Me.LblMyK.BackColor = System.Drawing.Color.White
        Me.LblMyK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMyK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LblMyK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMyK.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblMyK.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.LblMyK.Location = New System.Drawing.Point(0, 144)
        Me.LblMyK.Name = "LblMyK"
        Me.LblMyK.Size = New System.Drawing.Size(250, 112)
        Me.LblMyK.TabIndex = 73
        '
        'CmbYourKey
        '
        Me.CmbYourKey.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbYourKey.ForeColor = System.Drawing.Color.SteelBlue
        Me.CmbYourKey.ItemHeight = 15
        Me.CmbYourKey.Location = New System.Drawing.Point(256, 120)
        Me.CmbYourKey.Name = "CmbYourKey"
        Me.CmbYourKey.Size = New System.Drawing.Size(250, 23)
        Me.CmbYourKey.TabIndex = 71
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.SteelBlue
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label25.Location = New System.Drawing.Point(256, 96)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(250, 21)
        Me.Label25.TabIndex = 70
        Me.Label25.Text = "Select opponent public key key"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnKeyGenerator
        '
        Me.BtnKeyGenerator.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnKeyGenerator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnKeyGenerator.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnKeyGenerator.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.BtnKeyGenerator.Image = CType(resources.GetObject("BtnKeyGenerator.Image"), System.Drawing.Image)
        Me.BtnKeyGenerator.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnKeyGenerator.Location = New System.Drawing.Point(0, 328)
        Me.BtnKeyGenerator.Name = "BtnKeyGenerator"
        Me.BtnKeyGenerator.Size = New System.Drawing.Size(504, 32)
        Me.BtnKeyGenerator.TabIndex = 69
        Me.BtnKeyGenerator.Text = "Generate encryption key"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.SteelBlue
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label22.Location = New System.Drawing.Point(0, 304)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(88, 21)
        Me.Label22.TabIndex = 68
        Me.Label22.Text = "Second key"
        '
        'Txt2Key
        '
        Me.Txt2Key.BackColor = System.Drawing.Color.White
        Me.Txt2Key.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt2Key.ForeColor = System.Drawing.Color.SteelBlue
        Me.Txt2Key.Location = New System.Drawing.Point(88, 304)
        Me.Txt2Key.MaxLength = 32
        Me.Txt2Key.Name = "Txt2Key"
        Me.Txt2Key.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txt2Key.Size = New System.Drawing.Size(200, 21)
        Me.Txt2Key.TabIndex = 67
        Me.Txt2Key.Text = ""
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.SteelBlue
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label23.Location = New System.Drawing.Point(0, 280)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 21)
        Me.Label23.TabIndex = 66
        Me.Label23.Text = "First key"
        '
        'Txt1Key
        '
        Me.Txt1Key.BackColor = System.Drawing.Color.White
        Me.Txt1Key.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt1Key.ForeColor = System.Drawing.Color.SteelBlue
        Me.Txt1Key.Location = New System.Drawing.Point(88, 280)
        Me.Txt1Key.MaxLength = 32
        Me.Txt1Key.Name = "Txt1Key"
        Me.Txt1Key.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txt1Key.Size = New System.Drawing.Size(200, 21)
        Me.Txt1Key.TabIndex = 65
        Me.Txt1Key.Text = ""
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label24.Location = New System.Drawing.Point(0, 256)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(500, 21)
        Me.Label24.TabIndex = 64
        Me.Label24.Text = "Enter your personal keys used to generate your public key"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmbSysKey
        '
        Me.CmbSysKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.CmbSysKey.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSysKey.ForeColor = System.Drawing.Color.SteelBlue
        Me.CmbSysKey.Location = New System.Drawing.Point(0, 24)
        Me.CmbSysKey.Name = "CmbSysKey"
        Me.CmbSysKey.Size = New System.Drawing.Size(250, 72)
        Me.CmbSysKey.TabIndex = 63
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.SteelBlue
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label21.Location = New System.Drawing.Point(0, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(504, 21)
        Me.Label21.TabIndex = 62
        Me.Label21.Text = "Select system key"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmbMyKey
        '
        Me.CmbMyKey.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbMyKey.ForeColor = System.Drawing.Color.SteelBlue
        Me.CmbMyKey.ItemHeight = 15
        Me.CmbMyKey.Location = New System.Drawing.Point(0, 120)
        Me.CmbMyKey.Name = "CmbMyKey"
        Me.CmbMyKey.Size = New System.Drawing.Size(250, 23)
        Me.CmbMyKey.TabIndex = 61
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.SteelBlue
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label20.Location = New System.Drawing.Point(0, 96)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(250, 21)
        Me.Label20.TabIndex = 60
        Me.Label20.Text = "Select your public key"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PKIControl
        '
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.LblSysK)
        Me.Controls.Add(Me.LblYK)
        Me.Controls.Add(Me.LblMyK)
        Me.Controls.Add(Me.BtnVerKey)
        Me.Controls.Add(Me.CmbYourKey)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.BtnKeyGenerator)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Txt2Key)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Txt1Key)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.CmbSysKey)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.CmbMyKey)
        Me.Controls.Add(Me.Label20)
        Me.Name = "PKIControl"
        Me.Size = New System.Drawing.Size(504, 360)
        Me.ResumeLayout(False)

    End Sub

End Class
