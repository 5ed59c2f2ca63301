Partial Class PasswordKeeper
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

    Friend WithEvents TaskPane1 As XPExplorerBar.TaskPane
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Expando1 As XPExplorerBar.Expando
    Friend WithEvents TaskItem1 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem2 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem3 As XPExplorerBar.TaskItem
    Friend WithEvents CgAnimation1 As CG.Animation.CGAnimation
    Friend WithEvents AxZlib As AxZLIBTOOLLib.AxZlibTool
    Friend WithEvents GrdMenu As System.Windows.Forms.DataGrid
    Friend WithEvents Expando2 As XPExplorerBar.Expando
    Friend WithEvents TaskItem4 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem5 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem6 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem7 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem9 As XPExplorerBar.TaskItem
    Friend WithEvents XpTextBox1 As XPExplorerBar.XPTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TaskItem8 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem10 As XPExplorerBar.TaskItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PasswordKeeper))
        Me.TaskPane1 = New XPExplorerBar.TaskPane()
        Me.Expando1 = New XPExplorerBar.Expando()
        Me.TaskItem1 = New XPExplorerBar.TaskItem()
        Me.TaskItem2 = New XPExplorerBar.TaskItem()
        Me.TaskItem3 = New XPExplorerBar.TaskItem()
        Me.TaskItem8 = New XPExplorerBar.TaskItem()
        Me.Expando2 = New XPExplorerBar.Expando()
        Me.TaskItem4 = New XPExplorerBar.TaskItem()
        Me.TaskItem5 = New XPExplorerBar.TaskItem()
        Me.TaskItem6 = New XPExplorerBar.TaskItem()
        Me.TaskItem7 = New XPExplorerBar.TaskItem()
        Me.TaskItem9 = New XPExplorerBar.TaskItem()
        Me.XpTextBox1 = New XPExplorerBar.XPTextBox()
        Me.TaskItem10 = New XPExplorerBar.TaskItem()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GrdMenu = New System.Windows.Forms.DataGrid()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AxZlib = New AxZLIBTOOLLib.AxZlibTool()
        Me.CgAnimation1 = New CG.Animation.CGAnimation()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.TaskPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TaskPane1.SuspendLayout()
        CType(Me.Expando1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando1.SuspendLayout()
        CType(Me.Expando2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.GrdMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.AxZlib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TaskPane1
        '
        Me.TaskPane1.AutoScrollMargin = New System.Drawing.Size(12, 12)
        Me.TaskPane1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TaskPane1.Expandos.AddRange(New XPExplorerBar.Expando() {Me.Expando1, Me.Expando2})
        Me.TaskPane1.Location = New System.Drawing.Point(0, 0)
        Me.TaskPane1.Name = "TaskPane1"
        Me.TaskPane1.Size = New System.Drawing.Size(176, 406)
        Me.TaskPane1.TabIndex = 0
        Me.TaskPane1.Text = "TaskPane1"
        '
        'Expando1
        '
        Me.Expando1.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.Expando1.Animate = True
        Me.Expando1.CustomHeaderSettings.NormalGradientEndColor = System.Drawing.Color.WhiteSmoke
        Me.Expando1.CustomHeaderSettings.NormalGradientStartColor = System.Drawing.Color.Gainsboro
        Me.Expando1.CustomHeaderSettings.SpecialGradientStartColor = System.Drawing.Color.Gainsboro
        Me.Expando1.ExpandedHeight = 137
        Me.Expando1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando1.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem1, Me.TaskItem2, Me.TaskItem3, Me.TaskItem8})
        Me.Expando1.Location = New System.Drawing.Point(12, 12)
        Me.Expando1.Name = "Expando1"
        Me.Expando1.Size = New System.Drawing.Size(152, 137)
        Me.Expando1.TabIndex = 0
        Me.Expando1.Text = "Users"
        Me.Expando1.TitleImage = CType(resources.GetObject("Expando1.TitleImage"), System.Drawing.Image)
        '
        'TaskItem1
        '
        Me.TaskItem1.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.TaskItem1.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem1.Image = CType(resources.GetObject("TaskItem1.Image"), System.Drawing.Image)
        Me.TaskItem1.Location = New System.Drawing.Point(0, 25)
        Me.TaskItem1.Name = "TaskItem1"
        Me.TaskItem1.TabIndex = 0
        Me.TaskItem1.Text = "Load user passwords"
        Me.TaskItem1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem2
        '
        Me.TaskItem2.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.TaskItem2.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem2.Image = CType(resources.GetObject("TaskItem2.Image"), System.Drawing.Image)
        Me.TaskItem2.Location = New System.Drawing.Point(0, 50)
        Me.TaskItem2.Name = "TaskItem2"
        Me.TaskItem2.TabIndex = 1
        Me.TaskItem2.Text = "Add new user"
        Me.TaskItem2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem3
        '
        Me.TaskItem3.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.TaskItem3.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem3.Image = CType(resources.GetObject("TaskItem3.Image"), System.Drawing.Image)
        Me.TaskItem3.Location = New System.Drawing.Point(0, 75)
        Me.TaskItem3.Name = "TaskItem3"
        Me.TaskItem3.TabIndex = 2
        Me.TaskItem3.Text = "Delete current user"
        Me.TaskItem3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem8
        '
        Me.TaskItem8.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.TaskItem8.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem8.Image = CType(resources.GetObject("TaskItem8.Image"), System.Drawing.Image)
        Me.TaskItem8.Location = New System.Drawing.Point(0, 100)
        Me.TaskItem8.Name = "TaskItem8"
        Me.TaskItem8.TabIndex = 3
        Me.TaskItem8.Text = "Change password"
        Me.TaskItem8.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Expando2
        '
        Me.Expando2.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.Expando2.Animate = True
        Me.Expando2.CustomHeaderSettings.NormalGradientEndColor = System.Drawing.Color.WhiteSmoke
        Me.Expando2.CustomHeaderSettings.NormalGradientStartColor = System.Drawing.Color.Gainsboro
        Me.Expando2.CustomHeaderSettings.SpecialGradientStartColor = System.Drawing.Color.Gainsboro
        Me.Expando2.ExpandedHeight = 200
        Me.Expando2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando2.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem4, Me.TaskItem5, Me.TaskItem6, Me.TaskItem7, Me.TaskItem9, Me.XpTextBox1, Me.TaskItem10})
        Me.Expando2.Location = New System.Drawing.Point(12, 161)
        Me.Expando2.Name = "Expando2"
        Me.Expando2.Size = New System.Drawing.Size(152, 200)
        Me.Expando2.TabIndex = 1
        Me.Expando2.Text = "Password manager"
        Me.Expando2.TitleImage = CType(resources.GetObject("Expando2.TitleImage"), System.Drawing.Image)
        '
        'TaskItem4
        '
        Me.TaskItem4.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.TaskItem4.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem4.Image = CType(resources.GetObject("TaskItem4.Image"), System.Drawing.Image)
        Me.TaskItem4.Location = New System.Drawing.Point(0, 24)
        Me.TaskItem4.Name = "TaskItem4"
        Me.TaskItem4.Size = New System.Drawing.Size(162, 25)
        Me.TaskItem4.TabIndex = 0
        Me.TaskItem4.Text = "Edit current record"
        Me.TaskItem4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem5
        '
        Me.TaskItem5.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.TaskItem5.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem5.Image = CType(resources.GetObject("TaskItem5.Image"), System.Drawing.Image)
        Me.TaskItem5.Location = New System.Drawing.Point(0, 74)
        Me.TaskItem5.Name = "TaskItem5"
        Me.TaskItem5.Size = New System.Drawing.Size(162, 25)
        Me.TaskItem5.TabIndex = 1
        Me.TaskItem5.Text = "Add new record"
        Me.TaskItem5.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem6
        '
        Me.TaskItem6.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.TaskItem6.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem6.Image = CType(resources.GetObject("TaskItem6.Image"), System.Drawing.Image)
        Me.TaskItem6.Location = New System.Drawing.Point(0, 49)
        Me.TaskItem6.Name = "TaskItem6"
        Me.TaskItem6.Size = New System.Drawing.Size(162, 25)
        Me.TaskItem6.TabIndex = 2
        Me.TaskItem6.Text = "Delete selected record"
        Me.TaskItem6.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem7
        '
        Me.TaskItem7.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.TaskItem7.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem7.Image = CType(resources.GetObject("TaskItem7.Image"), System.Drawing.Image)
        Me.TaskItem7.Location = New System.Drawing.Point(0, 175)
        Me.TaskItem7.Name = "TaskItem7"
        Me.TaskItem7.Size = New System.Drawing.Size(150, 20)
        Me.TaskItem7.TabIndex = 3
        Me.TaskItem7.Text = "Exit"
        Me.TaskItem7.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem9
        '
        Me.TaskItem9.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.TaskItem9.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem9.Image = CType(resources.GetObject("TaskItem9.Image"), System.Drawing.Image)
        Me.TaskItem9.Location = New System.Drawing.Point(0, 104)
        Me.TaskItem9.Name = "TaskItem9"
        Me.TaskItem9.Size = New System.Drawing.Size(162, 24)
        Me.TaskItem9.TabIndex = 6
        Me.TaskItem9.Text = "Find record"
        Me.TaskItem9.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'XpTextBox1
        '
        Me.XpTextBox1.BackColor = System.Drawing.Color.White
        Me.XpTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.XpTextBox1.Location = New System.Drawing.Point(0, 128)
        Me.XpTextBox1.Name = "XpTextBox1"
        Me.XpTextBox1.Size = New System.Drawing.Size(152, 21)
        Me.XpTextBox1.TabIndex = 7
        Me.XpTextBox1.Text = ""
        '
        'TaskItem10
        '
        Me.TaskItem10.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.TaskItem10.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem10.Image = CType(resources.GetObject("TaskItem10.Image"), System.Drawing.Image)
        Me.TaskItem10.Location = New System.Drawing.Point(0, 150)
        Me.TaskItem10.Name = "TaskItem10"
        Me.TaskItem10.Size = New System.Drawing.Size(150, 25)
        Me.TaskItem10.TabIndex = 8
        Me.TaskItem10.Text = "Help"
        Me.TaskItem10.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(176, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 406)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.GrdMenu)
        Me.Panel1.Controls.Add(Me.Splitter2)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.ToolBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(184, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(488, 406)
        Me.Panel1.TabIndex = 2
        '
        'GrdMenu
        '
        Me.GrdMenu.AllowSorting = False
        Me.GrdMenu.AlternatingBackColor = System.Drawing.Color.WhiteSmoke
        Me.GrdMenu.BackColor = System.Drawing.Color.Gainsboro
        Me.GrdMenu.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.GrdMenu.CaptionBackColor = System.Drawing.Color.Cornsilk
        Me.GrdMenu.CaptionForeColor = System.Drawing.Color.DimGray
        Me.GrdMenu.CaptionText = "Dalvania stored passwords"
        Me.GrdMenu.DataMember = ""
        Me.GrdMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrdMenu.FlatMode = True
        Me.GrdMenu.ForeColor = System.Drawing.Color.SteelBlue
        Me.GrdMenu.HeaderBackColor = System.Drawing.Color.AliceBlue
        Me.GrdMenu.HeaderForeColor = System.Drawing.Color.SteelBlue
        Me.GrdMenu.Location = New System.Drawing.Point(0, 142)
        Me.GrdMenu.Name = "GrdMenu"
        Me.GrdMenu.ParentRowsBackColor = System.Drawing.SystemColors.ControlLight
        Me.GrdMenu.PreferredColumnWidth = 150
        Me.GrdMenu.ReadOnly = True
        Me.GrdMenu.RowHeaderWidth = 10
        Me.GrdMenu.Size = New System.Drawing.Size(488, 264)
        Me.GrdMenu.TabIndex = 8
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 134)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(488, 8)
        Me.Splitter2.TabIndex = 7
        Me.Splitter2.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.AxZlib)
        Me.Panel2.Controls.Add(Me.CgAnimation1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 72)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(488, 62)
        Me.Panel2.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(488, 16)
        Me.Label1.TabIndex = 38
        '
        'AxZlib
        '
        Me.AxZlib.BackColor = System.Drawing.Color.White
        Me.AxZlib.ContainingControl = Me
        Me.AxZlib.Dock = System.Windows.Forms.DockStyle.Top
        Me.AxZlib.Enabled = True
        Me.AxZlib.Location = New System.Drawing.Point(0, 40)
        Me.AxZlib.Name = "AxZlib"
        Me.AxZlib.OcxState = CType(resources.GetObject("AxZlib.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxZlib.Size = New System.Drawing.Size(488, 8)
        Me.AxZlib.TabIndex = 37
        '
        'CgAnimation1
        '
        Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.avSHOT
        Me.CgAnimation1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CgAnimation1.Location = New System.Drawing.Point(0, 0)
        Me.CgAnimation1.Name = "CgAnimation1"
        Me.CgAnimation1.Size = New System.Drawing.Size(488, 40)
        Me.CgAnimation1.TabIndex = 0
        Me.CgAnimation1.TabStop = False
        Me.CgAnimation1.Text = "CgAnimation1"
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton10, Me.ToolBarButton11, Me.ToolBarButton12})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(488, 72)
        Me.ToolBar1.TabIndex = 1
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 4
        Me.ToolBarButton1.Tag = "0"
        Me.ToolBarButton1.Text = "First record"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 2
        Me.ToolBarButton3.Tag = "1"
        Me.ToolBarButton3.Text = "Previous record"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 3
        Me.ToolBarButton5.Tag = "2"
        Me.ToolBarButton5.Text = "Next record"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 1
        Me.ToolBarButton7.Tag = "3"
        Me.ToolBarButton7.Text = "Last record"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 5
        Me.ToolBarButton9.Tag = "4"
        Me.ToolBarButton9.Text = "Edit record"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.ImageIndex = 7
        Me.ToolBarButton10.Tag = "5"
        Me.ToolBarButton10.Text = "Add new record"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.ImageIndex = 8
        Me.ToolBarButton11.Tag = "6"
        Me.ToolBarButton11.Text = "Delete record"
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.ImageIndex = 6
        Me.ToolBarButton12.Tag = "7"
        Me.ToolBarButton12.Text = "Exit"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'PasswordKeeper
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(672, 406)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.TaskPane1)
        Me.Name = "PasswordKeeper"
        Me.Text = "Password Keeper"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.TaskPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TaskPane1.ResumeLayout(False)
        CType(Me.Expando1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando1.ResumeLayout(False)
        CType(Me.Expando2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.GrdMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.AxZlib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
