Partial Class Helpfrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TaskPane1 As XPExplorerBar.TaskPane
    Friend WithEvents Expando1 As XPExplorerBar.Expando
    Friend WithEvents Expando2 As XPExplorerBar.Expando
    Friend WithEvents TaskItem1 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem2 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem3 As XPExplorerBar.TaskItem
    Friend WithEvents Expando3 As XPExplorerBar.Expando
    Friend WithEvents TaskItem4 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem5 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem6 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem7 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem8 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem9 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem10 As XPExplorerBar.TaskItem
    Friend WithEvents RTF1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TaskItem11 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem12 As XPExplorerBar.TaskItem
    Friend WithEvents Expando4 As XPExplorerBar.Expando
    Friend WithEvents XpTextBox1 As XPExplorerBar.XPTextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Expando5 As XPExplorerBar.Expando
    Friend WithEvents TaskItem13 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem14 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem15 As XPExplorerBar.TaskItem
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Helpfrm))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TaskPane1 = New XPExplorerBar.TaskPane
        Me.Expando1 = New XPExplorerBar.Expando
        Me.TaskItem10 = New XPExplorerBar.TaskItem
        Me.TaskItem4 = New XPExplorerBar.TaskItem
        Me.TaskItem5 = New XPExplorerBar.TaskItem
        Me.TaskItem6 = New XPExplorerBar.TaskItem
        Me.TaskItem7 = New XPExplorerBar.TaskItem
        Me.TaskItem8 = New XPExplorerBar.TaskItem
        Me.TaskItem9 = New XPExplorerBar.TaskItem
        Me.TaskItem14 = New XPExplorerBar.TaskItem
        Me.Expando2 = New XPExplorerBar.Expando
        Me.TaskItem1 = New XPExplorerBar.TaskItem
        Me.TaskItem2 = New XPExplorerBar.TaskItem
        Me.TaskItem3 = New XPExplorerBar.TaskItem
        Me.Expando3 = New XPExplorerBar.Expando
        Me.TaskItem11 = New XPExplorerBar.TaskItem
        Me.TaskItem12 = New XPExplorerBar.TaskItem
        Me.Expando4 = New XPExplorerBar.Expando
        Me.XpTextBox1 = New XPExplorerBar.XPTextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Expando5 = New XPExplorerBar.Expando
        Me.TaskItem13 = New XPExplorerBar.TaskItem
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.RTF1 = New System.Windows.Forms.RichTextBox
        Me.TaskItem15 = New XPExplorerBar.TaskItem
        Me.Panel1.SuspendLayout()
        CType(Me.TaskPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TaskPane1.SuspendLayout()
        CType(Me.Expando1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando1.SuspendLayout()
        CType(Me.Expando2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando2.SuspendLayout()
        CType(Me.Expando3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando3.SuspendLayout()
        CType(Me.Expando4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando4.SuspendLayout()
        CType(Me.Expando5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TaskPane1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 544)
        Me.Panel1.TabIndex = 0
        '
        'TaskPane1
        '
        Me.TaskPane1.AutoScroll = True
        Me.TaskPane1.AutoScrollMargin = New System.Drawing.Size(12, 12)
        Me.TaskPane1.CustomSettings.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal
        Me.TaskPane1.CustomSettings.GradientEndColor = System.Drawing.Color.LightSteelBlue
        Me.TaskPane1.CustomSettings.GradientStartColor = System.Drawing.Color.WhiteSmoke
        Me.TaskPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TaskPane1.Expandos.AddRange(New XPExplorerBar.Expando() {Me.Expando1, Me.Expando2, Me.Expando3, Me.Expando4, Me.Expando5})
        Me.TaskPane1.Location = New System.Drawing.Point(0, 0)
        Me.TaskPane1.Name = "TaskPane1"
        Me.TaskPane1.Size = New System.Drawing.Size(200, 544)
        Me.TaskPane1.TabIndex = 0
        Me.TaskPane1.Text = "Help"
        '
        'Expando1
        '
        Me.Expando1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando1.CustomSettings.NormalBackColor = System.Drawing.Color.WhiteSmoke
        Me.Expando1.CustomSettings.SpecialBackColor = System.Drawing.Color.White
        Me.Expando1.ExpandedHeight = 225
        Me.Expando1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando1.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem10, Me.TaskItem4, Me.TaskItem5, Me.TaskItem6, Me.TaskItem7, Me.TaskItem8, Me.TaskItem9, Me.TaskItem14})
        Me.Expando1.Location = New System.Drawing.Point(12, 12)
        Me.Expando1.Name = "Expando1"
        Me.Expando1.Size = New System.Drawing.Size(159, 225)
        Me.Expando1.TabIndex = 0
        Me.Expando1.Text = "Help topics"
        Me.Expando1.TitleImage = CType(resources.GetObject("Expando1.TitleImage"), System.Drawing.Image)
        '
        'TaskItem10
        '
        Me.TaskItem10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem10.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem10.Image = CType(resources.GetObject("TaskItem10.Image"), System.Drawing.Image)
        Me.TaskItem10.Location = New System.Drawing.Point(0, 25)
        Me.TaskItem10.Name = "TaskItem10"
        Me.TaskItem10.TabIndex = 0
        Me.TaskItem10.Text = "Overview"
        Me.TaskItem10.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem4
        '
        Me.TaskItem4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem4.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem4.Image = CType(resources.GetObject("TaskItem4.Image"), System.Drawing.Image)
        Me.TaskItem4.Location = New System.Drawing.Point(0, 50)
        Me.TaskItem4.Name = "TaskItem4"
        Me.TaskItem4.TabIndex = 1
        Me.TaskItem4.Text = "Compress decompress archives"
        Me.TaskItem4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem5
        '
        Me.TaskItem5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem5.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem5.Image = CType(resources.GetObject("TaskItem5.Image"), System.Drawing.Image)
        Me.TaskItem5.Location = New System.Drawing.Point(0, 75)
        Me.TaskItem5.Name = "TaskItem5"
        Me.TaskItem5.TabIndex = 2
        Me.TaskItem5.Text = "Secure archives"
        Me.TaskItem5.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem6
        '
        Me.TaskItem6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem6.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem6.Image = CType(resources.GetObject("TaskItem6.Image"), System.Drawing.Image)
        Me.TaskItem6.Location = New System.Drawing.Point(0, 100)
        Me.TaskItem6.Name = "TaskItem6"
        Me.TaskItem6.TabIndex = 3
        Me.TaskItem6.Text = "Steganography"
        Me.TaskItem6.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem7
        '
        Me.TaskItem7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem7.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem7.Image = CType(resources.GetObject("TaskItem7.Image"), System.Drawing.Image)
        Me.TaskItem7.Location = New System.Drawing.Point(0, 125)
        Me.TaskItem7.Name = "TaskItem7"
        Me.TaskItem7.TabIndex = 4
        Me.TaskItem7.Text = "Shredder"
        Me.TaskItem7.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem8
        '
        Me.TaskItem8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem8.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem8.Image = CType(resources.GetObject("TaskItem8.Image"), System.Drawing.Image)
        Me.TaskItem8.Location = New System.Drawing.Point(0, 150)
        Me.TaskItem8.Name = "TaskItem8"
        Me.TaskItem8.TabIndex = 5
        Me.TaskItem8.Text = "Other backup tools"
        Me.TaskItem8.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem9
        '
        Me.TaskItem9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem9.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem9.Image = CType(resources.GetObject("TaskItem9.Image"), System.Drawing.Image)
        Me.TaskItem9.Location = New System.Drawing.Point(0, 175)
        Me.TaskItem9.Name = "TaskItem9"
        Me.TaskItem9.TabIndex = 6
        Me.TaskItem9.Text = "System utilities"
        Me.TaskItem9.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem14
        '
        Me.TaskItem14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem14.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem14.Image = CType(resources.GetObject("TaskItem14.Image"), System.Drawing.Image)
        Me.TaskItem14.Location = New System.Drawing.Point(0, 200)
        Me.TaskItem14.Name = "TaskItem14"
        Me.TaskItem14.Size = New System.Drawing.Size(145, 16)
        Me.TaskItem14.TabIndex = 7
        Me.TaskItem14.Text = "Password keeper"
        Me.TaskItem14.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Expando2
        '
        Me.Expando2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando2.CustomHeaderSettings.NormalGradientEndColor = System.Drawing.Color.Gainsboro
        Me.Expando2.CustomHeaderSettings.NormalGradientStartColor = System.Drawing.Color.WhiteSmoke
        Me.Expando2.CustomSettings.NormalBackColor = System.Drawing.Color.WhiteSmoke
        Me.Expando2.ExpandedHeight = 120
        Me.Expando2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando2.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem1, Me.TaskItem2, Me.TaskItem3, Me.TaskItem15})
        Me.Expando2.Location = New System.Drawing.Point(12, 249)
        Me.Expando2.Name = "Expando2"
        Me.Expando2.Size = New System.Drawing.Size(159, 120)
        Me.Expando2.TabIndex = 1
        Me.Expando2.Text = "Options"
        Me.Expando2.TitleImage = CType(resources.GetObject("Expando2.TitleImage"), System.Drawing.Image)
        '
        'TaskItem1
        '
        Me.TaskItem1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem1.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem1.Image = CType(resources.GetObject("TaskItem1.Image"), System.Drawing.Image)
        Me.TaskItem1.Location = New System.Drawing.Point(0, 25)
        Me.TaskItem1.Name = "TaskItem1"
        Me.TaskItem1.Size = New System.Drawing.Size(153, 16)
        Me.TaskItem1.TabIndex = 0
        Me.TaskItem1.Text = "Page setup"
        Me.TaskItem1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem2
        '
        Me.TaskItem2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem2.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem2.Image = CType(resources.GetObject("TaskItem2.Image"), System.Drawing.Image)
        Me.TaskItem2.Location = New System.Drawing.Point(0, 50)
        Me.TaskItem2.Name = "TaskItem2"
        Me.TaskItem2.Size = New System.Drawing.Size(153, 16)
        Me.TaskItem2.TabIndex = 1
        Me.TaskItem2.Text = "Print preview"
        Me.TaskItem2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem3
        '
        Me.TaskItem3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem3.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem3.Image = CType(resources.GetObject("TaskItem3.Image"), System.Drawing.Image)
        Me.TaskItem3.Location = New System.Drawing.Point(0, 75)
        Me.TaskItem3.Name = "TaskItem3"
        Me.TaskItem3.Size = New System.Drawing.Size(153, 16)
        Me.TaskItem3.TabIndex = 2
        Me.TaskItem3.Text = "Print topic"
        Me.TaskItem3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Expando3
        '
        Me.Expando3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando3.Animate = True
        Me.Expando3.CustomSettings.NormalBackColor = System.Drawing.Color.WhiteSmoke
        Me.Expando3.ExpandedHeight = 75
        Me.Expando3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando3.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem11, Me.TaskItem12})
        Me.Expando3.Location = New System.Drawing.Point(12, 381)
        Me.Expando3.Name = "Expando3"
        Me.Expando3.Size = New System.Drawing.Size(159, 75)
        Me.Expando3.TabIndex = 2
        Me.Expando3.Text = "About"
        Me.Expando3.TitleImage = CType(resources.GetObject("Expando3.TitleImage"), System.Drawing.Image)
        '
        'TaskItem11
        '
        Me.TaskItem11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem11.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem11.Image = CType(resources.GetObject("TaskItem11.Image"), System.Drawing.Image)
        Me.TaskItem11.Location = New System.Drawing.Point(0, 25)
        Me.TaskItem11.Name = "TaskItem11"
        Me.TaskItem11.Size = New System.Drawing.Size(145, 16)
        Me.TaskItem11.TabIndex = 0
        Me.TaskItem11.Text = "About"
        Me.TaskItem11.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem12
        '
        Me.TaskItem12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem12.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem12.Image = CType(resources.GetObject("TaskItem12.Image"), System.Drawing.Image)
        Me.TaskItem12.Location = New System.Drawing.Point(0, 50)
        Me.TaskItem12.Name = "TaskItem12"
        Me.TaskItem12.Size = New System.Drawing.Size(145, 16)
        Me.TaskItem12.TabIndex = 1
        Me.TaskItem12.Text = "License"
        Me.TaskItem12.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Expando4
        '
        Me.Expando4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando4.ExpandedHeight = 48
        Me.Expando4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando4.Items.AddRange(New System.Windows.Forms.Control() {Me.XpTextBox1, Me.Button1, Me.Button2})
        Me.Expando4.Location = New System.Drawing.Point(12, 468)
        Me.Expando4.Name = "Expando4"
        Me.Expando4.Size = New System.Drawing.Size(159, 48)
        Me.Expando4.TabIndex = 3
        Me.Expando4.Text = "Search"
        Me.Expando4.TitleImage = CType(resources.GetObject("Expando4.TitleImage"), System.Drawing.Image)
        '
        'XpTextBox1
        '
        Me.XpTextBox1.Location = New System.Drawing.Point(0, 24)
        Me.XpTextBox1.Name = "XpTextBox1"
        Me.XpTextBox1.Size = New System.Drawing.Size(144, 21)
        Me.XpTextBox1.TabIndex = 0
        Me.XpTextBox1.Text = "Find on this topic"
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(144, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 21)
        Me.Button1.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(8, 48)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(136, 24)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Button2"
        '
        'Expando5
        '
        Me.Expando5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando5.CustomSettings.NormalBackColor = System.Drawing.Color.AliceBlue
        Me.Expando5.CustomSettings.SpecialBackColor = System.Drawing.Color.AliceBlue
        Me.Expando5.ExpandedHeight = 48
        Me.Expando5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando5.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem13})
        Me.Expando5.Location = New System.Drawing.Point(12, 528)
        Me.Expando5.Name = "Expando5"
        Me.Expando5.Size = New System.Drawing.Size(159, 48)
        Me.Expando5.TabIndex = 4
        Me.Expando5.Text = "Exit"
        Me.Expando5.TitleImage = CType(resources.GetObject("Expando5.TitleImage"), System.Drawing.Image)
        '
        'TaskItem13
        '
        Me.TaskItem13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem13.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem13.Image = CType(resources.GetObject("TaskItem13.Image"), System.Drawing.Image)
        Me.TaskItem13.Location = New System.Drawing.Point(0, 25)
        Me.TaskItem13.Name = "TaskItem13"
        Me.TaskItem13.Size = New System.Drawing.Size(145, 16)
        Me.TaskItem13.TabIndex = 0
        Me.TaskItem13.Text = "Exit help"
        Me.TaskItem13.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(200, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 544)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RTF1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(208, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(432, 544)
        Me.Panel2.TabIndex = 2
        '
        'RTF1
        '
        Me.RTF1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RTF1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RTF1.Location = New System.Drawing.Point(0, 0)
        Me.RTF1.Name = "RTF1"
        Me.RTF1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RTF1.Size = New System.Drawing.Size(432, 544)
        Me.RTF1.TabIndex = 0
        Me.RTF1.Text = ""
        '
        'TaskItem15
        '
        Me.TaskItem15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem15.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem15.Image = CType(resources.GetObject("TaskItem15.Image"), System.Drawing.Image)
        Me.TaskItem15.Location = New System.Drawing.Point(0, 96)
        Me.TaskItem15.Name = "TaskItem15"
        Me.TaskItem15.Size = New System.Drawing.Size(153, 16)
        Me.TaskItem15.TabIndex = 3
        Me.TaskItem15.Text = "HTML format"
        Me.TaskItem15.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Helpfrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(640, 544)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Helpfrm"
        Me.Text = "Help"
        Me.Panel1.ResumeLayout(False)
        CType(Me.TaskPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TaskPane1.ResumeLayout(False)
        CType(Me.Expando1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando1.ResumeLayout(False)
        CType(Me.Expando2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando2.ResumeLayout(False)
        CType(Me.Expando3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando3.ResumeLayout(False)
        CType(Me.Expando4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando4.ResumeLayout(False)
        CType(Me.Expando5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
