Partial Class BaseCompressor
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

    Friend WithEvents AxZlib As AxZLIBTOOLLib.AxZlibTool
    Friend WithEvents LblPer As System.Windows.Forms.Label
    Friend WithEvents PbProg As System.Windows.Forms.ProgressBar
    Friend WithEvents LblPerS As System.Windows.Forms.Label
    Friend WithEvents LVFS As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnCompress As System.Windows.Forms.Button
    Friend WithEvents BtnSaveName As System.Windows.Forms.Button
    Friend WithEvents BtnAddFiles As System.Windows.Forms.Button
    Friend WithEvents BtnAddFolder As System.Windows.Forms.Button
    Friend WithEvents CgAnimation1 As CG.Animation.CGAnimation

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BaseCompressor))
        Me.AxZlib = New AxZLIBTOOLLib.AxZlibTool()
        Me.LblPer = New System.Windows.Forms.Label()
        Me.PbProg = New System.Windows.Forms.ProgressBar()
        Me.LblPerS = New System.Windows.Forms.Label()
        Me.LVFS = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnCompress = New System.Windows.Forms.Button()
        Me.BtnSaveName = New System.Windows.Forms.Button()
        Me.BtnAddFiles = New System.Windows.Forms.Button()
        Me.BtnAddFolder = New System.Windows.Forms.Button()
        Me.CgAnimation1 = New CG.Animation.CGAnimation()
        CType(Me.AxZlib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxZlib
        '
        Me.AxZlib.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AxZlib.Enabled = True
        Me.AxZlib.Location = New System.Drawing.Point(0, 321)
        Me.AxZlib.Name = "AxZlib"
        Me.AxZlib.OcxState = CType(resources.GetObject("AxZlib.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxZlib.Size = New System.Drawing.Size(608, 23)
        Me.AxZlib.TabIndex = 40
        '
        'LblPer
        '
        Me.LblPer.BackColor = System.Drawing.Color.AliceBlue
        Me.LblPer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LblPer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPer.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblPer.Image = CType(resources.GetObject("LblPer.Image"), System.Drawing.Image)
        Me.LblPer.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPer.Location = New System.Drawing.Point(0, 344)
        Me.LblPer.Name = "LblPer"
        Me.LblPer.Size = New System.Drawing.Size(608, 16)
        Me.LblPer.TabIndex = 39
        Me.LblPer.Text = "File progress"
        '
        'PbProg
        '
        Me.PbProg.BackColor = System.Drawing.Color.SteelBlue
        Me.PbProg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PbProg.Location = New System.Drawing.Point(0, 360)
        Me.PbProg.Name = "PbProg"
        Me.PbProg.Size = New System.Drawing.Size(608, 16)
        Me.PbProg.Step = 1
        Me.PbProg.TabIndex = 38
        '
        'LblPerS
        '
        Me.LblPerS.BackColor = System.Drawing.Color.AliceBlue
        Me.LblPerS.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LblPerS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPerS.ForeColor = System.Drawing.Color.SteelBlue
        Me.LblPerS.Image = CType(resources.GetObject("LblPerS.Image"), System.Drawing.Image)
        Me.LblPerS.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPerS.Location = New System.Drawing.Point(0, 376)
        Me.LblPerS.Name = "LblPerS"
        Me.LblPerS.Size = New System.Drawing.Size(608, 16)
        Me.LblPerS.TabIndex = 37
        Me.LblPerS.Text = "Total progress"
        '
        'LVFS
        '
        Me.LVFS.AllowColumnReorder = True
        Me.LVFS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LVFS.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LVFS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.LVFS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVFS.ForeColor = System.Drawing.Color.Black
        Me.LVFS.FullRowSelect = True
        Me.LVFS.GridLines = True
        Me.LVFS.HoverSelection = True
        Me.LVFS.Location = New System.Drawing.Point(0, 56)
        Me.LVFS.MultiSelect = False
        Me.LVFS.Name = "LVFS"
        Me.LVFS.Size = New System.Drawing.Size(608, 264)
        Me.LVFS.TabIndex = 42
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
        Me.ColumnHeader12.Width = 297
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "File size"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader13.Width = 80
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Last modified"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader14.Width = 135
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.AliceBlue
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(0, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(608, 16)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Files list"
        '
        'BtnCompress
        '
        Me.BtnCompress.BackColor = System.Drawing.Color.AliceBlue
        Me.BtnCompress.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCompress.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.BtnCompress.ForeColor = System.Drawing.Color.SteelBlue
        Me.BtnCompress.Image = CType(resources.GetObject("BtnCompress.Image"), System.Drawing.Image)
        Me.BtnCompress.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCompress.Location = New System.Drawing.Point(294, 0)
        Me.BtnCompress.Name = "BtnCompress"
        Me.BtnCompress.Size = New System.Drawing.Size(90, 40)
        Me.BtnCompress.TabIndex = 46
        Me.BtnCompress.Text = "Compress files"
        Me.BtnCompress.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'BtnSaveName
        '
        Me.BtnSaveName.BackColor = System.Drawing.Color.AliceBlue
        Me.BtnSaveName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSaveName.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.BtnSaveName.ForeColor = System.Drawing.Color.SteelBlue
        Me.BtnSaveName.Image = CType(resources.GetObject("BtnSaveName.Image"), System.Drawing.Image)
        Me.BtnSaveName.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSaveName.Location = New System.Drawing.Point(196, 0)
        Me.BtnSaveName.Name = "BtnSaveName"
        Me.BtnSaveName.Size = New System.Drawing.Size(90, 40)
        Me.BtnSaveName.TabIndex = 45
        Me.BtnSaveName.Text = "Archive name"
        Me.BtnSaveName.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'BtnAddFiles
        '
        Me.BtnAddFiles.BackColor = System.Drawing.Color.AliceBlue
        Me.BtnAddFiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAddFiles.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.BtnAddFiles.ForeColor = System.Drawing.Color.SteelBlue
        Me.BtnAddFiles.Image = CType(resources.GetObject("BtnAddFiles.Image"), System.Drawing.Image)
        Me.BtnAddFiles.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAddFiles.Location = New System.Drawing.Point(98, 0)
        Me.BtnAddFiles.Name = "BtnAddFiles"
        Me.BtnAddFiles.Size = New System.Drawing.Size(90, 40)
        Me.BtnAddFiles.TabIndex = 44
        Me.BtnAddFiles.Text = "Add files"
        Me.BtnAddFiles.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'BtnAddFolder
        '
        Me.BtnAddFolder.BackColor = System.Drawing.Color.AliceBlue
        Me.BtnAddFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAddFolder.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.BtnAddFolder.ForeColor = System.Drawing.Color.SteelBlue
        Me.BtnAddFolder.Image = CType(resources.GetObject("BtnAddFolder.Image"), System.Drawing.Image)
        Me.BtnAddFolder.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAddFolder.Location = New System.Drawing.Point(0, 0)
        Me.BtnAddFolder.Name = "BtnAddFolder"
        Me.BtnAddFolder.Size = New System.Drawing.Size(90, 40)
        Me.BtnAddFolder.TabIndex = 43
        Me.BtnAddFolder.Text = "Add folder"
        Me.BtnAddFolder.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CgAnimation1
        '
        Me.CgAnimation1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.aviExplorer_File_Delete
        Me.CgAnimation1.BackColor = System.Drawing.Color.AliceBlue
        Me.CgAnimation1.Location = New System.Drawing.Point(392, 0)
        Me.CgAnimation1.Name = "CgAnimation1"
        Me.CgAnimation1.Size = New System.Drawing.Size(200, 40)
        Me.CgAnimation1.TabIndex = 47
        Me.CgAnimation1.TabStop = False
        Me.CgAnimation1.Text = "CgAnimation1"
        '
        'BaseCompressor
        '
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.CgAnimation1)
        Me.Controls.Add(Me.BtnCompress)
        Me.Controls.Add(Me.BtnSaveName)
        Me.Controls.Add(Me.BtnAddFiles)
        Me.Controls.Add(Me.BtnAddFolder)
        Me.Controls.Add(Me.LVFS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AxZlib)
        Me.Controls.Add(Me.LblPer)
        Me.Controls.Add(Me.PbProg)
        Me.Controls.Add(Me.LblPerS)
        Me.Name = "BaseCompressor"
        Me.Size = New System.Drawing.Size(608, 392)
        CType(Me.AxZlib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
