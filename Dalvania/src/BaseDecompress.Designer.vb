Partial Class BaseDecompress
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents AxZlib As AxZLIBTOOLLib.AxZlibTool
	Friend WithEvents LblPer As System.Windows.Forms.Label
	Friend WithEvents PbProg As System.Windows.Forms.ProgressBar
	Friend WithEvents LblPerS As System.Windows.Forms.Label
	Friend WithEvents BtnDecompress As System.Windows.Forms.Button
	Friend WithEvents BtnDestFolde As System.Windows.Forms.Button
	Friend WithEvents BtnArchiveDec As System.Windows.Forms.Button
	Friend WithEvents CgAnimation1 As CG.Animation.CGAnimation
	Friend WithEvents LVFOP As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader

	'Required by the Control Designer
	Private components As System.ComponentModel.IContainer

	' NOTE: The following procedure is required by the Component Designer
	' It can be modified using the Component Designer.  Do not modify it
	' using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BaseDecompress))
		Me.Label1 = New System.Windows.Forms.Label
		Me.AxZlib = New AxZLIBTOOLLib.AxZlibTool
		Me.LblPer = New System.Windows.Forms.Label
		Me.PbProg = New System.Windows.Forms.ProgressBar
		Me.LblPerS = New System.Windows.Forms.Label
		Me.BtnDecompress = New System.Windows.Forms.Button
		Me.BtnDestFolde = New System.Windows.Forms.Button
		Me.BtnArchiveDec = New System.Windows.Forms.Button
		Me.CgAnimation1 = New CG.Animation.CGAnimation
		Me.LVFOP = New System.Windows.Forms.ListView
		Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
		CType(Me.AxZlib, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label1.BackColor = System.Drawing.Color.AliceBlue
		Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
		Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
		Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label1.Location = New System.Drawing.Point(0, 48)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(576, 16)
		Me.Label1.TabIndex = 51
		Me.Label1.Text = "Files list"
		'
		'AxZlib
		'
		Me.AxZlib.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.AxZlib.Enabled = True
		Me.AxZlib.Location = New System.Drawing.Point(0, 280)
		Me.AxZlib.Name = "AxZlib"
		Me.AxZlib.OcxState = CType(resources.GetObject("AxZlib.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AxZlib.Size = New System.Drawing.Size(584, 16)
		Me.AxZlib.TabIndex = 50
		'
		'LblPer
		'
		Me.LblPer.BackColor = System.Drawing.Color.AliceBlue
		Me.LblPer.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.LblPer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblPer.ForeColor = System.Drawing.Color.SteelBlue
		Me.LblPer.Image = CType(resources.GetObject("LblPer.Image"), System.Drawing.Image)
		Me.LblPer.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.LblPer.Location = New System.Drawing.Point(0, 296)
		Me.LblPer.Name = "LblPer"
		Me.LblPer.Size = New System.Drawing.Size(584, 16)
		Me.LblPer.TabIndex = 49
		Me.LblPer.Text = "File progress"
		'
		'PbProg
		'
		Me.PbProg.BackColor = System.Drawing.Color.SteelBlue
		Me.PbProg.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.PbProg.Location = New System.Drawing.Point(0, 312)
		Me.PbProg.Name = "PbProg"
		Me.PbProg.Size = New System.Drawing.Size(584, 16)
		Me.PbProg.Step = 1
		Me.PbProg.TabIndex = 48
		'
		'LblPerS
		'
		Me.LblPerS.BackColor = System.Drawing.Color.AliceBlue
		Me.LblPerS.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.LblPerS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblPerS.ForeColor = System.Drawing.Color.SteelBlue
		Me.LblPerS.Image = CType(resources.GetObject("LblPerS.Image"), System.Drawing.Image)
		Me.LblPerS.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.LblPerS.Location = New System.Drawing.Point(0, 328)
		Me.LblPerS.Name = "LblPerS"
		Me.LblPerS.Size = New System.Drawing.Size(584, 16)
		Me.LblPerS.TabIndex = 47
		Me.LblPerS.Text = "Total progress"
		'
		'BtnDecompress
		'
		Me.BtnDecompress.BackColor = System.Drawing.Color.AliceBlue
		Me.BtnDecompress.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnDecompress.Font = New System.Drawing.Font("Arial", 8.0!)
		Me.BtnDecompress.ForeColor = System.Drawing.Color.SteelBlue
		Me.BtnDecompress.Image = CType(resources.GetObject("BtnDecompress.Image"), System.Drawing.Image)
		Me.BtnDecompress.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.BtnDecompress.Location = New System.Drawing.Point(224, 0)
		Me.BtnDecompress.Name = "BtnDecompress"
		Me.BtnDecompress.Size = New System.Drawing.Size(104, 48)
		Me.BtnDecompress.TabIndex = 55
		Me.BtnDecompress.Text = "Unpack archive"
		Me.BtnDecompress.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'BtnDestFolde
		'
		Me.BtnDestFolde.BackColor = System.Drawing.Color.AliceBlue
		Me.BtnDestFolde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnDestFolde.Font = New System.Drawing.Font("Arial", 8.0!)
		Me.BtnDestFolde.ForeColor = System.Drawing.Color.SteelBlue
		Me.BtnDestFolde.Image = CType(resources.GetObject("BtnDestFolde.Image"), System.Drawing.Image)
		Me.BtnDestFolde.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.BtnDestFolde.Location = New System.Drawing.Point(112, 0)
		Me.BtnDestFolde.Name = "BtnDestFolde"
		Me.BtnDestFolde.Size = New System.Drawing.Size(104, 48)
		Me.BtnDestFolde.TabIndex = 54
		Me.BtnDestFolde.Text = "Select destination"
		Me.BtnDestFolde.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'BtnArchiveDec
		'
		Me.BtnArchiveDec.BackColor = System.Drawing.Color.AliceBlue
		Me.BtnArchiveDec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnArchiveDec.Font = New System.Drawing.Font("Arial", 8.0!)
		Me.BtnArchiveDec.ForeColor = System.Drawing.Color.SteelBlue
		Me.BtnArchiveDec.Image = CType(resources.GetObject("BtnArchiveDec.Image"), System.Drawing.Image)
		Me.BtnArchiveDec.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.BtnArchiveDec.Location = New System.Drawing.Point(0, 0)
		Me.BtnArchiveDec.Name = "BtnArchiveDec"
		Me.BtnArchiveDec.Size = New System.Drawing.Size(104, 48)
		Me.BtnArchiveDec.TabIndex = 53
		Me.BtnArchiveDec.Text = "Select archive"
		Me.BtnArchiveDec.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		'
		'CgAnimation1
		'
		Me.CgAnimation1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.CgAnimation1.AVIFileType = CType(CG.Animation.CGAVIFileType.AVI_ICONS, CG.Animation.CGAVIFileType)
		Me.CgAnimation1.BackColor = System.Drawing.Color.AliceBlue
		Me.CgAnimation1.Location = New System.Drawing.Point(336, 0)
		Me.CgAnimation1.Name = "CgAnimation1"
		Me.CgAnimation1.Size = New System.Drawing.Size(240, 47)
		Me.CgAnimation1.TabIndex = 56
		Me.CgAnimation1.TabStop = False
		Me.CgAnimation1.Text = "CgAnimation1"
		'
		'LVFOP
		'
		Me.LVFOP.AllowColumnReorder = True
		Me.LVFOP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.LVFOP.BackColor = System.Drawing.Color.WhiteSmoke
		Me.LVFOP.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.LVFOP.CheckBoxes = True
		Me.LVFOP.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10})
		Me.LVFOP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LVFOP.ForeColor = System.Drawing.Color.Black
		Me.LVFOP.FullRowSelect = True
		Me.LVFOP.GridLines = True
		Me.LVFOP.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
		Me.LVFOP.HoverSelection = True
		Me.LVFOP.Location = New System.Drawing.Point(0, 64)
		Me.LVFOP.Name = "LVFOP"
		Me.LVFOP.Size = New System.Drawing.Size(576, 216)
		Me.LVFOP.TabIndex = 57
		Me.LVFOP.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader9
		'
		Me.ColumnHeader9.Text = "File Name"
		Me.ColumnHeader9.Width = 421
		'
		'ColumnHeader10
		'
		Me.ColumnHeader10.Text = "File size (bytes)"
		Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ColumnHeader10.Width = 101
		'
		'BaseDecompress
		'
		Me.BackColor = System.Drawing.Color.AliceBlue
		Me.Controls.Add(Me.LVFOP)
		Me.Controls.Add(Me.CgAnimation1)
		Me.Controls.Add(Me.BtnDecompress)
		Me.Controls.Add(Me.BtnDestFolde)
		Me.Controls.Add(Me.BtnArchiveDec)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.AxZlib)
		Me.Controls.Add(Me.LblPer)
		Me.Controls.Add(Me.PbProg)
		Me.Controls.Add(Me.LblPerS)
		Me.Name = "BaseDecompress"
		Me.Size = New System.Drawing.Size(584, 344)
		CType(Me.AxZlib, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
End Class
