Imports Tools
Partial Class ToolsProcessViewFrm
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
    Friend WithEvents ProcessViewControl1 As Tools.ProcessViewControl
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ProcessViewControl1 = New Tools.ProcessViewControl
        Me.SuspendLayout()
        '
        'ProcessViewControl1
        '
        Me.ProcessViewControl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ProcessViewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProcessViewControl1.Location = New System.Drawing.Point(0, 0)
        Me.ProcessViewControl1.Name = "ProcessViewControl1"
        Me.ProcessViewControl1.Size = New System.Drawing.Size(792, 566)
        Me.ProcessViewControl1.TabIndex = 0
        '
        'ToolsProcessViewFrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.ProcessViewControl1)
        Me.Name = "ToolsProcessViewFrm"
        Me.Text = "Dalvania "
        Me.ResumeLayout(False)

    End Sub

End Class
