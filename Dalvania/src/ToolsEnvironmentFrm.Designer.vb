Imports Tools
Partial Class ToolsEnvironmentFrm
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
    Friend WithEvents EnvironCtrl1 As Tools.EnvironCtrl
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.EnvironCtrl1 = New Tools.EnvironCtrl
        Me.SuspendLayout()
        '
        'EnvironCtrl1
        '
        Me.EnvironCtrl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.EnvironCtrl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EnvironCtrl1.Location = New System.Drawing.Point(0, 0)
        Me.EnvironCtrl1.Name = "EnvironCtrl1"
        Me.EnvironCtrl1.Size = New System.Drawing.Size(576, 358)
        Me.EnvironCtrl1.TabIndex = 0
        '
        'ToolsEnvironmentFrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(576, 358)
        Me.Controls.Add(Me.EnvironCtrl1)
        Me.Name = "ToolsEnvironmentFrm"
        Me.Text = "Dalvania "
        Me.ResumeLayout(False)

    End Sub

End Class
