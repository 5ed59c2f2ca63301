Partial Public Class FrmOptions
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

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Friend WithEvents EncDecControl1 As EncDecControl
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmOptions))
		Me.EncDecControl1 = New EncDecControl
		Me.SuspendLayout()
		Me.EncDecControl1.BackColor = System.Drawing.Color.SteelBlue
		Me.EncDecControl1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.EncDecControl1.Location = New System.Drawing.Point(0, 0)
		Me.EncDecControl1.Name = "EncDecControl1"
		Me.EncDecControl1.Size = New System.Drawing.Size(754, 528)
		Me.EncDecControl1.TabIndex = 0
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.AutoScroll = True
		Me.ClientSize = New System.Drawing.Size(754, 528)
		Me.Controls.Add(Me.EncDecControl1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "FrmOptions"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Set password and security options"
		Me.ResumeLayout(False)

	End Sub

End Class
