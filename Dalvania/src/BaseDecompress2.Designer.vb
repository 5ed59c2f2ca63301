Partial Class BaseDecompress2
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
    Friend WithEvents LBSize As System.Windows.Forms.Label
    Friend WithEvents AXP As AxProject1.AxUserControl1
    Friend WithEvents AxZl As AxZLIBTOOLLib.AxZlibTool

    Friend WithEvents CgAnimation1 As CG.Animation.CGAnimation
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ShellList1 As ExplorerInterface.ShellList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BaseDecompress2))
        Me.LBSize = New System.Windows.Forms.Label()
        Me.AXP = New AxProject1.AxUserControl1()
        Me.AxZl = New AxZLIBTOOLLib.AxZlibTool()
        Me.CgAnimation1 = New CG.Animation.CGAnimation()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ShellList1 = New ExplorerInterface.ShellList()
        CType(Me.AXP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxZl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBSize
        '
        Me.LBSize.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LBSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBSize.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LBSize.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBSize.Location = New System.Drawing.Point(0, 230)
        Me.LBSize.Name = "LBSize"
        Me.LBSize.Size = New System.Drawing.Size(528, 80)
        Me.LBSize.TabIndex = 68
        Me.LBSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AXP
        '
        Me.AXP.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AXP.Enabled = True
        Me.AXP.Location = New System.Drawing.Point(0, 310)
        Me.AXP.Name = "AXP"
        Me.AXP.OcxState = CType(resources.GetObject("AXP.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AXP.Size = New System.Drawing.Size(528, 23)
        Me.AXP.TabIndex = 67
        '
        'AxZl
        '
        Me.AxZl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AxZl.Enabled = True
        Me.AxZl.Location = New System.Drawing.Point(0, 333)
        Me.AxZl.Name = "AxZl"
        Me.AxZl.OcxState = CType(resources.GetObject("AxZl.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxZl.Size = New System.Drawing.Size(528, 23)
        Me.AxZl.TabIndex = 66
        '
        'CgAnimation1
        '
        Me.CgAnimation1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CgAnimation1.FileName = Nothing
        Me.CgAnimation1.Location = New System.Drawing.Point(0, 356)
        Me.CgAnimation1.Name = "CgAnimation1"
        Me.CgAnimation1.Size = New System.Drawing.Size(528, 40)
        Me.CgAnimation1.TabIndex = 65
        Me.CgAnimation1.TabStop = False
        Me.CgAnimation1.Text = "CgAnimation1"
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton4, Me.ToolBarButton2, Me.ToolBarButton5, Me.ToolBarButton3})
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 396)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(528, 42)
        Me.ToolBar1.TabIndex = 64
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Tag = "0"
        Me.ToolBarButton1.Text = "Select the archive"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton4.Tag = "1"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Enabled = False
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Tag = "2"
        Me.ToolBarButton2.Text = "Select destination folder"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton5.Tag = "3"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Enabled = False
        Me.ToolBarButton3.ImageIndex = 2
        Me.ToolBarButton3.Tag = "4"
        Me.ToolBarButton3.Text = "Unpack the archive"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ShellList1
        '
        Me.ShellList1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ShellList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShellList1.Location = New System.Drawing.Point(0, 0)
        Me.ShellList1.Name = "ShellList1"
        Me.ShellList1.Size = New System.Drawing.Size(528, 230)
        Me.ShellList1.TabIndex = 69
        '
        'BaseDecompress2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(528, 438)
        Me.Controls.Add(Me.ShellList1)
        Me.Controls.Add(Me.LBSize)
        Me.Controls.Add(Me.AXP)
        Me.Controls.Add(Me.AxZl)
        Me.Controls.Add(Me.CgAnimation1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Name = "BaseDecompress2"
        Me.Text = "Dalvania unpack archive"
        CType(Me.AXP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxZl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
