Partial Class ToolsADSFrm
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
	Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
	Friend WithEvents aaxps As AxADSScanner.AxUserControl1
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ToolsADSFrm))
    Me.ToolBar1 = New System.Windows.Forms.ToolBar
    Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
    Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
    Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
    Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
    Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
    Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
    Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
    Me.aaxps = New AxADSScanner.AxUserControl1
    CType(Me.aaxps, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'ToolBar1
    '
    Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
    Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6})
    Me.ToolBar1.DropDownArrows = True
    Me.ToolBar1.ImageList = Me.ImageList1
    Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
    Me.ToolBar1.Name = "ToolBar1"
    Me.ToolBar1.ShowToolTips = True
    Me.ToolBar1.Size = New System.Drawing.Size(800, 42)
    Me.ToolBar1.TabIndex = 4
    '
    'ToolBarButton1
    '
    Me.ToolBarButton1.ImageIndex = 1
    Me.ToolBarButton1.Tag = "0"
    Me.ToolBarButton1.Text = "Set directory to search"
    '
    'ToolBarButton2
    '
    Me.ToolBarButton2.ImageIndex = 0
    Me.ToolBarButton2.Tag = "1"
    Me.ToolBarButton2.Text = "Scan directory"
    '
    'ToolBarButton3
    '
    Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
    '
    'ToolBarButton4
    '
    Me.ToolBarButton4.ImageIndex = 2
    Me.ToolBarButton4.Tag = "2"
    Me.ToolBarButton4.Text = "Search file for ADS"
    '
    'ToolBarButton5
    '
    Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
    '
    'ToolBarButton6
    '
    Me.ToolBarButton6.ImageIndex = 3
    Me.ToolBarButton6.Tag = "3"
    Me.ToolBarButton6.Text = "Delete ADS from file"
    '
    'ImageList1
    '
    Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
    Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
    '
    'aaxps
    '
    Me.aaxps.Enabled = True
    Me.aaxps.Location = New System.Drawing.Point(0, 48)
    Me.aaxps.Name = "aaxps"
    Me.aaxps.OcxState = CType(resources.GetObject("aaxps.OcxState"), System.Windows.Forms.AxHost.State)
    Me.aaxps.Size = New System.Drawing.Size(604, 440)
    Me.aaxps.TabIndex = 5
    '
    'ToolsADSFrm
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.BackColor = System.Drawing.Color.WhiteSmoke
    Me.ClientSize = New System.Drawing.Size(800, 600)
    Me.Controls.Add(Me.aaxps)
    Me.Controls.Add(Me.ToolBar1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.Name = "ToolsADSFrm"
    Me.Text = "Dalvania ADS Scan"
    CType(Me.aaxps, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
