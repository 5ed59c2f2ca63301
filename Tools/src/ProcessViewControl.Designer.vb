Option Strict On
Option Explicit On 
Partial Class ProcessViewControl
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
	Friend WithEvents chThreads As System.Windows.Forms.ColumnHeader
	Friend WithEvents chBasePri As System.Windows.Forms.ColumnHeader
	Friend WithEvents chCurrentPri As System.Windows.Forms.ColumnHeader
	Friend WithEvents chPriBoostEnabled As System.Windows.Forms.ColumnHeader
	Friend WithEvents chPriLevel As System.Windows.Forms.ColumnHeader
	Friend WithEvents chPrivProcTime As System.Windows.Forms.ColumnHeader
	Friend WithEvents chStartAddress As System.Windows.Forms.ColumnHeader
	Friend WithEvents chStartTime As System.Windows.Forms.ColumnHeader
	Friend WithEvents chTotalProcTime As System.Windows.Forms.ColumnHeader
	Friend WithEvents chUserProcTime As System.Windows.Forms.ColumnHeader
	Friend WithEvents pnlThreads As System.Windows.Forms.Panel
	Friend WithEvents lvThreads As System.Windows.Forms.ListView
	Friend WithEvents chValue As System.Windows.Forms.ColumnHeader
	Friend WithEvents chItem As System.Windows.Forms.ColumnHeader
	Friend WithEvents splHor As System.Windows.Forms.Splitter
	Friend WithEvents pnlProcess As System.Windows.Forms.Panel
	Friend WithEvents lvProcesses As System.Windows.Forms.ListView
	Friend WithEvents splVert As System.Windows.Forms.Splitter
	Friend WithEvents lvProcessDetail As System.Windows.Forms.ListView
	Friend WithEvents chProcessName As System.Windows.Forms.ColumnHeader
	Friend WithEvents chPID As System.Windows.Forms.ColumnHeader
	Friend WithEvents chProcessorTime As System.Windows.Forms.ColumnHeader
	Friend WithEvents chPriv As System.Windows.Forms.ColumnHeader
	Friend WithEvents chUser As System.Windows.Forms.ColumnHeader
	Friend WithEvents lvModDetail As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents lvModules As System.Windows.Forms.ListView
	Friend WithEvents chModName As System.Windows.Forms.ColumnHeader
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents ProcessMenu As System.Windows.Forms.ContextMenu
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem

	'Required by the Control Designer
	Private components As System.ComponentModel.IContainer

	' NOTE: The following procedure is required by the Control Designer
	' It can be modified using the Control Designer.  Do not modify it
	' using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ProcessViewControl))
		Me.chThreads = New System.Windows.Forms.ColumnHeader
		Me.chBasePri = New System.Windows.Forms.ColumnHeader
		Me.chCurrentPri = New System.Windows.Forms.ColumnHeader
		Me.chPriBoostEnabled = New System.Windows.Forms.ColumnHeader
		Me.chPriLevel = New System.Windows.Forms.ColumnHeader
		Me.chPrivProcTime = New System.Windows.Forms.ColumnHeader
		Me.chStartAddress = New System.Windows.Forms.ColumnHeader
		Me.chStartTime = New System.Windows.Forms.ColumnHeader
		Me.chTotalProcTime = New System.Windows.Forms.ColumnHeader
		Me.chUserProcTime = New System.Windows.Forms.ColumnHeader
		Me.pnlThreads = New System.Windows.Forms.Panel
		Me.lvThreads = New System.Windows.Forms.ListView
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.lvModules = New System.Windows.Forms.ListView
		Me.chModName = New System.Windows.Forms.ColumnHeader
		Me.lvModDetail = New System.Windows.Forms.ListView
		Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
		Me.chValue = New System.Windows.Forms.ColumnHeader
		Me.chItem = New System.Windows.Forms.ColumnHeader
		Me.splHor = New System.Windows.Forms.Splitter
		Me.pnlProcess = New System.Windows.Forms.Panel
		Me.lvProcesses = New System.Windows.Forms.ListView
		Me.chProcessName = New System.Windows.Forms.ColumnHeader
		Me.chPID = New System.Windows.Forms.ColumnHeader
		Me.chProcessorTime = New System.Windows.Forms.ColumnHeader
		Me.chPriv = New System.Windows.Forms.ColumnHeader
		Me.chUser = New System.Windows.Forms.ColumnHeader
		Me.splVert = New System.Windows.Forms.Splitter
		Me.lvProcessDetail = New System.Windows.Forms.ListView
		Me.ProcessMenu = New System.Windows.Forms.ContextMenu
		Me.MenuItem1 = New System.Windows.Forms.MenuItem
		Me.MenuItem2 = New System.Windows.Forms.MenuItem
		Me.MenuItem3 = New System.Windows.Forms.MenuItem
		Me.MenuItem4 = New System.Windows.Forms.MenuItem
		Me.MenuItem5 = New System.Windows.Forms.MenuItem
		Me.MenuItem6 = New System.Windows.Forms.MenuItem
		Me.MenuItem7 = New System.Windows.Forms.MenuItem
		Me.MenuItem8 = New System.Windows.Forms.MenuItem
		Me.MenuItem9 = New System.Windows.Forms.MenuItem
		Me.MenuItem10 = New System.Windows.Forms.MenuItem
		Me.MenuItem11 = New System.Windows.Forms.MenuItem
		Me.MenuItem12 = New System.Windows.Forms.MenuItem
		Me.pnlThreads.SuspendLayout()
		Me.pnlProcess.SuspendLayout()
		Me.SuspendLayout()
		'
		'chThreads
		'
		Me.chThreads.Text = "Thread(s)"
		'
		'chBasePri
		'
		Me.chBasePri.Text = "Base Priority"
		Me.chBasePri.Width = 75
		'
		'chCurrentPri
		'
		Me.chCurrentPri.Text = "Current Priority"
		Me.chCurrentPri.Width = 85
		'
		'chPriBoostEnabled
		'
		Me.chPriBoostEnabled.Text = "Priority Boost Enabled"
		Me.chPriBoostEnabled.Width = 115
		'
		'chPriLevel
		'
		Me.chPriLevel.Text = "Priority Level"
		Me.chPriLevel.Width = 75
		'
		'chPrivProcTime
		'
		Me.chPrivProcTime.Text = "Privileged"
		'
		'chStartAddress
		'
		Me.chStartAddress.Text = "Start Address"
		Me.chStartAddress.Width = 80
		'
		'chStartTime
		'
		Me.chStartTime.Text = "Start Time"
		Me.chStartTime.Width = 120
		'
		'chTotalProcTime
		'
		Me.chTotalProcTime.Text = "Processor Time"
		Me.chTotalProcTime.Width = 120
		'
		'chUserProcTime
		'
		Me.chUserProcTime.Text = "User"
		'
		'pnlThreads
		'
		Me.pnlThreads.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
		Me.pnlThreads.BackColor = System.Drawing.Color.White
		Me.pnlThreads.Controls.Add(Me.lvThreads)
		Me.pnlThreads.Controls.Add(Me.lvModules)
		Me.pnlThreads.Controls.Add(Me.lvModDetail)
		Me.pnlThreads.Location = New System.Drawing.Point(0, 3)
		Me.pnlThreads.Name = "pnlThreads"
		Me.pnlThreads.Size = New System.Drawing.Size(800, 597)
		Me.pnlThreads.TabIndex = 19
		'
		'lvThreads
		'
		Me.lvThreads.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
		Me.lvThreads.BackColor = System.Drawing.Color.WhiteSmoke
		Me.lvThreads.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chThreads, Me.chBasePri, Me.chCurrentPri, Me.chPriBoostEnabled, Me.chPriLevel, Me.chPrivProcTime, Me.chStartAddress, Me.chStartTime, Me.chTotalProcTime, Me.chUserProcTime})
		Me.lvThreads.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvThreads.ForeColor = System.Drawing.Color.SteelBlue
		Me.lvThreads.FullRowSelect = True
		Me.lvThreads.GridLines = True
		Me.lvThreads.Location = New System.Drawing.Point(0, 272)
		Me.lvThreads.MultiSelect = False
		Me.lvThreads.Name = "lvThreads"
		Me.lvThreads.Size = New System.Drawing.Size(800, 152)
		Me.lvThreads.SmallImageList = Me.ImageList1
		Me.lvThreads.TabIndex = 14
		Me.lvThreads.View = System.Windows.Forms.View.Details
		'
		'ImageList1
		'
		Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		'
		'lvModules
		'
		Me.lvModules.BackColor = System.Drawing.Color.WhiteSmoke
		Me.lvModules.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chModName})
		Me.lvModules.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvModules.ForeColor = System.Drawing.Color.SteelBlue
		Me.lvModules.FullRowSelect = True
		Me.lvModules.GridLines = True
		Me.lvModules.Location = New System.Drawing.Point(0, 424)
		Me.lvModules.MultiSelect = False
		Me.lvModules.Name = "lvModules"
		Me.lvModules.Size = New System.Drawing.Size(224, 168)
		Me.lvModules.SmallImageList = Me.ImageList1
		Me.lvModules.TabIndex = 15
		Me.lvModules.View = System.Windows.Forms.View.Details
		'
		'chModName
		'
		Me.chModName.Text = "Module Name"
		Me.chModName.Width = 220
		'
		'lvModDetail
		'
		Me.lvModDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
		Me.lvModDetail.BackColor = System.Drawing.Color.WhiteSmoke
		Me.lvModDetail.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
		Me.lvModDetail.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvModDetail.ForeColor = System.Drawing.Color.SteelBlue
		Me.lvModDetail.FullRowSelect = True
		Me.lvModDetail.GridLines = True
		Me.lvModDetail.Location = New System.Drawing.Point(224, 424)
		Me.lvModDetail.MultiSelect = False
		Me.lvModDetail.Name = "lvModDetail"
		Me.lvModDetail.Size = New System.Drawing.Size(576, 168)
		Me.lvModDetail.SmallImageList = Me.ImageList1
		Me.lvModDetail.TabIndex = 16
		Me.lvModDetail.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader1
		'
		Me.ColumnHeader1.Text = "Item"
		Me.ColumnHeader1.Width = 96
		'
		'ColumnHeader2
		'
		Me.ColumnHeader2.Text = "Value"
		Me.ColumnHeader2.Width = 570
		'
		'chValue
		'
		Me.chValue.Text = "Value"
		Me.chValue.Width = 206
		'
		'chItem
		'
		Me.chItem.Text = "Item"
		Me.chItem.Width = 165
		'
		'splHor
		'
		Me.splHor.Dock = System.Windows.Forms.DockStyle.Top
		Me.splHor.Location = New System.Drawing.Point(0, 0)
		Me.splHor.Name = "splHor"
		Me.splHor.Size = New System.Drawing.Size(800, 3)
		Me.splHor.TabIndex = 20
		Me.splHor.TabStop = False
		'
		'pnlProcess
		'
		Me.pnlProcess.Controls.Add(Me.lvProcesses)
		Me.pnlProcess.Controls.Add(Me.splVert)
		Me.pnlProcess.Controls.Add(Me.lvProcessDetail)
		Me.pnlProcess.Dock = System.Windows.Forms.DockStyle.Top
		Me.pnlProcess.Location = New System.Drawing.Point(0, 3)
		Me.pnlProcess.Name = "pnlProcess"
		Me.pnlProcess.Size = New System.Drawing.Size(800, 269)
		Me.pnlProcess.TabIndex = 18
		'
		'lvProcesses
		'
		Me.lvProcesses.BackColor = System.Drawing.Color.WhiteSmoke
		Me.lvProcesses.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chProcessName, Me.chPID, Me.chProcessorTime, Me.chPriv, Me.chUser})
		Me.lvProcesses.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lvProcesses.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvProcesses.ForeColor = System.Drawing.Color.SteelBlue
		Me.lvProcesses.FullRowSelect = True
		Me.lvProcesses.GridLines = True
		Me.lvProcesses.Location = New System.Drawing.Point(0, 0)
		Me.lvProcesses.MultiSelect = False
		Me.lvProcesses.Name = "lvProcesses"
		Me.lvProcesses.Size = New System.Drawing.Size(413, 269)
		Me.lvProcesses.SmallImageList = Me.ImageList1
		Me.lvProcesses.TabIndex = 15
		Me.lvProcesses.View = System.Windows.Forms.View.Details
		'
		'chProcessName
		'
		Me.chProcessName.Text = "Process Name"
		Me.chProcessName.Width = 150
		'
		'chPID
		'
		Me.chPID.Text = "PID"
		'
		'chProcessorTime
		'
		Me.chProcessorTime.Text = "Processor Time"
		Me.chProcessorTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.chProcessorTime.Width = 150
		'
		'chPriv
		'
		Me.chPriv.Text = "Priviledged"
		Me.chPriv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.chPriv.Width = 80
		'
		'chUser
		'
		Me.chUser.Text = "User"
		Me.chUser.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.chUser.Width = 80
		'
		'splVert
		'
		Me.splVert.Dock = System.Windows.Forms.DockStyle.Right
		Me.splVert.Location = New System.Drawing.Point(413, 0)
		Me.splVert.Name = "splVert"
		Me.splVert.Size = New System.Drawing.Size(3, 269)
		Me.splVert.TabIndex = 14
		Me.splVert.TabStop = False
		'
		'lvProcessDetail
		'
		Me.lvProcessDetail.BackColor = System.Drawing.Color.WhiteSmoke
		Me.lvProcessDetail.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chItem, Me.chValue})
		Me.lvProcessDetail.Dock = System.Windows.Forms.DockStyle.Right
		Me.lvProcessDetail.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvProcessDetail.ForeColor = System.Drawing.Color.SteelBlue
		Me.lvProcessDetail.FullRowSelect = True
		Me.lvProcessDetail.GridLines = True
		Me.lvProcessDetail.Location = New System.Drawing.Point(416, 0)
		Me.lvProcessDetail.MultiSelect = False
		Me.lvProcessDetail.Name = "lvProcessDetail"
		Me.lvProcessDetail.Size = New System.Drawing.Size(384, 269)
		Me.lvProcessDetail.SmallImageList = Me.ImageList1
		Me.lvProcessDetail.TabIndex = 13
		Me.lvProcessDetail.View = System.Windows.Forms.View.Details
		'
		'ProcessMenu
		'
		Me.ProcessMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7})
		'
		'MenuItem1
		'
		Me.MenuItem1.Index = 0
		Me.MenuItem1.Text = "Refresh"
		'
		'MenuItem2
		'
		Me.MenuItem2.Index = 1
		Me.MenuItem2.Text = "-"
		'
		'MenuItem3
		'
		Me.MenuItem3.Index = 2
		Me.MenuItem3.Text = "End process"
		'
		'MenuItem4
		'
		Me.MenuItem4.Index = 3
		Me.MenuItem4.Text = "-"
		'
		'MenuItem5
		'
		Me.MenuItem5.Index = 4
		Me.MenuItem5.Text = "Start new process"
		'
		'MenuItem6
		'
		Me.MenuItem6.Index = 5
		Me.MenuItem6.Text = "-"
		'
		'MenuItem7
		'
		Me.MenuItem7.Index = 6
		Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem8, Me.MenuItem10, Me.MenuItem9, Me.MenuItem11, Me.MenuItem12})
		Me.MenuItem7.Text = "Turn off computer"
		'
		'MenuItem8
		'
		Me.MenuItem8.Index = 0
		Me.MenuItem8.Text = "Shut down"
		'
		'MenuItem9
		'
		Me.MenuItem9.Index = 2
		Me.MenuItem9.Text = "Restart"
		'
		'MenuItem10
		'
		Me.MenuItem10.Index = 1
		Me.MenuItem10.Text = "-"
		'
		'MenuItem11
		'
		Me.MenuItem11.Index = 3
		Me.MenuItem11.Text = "-"
		'
		'MenuItem12
		'
		Me.MenuItem12.Index = 4
		Me.MenuItem12.Text = "Log Off"
		'
		'ProcessViewControl
		'
		Me.BackColor = System.Drawing.Color.WhiteSmoke
		Me.Controls.Add(Me.pnlProcess)
		Me.Controls.Add(Me.pnlThreads)
		Me.Controls.Add(Me.splHor)
		Me.Name = "ProcessViewControl"
		Me.Size = New System.Drawing.Size(800, 600)
		Me.pnlThreads.ResumeLayout(False)
		Me.pnlProcess.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
