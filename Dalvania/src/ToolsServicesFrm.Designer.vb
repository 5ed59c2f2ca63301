Imports Tools
Partial Class ToolsServicesFrm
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
    Friend WithEvents CtrlServices1 As Tools.CtrlServices
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CtrlServices1 = New Tools.CtrlServices
        Me.SuspendLayout()
        '
        'CtrlServices1
        '
        Me.CtrlServices1.AutoScroll = True
        Me.CtrlServices1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CtrlServices1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtrlServices1.Location = New System.Drawing.Point(0, 0)
        Me.CtrlServices1.Name = "CtrlServices1"
        Me.CtrlServices1.Size = New System.Drawing.Size(792, 566)
        Me.CtrlServices1.TabIndex = 0
        '
        'ToolsServicesFrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.CtrlServices1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ToolsServicesFrm"
        Me.Text = "Dalvania "
        Me.ResumeLayout(False)

    End Sub

End Class
