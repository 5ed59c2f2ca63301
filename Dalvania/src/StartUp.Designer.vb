Partial Class StartUp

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

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents WOutlookBar1 As LumiSoft.UI.Controls.WOutlookBar.WOutlookBar
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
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
    Friend WithEvents WFrame1 As LumiSoft.UI.Controls.WFrame
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(StartUp))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.WOutlookBar1 = New LumiSoft.UI.Controls.WOutlookBar.WOutlookBar
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton
        Me.WFrame1 = New LumiSoft.UI.Controls.WFrame
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'WOutlookBar1
        '
        Me.WOutlookBar1.AllowItemsStuck = False
        Me.WOutlookBar1.BackColor = System.Drawing.Color.White
        Me.WOutlookBar1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WOutlookBar1.ForeColor = System.Drawing.Color.SteelBlue
        Me.WOutlookBar1.ImageList = Me.ImageList1
        Me.WOutlookBar1.ImageListSmall = Me.ImageList1
        Me.WOutlookBar1.Location = New System.Drawing.Point(8, 240)
        Me.WOutlookBar1.Name = "WOutlookBar1"
        Me.WOutlookBar1.Size = New System.Drawing.Size(144, 272)
        Me.WOutlookBar1.TabIndex = 6
        Me.WOutlookBar1.UseStaticViewStyle = False
        Me.WOutlookBar1.ViewStyle.BarClientAreaColor = System.Drawing.Color.LightSlateGray
        Me.WOutlookBar1.ViewStyle.BarColor = System.Drawing.Color.WhiteSmoke
        Me.WOutlookBar1.ViewStyle.BarHotColor = System.Drawing.Color.WhiteSmoke
        Me.WOutlookBar1.ViewStyle.BarHotTextColor = System.Drawing.Color.DimGray
        Me.WOutlookBar1.ViewStyle.BarItemHotTextColor = System.Drawing.Color.DodgerBlue
        Me.WOutlookBar1.ViewStyle.BarItemSelectedTextColor = System.Drawing.Color.LightSlateGray
        Me.WOutlookBar1.ViewStyle.BarItemsStyle = LumiSoft.UI.Controls.WOutlookBar.ItemsStyle.FlatStyle
        Me.WOutlookBar1.ViewStyle.BarItemTextColor = System.Drawing.Color.WhiteSmoke
        Me.WOutlookBar1.ViewStyle.BarTextColor = System.Drawing.Color.DimGray
        Me.WOutlookBar1.ViewStyle.EditColor = System.Drawing.Color.LightGray
        Me.WOutlookBar1.ViewStyle.Text3DColor = System.Drawing.Color.WhiteSmoke
        Me.WOutlookBar1.ViewStyle.TextColor = System.Drawing.Color.WhiteSmoke
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton10})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(20, 100)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(792, 43)
        Me.ToolBar1.TabIndex = 7
        Me.ToolBar1.Wrappable = False
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 11
        Me.ToolBarButton1.Tag = "0"
        Me.ToolBarButton1.Text = "Simple archives"
        Me.ToolBarButton1.ToolTipText = "Simple archives"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 12
        Me.ToolBarButton2.Tag = "1"
        Me.ToolBarButton2.Text = "Secure archives"
        Me.ToolBarButton2.ToolTipText = "Secure archives"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 13
        Me.ToolBarButton3.Tag = "2"
        Me.ToolBarButton3.Text = "Stegano archives"
        Me.ToolBarButton3.ToolTipText = "Stegano archives"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 14
        Me.ToolBarButton4.Tag = "3"
        Me.ToolBarButton4.Text = "Shredder"
        Me.ToolBarButton4.ToolTipText = "Shredder"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 15
        Me.ToolBarButton5.Tag = "4"
        Me.ToolBarButton5.Text = "Backup tools"
        Me.ToolBarButton5.ToolTipText = "Backup tools"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 17
        Me.ToolBarButton6.Tag = "5"
        Me.ToolBarButton6.Text = "Wizards"
        Me.ToolBarButton6.ToolTipText = "Wizards"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 16
        Me.ToolBarButton7.Tag = "6"
        Me.ToolBarButton7.Text = "System settings"
        Me.ToolBarButton7.ToolTipText = "System settings"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 4
        Me.ToolBarButton8.Tag = "7"
        Me.ToolBarButton8.Text = "Help"
        Me.ToolBarButton8.ToolTipText = "Help"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 5
        Me.ToolBarButton9.Tag = "8"
        Me.ToolBarButton9.Text = "Switch interface"
        Me.ToolBarButton9.ToolTipText = "Switch interface"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.ImageIndex = 2
        Me.ToolBarButton10.Tag = "9"
        Me.ToolBarButton10.Text = "Exit"
        Me.ToolBarButton10.ToolTipText = "Exit"
        '
        'WFrame1
        '
        Me.WFrame1.AutoScroll = True
        Me.WFrame1.BackColor = System.Drawing.Color.White
        Me.WFrame1.ControlPaneWidth = 160
        Me.WFrame1.ControlPaneWitdh = 160
        Me.WFrame1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WFrame1.ForeColor = System.Drawing.Color.SteelBlue
        Me.WFrame1.FormFrameBorder = System.Windows.Forms.BorderStyle.Fixed3D
        Me.WFrame1.Location = New System.Drawing.Point(0, 43)
        Me.WFrame1.Name = "WFrame1"
        Me.WFrame1.Size = New System.Drawing.Size(792, 522)
        Me.WFrame1.SplitterColor = System.Drawing.Color.SteelBlue
        Me.WFrame1.SplitterMinExtra = 0
        Me.WFrame1.SplitterMinSize = 0
        Me.WFrame1.TabIndex = 10
        Me.WFrame1.TopPaneBkColor = System.Drawing.Color.WhiteSmoke
        Me.WFrame1.TopPaneHeight = 24
        '
        'StartUp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(792, 565)
        Me.ControlBox = False
        Me.Controls.Add(Me.WOutlookBar1)
        Me.Controls.Add(Me.WFrame1)
        Me.Controls.Add(Me.ToolBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Menu = Me.MainMenu1
        Me.Name = "StartUp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dalvania"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

End Class
