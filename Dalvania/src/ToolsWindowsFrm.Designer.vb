Imports Tools
Partial Class ToolsWindowsFrm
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
    Friend WithEvents WindowWatchCtrl1 As Tools.WindowWatchCtrl
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.WindowWatchCtrl1 = New Tools.WindowWatchCtrl
        Me.SuspendLayout()
        '
        'WindowWatchCtrl1
        '
        Me.WindowWatchCtrl1.AutoScroll = True
        Me.WindowWatchCtrl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.WindowWatchCtrl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WindowWatchCtrl1.Location = New System.Drawing.Point(0, 0)
        Me.WindowWatchCtrl1.Name = "WindowWatchCtrl1"
        Me.WindowWatchCtrl1.Size = New System.Drawing.Size(800, 600)
        Me.WindowWatchCtrl1.TabIndex = 0
        '
        'ToolsWindowsFrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.WindowWatchCtrl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ToolsWindowsFrm"
        Me.Text = "Dalvania "
        Me.ResumeLayout(False)

    End Sub

End Class
