Partial Class ShredderCtrl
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ShredderCtrl))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblLength = New System.Windows.Forms.Label
        Me.lblRoot = New System.Windows.Forms.Label
        Me.lblParent = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.lblFullName = New System.Windows.Forms.Label
        Me.lblExtension = New System.Windows.Forms.Label
        Me.lblLastWriteTime = New System.Windows.Forms.Label
        Me.lblLastAccessTime = New System.Windows.Forms.Label
        Me.lblCreationTime = New System.Windows.Forms.Label
        Me.lblLengthLabel = New System.Windows.Forms.Label
        Me.lblRootLabel = New System.Windows.Forms.Label
        Me.lblParentLabel = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblAttributes = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.tvwRoot = New System.Windows.Forms.TreeView
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.LVFS = New System.Windows.Forms.ListView
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.Splitter3 = New System.Windows.Forms.Splitter
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.CgAnimation1 = New CG.Animation.CGAnimation
        Me.LbFname = New System.Windows.Forms.Label
        Me.AxC = New AxProject1.AxUserControl1
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.AxF = New AxProject1.AxUserControl1
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.AxC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Splitter2)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 344)
        Me.Panel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.lblLength)
        Me.Panel3.Controls.Add(Me.lblRoot)
        Me.Panel3.Controls.Add(Me.lblParent)
        Me.Panel3.Controls.Add(Me.lblName)
        Me.Panel3.Controls.Add(Me.lblFullName)
        Me.Panel3.Controls.Add(Me.lblExtension)
        Me.Panel3.Controls.Add(Me.lblLastWriteTime)
        Me.Panel3.Controls.Add(Me.lblLastAccessTime)
        Me.Panel3.Controls.Add(Me.lblCreationTime)
        Me.Panel3.Controls.Add(Me.lblLengthLabel)
        Me.Panel3.Controls.Add(Me.lblRootLabel)
        Me.Panel3.Controls.Add(Me.lblParentLabel)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.lblAttributes)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(589, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(207, 340)
        Me.Panel3.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button1.Enabled = False
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.AliceBlue
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.ImageIndex = 7
        Me.Button1.ImageList = Me.ImageList1
        Me.Button1.Location = New System.Drawing.Point(0, 288)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(203, 48)
        Me.Button1.TabIndex = 87
        Me.Button1.Text = "Add file/folder"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblLength
        '
        Me.lblLength.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblLength.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblLength.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLength.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLength.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblLength.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLength.Location = New System.Drawing.Point(107, 140)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(100, 20)
        Me.lblLength.TabIndex = 86
        Me.lblLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRoot
        '
        Me.lblRoot.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblRoot.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblRoot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRoot.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoot.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblRoot.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblRoot.Location = New System.Drawing.Point(107, 120)
        Me.lblRoot.Name = "lblRoot"
        Me.lblRoot.Size = New System.Drawing.Size(100, 20)
        Me.lblRoot.TabIndex = 85
        Me.lblRoot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblParent
        '
        Me.lblParent.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblParent.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblParent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblParent.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParent.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblParent.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblParent.Location = New System.Drawing.Point(107, 100)
        Me.lblParent.Name = "lblParent"
        Me.lblParent.Size = New System.Drawing.Size(100, 20)
        Me.lblParent.TabIndex = 84
        Me.lblParent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName
        '
        Me.lblName.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblName.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblName.Location = New System.Drawing.Point(3, 176)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(200, 24)
        Me.lblName.TabIndex = 83
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFullName
        '
        Me.lblFullName.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFullName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFullName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFullName.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblFullName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFullName.Location = New System.Drawing.Point(3, 216)
        Me.lblFullName.Name = "lblFullName"
        Me.lblFullName.Size = New System.Drawing.Size(200, 64)
        Me.lblFullName.TabIndex = 82
        Me.lblFullName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblExtension
        '
        Me.lblExtension.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblExtension.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblExtension.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblExtension.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtension.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblExtension.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblExtension.Location = New System.Drawing.Point(107, 80)
        Me.lblExtension.Name = "lblExtension"
        Me.lblExtension.Size = New System.Drawing.Size(100, 20)
        Me.lblExtension.TabIndex = 81
        Me.lblExtension.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLastWriteTime
        '
        Me.lblLastWriteTime.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblLastWriteTime.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblLastWriteTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLastWriteTime.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastWriteTime.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblLastWriteTime.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLastWriteTime.Location = New System.Drawing.Point(107, 60)
        Me.lblLastWriteTime.Name = "lblLastWriteTime"
        Me.lblLastWriteTime.Size = New System.Drawing.Size(100, 20)
        Me.lblLastWriteTime.TabIndex = 80
        Me.lblLastWriteTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLastAccessTime
        '
        Me.lblLastAccessTime.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblLastAccessTime.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblLastAccessTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLastAccessTime.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastAccessTime.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblLastAccessTime.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLastAccessTime.Location = New System.Drawing.Point(107, 40)
        Me.lblLastAccessTime.Name = "lblLastAccessTime"
        Me.lblLastAccessTime.Size = New System.Drawing.Size(100, 20)
        Me.lblLastAccessTime.TabIndex = 79
        Me.lblLastAccessTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCreationTime
        '
        Me.lblCreationTime.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblCreationTime.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblCreationTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCreationTime.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreationTime.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblCreationTime.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCreationTime.Location = New System.Drawing.Point(107, 20)
        Me.lblCreationTime.Name = "lblCreationTime"
        Me.lblCreationTime.Size = New System.Drawing.Size(100, 20)
        Me.lblCreationTime.TabIndex = 78
        Me.lblCreationTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLengthLabel
        '
        Me.lblLengthLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLengthLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblLengthLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLengthLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLengthLabel.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblLengthLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLengthLabel.Location = New System.Drawing.Point(3, 140)
        Me.lblLengthLabel.Name = "lblLengthLabel"
        Me.lblLengthLabel.Size = New System.Drawing.Size(100, 20)
        Me.lblLengthLabel.TabIndex = 77
        Me.lblLengthLabel.Text = "Length"
        Me.lblLengthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRootLabel
        '
        Me.lblRootLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRootLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblRootLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRootLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRootLabel.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblRootLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblRootLabel.Location = New System.Drawing.Point(3, 120)
        Me.lblRootLabel.Name = "lblRootLabel"
        Me.lblRootLabel.Size = New System.Drawing.Size(100, 20)
        Me.lblRootLabel.TabIndex = 76
        Me.lblRootLabel.Text = "Root"
        Me.lblRootLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblParentLabel
        '
        Me.lblParentLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblParentLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblParentLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblParentLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParentLabel.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblParentLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblParentLabel.Location = New System.Drawing.Point(3, 100)
        Me.lblParentLabel.Name = "lblParentLabel"
        Me.lblParentLabel.Size = New System.Drawing.Size(100, 20)
        Me.lblParentLabel.TabIndex = 75
        Me.lblParentLabel.Text = "Parent"
        Me.lblParentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(3, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 16)
        Me.Label7.TabIndex = 74
        Me.Label7.Text = "Name"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(3, 200)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(200, 16)
        Me.Label6.TabIndex = 73
        Me.Label6.Text = "Full path"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(3, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "Extension"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(3, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "Last Write Time"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(3, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "Last Access Time"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(3, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "Creation Time"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAttributes
        '
        Me.lblAttributes.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblAttributes.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblAttributes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAttributes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttributes.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblAttributes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAttributes.Location = New System.Drawing.Point(107, 0)
        Me.lblAttributes.Name = "lblAttributes"
        Me.lblAttributes.Size = New System.Drawing.Size(100, 20)
        Me.lblAttributes.TabIndex = 68
        Me.lblAttributes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Attributes"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Splitter2.Location = New System.Drawing.Point(584, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(5, 340)
        Me.Splitter2.TabIndex = 1
        Me.Splitter2.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.tvwRoot)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(584, 340)
        Me.Panel2.TabIndex = 0
        '
        'tvwRoot
        '
        Me.tvwRoot.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tvwRoot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwRoot.ForeColor = System.Drawing.Color.SteelBlue
        Me.tvwRoot.FullRowSelect = True
        Me.tvwRoot.HotTracking = True
        Me.tvwRoot.ImageList = Me.ImageList1
        Me.tvwRoot.Indent = 19
        Me.tvwRoot.ItemHeight = 16
        Me.tvwRoot.Location = New System.Drawing.Point(0, 0)
        Me.tvwRoot.Name = "tvwRoot"
        Me.tvwRoot.Size = New System.Drawing.Size(580, 336)
        Me.tvwRoot.TabIndex = 1
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 344)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(800, 5)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.LVFS)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 349)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(584, 251)
        Me.Panel4.TabIndex = 2
        '
        'LVFS
        '
        Me.LVFS.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LVFS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LVFS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader14})
        Me.LVFS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LVFS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVFS.ForeColor = System.Drawing.Color.SteelBlue
        Me.LVFS.FullRowSelect = True
        Me.LVFS.GridLines = True
        Me.LVFS.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LVFS.HoverSelection = True
        Me.LVFS.Location = New System.Drawing.Point(0, 0)
        Me.LVFS.MultiSelect = False
        Me.LVFS.Name = "LVFS"
        Me.LVFS.Size = New System.Drawing.Size(580, 247)
        Me.LVFS.SmallImageList = Me.ImageList1
        Me.LVFS.TabIndex = 69
        Me.LVFS.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "File/Folder name"
        Me.ColumnHeader11.Width = 106
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Full path"
        Me.ColumnHeader12.Width = 306
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Type"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader14.Width = 99
        '
        'Splitter3
        '
        Me.Splitter3.Location = New System.Drawing.Point(584, 349)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(5, 251)
        Me.Splitter3.TabIndex = 3
        Me.Splitter3.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.CgAnimation1)
        Me.Panel5.Controls.Add(Me.LbFname)
        Me.Panel5.Controls.Add(Me.AxC)
        Me.Panel5.Controls.Add(Me.ComboBox1)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.Button4)
        Me.Panel5.Controls.Add(Me.Button3)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Controls.Add(Me.AxF)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Panel5.Location = New System.Drawing.Point(589, 349)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(211, 251)
        Me.Panel5.TabIndex = 4
        '
        'CgAnimation1
        '
        Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.AVIF_PRNPARAMETERS
        Me.CgAnimation1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CgAnimation1.Location = New System.Drawing.Point(0, 168)
        Me.CgAnimation1.Name = "CgAnimation1"
        Me.CgAnimation1.Size = New System.Drawing.Size(207, 48)
        Me.CgAnimation1.TabIndex = 95
        Me.CgAnimation1.TabStop = False
        Me.CgAnimation1.Text = "CgAnimation1"
        '
        'LbFname
        '
        Me.LbFname.Dock = System.Windows.Forms.DockStyle.Top
        Me.LbFname.Location = New System.Drawing.Point(0, 134)
        Me.LbFname.Name = "LbFname"
        Me.LbFname.Size = New System.Drawing.Size(207, 34)
        Me.LbFname.TabIndex = 94
        Me.LbFname.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AxC
        '
        Me.AxC.ContainingControl = Me
        Me.AxC.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AxC.Enabled = True
        Me.AxC.Location = New System.Drawing.Point(0, 217)
        Me.AxC.Name = "AxC"
        Me.AxC.OcxState = CType(resources.GetObject("AxC.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxC.Size = New System.Drawing.Size(207, 15)
        Me.AxC.TabIndex = 93
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.ComboBox1.Location = New System.Drawing.Point(0, 112)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(207, 22)
        Me.ComboBox1.TabIndex = 92
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.AliceBlue
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(0, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(207, 16)
        Me.Label8.TabIndex = 91
        Me.Label8.Text = "Select the delete method"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.SteelBlue
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button4.Enabled = False
        Me.Button4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.AliceBlue
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.ImageIndex = 12
        Me.Button4.ImageList = Me.ImageList1
        Me.Button4.Location = New System.Drawing.Point(0, 64)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(207, 32)
        Me.Button4.TabIndex = 90
        Me.Button4.Text = "Run shredder (delete all files)"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.SteelBlue
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button3.Enabled = False
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.AliceBlue
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.ImageIndex = 6
        Me.Button3.ImageList = Me.ImageList1
        Me.Button3.Location = New System.Drawing.Point(0, 32)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(207, 32)
        Me.Button3.TabIndex = 89
        Me.Button3.Text = "Remove item from list"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.SteelBlue
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button2.Enabled = False
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.AliceBlue
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.ImageIndex = 10
        Me.Button2.ImageList = Me.ImageList1
        Me.Button2.Location = New System.Drawing.Point(0, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(207, 32)
        Me.Button2.TabIndex = 88
        Me.Button2.Text = "Clear selection list"
        '
        'AxF
        '
        Me.AxF.ContainingControl = Me
        Me.AxF.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AxF.Enabled = True
        Me.AxF.Location = New System.Drawing.Point(0, 232)
        Me.AxF.Name = "AxF"
        Me.AxF.OcxState = CType(resources.GetObject("AxF.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxF.Size = New System.Drawing.Size(207, 15)
        Me.AxF.TabIndex = 0
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem11, Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem16})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Add file to list"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "Refresh (clear selection and reload)"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "-"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "Secure delete "
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 5
        Me.MenuItem11.Text = "-"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 6
        Me.MenuItem12.Text = "Open file"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 7
        Me.MenuItem13.Text = "-"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 8
        Me.MenuItem14.Text = "View file in text editor"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 9
        Me.MenuItem15.Text = "-"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 10
        Me.MenuItem16.Text = "Open containing folder"
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9, Me.MenuItem10})
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 0
        Me.MenuItem6.Text = "Clear selection list"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        Me.MenuItem7.Text = "-"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 2
        Me.MenuItem8.Text = "Remove selected item"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 3
        Me.MenuItem9.Text = "-"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 4
        Me.MenuItem10.Text = "Run shredder"
        '
        'ShredderCtrl
        '
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Splitter3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ShredderCtrl"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.AxC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents tvwRoot As System.Windows.Forms.TreeView
    Friend WithEvents lblLength As System.Windows.Forms.Label
    Friend WithEvents lblRoot As System.Windows.Forms.Label
    Friend WithEvents lblParent As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblFullName As System.Windows.Forms.Label
    Friend WithEvents lblExtension As System.Windows.Forms.Label
    Friend WithEvents lblLastWriteTime As System.Windows.Forms.Label
    Friend WithEvents LVFS As System.Windows.Forms.ListView
    Friend WithEvents lblLastAccessTime As System.Windows.Forms.Label
    Friend WithEvents lblCreationTime As System.Windows.Forms.Label
    Friend WithEvents lblLengthLabel As System.Windows.Forms.Label
    Friend WithEvents lblRootLabel As System.Windows.Forms.Label
    Friend WithEvents lblParentLabel As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAttributes As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents AxF As AxProject1.AxUserControl1
    Friend WithEvents AxC As AxProject1.AxUserControl1
    Friend WithEvents LbFname As System.Windows.Forms.Label
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents CgAnimation1 As CG.Animation.CGAnimation
End Class
