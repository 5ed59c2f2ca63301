Partial Class BaseCompressor2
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
    Friend WithEvents TB1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ExplorerDrag1 As ExplorerInterface.ExplorerDrag
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As New System.Resources.ResourceManager(GetType(BaseCompressor2))
        Me.LBSize = New System.Windows.Forms.Label
        Me.AXP = New AxProject1.AxUserControl1
        Me.AxZl = New AxZLIBTOOLLib.AxZlibTool
        Me.CgAnimation1 = New CG.Animation.CGAnimation
        Me.TB1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ExplorerDrag1 = New ExplorerInterface.ExplorerDrag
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
        Me.LBSize.Location = New System.Drawing.Point(0, 333)
        Me.LBSize.Name = "LBSize"
        Me.LBSize.Size = New System.Drawing.Size(784, 40)
        Me.LBSize.TabIndex = 67
        Me.LBSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AXP
        '
        Me.AXP.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AXP.Enabled = True
        Me.AXP.Location = New System.Drawing.Point(0, 373)
        Me.AXP.Name = "AXP"
        Me.AXP.OcxState = CType(resources.GetObject("AXP.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AXP.Size = New System.Drawing.Size(784, 23)
        Me.AXP.TabIndex = 66
        '
        'AxZl
        '
        Me.AxZl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AxZl.Enabled = True
        Me.AxZl.Location = New System.Drawing.Point(0, 396)
        Me.AxZl.Name = "AxZl"
        Me.AxZl.OcxState = CType(resources.GetObject("AxZl.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxZl.Size = New System.Drawing.Size(784, 23)
        Me.AxZl.TabIndex = 65
        '
        'CgAnimation1
        '
        Me.CgAnimation1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CgAnimation1.FileName = Nothing
        Me.CgAnimation1.Location = New System.Drawing.Point(0, 419)
        Me.CgAnimation1.Name = "CgAnimation1"
        Me.CgAnimation1.Size = New System.Drawing.Size(784, 40)
        Me.CgAnimation1.TabIndex = 64
        Me.CgAnimation1.TabStop = False
        Me.CgAnimation1.Text = "CgAnimation1"
        '
        'TB1
        '
        Me.TB1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton4, Me.ToolBarButton7, Me.ToolBarButton9})
        Me.TB1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TB1.DropDownArrows = True
        Me.TB1.ImageList = Me.ImageList1
        Me.TB1.Location = New System.Drawing.Point(0, 459)
        Me.TB1.Name = "TB1"
        Me.TB1.ShowToolTips = True
        Me.TB1.Size = New System.Drawing.Size(784, 43)
        Me.TB1.TabIndex = 63
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 0
        Me.ToolBarButton4.Pushed = True
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton4.Tag = "0"
        Me.ToolBarButton4.Text = "Keep folder structure"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 2
        Me.ToolBarButton7.Tag = "1"
        Me.ToolBarButton7.Text = "Set archive name"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.Enabled = False
        Me.ToolBarButton9.ImageIndex = 1
        Me.ToolBarButton9.Tag = "2"
        Me.ToolBarButton9.Text = "Create archive"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ExplorerDrag1
        '
        Me.ExplorerDrag1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ExplorerDrag1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExplorerDrag1.Location = New System.Drawing.Point(0, 0)
        Me.ExplorerDrag1.Name = "ExplorerDrag1"
        Me.ExplorerDrag1.Size = New System.Drawing.Size(784, 333)
        Me.ExplorerDrag1.TabIndex = 68
        '
        'BaseCompressor2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(784, 502)
        Me.Controls.Add(Me.ExplorerDrag1)
        Me.Controls.Add(Me.LBSize)
        Me.Controls.Add(Me.AXP)
        Me.Controls.Add(Me.AxZl)
        Me.Controls.Add(Me.CgAnimation1)
        Me.Controls.Add(Me.TB1)
        Me.Name = "BaseCompressor2"
        Me.Text = "Dalvania archivator"
        CType(Me.AXP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxZl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
