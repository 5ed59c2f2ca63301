Partial Public Class CtrlServices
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

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents lvServices As System.Windows.Forms.ListView
	Friend WithEvents chName As System.Windows.Forms.ColumnHeader
	Friend WithEvents chStatus As System.Windows.Forms.ColumnHeader
	Friend WithEvents chSvcType As System.Windows.Forms.ColumnHeader
	Friend WithEvents chkAutoRefresh As System.Windows.Forms.CheckBox
	Friend WithEvents cmdResume As System.Windows.Forms.Button
	Friend WithEvents cmdPause As System.Windows.Forms.Button
	Friend WithEvents cmdStop As System.Windows.Forms.Button
	Friend WithEvents cmdStart As System.Windows.Forms.Button
	Friend WithEvents tmrStatus As System.Windows.Forms.Timer
	Friend WithEvents sbInfo As System.Windows.Forms.StatusBar
	Friend WithEvents ChServiceName As System.Windows.Forms.ColumnHeader
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents LVSubServices As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Button1 As System.Windows.Forms.Button

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(CtrlServices))
		Me.lvServices = New System.Windows.Forms.ListView
		Me.chName = New System.Windows.Forms.ColumnHeader
		Me.chStatus = New System.Windows.Forms.ColumnHeader
		Me.chSvcType = New System.Windows.Forms.ColumnHeader
		Me.chkAutoRefresh = New System.Windows.Forms.CheckBox
		Me.cmdResume = New System.Windows.Forms.Button
		Me.cmdPause = New System.Windows.Forms.Button
		Me.cmdStop = New System.Windows.Forms.Button
		Me.cmdStart = New System.Windows.Forms.Button
		Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
		Me.sbInfo = New System.Windows.Forms.StatusBar
		Me.ChServiceName = New System.Windows.Forms.ColumnHeader
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.LVSubServices = New System.Windows.Forms.ListView
		Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
		Me.Label1 = New System.Windows.Forms.Label
		Me.Button1 = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'lvServices
		'
		Me.lvServices.BackColor = System.Drawing.Color.WhiteSmoke
		Me.lvServices.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chStatus, Me.chSvcType, Me.ChServiceName})
		Me.lvServices.Dock = System.Windows.Forms.DockStyle.Top
		Me.lvServices.ForeColor = System.Drawing.Color.SteelBlue
		Me.lvServices.FullRowSelect = True
		Me.lvServices.GridLines = True
		Me.lvServices.HideSelection = False
		Me.lvServices.Location = New System.Drawing.Point(0, 0)
		Me.lvServices.MultiSelect = False
		Me.lvServices.Name = "lvServices"
		Me.lvServices.Size = New System.Drawing.Size(800, 344)
		Me.lvServices.SmallImageList = Me.ImageList1
		Me.lvServices.Sorting = System.Windows.Forms.SortOrder.Ascending
		Me.lvServices.TabIndex = 1
		Me.lvServices.View = System.Windows.Forms.View.Details
		'
		'chName
		'
		Me.chName.Text = "Service display name"
		Me.chName.Width = 349
		'
		'chStatus
		'
		Me.chStatus.Text = "Status"
		Me.chStatus.Width = 154
		'
		'chSvcType
		'
		Me.chSvcType.Text = "Service Type"
		Me.chSvcType.Width = 123
		'
		'chkAutoRefresh
		'
		Me.chkAutoRefresh.Location = New System.Drawing.Point(336, 552)
		Me.chkAutoRefresh.Name = "chkAutoRefresh"
		Me.chkAutoRefresh.TabIndex = 9
		Me.chkAutoRefresh.Text = "&Auto Refresh"
		'
		'cmdResume
		'
		Me.cmdResume.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdResume.ImageIndex = 4
		Me.cmdResume.ImageList = Me.ImageList1
		Me.cmdResume.Location = New System.Drawing.Point(248, 552)
		Me.cmdResume.Name = "cmdResume"
		Me.cmdResume.TabIndex = 8
		Me.cmdResume.Text = "&Resume"
		Me.cmdResume.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'cmdPause
		'
		Me.cmdPause.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdPause.ImageIndex = 2
		Me.cmdPause.ImageList = Me.ImageList1
		Me.cmdPause.Location = New System.Drawing.Point(168, 552)
		Me.cmdPause.Name = "cmdPause"
		Me.cmdPause.TabIndex = 7
		Me.cmdPause.Text = "&Pause"
		Me.cmdPause.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'cmdStop
		'
		Me.cmdStop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdStop.ImageIndex = 1
		Me.cmdStop.ImageList = Me.ImageList1
		Me.cmdStop.Location = New System.Drawing.Point(88, 552)
		Me.cmdStop.Name = "cmdStop"
		Me.cmdStop.TabIndex = 6
		Me.cmdStop.Text = "S&top"
		Me.cmdStop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'cmdStart
		'
		Me.cmdStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdStart.ImageIndex = 3
		Me.cmdStart.ImageList = Me.ImageList1
		Me.cmdStart.Location = New System.Drawing.Point(8, 552)
		Me.cmdStart.Name = "cmdStart"
		Me.cmdStart.TabIndex = 5
		Me.cmdStart.Text = "&Start"
		Me.cmdStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'tmrStatus
		'
		Me.tmrStatus.Interval = 5000
		'
		'sbInfo
		'
		Me.sbInfo.Location = New System.Drawing.Point(0, 578)
		Me.sbInfo.Name = "sbInfo"
		Me.sbInfo.Size = New System.Drawing.Size(800, 22)
		Me.sbInfo.TabIndex = 10
		Me.sbInfo.Text = "Ready"
		'
		'ChServiceName
		'
		Me.ChServiceName.Text = "Service name"
		Me.ChServiceName.Width = 167
		'
		'ImageList1
		'
		Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		'
		'LVSubServices
		'
		Me.LVSubServices.BackColor = System.Drawing.Color.WhiteSmoke
		Me.LVSubServices.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
		Me.LVSubServices.Dock = System.Windows.Forms.DockStyle.Top
		Me.LVSubServices.ForeColor = System.Drawing.Color.SteelBlue
		Me.LVSubServices.FullRowSelect = True
		Me.LVSubServices.GridLines = True
		Me.LVSubServices.HideSelection = False
		Me.LVSubServices.Location = New System.Drawing.Point(0, 344)
		Me.LVSubServices.MultiSelect = False
		Me.LVSubServices.Name = "LVSubServices"
		Me.LVSubServices.Size = New System.Drawing.Size(800, 180)
		Me.LVSubServices.SmallImageList = Me.ImageList1
		Me.LVSubServices.Sorting = System.Windows.Forms.SortOrder.Ascending
		Me.LVSubServices.TabIndex = 11
		Me.LVSubServices.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader1
		'
		Me.ColumnHeader1.Text = "Service display name"
		Me.ColumnHeader1.Width = 260
		'
		'ColumnHeader2
		'
		Me.ColumnHeader2.Text = "Status"
		Me.ColumnHeader2.Width = 125
		'
		'ColumnHeader3
		'
		Me.ColumnHeader3.Text = "Service Type"
		Me.ColumnHeader3.Width = 153
		'
		'ColumnHeader4
		'
		Me.ColumnHeader4.Text = "Service name"
		Me.ColumnHeader4.Width = 167
		'
		'Label1
		'
		Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
		Me.Label1.Location = New System.Drawing.Point(0, 524)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(800, 16)
		Me.Label1.TabIndex = 12
		Me.Label1.Text = "Dependent services"
		'
		'Button1
		'
		Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Button1.ImageIndex = 5
		Me.Button1.ImageList = Me.ImageList1
		Me.Button1.Location = New System.Drawing.Point(432, 552)
		Me.Button1.Name = "Button1"
		Me.Button1.TabIndex = 13
		Me.Button1.Text = "Re&fresh"
		Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'CtrlServices
		'
		Me.AutoScroll = True
		Me.BackColor = System.Drawing.Color.WhiteSmoke
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.LVSubServices)
		Me.Controls.Add(Me.sbInfo)
		Me.Controls.Add(Me.chkAutoRefresh)
		Me.Controls.Add(Me.cmdResume)
		Me.Controls.Add(Me.cmdPause)
		Me.Controls.Add(Me.cmdStop)
		Me.Controls.Add(Me.cmdStart)
		Me.Controls.Add(Me.lvServices)
		Me.Name = "CtrlServices"
		Me.Size = New System.Drawing.Size(800, 600)
		Me.ResumeLayout(False)

	End Sub

End Class
