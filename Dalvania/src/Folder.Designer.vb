Option Strict Off
Option Explicit On 

Partial Class Folder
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Folder))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Synchro1 = New Dalvania.Synchro
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.lblList = New System.Windows.Forms.Label
        Me.btnStop = New System.Windows.Forms.Button
        Me.btnStart = New System.Windows.Forms.Button
        Me.txtFileOn = New System.Windows.Forms.TextBox
        Me.lblFileOn = New System.Windows.Forms.Label
        Me.lstCopied = New System.Windows.Forms.ListBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Gb2 = New System.Windows.Forms.GroupBox
        Me.lblExclude = New System.Windows.Forms.Label
        Me.txtExclude = New System.Windows.Forms.TextBox
        Me.btnLogFile = New System.Windows.Forms.Button
        Me.txtLogFile = New System.Windows.Forms.TextBox
        Me.chkL = New System.Windows.Forms.CheckBox
        Me.chkG = New System.Windows.Forms.CheckBox
        Me.chkW = New System.Windows.Forms.CheckBox
        Me.chkZ = New System.Windows.Forms.CheckBox
        Me.chkY = New System.Windows.Forms.CheckBox
        Me.chkN = New System.Windows.Forms.CheckBox
        Me.chkU = New System.Windows.Forms.CheckBox
        Me.chkE = New System.Windows.Forms.CheckBox
        Me.chkS = New System.Windows.Forms.CheckBox
        Me.chkD = New System.Windows.Forms.CheckBox
        Me.chkR = New System.Windows.Forms.CheckBox
        Me.Gb1 = New System.Windows.Forms.GroupBox
        Me.txtTarget = New System.Windows.Forms.TextBox
        Me.txtSource = New System.Windows.Forms.TextBox
        Me.btnTarget = New System.Windows.Forms.Button
        Me.btnSource = New System.Windows.Forms.Button
        Me.lblTarget = New System.Windows.Forms.Label
        Me.lblSource = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.Gb2.SuspendLayout()
        Me.Gb1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.Synchro1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.lblList)
        Me.GroupBox1.Controls.Add(Me.btnStop)
        Me.GroupBox1.Controls.Add(Me.btnStart)
        Me.GroupBox1.Controls.Add(Me.txtFileOn)
        Me.GroupBox1.Controls.Add(Me.lblFileOn)
        Me.GroupBox1.Controls.Add(Me.lstCopied)
        Me.GroupBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.GroupBox1.Location = New System.Drawing.Point(0, 232)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(640, 208)
        Me.GroupBox1.TabIndex = 51
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Synchronize"
        '
        'Synchro1
        '
        Me.Synchro1.BackColor = System.Drawing.Color.White
        Me.Synchro1.Location = New System.Drawing.Point(8, 128)
        Me.Synchro1.Name = "Synchro1"
        Me.Synchro1.Size = New System.Drawing.Size(352, 64)
        Me.Synchro1.TabIndex = 50
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.SteelBlue
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button3.Location = New System.Drawing.Point(504, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(125, 36)
        Me.Button3.TabIndex = 49
        Me.Button3.Text = "View log file"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.SteelBlue
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button4.Location = New System.Drawing.Point(368, 96)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(125, 36)
        Me.Button4.TabIndex = 48
        Me.Button4.Text = "Open selected file"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(368, 52)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(125, 36)
        Me.Button1.TabIndex = 47
        Me.Button1.Text = "Open saved script"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.SteelBlue
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(504, 52)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(125, 36)
        Me.Button2.TabIndex = 46
        Me.Button2.Text = "Save script"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblList
        '
        Me.lblList.BackColor = System.Drawing.Color.AliceBlue
        Me.lblList.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblList.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblList.Location = New System.Drawing.Point(8, 16)
        Me.lblList.Name = "lblList"
        Me.lblList.Size = New System.Drawing.Size(352, 16)
        Me.lblList.TabIndex = 42
        Me.lblList.Text = "Processed files"
        Me.lblList.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnStop
        '
        Me.btnStop.BackColor = System.Drawing.Color.SteelBlue
        Me.btnStop.Enabled = False
        Me.btnStop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnStop.Image = CType(resources.GetObject("btnStop.Image"), System.Drawing.Image)
        Me.btnStop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStop.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnStop.Location = New System.Drawing.Point(504, 96)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(125, 36)
        Me.btnStop.TabIndex = 44
        Me.btnStop.Text = "Abort process"
        Me.btnStop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.Color.SteelBlue
        Me.btnStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStart.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnStart.Image = CType(resources.GetObject("btnStart.Image"), System.Drawing.Image)
        Me.btnStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStart.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnStart.Location = New System.Drawing.Point(368, 8)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(125, 36)
        Me.btnStart.TabIndex = 43
        Me.btnStart.Text = "Synchronize now"
        Me.btnStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFileOn
        '
        Me.txtFileOn.BackColor = System.Drawing.Color.White
        Me.txtFileOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFileOn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileOn.ForeColor = System.Drawing.Color.SteelBlue
        Me.txtFileOn.Location = New System.Drawing.Point(368, 152)
        Me.txtFileOn.Multiline = True
        Me.txtFileOn.Name = "txtFileOn"
        Me.txtFileOn.ReadOnly = True
        Me.txtFileOn.Size = New System.Drawing.Size(261, 48)
        Me.txtFileOn.TabIndex = 39
        Me.txtFileOn.Text = ""
        Me.txtFileOn.WordWrap = False
        '
        'lblFileOn
        '
        Me.lblFileOn.BackColor = System.Drawing.Color.AliceBlue
        Me.lblFileOn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblFileOn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileOn.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblFileOn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFileOn.Location = New System.Drawing.Point(368, 136)
        Me.lblFileOn.Name = "lblFileOn"
        Me.lblFileOn.Size = New System.Drawing.Size(261, 16)
        Me.lblFileOn.TabIndex = 40
        Me.lblFileOn.Text = "Processing"
        Me.lblFileOn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstCopied
        '
        Me.lstCopied.BackColor = System.Drawing.Color.White
        Me.lstCopied.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstCopied.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCopied.ForeColor = System.Drawing.Color.SteelBlue
        Me.lstCopied.HorizontalScrollbar = True
        Me.lstCopied.ItemHeight = 14
        Me.lstCopied.Location = New System.Drawing.Point(8, 32)
        Me.lstCopied.Name = "lstCopied"
        Me.lstCopied.Size = New System.Drawing.Size(352, 168)
        Me.lstCopied.TabIndex = 41
        Me.lstCopied.TabStop = False
        '
        'Timer1
        '
        '
        'Gb2
        '
        Me.Gb2.BackColor = System.Drawing.Color.White
        Me.Gb2.Controls.Add(Me.lblExclude)
        Me.Gb2.Controls.Add(Me.txtExclude)
        Me.Gb2.Controls.Add(Me.btnLogFile)
        Me.Gb2.Controls.Add(Me.txtLogFile)
        Me.Gb2.Controls.Add(Me.chkL)
        Me.Gb2.Controls.Add(Me.chkG)
        Me.Gb2.Controls.Add(Me.chkW)
        Me.Gb2.Controls.Add(Me.chkZ)
        Me.Gb2.Controls.Add(Me.chkY)
        Me.Gb2.Controls.Add(Me.chkN)
        Me.Gb2.Controls.Add(Me.chkU)
        Me.Gb2.Controls.Add(Me.chkE)
        Me.Gb2.Controls.Add(Me.chkS)
        Me.Gb2.Controls.Add(Me.chkD)
        Me.Gb2.Controls.Add(Me.chkR)
        Me.Gb2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Gb2.Location = New System.Drawing.Point(0, 72)
        Me.Gb2.Name = "Gb2"
        Me.Gb2.Size = New System.Drawing.Size(640, 160)
        Me.Gb2.TabIndex = 50
        Me.Gb2.TabStop = False
        Me.Gb2.Text = "Options"
        '
        'lblExclude
        '
        Me.lblExclude.BackColor = System.Drawing.Color.AliceBlue
        Me.lblExclude.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblExclude.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExclude.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblExclude.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblExclude.Location = New System.Drawing.Point(8, 120)
        Me.lblExclude.Name = "lblExclude"
        Me.lblExclude.Size = New System.Drawing.Size(620, 16)
        Me.lblExclude.TabIndex = 60
        Me.lblExclude.Text = "Exclude file (/x) :"
        Me.lblExclude.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtExclude
        '
        Me.txtExclude.BackColor = System.Drawing.Color.White
        Me.txtExclude.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExclude.ForeColor = System.Drawing.Color.SteelBlue
        Me.txtExclude.Location = New System.Drawing.Point(8, 136)
        Me.txtExclude.Name = "txtExclude"
        Me.txtExclude.Size = New System.Drawing.Size(620, 20)
        Me.txtExclude.TabIndex = 59
        Me.txtExclude.Text = ""
        '
        'btnLogFile
        '
        Me.btnLogFile.BackColor = System.Drawing.Color.AliceBlue
        Me.btnLogFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLogFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLogFile.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnLogFile.Image = CType(resources.GetObject("btnLogFile.Image"), System.Drawing.Image)
        Me.btnLogFile.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnLogFile.Location = New System.Drawing.Point(603, 96)
        Me.btnLogFile.Name = "btnLogFile"
        Me.btnLogFile.Size = New System.Drawing.Size(25, 19)
        Me.btnLogFile.TabIndex = 58
        '
        'txtLogFile
        '
        Me.txtLogFile.BackColor = System.Drawing.Color.White
        Me.txtLogFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogFile.ForeColor = System.Drawing.Color.SteelBlue
        Me.txtLogFile.Location = New System.Drawing.Point(312, 96)
        Me.txtLogFile.Name = "txtLogFile"
        Me.txtLogFile.Size = New System.Drawing.Size(288, 20)
        Me.txtLogFile.TabIndex = 57
        Me.txtLogFile.Text = ""
        Me.txtLogFile.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLogFile.WordWrap = False
        '
        'chkL
        '
        Me.chkL.BackColor = System.Drawing.Color.White
        Me.chkL.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkL.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkL.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkL.Location = New System.Drawing.Point(312, 80)
        Me.chkL.Name = "chkL"
        Me.chkL.Size = New System.Drawing.Size(312, 16)
        Me.chkL.TabIndex = 56
        Me.chkL.Text = "Log operations to file  (/l)"
        Me.chkL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkG
        '
        Me.chkG.BackColor = System.Drawing.Color.White
        Me.chkG.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkG.Checked = True
        Me.chkG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkG.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkG.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkG.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkG.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkG.Location = New System.Drawing.Point(312, 48)
        Me.chkG.Name = "chkG"
        Me.chkG.Size = New System.Drawing.Size(312, 16)
        Me.chkG.TabIndex = 55
        Me.chkG.Text = "Do not stop en error  (/g)"
        Me.chkG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkW
        '
        Me.chkW.BackColor = System.Drawing.Color.White
        Me.chkW.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkW.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkW.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkW.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkW.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkW.Location = New System.Drawing.Point(312, 64)
        Me.chkW.Name = "chkW"
        Me.chkW.Size = New System.Drawing.Size(312, 16)
        Me.chkW.TabIndex = 54
        Me.chkW.Text = "Confirm before closing window (/w)"
        Me.chkW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkZ
        '
        Me.chkZ.BackColor = System.Drawing.Color.White
        Me.chkZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkZ.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkZ.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkZ.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkZ.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkZ.Location = New System.Drawing.Point(8, 96)
        Me.chkZ.Name = "chkZ"
        Me.chkZ.Size = New System.Drawing.Size(300, 16)
        Me.chkZ.TabIndex = 51
        Me.chkZ.Text = "Synchronize (/z)"
        '
        'chkY
        '
        Me.chkY.BackColor = System.Drawing.Color.White
        Me.chkY.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkY.Checked = True
        Me.chkY.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkY.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkY.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkY.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkY.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkY.Location = New System.Drawing.Point(312, 32)
        Me.chkY.Name = "chkY"
        Me.chkY.Size = New System.Drawing.Size(312, 16)
        Me.chkY.TabIndex = 53
        Me.chkY.Text = "Do not prompt before deleting files (/y)"
        Me.chkY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkN
        '
        Me.chkN.BackColor = System.Drawing.Color.White
        Me.chkN.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkN.Checked = True
        Me.chkN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkN.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkN.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkN.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkN.Location = New System.Drawing.Point(312, 16)
        Me.chkN.Name = "chkN"
        Me.chkN.Size = New System.Drawing.Size(312, 16)
        Me.chkN.TabIndex = 52
        Me.chkN.Text = "Do not prompt before creating files (/n)"
        Me.chkN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkU
        '
        Me.chkU.BackColor = System.Drawing.Color.White
        Me.chkU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkU.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkU.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkU.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkU.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkU.Location = New System.Drawing.Point(8, 80)
        Me.chkU.Name = "chkU"
        Me.chkU.Size = New System.Drawing.Size(300, 16)
        Me.chkU.TabIndex = 50
        Me.chkU.Text = "Copy only existing files  (/u)"
        '
        'chkE
        '
        Me.chkE.BackColor = System.Drawing.Color.White
        Me.chkE.Checked = True
        Me.chkE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkE.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkE.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkE.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkE.Location = New System.Drawing.Point(8, 32)
        Me.chkE.Name = "chkE"
        Me.chkE.Size = New System.Drawing.Size(300, 16)
        Me.chkE.TabIndex = 47
        Me.chkE.Text = "Create empty directory  (/e)"
        '
        'chkS
        '
        Me.chkS.BackColor = System.Drawing.Color.White
        Me.chkS.Checked = True
        Me.chkS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkS.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkS.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkS.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkS.Location = New System.Drawing.Point(8, 16)
        Me.chkS.Name = "chkS"
        Me.chkS.Size = New System.Drawing.Size(300, 16)
        Me.chkS.TabIndex = 46
        Me.chkS.Text = "Include subdirectories  (/s)"
        '
        'chkD
        '
        Me.chkD.BackColor = System.Drawing.Color.White
        Me.chkD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkD.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkD.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkD.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkD.Location = New System.Drawing.Point(8, 64)
        Me.chkD.Name = "chkD"
        Me.chkD.Size = New System.Drawing.Size(300, 16)
        Me.chkD.TabIndex = 49
        Me.chkD.Text = "Preserve newer files  (/d)"
        '
        'chkR
        '
        Me.chkR.BackColor = System.Drawing.Color.White
        Me.chkR.Checked = True
        Me.chkR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkR.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkR.ForeColor = System.Drawing.Color.SteelBlue
        Me.chkR.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkR.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkR.Location = New System.Drawing.Point(8, 48)
        Me.chkR.Name = "chkR"
        Me.chkR.Size = New System.Drawing.Size(300, 16)
        Me.chkR.TabIndex = 48
        Me.chkR.Text = "Overwrite read only files (/r)"
        '
        'Gb1
        '
        Me.Gb1.BackColor = System.Drawing.Color.White
        Me.Gb1.Controls.Add(Me.txtTarget)
        Me.Gb1.Controls.Add(Me.txtSource)
        Me.Gb1.Controls.Add(Me.btnTarget)
        Me.Gb1.Controls.Add(Me.btnSource)
        Me.Gb1.Controls.Add(Me.lblTarget)
        Me.Gb1.Controls.Add(Me.lblSource)
        Me.Gb1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Gb1.Location = New System.Drawing.Point(0, 0)
        Me.Gb1.Name = "Gb1"
        Me.Gb1.Size = New System.Drawing.Size(640, 67)
        Me.Gb1.TabIndex = 49
        Me.Gb1.TabStop = False
        Me.Gb1.Text = "Select source and destination folder"
        '
        'txtTarget
        '
        Me.txtTarget.BackColor = System.Drawing.Color.White
        Me.txtTarget.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTarget.ForeColor = System.Drawing.Color.SteelBlue
        Me.txtTarget.Location = New System.Drawing.Point(144, 40)
        Me.txtTarget.Name = "txtTarget"
        Me.txtTarget.Size = New System.Drawing.Size(394, 20)
        Me.txtTarget.TabIndex = 33
        Me.txtTarget.Text = ""
        Me.txtTarget.WordWrap = False
        '
        'txtSource
        '
        Me.txtSource.BackColor = System.Drawing.Color.White
        Me.txtSource.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSource.ForeColor = System.Drawing.Color.SteelBlue
        Me.txtSource.Location = New System.Drawing.Point(144, 16)
        Me.txtSource.Name = "txtSource"
        Me.txtSource.Size = New System.Drawing.Size(394, 20)
        Me.txtSource.TabIndex = 31
        Me.txtSource.Text = ""
        Me.txtSource.WordWrap = False
        '
        'btnTarget
        '
        Me.btnTarget.BackColor = System.Drawing.Color.SteelBlue
        Me.btnTarget.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTarget.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTarget.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnTarget.Image = CType(resources.GetObject("btnTarget.Image"), System.Drawing.Image)
        Me.btnTarget.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTarget.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTarget.Location = New System.Drawing.Point(538, 40)
        Me.btnTarget.Name = "btnTarget"
        Me.btnTarget.Size = New System.Drawing.Size(86, 20)
        Me.btnTarget.TabIndex = 34
        Me.btnTarget.Text = "Browse"
        Me.btnTarget.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSource
        '
        Me.btnSource.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSource.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSource.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnSource.Image = CType(resources.GetObject("btnSource.Image"), System.Drawing.Image)
        Me.btnSource.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSource.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSource.Location = New System.Drawing.Point(538, 16)
        Me.btnSource.Name = "btnSource"
        Me.btnSource.Size = New System.Drawing.Size(86, 20)
        Me.btnSource.TabIndex = 32
        Me.btnSource.Text = "Browse"
        Me.btnSource.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTarget
        '
        Me.lblTarget.BackColor = System.Drawing.Color.AliceBlue
        Me.lblTarget.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTarget.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTarget.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblTarget.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTarget.Location = New System.Drawing.Point(8, 40)
        Me.lblTarget.Name = "lblTarget"
        Me.lblTarget.Size = New System.Drawing.Size(136, 20)
        Me.lblTarget.TabIndex = 30
        Me.lblTarget.Text = "Select destination folder"
        Me.lblTarget.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSource
        '
        Me.lblSource.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSource.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSource.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblSource.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSource.Location = New System.Drawing.Point(8, 16)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Size = New System.Drawing.Size(136, 20)
        Me.lblSource.TabIndex = 29
        Me.lblSource.Text = "Select source folder"
        Me.lblSource.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Folder
        '
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.Gb2)
        Me.Controls.Add(Me.Gb1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Folder"
        Me.Size = New System.Drawing.Size(640, 440)
        Me.GroupBox1.ResumeLayout(False)
        Me.Gb2.ResumeLayout(False)
        Me.Gb1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lblList As System.Windows.Forms.Label
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents txtFileOn As System.Windows.Forms.TextBox
    Friend WithEvents lblFileOn As System.Windows.Forms.Label
    Friend WithEvents lstCopied As System.Windows.Forms.ListBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Gb2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblExclude As System.Windows.Forms.Label
    Friend WithEvents txtExclude As System.Windows.Forms.TextBox
    Friend WithEvents btnLogFile As System.Windows.Forms.Button
    Friend WithEvents txtLogFile As System.Windows.Forms.TextBox
    Friend WithEvents chkL As System.Windows.Forms.CheckBox
    Friend WithEvents chkG As System.Windows.Forms.CheckBox
    Friend WithEvents chkW As System.Windows.Forms.CheckBox
    Friend WithEvents chkZ As System.Windows.Forms.CheckBox
    Friend WithEvents chkY As System.Windows.Forms.CheckBox
    Friend WithEvents chkN As System.Windows.Forms.CheckBox
    Friend WithEvents chkU As System.Windows.Forms.CheckBox
    Friend WithEvents chkE As System.Windows.Forms.CheckBox
    Friend WithEvents chkS As System.Windows.Forms.CheckBox
    Friend WithEvents chkD As System.Windows.Forms.CheckBox
    Friend WithEvents chkR As System.Windows.Forms.CheckBox
    Friend WithEvents Gb1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTarget As System.Windows.Forms.TextBox
    Friend WithEvents txtSource As System.Windows.Forms.TextBox
    Friend WithEvents btnTarget As System.Windows.Forms.Button
    Friend WithEvents btnSource As System.Windows.Forms.Button
    Friend WithEvents lblTarget As System.Windows.Forms.Label
    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents Synchro1 As Dalvania.Synchro
End Class
