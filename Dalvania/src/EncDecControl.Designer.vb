Partial Class EncDecControl
    Inherits System.Windows.Forms.UserControl

    'La méthode substituée Dispose du formulaire pour nettoyer la liste des
    'composants.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur de composants Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur de composants Windows Form
    'Elle peut être modifiée à l'aide du Concepteur de composants Windows Form. 
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PnlOptions As System.Windows.Forms.Panel
    Friend WithEvents ImlTab As System.Windows.Forms.ImageList
    Friend WithEvents TabEncrypt As System.Windows.Forms.TabControl
    Friend WithEvents SymmetricTab As System.Windows.Forms.TabPage
    Friend WithEvents PKITab As System.Windows.Forms.TabPage
    Friend WithEvents OptionsTab As System.Windows.Forms.TabPage
    Friend WithEvents PkiControl1 As Dalvania.PKIControl
    Friend WithEvents OptionControl1 As Dalvania.OptionControl
    Friend WithEvents SymControl1 As Dalvania.SymControl
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents MD5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents TaskPane1 As XPExplorerBar.TaskPane
    Friend WithEvents Expando1 As XPExplorerBar.Expando
    Friend WithEvents Expando2 As XPExplorerBar.Expando
    Friend WithEvents Expando3 As XPExplorerBar.Expando
    Friend WithEvents TaskItem1 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem2 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem3 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem4 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem5 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem6 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem7 As XPExplorerBar.TaskItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(EncDecControl))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TaskPane1 = New XPExplorerBar.TaskPane
        Me.Expando1 = New XPExplorerBar.Expando
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.Expando2 = New XPExplorerBar.Expando
        Me.RadioButton12 = New System.Windows.Forms.RadioButton
        Me.RadioButton13 = New System.Windows.Forms.RadioButton
        Me.RadioButton14 = New System.Windows.Forms.RadioButton
        Me.RadioButton15 = New System.Windows.Forms.RadioButton
        Me.MD5 = New System.Windows.Forms.RadioButton
        Me.Expando3 = New XPExplorerBar.Expando
        Me.TaskItem1 = New XPExplorerBar.TaskItem
        Me.TaskItem2 = New XPExplorerBar.TaskItem
        Me.TaskItem3 = New XPExplorerBar.TaskItem
        Me.TaskItem4 = New XPExplorerBar.TaskItem
        Me.TaskItem5 = New XPExplorerBar.TaskItem
        Me.TaskItem6 = New XPExplorerBar.TaskItem
        Me.TaskItem7 = New XPExplorerBar.TaskItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PnlOptions = New System.Windows.Forms.Panel
        Me.TabEncrypt = New System.Windows.Forms.TabControl
        Me.SymmetricTab = New System.Windows.Forms.TabPage
        Me.SymControl1 = New Dalvania.SymControl
        Me.PKITab = New System.Windows.Forms.TabPage
        Me.PkiControl1 = New Dalvania.PKIControl
        Me.OptionsTab = New System.Windows.Forms.TabPage
        Me.OptionControl1 = New Dalvania.OptionControl
        Me.ImlTab = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.TaskPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TaskPane1.SuspendLayout()
        CType(Me.Expando1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando1.SuspendLayout()
        CType(Me.Expando2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando2.SuspendLayout()
        CType(Me.Expando3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PnlOptions.SuspendLayout()
        Me.TabEncrypt.SuspendLayout()
        Me.SymmetricTab.SuspendLayout()
        Me.PKITab.SuspendLayout()
        Me.OptionsTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.Controls.Add(Me.TaskPane1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(192, 584)
        Me.Panel1.TabIndex = 0
        '
        'TaskPane1
        '
        Me.TaskPane1.AutoScrollMargin = New System.Drawing.Size(12, 12)
        Me.TaskPane1.CustomSettings.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.TaskPane1.CustomSettings.GradientEndColor = System.Drawing.Color.White
        Me.TaskPane1.CustomSettings.GradientStartColor = System.Drawing.Color.SteelBlue
        Me.TaskPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TaskPane1.Expandos.AddRange(New XPExplorerBar.Expando() {Me.Expando1, Me.Expando2, Me.Expando3})
        Me.TaskPane1.Location = New System.Drawing.Point(0, 0)
        Me.TaskPane1.Name = "TaskPane1"
        Me.TaskPane1.Size = New System.Drawing.Size(192, 584)
        Me.TaskPane1.TabIndex = 9
        Me.TaskPane1.Text = "TaskPane1"
        '
        'Expando1
        '
        Me.Expando1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando1.ExpandedHeight = 175
        Me.Expando1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando1.Items.AddRange(New System.Windows.Forms.Control() {Me.RadioButton7, Me.RadioButton8, Me.RadioButton4, Me.RadioButton5, Me.RadioButton6, Me.RadioButton1, Me.RadioButton2, Me.RadioButton3})
        Me.Expando1.Location = New System.Drawing.Point(12, 12)
        Me.Expando1.Name = "Expando1"
        Me.Expando1.Size = New System.Drawing.Size(168, 175)
        Me.Expando1.TabIndex = 1
        Me.Expando1.Text = "Encryption algorithm"
        Me.Expando1.TitleImage = CType(resources.GetObject("Expando1.TitleImage"), System.Drawing.Image)
        '
        'RadioButton7
        '
        Me.RadioButton7.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton7.ForeColor = System.Drawing.Color.SteelBlue
        Me.RadioButton7.Image = CType(resources.GetObject("RadioButton7.Image"), System.Drawing.Image)
        Me.RadioButton7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton7.Location = New System.Drawing.Point(8, 40)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(150, 18)
        Me.RadioButton7.TabIndex = 1
        Me.RadioButton7.Text = "DES"
        '
        'RadioButton8
        '
        Me.RadioButton8.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton8.Checked = True
        Me.RadioButton8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton8.ForeColor = System.Drawing.Color.SteelBlue
        Me.RadioButton8.Image = CType(resources.GetObject("RadioButton8.Image"), System.Drawing.Image)
        Me.RadioButton8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton8.Location = New System.Drawing.Point(8, 24)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(150, 18)
        Me.RadioButton8.TabIndex = 0
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "RIJNDAEL"
        '
        'RadioButton4
        '
        Me.RadioButton4.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton4.ForeColor = System.Drawing.Color.SteelBlue
        Me.RadioButton4.Image = CType(resources.GetObject("RadioButton4.Image"), System.Drawing.Image)
        Me.RadioButton4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton4.Location = New System.Drawing.Point(8, 94)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(150, 18)
        Me.RadioButton4.TabIndex = 4
        Me.RadioButton4.Text = "DX257"
        '
        'RadioButton5
        '
        Me.RadioButton5.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton5.ForeColor = System.Drawing.Color.SteelBlue
        Me.RadioButton5.Image = CType(resources.GetObject("RadioButton5.Image"), System.Drawing.Image)
        Me.RadioButton5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton5.Location = New System.Drawing.Point(8, 76)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(150, 18)
        Me.RadioButton5.TabIndex = 3
        Me.RadioButton5.Text = "TRIPLE DES"
        '
        'RadioButton6
        '
        Me.RadioButton6.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton6.ForeColor = System.Drawing.Color.SteelBlue
        Me.RadioButton6.Image = CType(resources.GetObject("RadioButton6.Image"), System.Drawing.Image)
        Me.RadioButton6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton6.Location = New System.Drawing.Point(8, 58)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(150, 18)
        Me.RadioButton6.TabIndex = 2
        Me.RadioButton6.Text = "RC2"
        '
        'RadioButton1
        '
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton1.ForeColor = System.Drawing.Color.SteelBlue
        Me.RadioButton1.Image = CType(resources.GetObject("RadioButton1.Image"), System.Drawing.Image)
        Me.RadioButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton1.Location = New System.Drawing.Point(8, 148)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(150, 18)
        Me.RadioButton1.TabIndex = 7
        Me.RadioButton1.Text = "DX100000"
        '
        'RadioButton2
        '
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton2.ForeColor = System.Drawing.Color.SteelBlue
        Me.RadioButton2.Image = CType(resources.GetObject("RadioButton2.Image"), System.Drawing.Image)
        Me.RadioButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton2.Location = New System.Drawing.Point(8, 130)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(150, 18)
        Me.RadioButton2.TabIndex = 6
        Me.RadioButton2.Text = "DX8191"
        '
        'RadioButton3
        '
        Me.RadioButton3.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton3.ForeColor = System.Drawing.Color.SteelBlue
        Me.RadioButton3.Image = CType(resources.GetObject("RadioButton3.Image"), System.Drawing.Image)
        Me.RadioButton3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton3.Location = New System.Drawing.Point(8, 112)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(150, 18)
        Me.RadioButton3.TabIndex = 5
        Me.RadioButton3.Text = "DX1023"
        '
        'Expando2
        '
        Me.Expando2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando2.ExpandedHeight = 150
        Me.Expando2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando2.Items.AddRange(New System.Windows.Forms.Control() {Me.RadioButton12, Me.RadioButton13, Me.RadioButton14, Me.RadioButton15, Me.MD5})
        Me.Expando2.Location = New System.Drawing.Point(12, 199)
        Me.Expando2.Name = "Expando2"
        Me.Expando2.Size = New System.Drawing.Size(168, 150)
        Me.Expando2.TabIndex = 2
        Me.Expando2.Text = "Hash algorithm"
        Me.Expando2.TitleImage = CType(resources.GetObject("Expando2.TitleImage"), System.Drawing.Image)
        '
        'RadioButton12
        '
        Me.RadioButton12.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton12.ForeColor = System.Drawing.Color.SteelBlue
        Me.RadioButton12.Image = CType(resources.GetObject("RadioButton12.Image"), System.Drawing.Image)
        Me.RadioButton12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton12.Location = New System.Drawing.Point(8, 112)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(150, 22)
        Me.RadioButton12.TabIndex = 4
        Me.RadioButton12.Text = "SHA512"
        '
        'RadioButton13
        '
        Me.RadioButton13.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton13.ForeColor = System.Drawing.Color.SteelBlue
        Me.RadioButton13.Image = CType(resources.GetObject("RadioButton13.Image"), System.Drawing.Image)
        Me.RadioButton13.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton13.Location = New System.Drawing.Point(8, 90)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(150, 22)
        Me.RadioButton13.TabIndex = 3
        Me.RadioButton13.Text = "SHA256"
        '
        'RadioButton14
        '
        Me.RadioButton14.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton14.ForeColor = System.Drawing.Color.SteelBlue
        Me.RadioButton14.Image = CType(resources.GetObject("RadioButton14.Image"), System.Drawing.Image)
        Me.RadioButton14.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton14.Location = New System.Drawing.Point(8, 68)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(150, 22)
        Me.RadioButton14.TabIndex = 2
        Me.RadioButton14.Text = "SHA384"
        '
        'RadioButton15
        '
        Me.RadioButton15.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RadioButton15.ForeColor = System.Drawing.Color.SteelBlue
        Me.RadioButton15.Image = CType(resources.GetObject("RadioButton15.Image"), System.Drawing.Image)
        Me.RadioButton15.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton15.Location = New System.Drawing.Point(8, 46)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(150, 22)
        Me.RadioButton15.TabIndex = 1
        Me.RadioButton15.Text = "SHA1"
        '
        'MD5
        '
        Me.MD5.BackColor = System.Drawing.Color.Transparent
        Me.MD5.Checked = True
        Me.MD5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.MD5.ForeColor = System.Drawing.Color.SteelBlue
        Me.MD5.Image = CType(resources.GetObject("MD5.Image"), System.Drawing.Image)
        Me.MD5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MD5.Location = New System.Drawing.Point(8, 24)
        Me.MD5.Name = "MD5"
        Me.MD5.Size = New System.Drawing.Size(150, 22)
        Me.MD5.TabIndex = 0
        Me.MD5.TabStop = True
        Me.MD5.Text = "MD5"
        '
        'Expando3
        '
        Me.Expando3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando3.ExpandedHeight = 200
        Me.Expando3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando3.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem1, Me.TaskItem2, Me.TaskItem3, Me.TaskItem4, Me.TaskItem5, Me.TaskItem6, Me.TaskItem7})
        Me.Expando3.Location = New System.Drawing.Point(12, 361)
        Me.Expando3.Name = "Expando3"
        Me.Expando3.Size = New System.Drawing.Size(168, 200)
        Me.Expando3.TabIndex = 0
        Me.Expando3.Text = "Encryption options"
        Me.Expando3.TitleImage = CType(resources.GetObject("Expando3.TitleImage"), System.Drawing.Image)
        '
        'TaskItem1
        '
        Me.TaskItem1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem1.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem1.Image = CType(resources.GetObject("TaskItem1.Image"), System.Drawing.Image)
        Me.TaskItem1.Location = New System.Drawing.Point(0, 24)
        Me.TaskItem1.Name = "TaskItem1"
        Me.TaskItem1.Size = New System.Drawing.Size(150, 25)
        Me.TaskItem1.TabIndex = 0
        Me.TaskItem1.Text = "Symmetric encryption"
        Me.TaskItem1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem2
        '
        Me.TaskItem2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem2.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem2.Image = CType(resources.GetObject("TaskItem2.Image"), System.Drawing.Image)
        Me.TaskItem2.Location = New System.Drawing.Point(0, 48)
        Me.TaskItem2.Name = "TaskItem2"
        Me.TaskItem2.Size = New System.Drawing.Size(150, 25)
        Me.TaskItem2.TabIndex = 1
        Me.TaskItem2.Text = "Public keys encryption"
        Me.TaskItem2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem3
        '
        Me.TaskItem3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem3.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem3.Image = CType(resources.GetObject("TaskItem3.Image"), System.Drawing.Image)
        Me.TaskItem3.Location = New System.Drawing.Point(0, 72)
        Me.TaskItem3.Name = "TaskItem3"
        Me.TaskItem3.Size = New System.Drawing.Size(150, 25)
        Me.TaskItem3.TabIndex = 2
        Me.TaskItem3.Text = "Add system key"
        Me.TaskItem3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem4
        '
        Me.TaskItem4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem4.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem4.Image = CType(resources.GetObject("TaskItem4.Image"), System.Drawing.Image)
        Me.TaskItem4.Location = New System.Drawing.Point(0, 96)
        Me.TaskItem4.Name = "TaskItem4"
        Me.TaskItem4.Size = New System.Drawing.Size(150, 25)
        Me.TaskItem4.TabIndex = 3
        Me.TaskItem4.Text = "Add public key"
        Me.TaskItem4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem5
        '
        Me.TaskItem5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem5.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem5.Image = CType(resources.GetObject("TaskItem5.Image"), System.Drawing.Image)
        Me.TaskItem5.Location = New System.Drawing.Point(0, 120)
        Me.TaskItem5.Name = "TaskItem5"
        Me.TaskItem5.Size = New System.Drawing.Size(150, 25)
        Me.TaskItem5.TabIndex = 4
        Me.TaskItem5.Text = "Key manager"
        Me.TaskItem5.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem6
        '
        Me.TaskItem6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem6.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem6.Image = CType(resources.GetObject("TaskItem6.Image"), System.Drawing.Image)
        Me.TaskItem6.Location = New System.Drawing.Point(0, 145)
        Me.TaskItem6.Name = "TaskItem6"
        Me.TaskItem6.Size = New System.Drawing.Size(150, 25)
        Me.TaskItem6.TabIndex = 5
        Me.TaskItem6.Text = "Help"
        Me.TaskItem6.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem7
        '
        Me.TaskItem7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem7.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem7.Image = CType(resources.GetObject("TaskItem7.Image"), System.Drawing.Image)
        Me.TaskItem7.Location = New System.Drawing.Point(0, 170)
        Me.TaskItem7.Name = "TaskItem7"
        Me.TaskItem7.Size = New System.Drawing.Size(150, 25)
        Me.TaskItem7.TabIndex = 6
        Me.TaskItem7.Text = "Exit"
        Me.TaskItem7.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.PnlOptions)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(192, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(520, 584)
        Me.Panel2.TabIndex = 1
        '
        'PnlOptions
        '
        Me.PnlOptions.BackColor = System.Drawing.Color.SteelBlue
        Me.PnlOptions.Controls.Add(Me.TabEncrypt)
        Me.PnlOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlOptions.Location = New System.Drawing.Point(0, 0)
        Me.PnlOptions.Name = "PnlOptions"
        Me.PnlOptions.Size = New System.Drawing.Size(516, 580)
        Me.PnlOptions.TabIndex = 0
        '
        'TabEncrypt
        '
        Me.TabEncrypt.Controls.Add(Me.SymmetricTab)
        Me.TabEncrypt.Controls.Add(Me.PKITab)
        Me.TabEncrypt.Controls.Add(Me.OptionsTab)
        Me.TabEncrypt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabEncrypt.ImageList = Me.ImlTab
        Me.TabEncrypt.ItemSize = New System.Drawing.Size(134, 19)
        Me.TabEncrypt.Location = New System.Drawing.Point(0, 0)
        Me.TabEncrypt.Name = "TabEncrypt"
        Me.TabEncrypt.SelectedIndex = 0
        Me.TabEncrypt.Size = New System.Drawing.Size(516, 580)
        Me.TabEncrypt.TabIndex = 0
        '
        'SymmetricTab
        '
        Me.SymmetricTab.BackColor = System.Drawing.Color.AliceBlue
        Me.SymmetricTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SymmetricTab.Controls.Add(Me.SymControl1)
        Me.SymmetricTab.ImageIndex = 0
        Me.SymmetricTab.Location = New System.Drawing.Point(4, 23)
        Me.SymmetricTab.Name = "SymmetricTab"
        Me.SymmetricTab.Size = New System.Drawing.Size(508, 553)
        Me.SymmetricTab.TabIndex = 0
        Me.SymmetricTab.Text = "Symmetric encryption"
        '
        'SymControl1
        '
        Me.SymControl1.AutoScroll = True
        Me.SymControl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SymControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SymControl1.Location = New System.Drawing.Point(0, 0)
        Me.SymControl1.Name = "SymControl1"
        Me.SymControl1.Size = New System.Drawing.Size(504, 549)
        Me.SymControl1.TabIndex = 0
        '
        'PKITab
        '
        Me.PKITab.BackColor = System.Drawing.Color.AliceBlue
        Me.PKITab.Controls.Add(Me.PkiControl1)
        Me.PKITab.ImageIndex = 1
        Me.PKITab.Location = New System.Drawing.Point(4, 23)
        Me.PKITab.Name = "PKITab"
        Me.PKITab.Size = New System.Drawing.Size(508, 553)
        Me.PKITab.TabIndex = 1
        Me.PKITab.Text = "Public Keys Encryption"
        '
        'PkiControl1
        '
        Me.PkiControl1.AutoScroll = True
        Me.PkiControl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PkiControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PkiControl1.Location = New System.Drawing.Point(0, 0)
        Me.PkiControl1.Name = "PkiControl1"
        Me.PkiControl1.Size = New System.Drawing.Size(508, 553)
        Me.PkiControl1.TabIndex = 0
        '
        'OptionsTab
        '
        Me.OptionsTab.BackColor = System.Drawing.Color.AliceBlue
        Me.OptionsTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.OptionsTab.Controls.Add(Me.OptionControl1)
        Me.OptionsTab.ImageIndex = 2
        Me.OptionsTab.Location = New System.Drawing.Point(4, 23)
        Me.OptionsTab.Name = "OptionsTab"
        Me.OptionsTab.Size = New System.Drawing.Size(508, 553)
        Me.OptionsTab.TabIndex = 2
        Me.OptionsTab.Text = "Encryption options"
        '
        'OptionControl1
        '
        Me.OptionControl1.AutoScroll = True
        Me.OptionControl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.OptionControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OptionControl1.Location = New System.Drawing.Point(0, 0)
        Me.OptionControl1.Name = "OptionControl1"
        Me.OptionControl1.Size = New System.Drawing.Size(504, 549)
        Me.OptionControl1.TabIndex = 0
        '
        'ImlTab
        '
        Me.ImlTab.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImlTab.ImageStream = CType(resources.GetObject("ImlTab.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImlTab.TransparentColor = System.Drawing.Color.Transparent
        '
        'EncDecControl
        '
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "EncDecControl"
        Me.Size = New System.Drawing.Size(712, 584)
        Me.Panel1.ResumeLayout(False)
        CType(Me.TaskPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TaskPane1.ResumeLayout(False)
        CType(Me.Expando1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando1.ResumeLayout(False)
        CType(Me.Expando2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando2.ResumeLayout(False)
        CType(Me.Expando3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.PnlOptions.ResumeLayout(False)
        Me.TabEncrypt.ResumeLayout(False)
        Me.SymmetricTab.ResumeLayout(False)
        Me.PKITab.ResumeLayout(False)
        Me.OptionsTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
