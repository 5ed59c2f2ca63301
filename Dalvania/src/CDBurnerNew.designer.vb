Partial Public Class CDBurnerNew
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

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btClearList As System.Windows.Forms.Button
    Friend WithEvents lstNewFiles As System.Windows.Forms.ListView
    Friend WithEvents btChoose As System.Windows.Forms.Button
    Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btAutoCreateName As System.Windows.Forms.Button
    Friend WithEvents txtDestDir As System.Windows.Forms.TextBox
    Friend WithEvents cmbSpeed As System.Windows.Forms.ComboBox
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents cmbDrive As System.Windows.Forms.ComboBox
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Filename As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblWriteSpeed As System.Windows.Forms.Label
    Friend WithEvents lblMediaIsWritable As System.Windows.Forms.Label
    Friend WithEvents lblMediaIsRW As System.Windows.Forms.Label
    Friend WithEvents lblMediaIsBlank As System.Windows.Forms.Label
    Friend WithEvents lblIsUsable As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblVolumeName As System.Windows.Forms.Label
    Friend WithEvents lblRevision As System.Windows.Forms.Label
    Friend WithEvents lblRecorderType As System.Windows.Forms.Label
    Friend WithEvents lblProductID As System.Windows.Forms.Label
    Friend WithEvents lblMaxWriteSpeed As System.Windows.Forms.Label
    Friend WithEvents lblIsErasing As System.Windows.Forms.Label
    Friend WithEvents lblIsBurning As System.Windows.Forms.Label
    Friend WithEvents lblFreeDiscSpace As System.Windows.Forms.Label
    Friend WithEvents lblDiscSpace As System.Windows.Forms.Label
    Friend WithEvents lblVendor As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents FileList As System.Windows.Forms.ListView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents DirTree As System.Windows.Forms.TreeView
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents lblStage As System.Windows.Forms.Label
    Friend WithEvents progressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btBurn As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents cbxSimulate As System.Windows.Forms.CheckBox
    Friend WithEvents cbxEject As System.Windows.Forms.CheckBox
    Friend WithEvents _Timer As System.Windows.Forms.Timer
    Friend WithEvents MnuErase As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CgAnimation1 As CG.Animation.CGAnimation
    Friend WithEvents Button2 As System.Windows.Forms.Button

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(CDBurnerNew))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btClearList = New System.Windows.Forms.Button()
        Me.lstNewFiles = New System.Windows.Forms.ListView()
        Me.Filename = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btChoose = New System.Windows.Forms.Button()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblMediaIsWritable = New System.Windows.Forms.Label()
        Me.lblMediaIsRW = New System.Windows.Forms.Label()
        Me.lblMediaIsBlank = New System.Windows.Forms.Label()
        Me.lblIsUsable = New System.Windows.Forms.Label()
        Me.lblWriteSpeed = New System.Windows.Forms.Label()
        Me.lblVolumeName = New System.Windows.Forms.Label()
        Me.lblRevision = New System.Windows.Forms.Label()
        Me.lblRecorderType = New System.Windows.Forms.Label()
        Me.lblProductID = New System.Windows.Forms.Label()
        Me.lblMaxWriteSpeed = New System.Windows.Forms.Label()
        Me.lblIsErasing = New System.Windows.Forms.Label()
        Me.lblIsBurning = New System.Windows.Forms.Label()
        Me.lblFreeDiscSpace = New System.Windows.Forms.Label()
        Me.lblDiscSpace = New System.Windows.Forms.Label()
        Me.lblVendor = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btAutoCreateName = New System.Windows.Forms.Button()
        Me.txtDestDir = New System.Windows.Forms.TextBox()
        Me.cmbSpeed = New System.Windows.Forms.ComboBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.cmbDrive = New System.Windows.Forms.ComboBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CgAnimation1 = New CG.Animation.CGAnimation()
        Me.cbxSimulate = New System.Windows.Forms.CheckBox()
        Me.cbxEject = New System.Windows.Forms.CheckBox()
        Me.MnuErase = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.FileList = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.DirTree = New System.Windows.Forms.TreeView()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.lblStage = New System.Windows.Forms.Label()
        Me.progressBar1 = New System.Windows.Forms.ProgressBar()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btBurn = New System.Windows.Forms.Button()
        Me._Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.groupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(640, 304)
        Me.Panel1.TabIndex = 10
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.btClearList)
        Me.GroupBox3.Controls.Add(Me.lstNewFiles)
        Me.GroupBox3.Controls.Add(Me.btChoose)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.ForeColor = System.Drawing.Color.SteelBlue
        Me.GroupBox3.Location = New System.Drawing.Point(0, 160)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(640, 144)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Files to Write"
        '
        'Button1
        '
        Me.Button1.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.AliceBlue
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(480, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 24)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Add folder"
        '
        'Label4
        '
        Me.Label4.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.Label4.BackColor = System.Drawing.Color.AliceBlue
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Location = New System.Drawing.Point(480, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 24)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "0 files, total size 0 KB"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btClearList
        '
        Me.btClearList.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.btClearList.BackColor = System.Drawing.Color.SteelBlue
        Me.btClearList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btClearList.ForeColor = System.Drawing.Color.AliceBlue
        Me.btClearList.Image = CType(resources.GetObject("btClearList.Image"), System.Drawing.Image)
        Me.btClearList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btClearList.Location = New System.Drawing.Point(480, 64)
        Me.btClearList.Name = "btClearList"
        Me.btClearList.Size = New System.Drawing.Size(150, 24)
        Me.btClearList.TabIndex = 2
        Me.btClearList.Text = "Clear list"
        '
        'lstNewFiles
        '
        Me.lstNewFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstNewFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Filename, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.lstNewFiles.ForeColor = System.Drawing.Color.SteelBlue
        Me.lstNewFiles.FullRowSelect = True
        Me.lstNewFiles.GridLines = True
        Me.lstNewFiles.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstNewFiles.HoverSelection = True
        Me.lstNewFiles.LargeImageList = Me.ImageList1
        Me.lstNewFiles.Location = New System.Drawing.Point(12, 16)
        Me.lstNewFiles.Name = "lstNewFiles"
        Me.lstNewFiles.Size = New System.Drawing.Size(460, 124)
        Me.lstNewFiles.SmallImageList = Me.ImageList1
        Me.lstNewFiles.TabIndex = 1
        Me.lstNewFiles.View = System.Windows.Forms.View.Details
        '
        'Filename
        '
        Me.Filename.Text = "Files (full paths)"
        Me.Filename.Width = 272
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Size (in bytes)"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Created"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Last modified"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'btChoose
        '
        Me.btChoose.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.btChoose.BackColor = System.Drawing.Color.SteelBlue
        Me.btChoose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btChoose.ForeColor = System.Drawing.Color.AliceBlue
        Me.btChoose.Image = CType(resources.GetObject("btChoose.Image"), System.Drawing.Image)
        Me.btChoose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btChoose.Location = New System.Drawing.Point(480, 16)
        Me.btChoose.Name = "btChoose"
        Me.btChoose.Size = New System.Drawing.Size(150, 24)
        Me.btChoose.TabIndex = 1
        Me.btChoose.Text = "Add files"
        '
        'groupBox1
        '
        Me.groupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.groupBox1.Controls.Add(Me.GroupBox2)
        Me.groupBox1.Controls.Add(Me.btAutoCreateName)
        Me.groupBox1.Controls.Add(Me.txtDestDir)
        Me.groupBox1.Controls.Add(Me.cmbSpeed)
        Me.groupBox1.Controls.Add(Me.label2)
        Me.groupBox1.Controls.Add(Me.cmbDrive)
        Me.groupBox1.Controls.Add(Me.label1)
        Me.groupBox1.Controls.Add(Me.Label3)
        Me.groupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.groupBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.groupBox1.Location = New System.Drawing.Point(0, 0)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(640, 160)
        Me.groupBox1.TabIndex = 0
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "CD/DVD Recorder Details"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.AliceBlue
        Me.GroupBox2.Controls.Add(Me.lblMediaIsWritable)
        Me.GroupBox2.Controls.Add(Me.lblMediaIsRW)
        Me.GroupBox2.Controls.Add(Me.lblMediaIsBlank)
        Me.GroupBox2.Controls.Add(Me.lblIsUsable)
        Me.GroupBox2.Controls.Add(Me.lblWriteSpeed)
        Me.GroupBox2.Controls.Add(Me.lblVolumeName)
        Me.GroupBox2.Controls.Add(Me.lblRevision)
        Me.GroupBox2.Controls.Add(Me.lblRecorderType)
        Me.GroupBox2.Controls.Add(Me.lblProductID)
        Me.GroupBox2.Controls.Add(Me.lblMaxWriteSpeed)
        Me.GroupBox2.Controls.Add(Me.lblIsErasing)
        Me.GroupBox2.Controls.Add(Me.lblIsBurning)
        Me.GroupBox2.Controls.Add(Me.lblFreeDiscSpace)
        Me.GroupBox2.Controls.Add(Me.lblDiscSpace)
        Me.GroupBox2.Controls.Add(Me.lblVendor)
        Me.GroupBox2.Controls.Add(Me.btnRefresh)
        Me.GroupBox2.ForeColor = System.Drawing.Color.SteelBlue
        Me.GroupBox2.Location = New System.Drawing.Point(12, 56)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(616, 96)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Device Info"
        '
        'lblMediaIsWritable
        '
        Me.lblMediaIsWritable.BackColor = System.Drawing.Color.AliceBlue
        Me.lblMediaIsWritable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMediaIsWritable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblMediaIsWritable.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMediaIsWritable.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblMediaIsWritable.Location = New System.Drawing.Point(308, 16)
        Me.lblMediaIsWritable.Name = "lblMediaIsWritable"
        Me.lblMediaIsWritable.Size = New System.Drawing.Size(150, 18)
        Me.lblMediaIsWritable.TabIndex = 14
        Me.lblMediaIsWritable.Text = "Media Is Writable:"
        Me.lblMediaIsWritable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMediaIsRW
        '
        Me.lblMediaIsRW.BackColor = System.Drawing.Color.AliceBlue
        Me.lblMediaIsRW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMediaIsRW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblMediaIsRW.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMediaIsRW.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblMediaIsRW.Location = New System.Drawing.Point(308, 34)
        Me.lblMediaIsRW.Name = "lblMediaIsRW"
        Me.lblMediaIsRW.Size = New System.Drawing.Size(150, 18)
        Me.lblMediaIsRW.TabIndex = 13
        Me.lblMediaIsRW.Text = "Media Is ReadWrite:"
        Me.lblMediaIsRW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMediaIsBlank
        '
        Me.lblMediaIsBlank.BackColor = System.Drawing.Color.AliceBlue
        Me.lblMediaIsBlank.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMediaIsBlank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblMediaIsBlank.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMediaIsBlank.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblMediaIsBlank.Location = New System.Drawing.Point(308, 70)
        Me.lblMediaIsBlank.Name = "lblMediaIsBlank"
        Me.lblMediaIsBlank.Size = New System.Drawing.Size(150, 18)
        Me.lblMediaIsBlank.TabIndex = 12
        Me.lblMediaIsBlank.Text = "Media Is Blank:"
        Me.lblMediaIsBlank.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIsUsable
        '
        Me.lblIsUsable.BackColor = System.Drawing.Color.AliceBlue
        Me.lblIsUsable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIsUsable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblIsUsable.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIsUsable.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblIsUsable.Location = New System.Drawing.Point(308, 52)
        Me.lblIsUsable.Name = "lblIsUsable"
        Me.lblIsUsable.Size = New System.Drawing.Size(150, 18)
        Me.lblIsUsable.TabIndex = 11
        Me.lblIsUsable.Text = "Media Is Usable:"
        Me.lblIsUsable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWriteSpeed
        '
        Me.lblWriteSpeed.BackColor = System.Drawing.Color.AliceBlue
        Me.lblWriteSpeed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWriteSpeed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblWriteSpeed.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWriteSpeed.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblWriteSpeed.Location = New System.Drawing.Point(458, 16)
        Me.lblWriteSpeed.Name = "lblWriteSpeed"
        Me.lblWriteSpeed.Size = New System.Drawing.Size(150, 18)
        Me.lblWriteSpeed.TabIndex = 10
        Me.lblWriteSpeed.Text = "Write Speed:"
        Me.lblWriteSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVolumeName
        '
        Me.lblVolumeName.BackColor = System.Drawing.Color.AliceBlue
        Me.lblVolumeName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVolumeName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblVolumeName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolumeName.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblVolumeName.Location = New System.Drawing.Point(158, 52)
        Me.lblVolumeName.Name = "lblVolumeName"
        Me.lblVolumeName.Size = New System.Drawing.Size(150, 18)
        Me.lblVolumeName.TabIndex = 9
        Me.lblVolumeName.Text = "Volume Name:"
        Me.lblVolumeName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRevision
        '
        Me.lblRevision.BackColor = System.Drawing.Color.AliceBlue
        Me.lblRevision.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRevision.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblRevision.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblRevision.Location = New System.Drawing.Point(8, 52)
        Me.lblRevision.Name = "lblRevision"
        Me.lblRevision.Size = New System.Drawing.Size(150, 18)
        Me.lblRevision.TabIndex = 8
        Me.lblRevision.Text = "Revision:"
        Me.lblRevision.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRecorderType
        '
        Me.lblRecorderType.BackColor = System.Drawing.Color.AliceBlue
        Me.lblRecorderType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRecorderType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblRecorderType.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecorderType.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblRecorderType.Location = New System.Drawing.Point(8, 70)
        Me.lblRecorderType.Name = "lblRecorderType"
        Me.lblRecorderType.Size = New System.Drawing.Size(150, 18)
        Me.lblRecorderType.TabIndex = 7
        Me.lblRecorderType.Text = "Recorder Type:"
        Me.lblRecorderType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProductID
        '
        Me.lblProductID.BackColor = System.Drawing.Color.AliceBlue
        Me.lblProductID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProductID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblProductID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductID.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblProductID.Location = New System.Drawing.Point(8, 34)
        Me.lblProductID.Name = "lblProductID"
        Me.lblProductID.Size = New System.Drawing.Size(150, 18)
        Me.lblProductID.TabIndex = 6
        Me.lblProductID.Text = "Product ID:"
        Me.lblProductID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMaxWriteSpeed
        '
        Me.lblMaxWriteSpeed.BackColor = System.Drawing.Color.AliceBlue
        Me.lblMaxWriteSpeed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMaxWriteSpeed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblMaxWriteSpeed.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxWriteSpeed.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblMaxWriteSpeed.Location = New System.Drawing.Point(158, 70)
        Me.lblMaxWriteSpeed.Name = "lblMaxWriteSpeed"
        Me.lblMaxWriteSpeed.Size = New System.Drawing.Size(150, 18)
        Me.lblMaxWriteSpeed.TabIndex = 5
        Me.lblMaxWriteSpeed.Text = "Max Write Speed:"
        Me.lblMaxWriteSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIsErasing
        '
        Me.lblIsErasing.BackColor = System.Drawing.Color.AliceBlue
        Me.lblIsErasing.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIsErasing.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblIsErasing.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIsErasing.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblIsErasing.Location = New System.Drawing.Point(458, 52)
        Me.lblIsErasing.Name = "lblIsErasing"
        Me.lblIsErasing.Size = New System.Drawing.Size(150, 18)
        Me.lblIsErasing.TabIndex = 4
        Me.lblIsErasing.Text = "Drive Is Erasing:"
        Me.lblIsErasing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIsBurning
        '
        Me.lblIsBurning.BackColor = System.Drawing.Color.AliceBlue
        Me.lblIsBurning.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIsBurning.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblIsBurning.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIsBurning.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblIsBurning.Location = New System.Drawing.Point(458, 34)
        Me.lblIsBurning.Name = "lblIsBurning"
        Me.lblIsBurning.Size = New System.Drawing.Size(150, 18)
        Me.lblIsBurning.TabIndex = 3
        Me.lblIsBurning.Text = "Drive Is Burning:"
        Me.lblIsBurning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFreeDiscSpace
        '
        Me.lblFreeDiscSpace.BackColor = System.Drawing.Color.AliceBlue
        Me.lblFreeDiscSpace.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFreeDiscSpace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblFreeDiscSpace.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFreeDiscSpace.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblFreeDiscSpace.Location = New System.Drawing.Point(158, 34)
        Me.lblFreeDiscSpace.Name = "lblFreeDiscSpace"
        Me.lblFreeDiscSpace.Size = New System.Drawing.Size(150, 18)
        Me.lblFreeDiscSpace.TabIndex = 2
        Me.lblFreeDiscSpace.Text = "Free Disc Space:"
        Me.lblFreeDiscSpace.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDiscSpace
        '
        Me.lblDiscSpace.BackColor = System.Drawing.Color.AliceBlue
        Me.lblDiscSpace.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDiscSpace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDiscSpace.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscSpace.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblDiscSpace.Location = New System.Drawing.Point(158, 16)
        Me.lblDiscSpace.Name = "lblDiscSpace"
        Me.lblDiscSpace.Size = New System.Drawing.Size(150, 18)
        Me.lblDiscSpace.TabIndex = 1
        Me.lblDiscSpace.Text = "Disc Space:"
        Me.lblDiscSpace.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVendor
        '
        Me.lblVendor.BackColor = System.Drawing.Color.AliceBlue
        Me.lblVendor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVendor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblVendor.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendor.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblVendor.Location = New System.Drawing.Point(8, 16)
        Me.lblVendor.Name = "lblVendor"
        Me.lblVendor.Size = New System.Drawing.Size(150, 18)
        Me.lblVendor.TabIndex = 0
        Me.lblVendor.Text = "Vendor:"
        Me.lblVendor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRefresh
        '
        Me.btnRefresh.BackColor = System.Drawing.Color.SteelBlue
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.ForeColor = System.Drawing.Color.AliceBlue
        Me.btnRefresh.Location = New System.Drawing.Point(458, 70)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(150, 18)
        Me.btnRefresh.TabIndex = 15
        Me.btnRefresh.Text = "Refresh"
        '
        'btAutoCreateName
        '
        Me.btAutoCreateName.BackColor = System.Drawing.Color.SteelBlue
        Me.btAutoCreateName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAutoCreateName.ForeColor = System.Drawing.Color.AliceBlue
        Me.btAutoCreateName.Location = New System.Drawing.Point(608, 32)
        Me.btAutoCreateName.Name = "btAutoCreateName"
        Me.btAutoCreateName.Size = New System.Drawing.Size(24, 20)
        Me.btAutoCreateName.TabIndex = 6
        Me.btAutoCreateName.Text = "..."
        '
        'txtDestDir
        '
        Me.txtDestDir.BackColor = System.Drawing.Color.White
        Me.txtDestDir.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestDir.ForeColor = System.Drawing.Color.SteelBlue
        Me.txtDestDir.Location = New System.Drawing.Point(192, 32)
        Me.txtDestDir.Name = "txtDestDir"
        Me.txtDestDir.Size = New System.Drawing.Size(416, 21)
        Me.txtDestDir.TabIndex = 5
        Me.txtDestDir.Text = ""
        '
        'cmbSpeed
        '
        Me.cmbSpeed.BackColor = System.Drawing.Color.White
        Me.cmbSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpeed.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSpeed.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmbSpeed.Location = New System.Drawing.Point(128, 32)
        Me.cmbSpeed.Name = "cmbSpeed"
        Me.cmbSpeed.Size = New System.Drawing.Size(64, 23)
        Me.cmbSpeed.TabIndex = 3
        '
        'label2
        '
        Me.label2.BackColor = System.Drawing.Color.AliceBlue
        Me.label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.label2.Location = New System.Drawing.Point(128, 16)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(56, 16)
        Me.label2.TabIndex = 2
        Me.label2.Text = "Speed:"
        Me.label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbDrive
        '
        Me.cmbDrive.BackColor = System.Drawing.Color.White
        Me.cmbDrive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDrive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDrive.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmbDrive.Location = New System.Drawing.Point(16, 32)
        Me.cmbDrive.Name = "cmbDrive"
        Me.cmbDrive.Size = New System.Drawing.Size(112, 23)
        Me.cmbDrive.TabIndex = 1
        '
        'label1
        '
        Me.label1.BackColor = System.Drawing.Color.AliceBlue
        Me.label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.label1.Location = New System.Drawing.Point(16, 16)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(104, 16)
        Me.label1.TabIndex = 0
        Me.label1.Text = "Drive:"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.AliceBlue
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(192, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(392, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Destination folder name"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Splitter2
        '
        Me.Splitter2.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 304)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(640, 3)
        Me.Splitter2.TabIndex = 11
        Me.Splitter2.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.CgAnimation1)
        Me.Panel2.Controls.Add(Me.cbxSimulate)
        Me.Panel2.Controls.Add(Me.cbxEject)
        Me.Panel2.Controls.Add(Me.MnuErase)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.lblTime)
        Me.Panel2.Controls.Add(Me.lblStage)
        Me.Panel2.Controls.Add(Me.progressBar1)
        Me.Panel2.Controls.Add(Me.btCancel)
        Me.Panel2.Controls.Add(Me.btBurn)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 307)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(640, 237)
        Me.Panel2.TabIndex = 12
        '
        'CgAnimation1
        '
        Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SHELL_VERB_PASTE
        Me.CgAnimation1.BackColor = System.Drawing.Color.AliceBlue
        Me.CgAnimation1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CgAnimation1.Location = New System.Drawing.Point(0, 173)
        Me.CgAnimation1.Name = "CgAnimation1"
        Me.CgAnimation1.Size = New System.Drawing.Size(640, 48)
        Me.CgAnimation1.TabIndex = 20
        Me.CgAnimation1.TabStop = False
        Me.CgAnimation1.Text = "CgAnimation1"
        '
        'cbxSimulate
        '
        Me.cbxSimulate.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cbxSimulate.Checked = True
        Me.cbxSimulate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxSimulate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxSimulate.ForeColor = System.Drawing.Color.SteelBlue
        Me.cbxSimulate.Location = New System.Drawing.Point(480, 152)
        Me.cbxSimulate.Name = "cbxSimulate"
        Me.cbxSimulate.Size = New System.Drawing.Size(155, 18)
        Me.cbxSimulate.TabIndex = 19
        Me.cbxSimulate.Text = "Simulate burn before write"
        '
        'cbxEject
        '
        Me.cbxEject.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cbxEject.Checked = True
        Me.cbxEject.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxEject.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxEject.ForeColor = System.Drawing.Color.SteelBlue
        Me.cbxEject.Location = New System.Drawing.Point(320, 152)
        Me.cbxEject.Name = "cbxEject"
        Me.cbxEject.Size = New System.Drawing.Size(155, 18)
        Me.cbxEject.TabIndex = 18
        Me.cbxEject.Text = "Eject CD after burn"
        '
        'MnuErase
        '
        Me.MnuErase.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.MnuErase.BackColor = System.Drawing.Color.SteelBlue
        Me.MnuErase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MnuErase.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MnuErase.ForeColor = System.Drawing.Color.AliceBlue
        Me.MnuErase.Image = CType(resources.GetObject("MnuErase.Image"), System.Drawing.Image)
        Me.MnuErase.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MnuErase.Location = New System.Drawing.Point(8, 128)
        Me.MnuErase.Name = "MnuErase"
        Me.MnuErase.Size = New System.Drawing.Size(155, 24)
        Me.MnuErase.TabIndex = 9
        Me.MnuErase.Text = "Erase disk"
        '
        'Button3
        '
        Me.Button3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button3.BackColor = System.Drawing.Color.SteelBlue
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.AliceBlue
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(168, 128)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(155, 24)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = "Eject CD"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.FileList)
        Me.GroupBox4.Controls.Add(Me.Splitter1)
        Me.GroupBox4.Controls.Add(Me.DirTree)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.SteelBlue
        Me.GroupBox4.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(624, 128)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "CD\DVD Contents"
        '
        'FileList
        '
        Me.FileList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.FileList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileList.FullRowSelect = True
        Me.FileList.GridLines = True
        Me.FileList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.FileList.HoverSelection = True
        Me.FileList.LargeImageList = Me.ImageList1
        Me.FileList.Location = New System.Drawing.Point(203, 16)
        Me.FileList.Name = "FileList"
        Me.FileList.Size = New System.Drawing.Size(418, 109)
        Me.FileList.SmallImageList = Me.ImageList1
        Me.FileList.TabIndex = 2
        Me.FileList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Size (in bytes)"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Created"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Last modified"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 110
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(200, 16)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 109)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'DirTree
        '
        Me.DirTree.Dock = System.Windows.Forms.DockStyle.Left
        Me.DirTree.ImageList = Me.ImageList1
        Me.DirTree.Location = New System.Drawing.Point(3, 16)
        Me.DirTree.Name = "DirTree"
        Me.DirTree.Size = New System.Drawing.Size(197, 109)
        Me.DirTree.TabIndex = 0
        '
        'lblTime
        '
        Me.lblTime.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblTime.BackColor = System.Drawing.Color.AliceBlue
        Me.lblTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTime.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblTime.Location = New System.Drawing.Point(168, 152)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(155, 18)
        Me.lblTime.TabIndex = 7
        Me.lblTime.Text = "Ellapsed time: 00:00:00"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStage
        '
        Me.lblStage.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblStage.BackColor = System.Drawing.Color.AliceBlue
        Me.lblStage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblStage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStage.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblStage.Location = New System.Drawing.Point(8, 152)
        Me.lblStage.Name = "lblStage"
        Me.lblStage.Size = New System.Drawing.Size(155, 18)
        Me.lblStage.TabIndex = 6
        Me.lblStage.Text = "Stage"
        '
        'progressBar1
        '
        Me.progressBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.progressBar1.Location = New System.Drawing.Point(0, 221)
        Me.progressBar1.Name = "progressBar1"
        Me.progressBar1.Size = New System.Drawing.Size(640, 16)
        Me.progressBar1.TabIndex = 8
        '
        'btCancel
        '
        Me.btCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btCancel.BackColor = System.Drawing.Color.SteelBlue
        Me.btCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCancel.ForeColor = System.Drawing.Color.AliceBlue
        Me.btCancel.Image = CType(resources.GetObject("btCancel.Image"), System.Drawing.Image)
        Me.btCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btCancel.Location = New System.Drawing.Point(320, 128)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(155, 24)
        Me.btCancel.TabIndex = 4
        Me.btCancel.Text = "Abort burning process"
        '
        'btBurn
        '
        Me.btBurn.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btBurn.BackColor = System.Drawing.Color.SteelBlue
        Me.btBurn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btBurn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btBurn.ForeColor = System.Drawing.Color.AliceBlue
        Me.btBurn.Image = CType(resources.GetObject("btBurn.Image"), System.Drawing.Image)
        Me.btBurn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btBurn.Location = New System.Drawing.Point(480, 128)
        Me.btBurn.Name = "btBurn"
        Me.btBurn.Size = New System.Drawing.Size(155, 24)
        Me.btBurn.TabIndex = 5
        Me.btBurn.Text = "Burn"
        '
        '_Timer
        '
        Me._Timer.Interval = 1000
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.SteelBlue
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = System.Drawing.Color.AliceBlue
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(480, 88)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(150, 24)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Save as batch script"
        '
        'CDBurnerNew
        '
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "CDBurnerNew"
        Me.Size = New System.Drawing.Size(640, 544)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.groupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
