Partial Class SwitchInterface

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TaskPane1 As XPExplorerBar.TaskPane
    Friend WithEvents Expando1 As XPExplorerBar.Expando
    Friend WithEvents TaskItem1 As XPExplorerBar.TaskItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents TaskItem2 As XPExplorerBar.TaskItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TaskItem3 As XPExplorerBar.TaskItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents TaskItem4 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem5 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem6 As XPExplorerBar.TaskItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Expando2 As XPExplorerBar.Expando
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents TaskItem7 As XPExplorerBar.TaskItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SwitchInterface))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TaskPane1 = New XPExplorerBar.TaskPane
        Me.Expando1 = New XPExplorerBar.Expando
        Me.TaskItem1 = New XPExplorerBar.TaskItem
        Me.TaskItem2 = New XPExplorerBar.TaskItem
        Me.TaskItem3 = New XPExplorerBar.TaskItem
        Me.TaskItem4 = New XPExplorerBar.TaskItem
        Me.TaskItem5 = New XPExplorerBar.TaskItem
        Me.Expando2 = New XPExplorerBar.Expando
        Me.TaskItem6 = New XPExplorerBar.TaskItem
        Me.TaskItem7 = New XPExplorerBar.TaskItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.TaskPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TaskPane1.SuspendLayout()
        CType(Me.Expando1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando1.SuspendLayout()
        CType(Me.Expando2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'TaskPane1
        '
        Me.TaskPane1.AutoScrollMargin = New System.Drawing.Size(12, 12)
        Me.TaskPane1.CustomSettings.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.TaskPane1.CustomSettings.GradientEndColor = System.Drawing.Color.LightSkyBlue
        Me.TaskPane1.CustomSettings.GradientStartColor = System.Drawing.Color.White
        Me.TaskPane1.CustomSettings.WatermarkAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.TaskPane1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TaskPane1.Expandos.AddRange(New XPExplorerBar.Expando() {Me.Expando1, Me.Expando2})
        Me.TaskPane1.Location = New System.Drawing.Point(0, 16)
        Me.TaskPane1.Name = "TaskPane1"
        Me.TaskPane1.Size = New System.Drawing.Size(264, 248)
        Me.TaskPane1.TabIndex = 0
        Me.TaskPane1.Text = "TaskPane1"
        '
        'Expando1
        '
        Me.Expando1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando1.Animate = True
        Me.Expando1.CustomHeaderSettings.NormalGradientEndColor = System.Drawing.Color.AliceBlue
        Me.Expando1.CustomHeaderSettings.NormalGradientStartColor = System.Drawing.Color.SkyBlue
        Me.Expando1.CustomHeaderSettings.TitleGradient = True
        Me.Expando1.CustomSettings.NormalBackColor = System.Drawing.Color.Transparent
        Me.Expando1.ExpandedHeight = 136
        Me.Expando1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando1.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem1, Me.TaskItem2, Me.TaskItem3, Me.TaskItem4, Me.TaskItem5})
        Me.Expando1.Location = New System.Drawing.Point(12, 12)
        Me.Expando1.Name = "Expando1"
        Me.Expando1.Size = New System.Drawing.Size(240, 136)
        Me.Expando1.TabIndex = 0
        Me.Expando1.Text = "Choose interface"
        Me.Expando1.TitleImage = CType(resources.GetObject("Expando1.TitleImage"), System.Drawing.Image)
        '
        'TaskItem1
        '
        Me.TaskItem1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem1.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem1.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem1.Image = CType(resources.GetObject("TaskItem1.Image"), System.Drawing.Image)
        Me.TaskItem1.Location = New System.Drawing.Point(16, 32)
        Me.TaskItem1.Name = "TaskItem1"
        Me.TaskItem1.Size = New System.Drawing.Size(216, 20)
        Me.TaskItem1.TabIndex = 0
        Me.TaskItem1.Text = "Classic interface"
        Me.TaskItem1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem2
        '
        Me.TaskItem2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem2.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem2.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem2.Image = CType(resources.GetObject("TaskItem2.Image"), System.Drawing.Image)
        Me.TaskItem2.Location = New System.Drawing.Point(16, 52)
        Me.TaskItem2.Name = "TaskItem2"
        Me.TaskItem2.Size = New System.Drawing.Size(216, 20)
        Me.TaskItem2.TabIndex = 1
        Me.TaskItem2.Text = "Windows XP interface"
        Me.TaskItem2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem3
        '
        Me.TaskItem3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem3.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem3.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem3.Image = CType(resources.GetObject("TaskItem3.Image"), System.Drawing.Image)
        Me.TaskItem3.Location = New System.Drawing.Point(16, 72)
        Me.TaskItem3.Name = "TaskItem3"
        Me.TaskItem3.Size = New System.Drawing.Size(216, 20)
        Me.TaskItem3.TabIndex = 2
        Me.TaskItem3.Text = "Switchboard interface"
        Me.TaskItem3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem4
        '
        Me.TaskItem4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem4.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem4.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem4.Image = CType(resources.GetObject("TaskItem4.Image"), System.Drawing.Image)
        Me.TaskItem4.Location = New System.Drawing.Point(16, 92)
        Me.TaskItem4.Name = "TaskItem4"
        Me.TaskItem4.Size = New System.Drawing.Size(216, 20)
        Me.TaskItem4.TabIndex = 3
        Me.TaskItem4.Text = "All in one interface"
        Me.TaskItem4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem5
        '
        Me.TaskItem5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem5.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem5.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem5.Image = CType(resources.GetObject("TaskItem5.Image"), System.Drawing.Image)
        Me.TaskItem5.Location = New System.Drawing.Point(16, 112)
        Me.TaskItem5.Name = "TaskItem5"
        Me.TaskItem5.Size = New System.Drawing.Size(216, 20)
        Me.TaskItem5.TabIndex = 4
        Me.TaskItem5.Text = "Expert mode"
        Me.TaskItem5.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Expando2
        '
        Me.Expando2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando2.Animate = True
        Me.Expando2.CustomHeaderSettings.NormalGradientEndColor = System.Drawing.Color.AliceBlue
        Me.Expando2.CustomHeaderSettings.NormalGradientStartColor = System.Drawing.Color.SkyBlue
        Me.Expando2.CustomHeaderSettings.TitleGradient = True
        Me.Expando2.CustomSettings.NormalBackColor = System.Drawing.Color.Transparent
        Me.Expando2.ExpandedHeight = 75
        Me.Expando2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando2.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem6, Me.TaskItem7})
        Me.Expando2.Location = New System.Drawing.Point(12, 160)
        Me.Expando2.Name = "Expando2"
        Me.Expando2.Size = New System.Drawing.Size(240, 75)
        Me.Expando2.TabIndex = 3
        Me.Expando2.Text = "Other"
        Me.Expando2.TitleImage = CType(resources.GetObject("Expando2.TitleImage"), System.Drawing.Image)
        '
        'TaskItem6
        '
        Me.TaskItem6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem6.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem6.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem6.Image = CType(resources.GetObject("TaskItem6.Image"), System.Drawing.Image)
        Me.TaskItem6.Location = New System.Drawing.Point(16, 32)
        Me.TaskItem6.Name = "TaskItem6"
        Me.TaskItem6.Size = New System.Drawing.Size(216, 24)
        Me.TaskItem6.TabIndex = 0
        Me.TaskItem6.Text = "Password keeper"
        Me.TaskItem6.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem7
        '
        Me.TaskItem7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem7.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem7.Image = CType(resources.GetObject("TaskItem7.Image"), System.Drawing.Image)
        Me.TaskItem7.Location = New System.Drawing.Point(16, 56)
        Me.TaskItem7.Name = "TaskItem7"
        Me.TaskItem7.Size = New System.Drawing.Size(216, 16)
        Me.TaskItem7.TabIndex = 1
        Me.TaskItem7.Text = "Quit application"
        Me.TaskItem7.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem13, Me.MenuItem12, Me.MenuItem8, Me.MenuItem10, Me.MenuItem11, Me.MenuItem9})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Classic interface"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "Windows XP interface"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "-"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "Switchboard interface"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "-"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "All in one interface"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 7
        Me.MenuItem13.Text = "-"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 8
        Me.MenuItem12.Text = "Expert interface"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 9
        Me.MenuItem8.Text = "-"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 10
        Me.MenuItem10.Text = "Password Keeper"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 11
        Me.MenuItem11.Text = "-"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 12
        Me.MenuItem9.Text = "Quit application"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Red
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(264, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Dalvania Security Suite"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SwitchInterface
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(264, 264)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TaskPane1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.OliveDrab
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "SwitchInterface"
        Me.Opacity = 0
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Switch interface"
        CType(Me.TaskPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TaskPane1.ResumeLayout(False)
        CType(Me.Expando1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando1.ResumeLayout(False)
        CType(Me.Expando2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
