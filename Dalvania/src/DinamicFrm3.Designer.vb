<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DinamicFrm3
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents WFrame1 As LumiSoft.UI.Controls.WFrame
    Friend WithEvents TaskPane1 As XPExplorerBar.TaskPane
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Expando1 As XPExplorerBar.Expando
    Friend WithEvents TaskItem1 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem2 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem3 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem4 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem5 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem6 As XPExplorerBar.TaskItem
    Friend WithEvents Expando2 As XPExplorerBar.Expando
    Friend WithEvents TaskItem7 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem8 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem9 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem10 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem11 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem12 As XPExplorerBar.TaskItem
    Friend WithEvents Expando3 As XPExplorerBar.Expando
    Friend WithEvents TaskItem13 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem16 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem17 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem18 As XPExplorerBar.TaskItem
    Friend WithEvents Expando4 As XPExplorerBar.Expando
    Friend WithEvents TaskItem14 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem15 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem19 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem20 As XPExplorerBar.TaskItem
    Friend WithEvents Expando5 As XPExplorerBar.Expando
    Friend WithEvents TaskItem21 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem22 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem23 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem24 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem25 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem26 As XPExplorerBar.TaskItem
    Friend WithEvents Expando6 As XPExplorerBar.Expando
    Friend WithEvents TaskItem27 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem28 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem29 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem30 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem31 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem32 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem33 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem34 As XPExplorerBar.TaskItem
    Friend WithEvents Expando7 As XPExplorerBar.Expando
    Friend WithEvents TaskItem35 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem36 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem37 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem38 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem39 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem40 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem41 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem42 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem43 As XPExplorerBar.TaskItem
    Friend WithEvents Expando8 As XPExplorerBar.Expando
    Friend WithEvents TaskItem44 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem45 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem46 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem47 As XPExplorerBar.TaskItem
    Friend WithEvents Expando9 As XPExplorerBar.Expando
    Friend WithEvents TaskItem48 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem49 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem50 As XPExplorerBar.TaskItem
    Friend WithEvents Expando10 As XPExplorerBar.Expando
    Friend WithEvents TaskItem51 As XPExplorerBar.TaskItem
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TaskItem52 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem53 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem54 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem55 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem56 As XPExplorerBar.TaskItem
    Friend WithEvents TaskItem57 As XPExplorerBar.TaskItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DinamicFrm3))
        Me.WFrame1 = New LumiSoft.UI.Controls.WFrame
        Me.TaskPane1 = New XPExplorerBar.TaskPane
        Me.Expando1 = New XPExplorerBar.Expando
        Me.TaskItem1 = New XPExplorerBar.TaskItem
        Me.TaskItem54 = New XPExplorerBar.TaskItem
        Me.TaskItem55 = New XPExplorerBar.TaskItem
        Me.TaskItem2 = New XPExplorerBar.TaskItem
        Me.TaskItem3 = New XPExplorerBar.TaskItem
        Me.TaskItem4 = New XPExplorerBar.TaskItem
        Me.TaskItem5 = New XPExplorerBar.TaskItem
        Me.TaskItem6 = New XPExplorerBar.TaskItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Expando2 = New XPExplorerBar.Expando
        Me.TaskItem7 = New XPExplorerBar.TaskItem
        Me.TaskItem8 = New XPExplorerBar.TaskItem
        Me.TaskItem9 = New XPExplorerBar.TaskItem
        Me.TaskItem10 = New XPExplorerBar.TaskItem
        Me.TaskItem11 = New XPExplorerBar.TaskItem
        Me.TaskItem56 = New XPExplorerBar.TaskItem
        Me.TaskItem12 = New XPExplorerBar.TaskItem
        Me.Expando3 = New XPExplorerBar.Expando
        Me.TaskItem13 = New XPExplorerBar.TaskItem
        Me.TaskItem16 = New XPExplorerBar.TaskItem
        Me.TaskItem17 = New XPExplorerBar.TaskItem
        Me.TaskItem18 = New XPExplorerBar.TaskItem
        Me.Expando4 = New XPExplorerBar.Expando
        Me.TaskItem14 = New XPExplorerBar.TaskItem
        Me.TaskItem15 = New XPExplorerBar.TaskItem
        Me.TaskItem19 = New XPExplorerBar.TaskItem
        Me.TaskItem53 = New XPExplorerBar.TaskItem
        Me.TaskItem20 = New XPExplorerBar.TaskItem
        Me.Expando5 = New XPExplorerBar.Expando
        Me.TaskItem21 = New XPExplorerBar.TaskItem
        Me.TaskItem22 = New XPExplorerBar.TaskItem
        Me.TaskItem23 = New XPExplorerBar.TaskItem
        Me.TaskItem24 = New XPExplorerBar.TaskItem
        Me.TaskItem25 = New XPExplorerBar.TaskItem
        Me.TaskItem52 = New XPExplorerBar.TaskItem
        Me.TaskItem26 = New XPExplorerBar.TaskItem
        Me.Expando6 = New XPExplorerBar.Expando
        Me.TaskItem27 = New XPExplorerBar.TaskItem
        Me.TaskItem28 = New XPExplorerBar.TaskItem
        Me.TaskItem29 = New XPExplorerBar.TaskItem
        Me.TaskItem30 = New XPExplorerBar.TaskItem
        Me.TaskItem31 = New XPExplorerBar.TaskItem
        Me.TaskItem32 = New XPExplorerBar.TaskItem
        Me.TaskItem33 = New XPExplorerBar.TaskItem
        Me.TaskItem34 = New XPExplorerBar.TaskItem
        Me.Expando7 = New XPExplorerBar.Expando
        Me.TaskItem35 = New XPExplorerBar.TaskItem
        Me.TaskItem36 = New XPExplorerBar.TaskItem
        Me.TaskItem37 = New XPExplorerBar.TaskItem
        Me.TaskItem38 = New XPExplorerBar.TaskItem
        Me.TaskItem39 = New XPExplorerBar.TaskItem
        Me.TaskItem40 = New XPExplorerBar.TaskItem
        Me.TaskItem41 = New XPExplorerBar.TaskItem
        Me.TaskItem42 = New XPExplorerBar.TaskItem
        Me.TaskItem43 = New XPExplorerBar.TaskItem
        Me.Expando8 = New XPExplorerBar.Expando
        Me.TaskItem44 = New XPExplorerBar.TaskItem
        Me.TaskItem45 = New XPExplorerBar.TaskItem
        Me.TaskItem46 = New XPExplorerBar.TaskItem
        Me.TaskItem47 = New XPExplorerBar.TaskItem
        Me.Expando9 = New XPExplorerBar.Expando
        Me.TaskItem48 = New XPExplorerBar.TaskItem
        Me.TaskItem49 = New XPExplorerBar.TaskItem
        Me.TaskItem50 = New XPExplorerBar.TaskItem
        Me.TaskItem57 = New XPExplorerBar.TaskItem
        Me.Expando10 = New XPExplorerBar.Expando
        Me.TaskItem51 = New XPExplorerBar.TaskItem
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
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
        CType(Me.Expando6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando6.SuspendLayout()
        CType(Me.Expando7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando7.SuspendLayout()
        CType(Me.Expando8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando8.SuspendLayout()
        CType(Me.Expando9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando9.SuspendLayout()
        CType(Me.Expando10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando10.SuspendLayout()
        Me.SuspendLayout()
        '
        'WFrame1
        '
        Me.WFrame1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.WFrame1.BackgroundImage = CType(resources.GetObject("WFrame1.BackgroundImage"), System.Drawing.Image)
        Me.WFrame1.ControlPaneWidth = 200
        Me.WFrame1.ControlPaneWitdh = 200
        Me.WFrame1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WFrame1.FormFrameBorder = System.Windows.Forms.BorderStyle.Fixed3D
        Me.WFrame1.Location = New System.Drawing.Point(0, 0)
        Me.WFrame1.Name = "WFrame1"
        Me.WFrame1.Size = New System.Drawing.Size(816, 654)
        Me.WFrame1.SplitterColor = System.Drawing.Color.WhiteSmoke
        Me.WFrame1.SplitterMinExtra = 0
        Me.WFrame1.SplitterMinSize = 0
        Me.WFrame1.TabIndex = 0
        Me.WFrame1.TopPaneBkColor = System.Drawing.Color.WhiteSmoke
        Me.WFrame1.TopPaneHeight = 25
        '
        'TaskPane1
        '
        Me.TaskPane1.AutoScroll = True
        Me.TaskPane1.AutoScrollMargin = New System.Drawing.Size(12, 12)
        Me.TaskPane1.CustomSettings.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.TaskPane1.CustomSettings.GradientEndColor = System.Drawing.Color.WhiteSmoke
        Me.TaskPane1.CustomSettings.GradientStartColor = System.Drawing.Color.LightBlue
        Me.TaskPane1.Expandos.AddRange(New XPExplorerBar.Expando() {Me.Expando1, Me.Expando2, Me.Expando3, Me.Expando4, Me.Expando5, Me.Expando6, Me.Expando7, Me.Expando8, Me.Expando9, Me.Expando10})
        Me.TaskPane1.Location = New System.Drawing.Point(8, 24)
        Me.TaskPane1.Name = "TaskPane1"
        Me.TaskPane1.Size = New System.Drawing.Size(240, 560)
        Me.TaskPane1.TabIndex = 1
        Me.TaskPane1.Text = "DalvaniaMainMenu"
        '
        'Expando1
        '
        Me.Expando1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando1.Animate = True
        Me.Expando1.AutoLayout = True
        Me.Expando1.Collapsed = True
        Me.Expando1.CustomHeaderSettings.NormalGradientEndColor = System.Drawing.Color.SteelBlue
        Me.Expando1.CustomHeaderSettings.NormalGradientStartColor = System.Drawing.Color.AliceBlue
        Me.Expando1.CustomHeaderSettings.SpecialBorderColor = System.Drawing.Color.Silver
        Me.Expando1.CustomHeaderSettings.SpecialGradientEndColor = System.Drawing.Color.DimGray
        Me.Expando1.CustomHeaderSettings.SpecialGradientStartColor = System.Drawing.Color.WhiteSmoke
        Me.Expando1.CustomHeaderSettings.TitleGradient = True
        Me.Expando1.CustomHeaderSettings.TitleRadius = 5
        Me.Expando1.ExpandedHeight = 212
        Me.Expando1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando1.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem1, Me.TaskItem54, Me.TaskItem55, Me.TaskItem2, Me.TaskItem3, Me.TaskItem4, Me.TaskItem5, Me.TaskItem6})
        Me.Expando1.Location = New System.Drawing.Point(12, 12)
        Me.Expando1.Name = "Expando1"
        Me.Expando1.Size = New System.Drawing.Size(216, 23)
        Me.Expando1.TabIndex = 11
        Me.Expando1.Text = "Simple archives"
        Me.Expando1.TitleImage = CType(resources.GetObject("Expando1.TitleImage"), System.Drawing.Image)
        '
        'TaskItem1
        '
        Me.TaskItem1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem1.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem1.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem1.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem1.Image = CType(resources.GetObject("TaskItem1.Image"), System.Drawing.Image)
        Me.TaskItem1.Location = New System.Drawing.Point(12, 33)
        Me.TaskItem1.Name = "TaskItem1"
        Me.TaskItem1.Size = New System.Drawing.Size(190, 28)
        Me.TaskItem1.TabIndex = 0
        Me.TaskItem1.Text = "Compress-decompress advanced interface"
        Me.TaskItem1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem54
        '
        Me.TaskItem54.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem54.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem54.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem54.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem54.Image = CType(resources.GetObject("TaskItem54.Image"), System.Drawing.Image)
        Me.TaskItem54.Location = New System.Drawing.Point(12, 65)
        Me.TaskItem54.Name = "TaskItem54"
        Me.TaskItem54.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem54.TabIndex = 7
        Me.TaskItem54.Text = "Compress (Explorer style)"
        Me.TaskItem54.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem55
        '
        Me.TaskItem55.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem55.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem55.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem55.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem55.Image = CType(resources.GetObject("TaskItem55.Image"), System.Drawing.Image)
        Me.TaskItem55.Location = New System.Drawing.Point(12, 85)
        Me.TaskItem55.Name = "TaskItem55"
        Me.TaskItem55.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem55.TabIndex = 8
        Me.TaskItem55.Text = "Unpack archive (explorer style)"
        Me.TaskItem55.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem2
        '
        Me.TaskItem2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem2.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem2.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem2.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem2.Image = CType(resources.GetObject("TaskItem2.Image"), System.Drawing.Image)
        Me.TaskItem2.Location = New System.Drawing.Point(12, 105)
        Me.TaskItem2.Name = "TaskItem2"
        Me.TaskItem2.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem2.TabIndex = 1
        Me.TaskItem2.Text = "Compress simplified interface"
        Me.TaskItem2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem3
        '
        Me.TaskItem3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem3.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem3.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem3.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem3.Image = CType(resources.GetObject("TaskItem3.Image"), System.Drawing.Image)
        Me.TaskItem3.Location = New System.Drawing.Point(12, 125)
        Me.TaskItem3.Name = "TaskItem3"
        Me.TaskItem3.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem3.TabIndex = 2
        Me.TaskItem3.Text = "Decompress simplified interface"
        Me.TaskItem3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem4
        '
        Me.TaskItem4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem4.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem4.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem4.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem4.Image = CType(resources.GetObject("TaskItem4.Image"), System.Drawing.Image)
        Me.TaskItem4.Location = New System.Drawing.Point(12, 145)
        Me.TaskItem4.Name = "TaskItem4"
        Me.TaskItem4.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem4.TabIndex = 3
        Me.TaskItem4.Text = "Archive wizard"
        Me.TaskItem4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem5
        '
        Me.TaskItem5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem5.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem5.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem5.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem5.Image = CType(resources.GetObject("TaskItem5.Image"), System.Drawing.Image)
        Me.TaskItem5.Location = New System.Drawing.Point(12, 165)
        Me.TaskItem5.Name = "TaskItem5"
        Me.TaskItem5.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem5.TabIndex = 4
        Me.TaskItem5.Text = "Unpack wizard"
        Me.TaskItem5.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem6
        '
        Me.TaskItem6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem6.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem6.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem6.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem6.Image = CType(resources.GetObject("TaskItem6.Image"), System.Drawing.Image)
        Me.TaskItem6.ImageIndex = 4
        Me.TaskItem6.ImageList = Me.ImageList1
        Me.TaskItem6.Location = New System.Drawing.Point(12, 185)
        Me.TaskItem6.Name = "TaskItem6"
        Me.TaskItem6.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem6.TabIndex = 6
        Me.TaskItem6.Text = "Help"
        Me.TaskItem6.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Expando2
        '
        Me.Expando2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando2.Animate = True
        Me.Expando2.AutoLayout = True
        Me.Expando2.Collapsed = True
        Me.Expando2.CustomHeaderSettings.NormalGradientEndColor = System.Drawing.Color.SteelBlue
        Me.Expando2.CustomHeaderSettings.NormalGradientStartColor = System.Drawing.Color.AliceBlue
        Me.Expando2.CustomHeaderSettings.SpecialBorderColor = System.Drawing.Color.Silver
        Me.Expando2.CustomHeaderSettings.SpecialGradientEndColor = System.Drawing.Color.DimGray
        Me.Expando2.CustomHeaderSettings.SpecialGradientStartColor = System.Drawing.Color.WhiteSmoke
        Me.Expando2.CustomHeaderSettings.TitleGradient = True
        Me.Expando2.CustomHeaderSettings.TitleRadius = 5
        Me.Expando2.ExpandedHeight = 192
        Me.Expando2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando2.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem7, Me.TaskItem8, Me.TaskItem9, Me.TaskItem10, Me.TaskItem11, Me.TaskItem56, Me.TaskItem12})
        Me.Expando2.Location = New System.Drawing.Point(12, 47)
        Me.Expando2.Name = "Expando2"
        Me.Expando2.Size = New System.Drawing.Size(216, 23)
        Me.Expando2.TabIndex = 12
        Me.Expando2.Text = "Secure archives"
        Me.Expando2.TitleImage = CType(resources.GetObject("Expando2.TitleImage"), System.Drawing.Image)
        '
        'TaskItem7
        '
        Me.TaskItem7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem7.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem7.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem7.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem7.Image = CType(resources.GetObject("TaskItem7.Image"), System.Drawing.Image)
        Me.TaskItem7.Location = New System.Drawing.Point(12, 33)
        Me.TaskItem7.Name = "TaskItem7"
        Me.TaskItem7.Size = New System.Drawing.Size(190, 28)
        Me.TaskItem7.TabIndex = 0
        Me.TaskItem7.Text = "Secure archive advanced interface"
        Me.TaskItem7.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem8
        '
        Me.TaskItem8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem8.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem8.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem8.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem8.Image = CType(resources.GetObject("TaskItem8.Image"), System.Drawing.Image)
        Me.TaskItem8.Location = New System.Drawing.Point(12, 65)
        Me.TaskItem8.Name = "TaskItem8"
        Me.TaskItem8.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem8.TabIndex = 1
        Me.TaskItem8.Text = "Basic encryptor"
        Me.TaskItem8.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem9
        '
        Me.TaskItem9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem9.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem9.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem9.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem9.Image = CType(resources.GetObject("TaskItem9.Image"), System.Drawing.Image)
        Me.TaskItem9.Location = New System.Drawing.Point(12, 85)
        Me.TaskItem9.Name = "TaskItem9"
        Me.TaskItem9.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem9.TabIndex = 2
        Me.TaskItem9.Text = "Basic decryptor"
        Me.TaskItem9.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem10
        '
        Me.TaskItem10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem10.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem10.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem10.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem10.Image = CType(resources.GetObject("TaskItem10.Image"), System.Drawing.Image)
        Me.TaskItem10.Location = New System.Drawing.Point(12, 105)
        Me.TaskItem10.Name = "TaskItem10"
        Me.TaskItem10.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem10.TabIndex = 3
        Me.TaskItem10.Text = "Encrypt wizard"
        Me.TaskItem10.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem11
        '
        Me.TaskItem11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem11.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem11.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem11.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem11.Image = CType(resources.GetObject("TaskItem11.Image"), System.Drawing.Image)
        Me.TaskItem11.Location = New System.Drawing.Point(12, 125)
        Me.TaskItem11.Name = "TaskItem11"
        Me.TaskItem11.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem11.TabIndex = 4
        Me.TaskItem11.Text = "Decrypt wizard"
        Me.TaskItem11.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem56
        '
        Me.TaskItem56.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem56.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem56.Image = CType(resources.GetObject("TaskItem56.Image"), System.Drawing.Image)
        Me.TaskItem56.Location = New System.Drawing.Point(12, 145)
        Me.TaskItem56.Name = "TaskItem56"
        Me.TaskItem56.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem56.TabIndex = 7
        Me.TaskItem56.Text = "Public key manager"
        Me.TaskItem56.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem12
        '
        Me.TaskItem12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem12.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem12.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem12.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem12.Image = CType(resources.GetObject("TaskItem12.Image"), System.Drawing.Image)
        Me.TaskItem12.ImageIndex = 4
        Me.TaskItem12.ImageList = Me.ImageList1
        Me.TaskItem12.Location = New System.Drawing.Point(12, 165)
        Me.TaskItem12.Name = "TaskItem12"
        Me.TaskItem12.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem12.TabIndex = 6
        Me.TaskItem12.Text = "Help"
        Me.TaskItem12.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Expando3
        '
        Me.Expando3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando3.Animate = True
        Me.Expando3.AutoLayout = True
        Me.Expando3.Collapsed = True
        Me.Expando3.CustomHeaderSettings.NormalGradientEndColor = System.Drawing.Color.SteelBlue
        Me.Expando3.CustomHeaderSettings.NormalGradientStartColor = System.Drawing.Color.AliceBlue
        Me.Expando3.CustomHeaderSettings.SpecialBorderColor = System.Drawing.Color.Silver
        Me.Expando3.CustomHeaderSettings.SpecialGradientEndColor = System.Drawing.Color.DimGray
        Me.Expando3.CustomHeaderSettings.SpecialGradientStartColor = System.Drawing.Color.WhiteSmoke
        Me.Expando3.CustomHeaderSettings.TitleGradient = True
        Me.Expando3.CustomHeaderSettings.TitleRadius = 5
        Me.Expando3.ExpandedHeight = 132
        Me.Expando3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando3.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem13, Me.TaskItem16, Me.TaskItem17, Me.TaskItem18})
        Me.Expando3.Location = New System.Drawing.Point(12, 82)
        Me.Expando3.Name = "Expando3"
        Me.Expando3.Size = New System.Drawing.Size(216, 23)
        Me.Expando3.TabIndex = 13
        Me.Expando3.Text = "Stegano archives"
        Me.Expando3.TitleImage = CType(resources.GetObject("Expando3.TitleImage"), System.Drawing.Image)
        '
        'TaskItem13
        '
        Me.TaskItem13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem13.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem13.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem13.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem13.Image = CType(resources.GetObject("TaskItem13.Image"), System.Drawing.Image)
        Me.TaskItem13.Location = New System.Drawing.Point(12, 33)
        Me.TaskItem13.Name = "TaskItem13"
        Me.TaskItem13.Size = New System.Drawing.Size(190, 28)
        Me.TaskItem13.TabIndex = 0
        Me.TaskItem13.Text = "Stegano archive advanced interface"
        Me.TaskItem13.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem16
        '
        Me.TaskItem16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem16.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem16.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem16.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem16.Image = CType(resources.GetObject("TaskItem16.Image"), System.Drawing.Image)
        Me.TaskItem16.Location = New System.Drawing.Point(12, 65)
        Me.TaskItem16.Name = "TaskItem16"
        Me.TaskItem16.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem16.TabIndex = 3
        Me.TaskItem16.Text = "Hide wizard"
        Me.TaskItem16.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem17
        '
        Me.TaskItem17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem17.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem17.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem17.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem17.Image = CType(resources.GetObject("TaskItem17.Image"), System.Drawing.Image)
        Me.TaskItem17.Location = New System.Drawing.Point(12, 85)
        Me.TaskItem17.Name = "TaskItem17"
        Me.TaskItem17.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem17.TabIndex = 4
        Me.TaskItem17.Text = "Unhide wizard"
        Me.TaskItem17.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem18
        '
        Me.TaskItem18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem18.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem18.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem18.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem18.Image = CType(resources.GetObject("TaskItem18.Image"), System.Drawing.Image)
        Me.TaskItem18.ImageIndex = 4
        Me.TaskItem18.ImageList = Me.ImageList1
        Me.TaskItem18.Location = New System.Drawing.Point(12, 105)
        Me.TaskItem18.Name = "TaskItem18"
        Me.TaskItem18.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem18.TabIndex = 6
        Me.TaskItem18.Text = "Help"
        Me.TaskItem18.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Expando4
        '
        Me.Expando4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando4.Animate = True
        Me.Expando4.AutoLayout = True
        Me.Expando4.Collapsed = True
        Me.Expando4.CustomHeaderSettings.NormalGradientEndColor = System.Drawing.Color.SteelBlue
        Me.Expando4.CustomHeaderSettings.NormalGradientStartColor = System.Drawing.Color.AliceBlue
        Me.Expando4.CustomHeaderSettings.SpecialBorderColor = System.Drawing.Color.Silver
        Me.Expando4.CustomHeaderSettings.SpecialGradientEndColor = System.Drawing.Color.DimGray
        Me.Expando4.CustomHeaderSettings.SpecialGradientStartColor = System.Drawing.Color.WhiteSmoke
        Me.Expando4.CustomHeaderSettings.TitleGradient = True
        Me.Expando4.CustomHeaderSettings.TitleRadius = 5
        Me.Expando4.ExpandedHeight = 140
        Me.Expando4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando4.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem14, Me.TaskItem15, Me.TaskItem19, Me.TaskItem53, Me.TaskItem20})
        Me.Expando4.Location = New System.Drawing.Point(12, 117)
        Me.Expando4.Name = "Expando4"
        Me.Expando4.Size = New System.Drawing.Size(216, 23)
        Me.Expando4.TabIndex = 14
        Me.Expando4.Text = "Shredder"
        Me.Expando4.TitleImage = CType(resources.GetObject("Expando4.TitleImage"), System.Drawing.Image)
        '
        'TaskItem14
        '
        Me.TaskItem14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem14.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem14.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem14.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem14.Image = CType(resources.GetObject("TaskItem14.Image"), System.Drawing.Image)
        Me.TaskItem14.ImageIndex = 9
        Me.TaskItem14.ImageList = Me.ImageList1
        Me.TaskItem14.Location = New System.Drawing.Point(12, 33)
        Me.TaskItem14.Name = "TaskItem14"
        Me.TaskItem14.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem14.TabIndex = 0
        Me.TaskItem14.Text = "Secure delete files"
        Me.TaskItem14.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem15
        '
        Me.TaskItem15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem15.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem15.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem15.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem15.Image = CType(resources.GetObject("TaskItem15.Image"), System.Drawing.Image)
        Me.TaskItem15.ImageIndex = 8
        Me.TaskItem15.ImageList = Me.ImageList1
        Me.TaskItem15.Location = New System.Drawing.Point(12, 53)
        Me.TaskItem15.Name = "TaskItem15"
        Me.TaskItem15.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem15.TabIndex = 3
        Me.TaskItem15.Text = "System cleaner"
        Me.TaskItem15.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem19
        '
        Me.TaskItem19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem19.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem19.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem19.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem19.Image = CType(resources.GetObject("TaskItem19.Image"), System.Drawing.Image)
        Me.TaskItem19.ImageIndex = 8
        Me.TaskItem19.ImageList = Me.ImageList1
        Me.TaskItem19.Location = New System.Drawing.Point(12, 73)
        Me.TaskItem19.Name = "TaskItem19"
        Me.TaskItem19.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem19.TabIndex = 4
        Me.TaskItem19.Text = "Secure delete wizard"
        Me.TaskItem19.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem53
        '
        Me.TaskItem53.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem53.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem53.Image = CType(resources.GetObject("TaskItem53.Image"), System.Drawing.Image)
        Me.TaskItem53.ImageIndex = 9
        Me.TaskItem53.ImageList = Me.ImageList1
        Me.TaskItem53.Location = New System.Drawing.Point(12, 93)
        Me.TaskItem53.Name = "TaskItem53"
        Me.TaskItem53.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem53.TabIndex = 7
        Me.TaskItem53.Text = "Shredder tree"
        Me.TaskItem53.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem20
        '
        Me.TaskItem20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem20.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem20.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem20.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem20.Image = CType(resources.GetObject("TaskItem20.Image"), System.Drawing.Image)
        Me.TaskItem20.ImageIndex = 4
        Me.TaskItem20.ImageList = Me.ImageList1
        Me.TaskItem20.Location = New System.Drawing.Point(12, 113)
        Me.TaskItem20.Name = "TaskItem20"
        Me.TaskItem20.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem20.TabIndex = 6
        Me.TaskItem20.Text = "Help"
        Me.TaskItem20.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Expando5
        '
        Me.Expando5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando5.Animate = True
        Me.Expando5.AutoLayout = True
        Me.Expando5.Collapsed = True
        Me.Expando5.CustomHeaderSettings.NormalGradientEndColor = System.Drawing.Color.SteelBlue
        Me.Expando5.CustomHeaderSettings.NormalGradientStartColor = System.Drawing.Color.AliceBlue
        Me.Expando5.CustomHeaderSettings.SpecialBorderColor = System.Drawing.Color.Silver
        Me.Expando5.CustomHeaderSettings.SpecialGradientEndColor = System.Drawing.Color.DimGray
        Me.Expando5.CustomHeaderSettings.SpecialGradientStartColor = System.Drawing.Color.WhiteSmoke
        Me.Expando5.CustomHeaderSettings.TitleGradient = True
        Me.Expando5.CustomHeaderSettings.TitleRadius = 5
        Me.Expando5.ExpandedHeight = 180
        Me.Expando5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando5.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem21, Me.TaskItem22, Me.TaskItem23, Me.TaskItem24, Me.TaskItem25, Me.TaskItem52, Me.TaskItem26})
        Me.Expando5.Location = New System.Drawing.Point(12, 152)
        Me.Expando5.Name = "Expando5"
        Me.Expando5.Size = New System.Drawing.Size(216, 23)
        Me.Expando5.TabIndex = 15
        Me.Expando5.Text = "Backup tools"
        Me.Expando5.TitleImage = CType(resources.GetObject("Expando5.TitleImage"), System.Drawing.Image)
        '
        'TaskItem21
        '
        Me.TaskItem21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem21.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem21.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem21.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem21.Image = CType(resources.GetObject("TaskItem21.Image"), System.Drawing.Image)
        Me.TaskItem21.Location = New System.Drawing.Point(12, 33)
        Me.TaskItem21.Name = "TaskItem21"
        Me.TaskItem21.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem21.TabIndex = 0
        Me.TaskItem21.Text = "Folder backup"
        Me.TaskItem21.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem22
        '
        Me.TaskItem22.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem22.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem22.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem22.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem22.Image = CType(resources.GetObject("TaskItem22.Image"), System.Drawing.Image)
        Me.TaskItem22.Location = New System.Drawing.Point(12, 53)
        Me.TaskItem22.Name = "TaskItem22"
        Me.TaskItem22.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem22.TabIndex = 1
        Me.TaskItem22.Text = "CD burn"
        Me.TaskItem22.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem23
        '
        Me.TaskItem23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem23.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem23.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem23.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem23.Image = CType(resources.GetObject("TaskItem23.Image"), System.Drawing.Image)
        Me.TaskItem23.Location = New System.Drawing.Point(12, 73)
        Me.TaskItem23.Name = "TaskItem23"
        Me.TaskItem23.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem23.TabIndex = 2
        Me.TaskItem23.Text = "FTP upload/download"
        Me.TaskItem23.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem24
        '
        Me.TaskItem24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem24.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem24.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem24.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem24.Image = CType(resources.GetObject("TaskItem24.Image"), System.Drawing.Image)
        Me.TaskItem24.Location = New System.Drawing.Point(12, 93)
        Me.TaskItem24.Name = "TaskItem24"
        Me.TaskItem24.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem24.TabIndex = 3
        Me.TaskItem24.Text = "Direct mail"
        Me.TaskItem24.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem25
        '
        Me.TaskItem25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem25.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem25.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem25.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem25.Image = CType(resources.GetObject("TaskItem25.Image"), System.Drawing.Image)
        Me.TaskItem25.Location = New System.Drawing.Point(12, 113)
        Me.TaskItem25.Name = "TaskItem25"
        Me.TaskItem25.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem25.TabIndex = 4
        Me.TaskItem25.Text = "HTTP download"
        Me.TaskItem25.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem52
        '
        Me.TaskItem52.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem52.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem52.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem52.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem52.Image = CType(resources.GetObject("TaskItem52.Image"), System.Drawing.Image)
        Me.TaskItem52.ImageIndex = 10
        Me.TaskItem52.ImageList = Me.ImageList1
        Me.TaskItem52.Location = New System.Drawing.Point(12, 133)
        Me.TaskItem52.Name = "TaskItem52"
        Me.TaskItem52.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem52.TabIndex = 6
        Me.TaskItem52.Text = "Quick text documents"
        Me.TaskItem52.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem26
        '
        Me.TaskItem26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem26.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem26.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem26.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem26.Image = CType(resources.GetObject("TaskItem26.Image"), System.Drawing.Image)
        Me.TaskItem26.ImageIndex = 4
        Me.TaskItem26.ImageList = Me.ImageList1
        Me.TaskItem26.Location = New System.Drawing.Point(12, 153)
        Me.TaskItem26.Name = "TaskItem26"
        Me.TaskItem26.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem26.TabIndex = 7
        Me.TaskItem26.Text = "Help"
        Me.TaskItem26.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Expando6
        '
        Me.Expando6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando6.Animate = True
        Me.Expando6.AutoLayout = True
        Me.Expando6.Collapsed = True
        Me.Expando6.CustomHeaderSettings.NormalGradientEndColor = System.Drawing.Color.SteelBlue
        Me.Expando6.CustomHeaderSettings.NormalGradientStartColor = System.Drawing.Color.AliceBlue
        Me.Expando6.CustomHeaderSettings.SpecialBorderColor = System.Drawing.Color.Silver
        Me.Expando6.CustomHeaderSettings.SpecialGradientEndColor = System.Drawing.Color.DimGray
        Me.Expando6.CustomHeaderSettings.SpecialGradientStartColor = System.Drawing.Color.WhiteSmoke
        Me.Expando6.CustomHeaderSettings.TitleGradient = True
        Me.Expando6.CustomHeaderSettings.TitleRadius = 5
        Me.Expando6.ExpandedHeight = 200
        Me.Expando6.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando6.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem27, Me.TaskItem28, Me.TaskItem29, Me.TaskItem30, Me.TaskItem31, Me.TaskItem32, Me.TaskItem33, Me.TaskItem34})
        Me.Expando6.Location = New System.Drawing.Point(12, 187)
        Me.Expando6.Name = "Expando6"
        Me.Expando6.Size = New System.Drawing.Size(216, 23)
        Me.Expando6.TabIndex = 16
        Me.Expando6.Text = "Wizards"
        Me.Expando6.TitleImage = CType(resources.GetObject("Expando6.TitleImage"), System.Drawing.Image)
        '
        'TaskItem27
        '
        Me.TaskItem27.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem27.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem27.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem27.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem27.Image = CType(resources.GetObject("TaskItem27.Image"), System.Drawing.Image)
        Me.TaskItem27.Location = New System.Drawing.Point(12, 33)
        Me.TaskItem27.Name = "TaskItem27"
        Me.TaskItem27.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem27.TabIndex = 0
        Me.TaskItem27.Text = "New archive wizard"
        Me.TaskItem27.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem28
        '
        Me.TaskItem28.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem28.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem28.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem28.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem28.Image = CType(resources.GetObject("TaskItem28.Image"), System.Drawing.Image)
        Me.TaskItem28.Location = New System.Drawing.Point(12, 53)
        Me.TaskItem28.Name = "TaskItem28"
        Me.TaskItem28.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem28.TabIndex = 1
        Me.TaskItem28.Text = "Unpack archive wizard"
        Me.TaskItem28.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem29
        '
        Me.TaskItem29.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem29.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem29.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem29.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem29.Image = CType(resources.GetObject("TaskItem29.Image"), System.Drawing.Image)
        Me.TaskItem29.Location = New System.Drawing.Point(12, 73)
        Me.TaskItem29.Name = "TaskItem29"
        Me.TaskItem29.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem29.TabIndex = 2
        Me.TaskItem29.Text = "Encrypted archive wizard"
        Me.TaskItem29.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem30
        '
        Me.TaskItem30.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem30.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem30.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem30.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem30.Image = CType(resources.GetObject("TaskItem30.Image"), System.Drawing.Image)
        Me.TaskItem30.Location = New System.Drawing.Point(12, 93)
        Me.TaskItem30.Name = "TaskItem30"
        Me.TaskItem30.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem30.TabIndex = 3
        Me.TaskItem30.Text = "Decrypt secure archive wizard"
        Me.TaskItem30.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem31
        '
        Me.TaskItem31.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem31.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem31.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem31.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem31.Image = CType(resources.GetObject("TaskItem31.Image"), System.Drawing.Image)
        Me.TaskItem31.Location = New System.Drawing.Point(12, 113)
        Me.TaskItem31.Name = "TaskItem31"
        Me.TaskItem31.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem31.TabIndex = 4
        Me.TaskItem31.Text = "Hide wizard"
        Me.TaskItem31.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem32
        '
        Me.TaskItem32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem32.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem32.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem32.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem32.Image = CType(resources.GetObject("TaskItem32.Image"), System.Drawing.Image)
        Me.TaskItem32.Location = New System.Drawing.Point(12, 133)
        Me.TaskItem32.Name = "TaskItem32"
        Me.TaskItem32.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem32.TabIndex = 6
        Me.TaskItem32.Text = "Unhide wizard"
        Me.TaskItem32.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem33
        '
        Me.TaskItem33.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem33.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem33.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem33.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem33.Image = CType(resources.GetObject("TaskItem33.Image"), System.Drawing.Image)
        Me.TaskItem33.Location = New System.Drawing.Point(12, 153)
        Me.TaskItem33.Name = "TaskItem33"
        Me.TaskItem33.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem33.TabIndex = 7
        Me.TaskItem33.Text = "Secure delete wizard"
        Me.TaskItem33.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem34
        '
        Me.TaskItem34.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem34.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem34.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem34.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem34.Image = CType(resources.GetObject("TaskItem34.Image"), System.Drawing.Image)
        Me.TaskItem34.ImageIndex = 4
        Me.TaskItem34.ImageList = Me.ImageList1
        Me.TaskItem34.Location = New System.Drawing.Point(12, 173)
        Me.TaskItem34.Name = "TaskItem34"
        Me.TaskItem34.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem34.TabIndex = 8
        Me.TaskItem34.Text = "Help"
        Me.TaskItem34.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Expando7
        '
        Me.Expando7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando7.Animate = True
        Me.Expando7.AutoLayout = True
        Me.Expando7.Collapsed = True
        Me.Expando7.CustomHeaderSettings.NormalGradientEndColor = System.Drawing.Color.SteelBlue
        Me.Expando7.CustomHeaderSettings.NormalGradientStartColor = System.Drawing.Color.AliceBlue
        Me.Expando7.CustomHeaderSettings.SpecialBorderColor = System.Drawing.Color.Silver
        Me.Expando7.CustomHeaderSettings.SpecialGradientEndColor = System.Drawing.Color.DimGray
        Me.Expando7.CustomHeaderSettings.SpecialGradientStartColor = System.Drawing.Color.WhiteSmoke
        Me.Expando7.CustomHeaderSettings.TitleGradient = True
        Me.Expando7.CustomHeaderSettings.TitleRadius = 5
        Me.Expando7.ExpandedHeight = 232
        Me.Expando7.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando7.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem35, Me.TaskItem36, Me.TaskItem37, Me.TaskItem38, Me.TaskItem39, Me.TaskItem40, Me.TaskItem41, Me.TaskItem42, Me.TaskItem43})
        Me.Expando7.Location = New System.Drawing.Point(12, 222)
        Me.Expando7.Name = "Expando7"
        Me.Expando7.Size = New System.Drawing.Size(216, 23)
        Me.Expando7.TabIndex = 17
        Me.Expando7.Text = "Other tools and system info"
        Me.Expando7.TitleImage = CType(resources.GetObject("Expando7.TitleImage"), System.Drawing.Image)
        '
        'TaskItem35
        '
        Me.TaskItem35.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem35.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem35.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem35.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem35.Image = CType(resources.GetObject("TaskItem35.Image"), System.Drawing.Image)
        Me.TaskItem35.Location = New System.Drawing.Point(12, 33)
        Me.TaskItem35.Name = "TaskItem35"
        Me.TaskItem35.Size = New System.Drawing.Size(190, 28)
        Me.TaskItem35.TabIndex = 0
        Me.TaskItem35.Text = "Task manager (Processes viewer)"
        Me.TaskItem35.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem36
        '
        Me.TaskItem36.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem36.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem36.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem36.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem36.Image = CType(resources.GetObject("TaskItem36.Image"), System.Drawing.Image)
        Me.TaskItem36.Location = New System.Drawing.Point(12, 65)
        Me.TaskItem36.Name = "TaskItem36"
        Me.TaskItem36.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem36.TabIndex = 1
        Me.TaskItem36.Text = "Services manager"
        Me.TaskItem36.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem37
        '
        Me.TaskItem37.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem37.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem37.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem37.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem37.Image = CType(resources.GetObject("TaskItem37.Image"), System.Drawing.Image)
        Me.TaskItem37.Location = New System.Drawing.Point(12, 85)
        Me.TaskItem37.Name = "TaskItem37"
        Me.TaskItem37.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem37.TabIndex = 2
        Me.TaskItem37.Text = "Environment viewer"
        Me.TaskItem37.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem38
        '
        Me.TaskItem38.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem38.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem38.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem38.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem38.Image = CType(resources.GetObject("TaskItem38.Image"), System.Drawing.Image)
        Me.TaskItem38.Location = New System.Drawing.Point(12, 105)
        Me.TaskItem38.Name = "TaskItem38"
        Me.TaskItem38.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem38.TabIndex = 3
        Me.TaskItem38.Text = "Registry editor"
        Me.TaskItem38.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem39
        '
        Me.TaskItem39.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem39.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem39.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem39.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem39.Image = CType(resources.GetObject("TaskItem39.Image"), System.Drawing.Image)
        Me.TaskItem39.Location = New System.Drawing.Point(12, 125)
        Me.TaskItem39.Name = "TaskItem39"
        Me.TaskItem39.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem39.TabIndex = 4
        Me.TaskItem39.Text = "Events log viewer"
        Me.TaskItem39.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem40
        '
        Me.TaskItem40.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem40.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem40.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem40.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem40.Image = CType(resources.GetObject("TaskItem40.Image"), System.Drawing.Image)
        Me.TaskItem40.Location = New System.Drawing.Point(12, 145)
        Me.TaskItem40.Name = "TaskItem40"
        Me.TaskItem40.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem40.TabIndex = 6
        Me.TaskItem40.Text = "ADS Scanner"
        Me.TaskItem40.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem41
        '
        Me.TaskItem41.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem41.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem41.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem41.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem41.Image = CType(resources.GetObject("TaskItem41.Image"), System.Drawing.Image)
        Me.TaskItem41.Location = New System.Drawing.Point(12, 165)
        Me.TaskItem41.Name = "TaskItem41"
        Me.TaskItem41.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem41.TabIndex = 7
        Me.TaskItem41.Text = "Windows viewer"
        Me.TaskItem41.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem42
        '
        Me.TaskItem42.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem42.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem42.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem42.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem42.Image = CType(resources.GetObject("TaskItem42.Image"), System.Drawing.Image)
        Me.TaskItem42.Location = New System.Drawing.Point(12, 185)
        Me.TaskItem42.Name = "TaskItem42"
        Me.TaskItem42.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem42.TabIndex = 8
        Me.TaskItem42.Text = "Find files and folders"
        Me.TaskItem42.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem43
        '
        Me.TaskItem43.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem43.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem43.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem43.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem43.Image = CType(resources.GetObject("TaskItem43.Image"), System.Drawing.Image)
        Me.TaskItem43.ImageIndex = 4
        Me.TaskItem43.ImageList = Me.ImageList1
        Me.TaskItem43.Location = New System.Drawing.Point(12, 205)
        Me.TaskItem43.Name = "TaskItem43"
        Me.TaskItem43.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem43.TabIndex = 9
        Me.TaskItem43.Text = "Help"
        Me.TaskItem43.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Expando8
        '
        Me.Expando8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando8.Animate = True
        Me.Expando8.AutoLayout = True
        Me.Expando8.Collapsed = True
        Me.Expando8.CustomHeaderSettings.NormalGradientEndColor = System.Drawing.Color.SteelBlue
        Me.Expando8.CustomHeaderSettings.NormalGradientStartColor = System.Drawing.Color.AliceBlue
        Me.Expando8.CustomHeaderSettings.SpecialBorderColor = System.Drawing.Color.Silver
        Me.Expando8.CustomHeaderSettings.SpecialGradientEndColor = System.Drawing.Color.DimGray
        Me.Expando8.CustomHeaderSettings.SpecialGradientStartColor = System.Drawing.Color.WhiteSmoke
        Me.Expando8.CustomHeaderSettings.TitleGradient = True
        Me.Expando8.CustomHeaderSettings.TitleRadius = 5
        Me.Expando8.ExpandedHeight = 120
        Me.Expando8.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando8.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem44, Me.TaskItem45, Me.TaskItem46, Me.TaskItem47})
        Me.Expando8.Location = New System.Drawing.Point(12, 257)
        Me.Expando8.Name = "Expando8"
        Me.Expando8.Size = New System.Drawing.Size(216, 23)
        Me.Expando8.TabIndex = 18
        Me.Expando8.Text = "Help"
        Me.Expando8.TitleImage = CType(resources.GetObject("Expando8.TitleImage"), System.Drawing.Image)
        '
        'TaskItem44
        '
        Me.TaskItem44.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem44.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem44.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem44.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem44.Image = CType(resources.GetObject("TaskItem44.Image"), System.Drawing.Image)
        Me.TaskItem44.ImageIndex = 4
        Me.TaskItem44.ImageList = Me.ImageList1
        Me.TaskItem44.Location = New System.Drawing.Point(12, 33)
        Me.TaskItem44.Name = "TaskItem44"
        Me.TaskItem44.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem44.TabIndex = 0
        Me.TaskItem44.Text = "Help"
        Me.TaskItem44.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem45
        '
        Me.TaskItem45.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem45.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem45.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem45.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem45.Image = CType(resources.GetObject("TaskItem45.Image"), System.Drawing.Image)
        Me.TaskItem45.ImageIndex = 6
        Me.TaskItem45.ImageList = Me.ImageList1
        Me.TaskItem45.Location = New System.Drawing.Point(12, 53)
        Me.TaskItem45.Name = "TaskItem45"
        Me.TaskItem45.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem45.TabIndex = 3
        Me.TaskItem45.Text = "About"
        Me.TaskItem45.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem46
        '
        Me.TaskItem46.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem46.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem46.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem46.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem46.Image = CType(resources.GetObject("TaskItem46.Image"), System.Drawing.Image)
        Me.TaskItem46.ImageIndex = 7
        Me.TaskItem46.ImageList = Me.ImageList1
        Me.TaskItem46.Location = New System.Drawing.Point(12, 73)
        Me.TaskItem46.Name = "TaskItem46"
        Me.TaskItem46.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem46.TabIndex = 4
        Me.TaskItem46.Text = "Copyright"
        Me.TaskItem46.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem47
        '
        Me.TaskItem47.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem47.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem47.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem47.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem47.Image = CType(resources.GetObject("TaskItem47.Image"), System.Drawing.Image)
        Me.TaskItem47.ImageIndex = 0
        Me.TaskItem47.ImageList = Me.ImageList1
        Me.TaskItem47.Location = New System.Drawing.Point(12, 93)
        Me.TaskItem47.Name = "TaskItem47"
        Me.TaskItem47.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem47.TabIndex = 6
        Me.TaskItem47.Text = "Licence"
        Me.TaskItem47.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Expando9
        '
        Me.Expando9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando9.Animate = True
        Me.Expando9.AutoLayout = True
        Me.Expando9.Collapsed = True
        Me.Expando9.CustomHeaderSettings.NormalGradientEndColor = System.Drawing.Color.SteelBlue
        Me.Expando9.CustomHeaderSettings.NormalGradientStartColor = System.Drawing.Color.AliceBlue
        Me.Expando9.CustomHeaderSettings.SpecialBorderColor = System.Drawing.Color.Silver
        Me.Expando9.CustomHeaderSettings.SpecialGradientEndColor = System.Drawing.Color.DimGray
        Me.Expando9.CustomHeaderSettings.SpecialGradientStartColor = System.Drawing.Color.WhiteSmoke
        Me.Expando9.CustomHeaderSettings.TitleGradient = True
        Me.Expando9.CustomHeaderSettings.TitleRadius = 5
        Me.Expando9.ExpandedHeight = 120
        Me.Expando9.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando9.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem48, Me.TaskItem49, Me.TaskItem50, Me.TaskItem57})
        Me.Expando9.Location = New System.Drawing.Point(12, 292)
        Me.Expando9.Name = "Expando9"
        Me.Expando9.Size = New System.Drawing.Size(216, 23)
        Me.Expando9.TabIndex = 19
        Me.Expando9.Text = "Switch interface"
        Me.Expando9.TitleImage = CType(resources.GetObject("Expando9.TitleImage"), System.Drawing.Image)
        '
        'TaskItem48
        '
        Me.TaskItem48.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem48.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem48.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem48.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem48.Image = CType(resources.GetObject("TaskItem48.Image"), System.Drawing.Image)
        Me.TaskItem48.Location = New System.Drawing.Point(12, 33)
        Me.TaskItem48.Name = "TaskItem48"
        Me.TaskItem48.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem48.TabIndex = 0
        Me.TaskItem48.Text = "Classic interface"
        Me.TaskItem48.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem49
        '
        Me.TaskItem49.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem49.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem49.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem49.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem49.Image = CType(resources.GetObject("TaskItem49.Image"), System.Drawing.Image)
        Me.TaskItem49.Location = New System.Drawing.Point(12, 53)
        Me.TaskItem49.Name = "TaskItem49"
        Me.TaskItem49.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem49.TabIndex = 3
        Me.TaskItem49.Text = "Switchboard interface"
        Me.TaskItem49.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem50
        '
        Me.TaskItem50.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem50.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem50.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem50.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem50.Image = CType(resources.GetObject("TaskItem50.Image"), System.Drawing.Image)
        Me.TaskItem50.Location = New System.Drawing.Point(12, 73)
        Me.TaskItem50.Name = "TaskItem50"
        Me.TaskItem50.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem50.TabIndex = 4
        Me.TaskItem50.Text = "All in one interface"
        Me.TaskItem50.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem57
        '
        Me.TaskItem57.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem57.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem57.Image = CType(resources.GetObject("TaskItem57.Image"), System.Drawing.Image)
        Me.TaskItem57.Location = New System.Drawing.Point(12, 93)
        Me.TaskItem57.Name = "TaskItem57"
        Me.TaskItem57.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem57.TabIndex = 5
        Me.TaskItem57.Text = "Password keeper"
        Me.TaskItem57.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Expando10
        '
        Me.Expando10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Expando10.Animate = True
        Me.Expando10.AutoLayout = True
        Me.Expando10.Collapsed = True
        Me.Expando10.CustomHeaderSettings.NormalGradientEndColor = System.Drawing.Color.SteelBlue
        Me.Expando10.CustomHeaderSettings.NormalGradientStartColor = System.Drawing.Color.AliceBlue
        Me.Expando10.CustomHeaderSettings.SpecialBorderColor = System.Drawing.Color.Silver
        Me.Expando10.CustomHeaderSettings.SpecialGradientEndColor = System.Drawing.Color.DimGray
        Me.Expando10.CustomHeaderSettings.SpecialGradientStartColor = System.Drawing.Color.WhiteSmoke
        Me.Expando10.CustomHeaderSettings.TitleGradient = True
        Me.Expando10.CustomHeaderSettings.TitleRadius = 5
        Me.Expando10.ExpandedHeight = 60
        Me.Expando10.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando10.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem51})
        Me.Expando10.Location = New System.Drawing.Point(12, 327)
        Me.Expando10.Name = "Expando10"
        Me.Expando10.Size = New System.Drawing.Size(216, 23)
        Me.Expando10.TabIndex = 20
        Me.Expando10.Text = "Quit application"
        Me.Expando10.TitleImage = CType(resources.GetObject("Expando10.TitleImage"), System.Drawing.Image)
        '
        'TaskItem51
        '
        Me.TaskItem51.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskItem51.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem51.CustomSettings.HotLinkColor = System.Drawing.Color.Red
        Me.TaskItem51.CustomSettings.LinkColor = System.Drawing.Color.SteelBlue
        Me.TaskItem51.Image = CType(resources.GetObject("TaskItem51.Image"), System.Drawing.Image)
        Me.TaskItem51.ImageIndex = 4
        Me.TaskItem51.ImageList = Me.ImageList1
        Me.TaskItem51.Location = New System.Drawing.Point(12, 33)
        Me.TaskItem51.Name = "TaskItem51"
        Me.TaskItem51.Size = New System.Drawing.Size(190, 16)
        Me.TaskItem51.TabIndex = 0
        Me.TaskItem51.Text = "Quit application"
        Me.TaskItem51.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8})
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 624)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(816, 30)
        Me.ToolBar1.TabIndex = 2
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 8
        Me.ToolBarButton1.Tag = "0"
        Me.ToolBarButton1.Text = "Expand all"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Tag = "1"
        Me.ToolBarButton2.Text = "Collapse all"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton3.Tag = ""
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 0
        Me.ToolBarButton4.Tag = "2"
        Me.ToolBarButton4.Text = "Classic"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 5
        Me.ToolBarButton5.Tag = "3"
        Me.ToolBarButton5.Text = "Switchboard"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 0
        Me.ToolBarButton6.Tag = "4"
        Me.ToolBarButton6.Text = "All in one"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 2
        Me.ToolBarButton8.Tag = "5"
        Me.ToolBarButton8.Text = "Quit application"
        '
        'DinamicFrm3
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(816, 654)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.TaskPane1)
        Me.Controls.Add(Me.WFrame1)
        Me.Name = "DinamicFrm3"
        Me.Text = "Dalvania"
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
        CType(Me.Expando6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando6.ResumeLayout(False)
        CType(Me.Expando7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando7.ResumeLayout(False)
        CType(Me.Expando8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando8.ResumeLayout(False)
        CType(Me.Expando9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando9.ResumeLayout(False)
        CType(Me.Expando10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando10.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
