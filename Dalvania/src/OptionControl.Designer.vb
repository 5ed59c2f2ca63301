Option Explicit On
Option Strict On
Partial Public Class OptionControl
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

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtSysName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtSysOrg As System.Windows.Forms.TextBox
    Friend WithEvents BtnGenerateSysKey As System.Windows.Forms.Button
    Friend WithEvents BtnImportSysKey As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtLastName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtOrganisation As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CmbSysKey As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtKey1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtKey2 As System.Windows.Forms.TextBox
    Friend WithEvents BtnGeneratePK As System.Windows.Forms.Button
    Friend WithEvents BtnImportPK As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LstSysKeys As System.Windows.Forms.ListBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LstPubKeys As System.Windows.Forms.ListBox
    Friend WithEvents BtnRemoveSys As System.Windows.Forms.Button
    Friend WithEvents BtnRemovePub As System.Windows.Forms.Button
    Friend WithEvents BtnMailPub As System.Windows.Forms.Button
    Friend WithEvents BtnMailBoth As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtSysName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtSysOrg = New System.Windows.Forms.TextBox
        Me.BtnGenerateSysKey = New System.Windows.Forms.Button
        Me.BtnImportSysKey = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtFirstName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtLastName = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxtOrganisation = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtEmail = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtPhone = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TxtAddress = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.CmbSysKey = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TxtKey1 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TxtKey2 = New System.Windows.Forms.TextBox
        Me.BtnGeneratePK = New System.Windows.Forms.Button
        Me.BtnImportPK = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.LstSysKeys = New System.Windows.Forms.ListBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.LstPubKeys = New System.Windows.Forms.ListBox
        Me.BtnRemoveSys = New System.Windows.Forms.Button
        Me.BtnRemovePub = New System.Windows.Forms.Button
        Me.BtnMailPub = New System.Windows.Forms.Button
        Me.BtnMailBoth = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(424, 300)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.TxtSysName)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.TxtSysOrg)
        Me.TabPage1.Controls.Add(Me.BtnGenerateSysKey)
        Me.TabPage1.Controls.Add(Me.BtnImportSysKey)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(416, 272)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Add system key"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.SteelBlue
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "System key name"
        '
        'TxtSysName
        '
        Me.TxtSysName.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtSysName.Location = New System.Drawing.Point(144, 12)
        Me.TxtSysName.Name = "TxtSysName"
        Me.TxtSysName.Size = New System.Drawing.Size(220, 21)
        Me.TxtSysName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.SteelBlue
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 21)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Organisation"
        '
        'TxtSysOrg
        '
        Me.TxtSysOrg.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtSysOrg.Location = New System.Drawing.Point(144, 40)
        Me.TxtSysOrg.Name = "TxtSysOrg"
        Me.TxtSysOrg.Size = New System.Drawing.Size(220, 21)
        Me.TxtSysOrg.TabIndex = 3
        '
        'BtnGenerateSysKey
        '
        Me.BtnGenerateSysKey.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnGenerateSysKey.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnGenerateSysKey.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGenerateSysKey.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.BtnGenerateSysKey.Location = New System.Drawing.Point(8, 76)
        Me.BtnGenerateSysKey.Name = "BtnGenerateSysKey"
        Me.BtnGenerateSysKey.Size = New System.Drawing.Size(356, 32)
        Me.BtnGenerateSysKey.TabIndex = 4
        Me.BtnGenerateSysKey.Text = "Generate and save system key"
        '
        'BtnImportSysKey
        '
        Me.BtnImportSysKey.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnImportSysKey.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImportSysKey.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImportSysKey.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.BtnImportSysKey.Location = New System.Drawing.Point(8, 116)
        Me.BtnImportSysKey.Name = "BtnImportSysKey"
        Me.BtnImportSysKey.Size = New System.Drawing.Size(356, 32)
        Me.BtnImportSysKey.TabIndex = 5
        Me.BtnImportSysKey.Text = "Import system key (.mdxpb)"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(8, 156)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(408, 48)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Everyone who exchanges secure archives through public keys needs the same system key. Send it with your public key from the Key manager page."
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.TxtFirstName)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.TxtLastName)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.TxtOrganisation)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.TxtEmail)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.TxtPhone)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.TxtAddress)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.CmbSysKey)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.TxtKey1)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.TxtKey2)
        Me.TabPage2.Controls.Add(Me.BtnGeneratePK)
        Me.TabPage2.Controls.Add(Me.BtnImportPK)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(416, 272)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Add public key"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.SteelBlue
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(8, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 21)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "First name"
        '
        'TxtFirstName
        '
        Me.TxtFirstName.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtFirstName.Location = New System.Drawing.Point(96, 12)
        Me.TxtFirstName.Name = "TxtFirstName"
        Me.TxtFirstName.Size = New System.Drawing.Size(112, 21)
        Me.TxtFirstName.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.SteelBlue
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Location = New System.Drawing.Point(8, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 21)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Last name"
        '
        'TxtLastName
        '
        Me.TxtLastName.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtLastName.Location = New System.Drawing.Point(96, 40)
        Me.TxtLastName.Name = "TxtLastName"
        Me.TxtLastName.Size = New System.Drawing.Size(112, 21)
        Me.TxtLastName.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.SteelBlue
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Location = New System.Drawing.Point(8, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 21)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Organisation"
        '
        'TxtOrganisation
        '
        Me.TxtOrganisation.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtOrganisation.Location = New System.Drawing.Point(96, 68)
        Me.TxtOrganisation.Name = "TxtOrganisation"
        Me.TxtOrganisation.Size = New System.Drawing.Size(112, 21)
        Me.TxtOrganisation.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.SteelBlue
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Location = New System.Drawing.Point(8, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 21)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Email"
        '
        'TxtEmail
        '
        Me.TxtEmail.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtEmail.Location = New System.Drawing.Point(96, 96)
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(112, 21)
        Me.TxtEmail.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.SteelBlue
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Location = New System.Drawing.Point(8, 124)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 21)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Phone"
        '
        'TxtPhone
        '
        Me.TxtPhone.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtPhone.Location = New System.Drawing.Point(96, 124)
        Me.TxtPhone.Name = "TxtPhone"
        Me.TxtPhone.Size = New System.Drawing.Size(112, 21)
        Me.TxtPhone.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.SteelBlue
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Location = New System.Drawing.Point(8, 152)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 21)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Address"
        '
        'TxtAddress
        '
        Me.TxtAddress.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtAddress.Location = New System.Drawing.Point(96, 152)
        Me.TxtAddress.Name = "TxtAddress"
        Me.TxtAddress.Size = New System.Drawing.Size(112, 21)
        Me.TxtAddress.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.SteelBlue
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.Location = New System.Drawing.Point(216, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(200, 21)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "System key"
        '
        'CmbSysKey
        '
        Me.CmbSysKey.ForeColor = System.Drawing.Color.SteelBlue
        Me.CmbSysKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSysKey.Location = New System.Drawing.Point(216, 36)
        Me.CmbSysKey.Name = "CmbSysKey"
        Me.CmbSysKey.Size = New System.Drawing.Size(200, 23)
        Me.CmbSysKey.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.SteelBlue
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label11.Location = New System.Drawing.Point(216, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(200, 21)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "First personal key"
        '
        'TxtKey1
        '
        Me.TxtKey1.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtKey1.MaxLength = 32
        Me.TxtKey1.PasswordChar = "*"c
        Me.TxtKey1.Location = New System.Drawing.Point(216, 92)
        Me.TxtKey1.Name = "TxtKey1"
        Me.TxtKey1.Size = New System.Drawing.Size(200, 21)
        Me.TxtKey1.TabIndex = 15
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.SteelBlue
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label12.Location = New System.Drawing.Point(216, 124)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(200, 21)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Second personal key"
        '
        'TxtKey2
        '
        Me.TxtKey2.ForeColor = System.Drawing.Color.SteelBlue
        Me.TxtKey2.MaxLength = 32
        Me.TxtKey2.PasswordChar = "*"c
        Me.TxtKey2.Location = New System.Drawing.Point(216, 148)
        Me.TxtKey2.Name = "TxtKey2"
        Me.TxtKey2.Size = New System.Drawing.Size(200, 21)
        Me.TxtKey2.TabIndex = 17
        '
        'BtnGeneratePK
        '
        Me.BtnGeneratePK.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnGeneratePK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnGeneratePK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGeneratePK.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.BtnGeneratePK.Location = New System.Drawing.Point(8, 184)
        Me.BtnGeneratePK.Name = "BtnGeneratePK"
        Me.BtnGeneratePK.Size = New System.Drawing.Size(408, 32)
        Me.BtnGeneratePK.TabIndex = 18
        Me.BtnGeneratePK.Text = "Generate and save public key"
        '
        'BtnImportPK
        '
        Me.BtnImportPK.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnImportPK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImportPK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImportPK.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.BtnImportPK.Location = New System.Drawing.Point(8, 222)
        Me.BtnImportPK.Name = "BtnImportPK"
        Me.BtnImportPK.Size = New System.Drawing.Size(408, 32)
        Me.BtnImportPK.TabIndex = 19
        Me.BtnImportPK.Text = "Import public key (.mpbx)"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.LstSysKeys)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.LstPubKeys)
        Me.TabPage3.Controls.Add(Me.BtnRemoveSys)
        Me.TabPage3.Controls.Add(Me.BtnRemovePub)
        Me.TabPage3.Controls.Add(Me.BtnMailPub)
        Me.TabPage3.Controls.Add(Me.BtnMailBoth)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(416, 272)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Key manager"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.SteelBlue
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label13.Location = New System.Drawing.Point(8, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(200, 21)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "System keys"
        '
        'LstSysKeys
        '
        Me.LstSysKeys.ForeColor = System.Drawing.Color.SteelBlue
        Me.LstSysKeys.Location = New System.Drawing.Point(8, 32)
        Me.LstSysKeys.Name = "LstSysKeys"
        Me.LstSysKeys.Size = New System.Drawing.Size(200, 150)
        Me.LstSysKeys.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.SteelBlue
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label14.Location = New System.Drawing.Point(216, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(200, 21)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Public keys"
        '
        'LstPubKeys
        '
        Me.LstPubKeys.ForeColor = System.Drawing.Color.SteelBlue
        Me.LstPubKeys.Location = New System.Drawing.Point(216, 32)
        Me.LstPubKeys.Name = "LstPubKeys"
        Me.LstPubKeys.Size = New System.Drawing.Size(200, 150)
        Me.LstPubKeys.TabIndex = 3
        '
        'BtnRemoveSys
        '
        Me.BtnRemoveSys.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnRemoveSys.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRemoveSys.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRemoveSys.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.BtnRemoveSys.Location = New System.Drawing.Point(8, 190)
        Me.BtnRemoveSys.Name = "BtnRemoveSys"
        Me.BtnRemoveSys.Size = New System.Drawing.Size(200, 28)
        Me.BtnRemoveSys.TabIndex = 4
        Me.BtnRemoveSys.Text = "Remove system key"
        '
        'BtnRemovePub
        '
        Me.BtnRemovePub.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnRemovePub.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRemovePub.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRemovePub.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.BtnRemovePub.Location = New System.Drawing.Point(216, 190)
        Me.BtnRemovePub.Name = "BtnRemovePub"
        Me.BtnRemovePub.Size = New System.Drawing.Size(200, 28)
        Me.BtnRemovePub.TabIndex = 5
        Me.BtnRemovePub.Text = "Remove public key"
        '
        'BtnMailPub
        '
        Me.BtnMailPub.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnMailPub.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMailPub.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMailPub.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.BtnMailPub.Location = New System.Drawing.Point(8, 224)
        Me.BtnMailPub.Name = "BtnMailPub"
        Me.BtnMailPub.Size = New System.Drawing.Size(200, 28)
        Me.BtnMailPub.TabIndex = 6
        Me.BtnMailPub.Text = "Mail public key"
        '
        'BtnMailBoth
        '
        Me.BtnMailBoth.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnMailBoth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMailBoth.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMailBoth.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.BtnMailBoth.Location = New System.Drawing.Point(216, 224)
        Me.BtnMailBoth.Name = "BtnMailBoth"
        Me.BtnMailBoth.Size = New System.Drawing.Size(200, 28)
        Me.BtnMailBoth.TabIndex = 7
        Me.BtnMailBoth.Text = "Mail public and system key"
        '
        'OptionControl
        '
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "OptionControl"
        Me.Size = New System.Drawing.Size(424, 300)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
