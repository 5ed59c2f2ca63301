Imports Tools
Partial Class ToolsEventsLogFrm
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
    Friend WithEvents Evctrl1 As Tools.Evctrl
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Evctrl1 = New Tools.Evctrl
        Me.SuspendLayout()
        '
        'Evctrl1
        '
        Me.Evctrl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Evctrl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Evctrl1.Location = New System.Drawing.Point(0, 0)
        Me.Evctrl1.Name = "Evctrl1"
        Me.Evctrl1.Size = New System.Drawing.Size(800, 600)
        Me.Evctrl1.TabIndex = 0
        '
        'ToolsEventsLogFrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.Evctrl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ToolsEventsLogFrm"
        Me.Text = "Dalvania "
        Me.ResumeLayout(False)

    End Sub

End Class
