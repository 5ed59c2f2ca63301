Imports Tools
Partial Class ToolsRegistryFrm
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
    Friend WithEvents RegistryEditor1 As Tools.RegistryEditor
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.RegistryEditor1 = New Tools.RegistryEditor
        Me.SuspendLayout()
        '
        'RegistryEditor1
        '
        Me.RegistryEditor1.AutoScroll = True
        Me.RegistryEditor1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RegistryEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RegistryEditor1.Location = New System.Drawing.Point(0, 0)
        Me.RegistryEditor1.Name = "RegistryEditor1"
        Me.RegistryEditor1.Size = New System.Drawing.Size(800, 600)
        Me.RegistryEditor1.TabIndex = 0
        '
        'ToolsRegistryFrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.RegistryEditor1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ToolsRegistryFrm"
        Me.Text = "Dalvania "
        Me.ResumeLayout(False)

    End Sub

End Class
