Imports Tools
Partial Class ToolsFindFilesFrm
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
    Friend WithEvents FindFilesCtrl1 As Tools.FindFilesCtrl
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.FindFilesCtrl1 = New Tools.FindFilesCtrl
        Me.SuspendLayout()
        '
        'FindFilesCtrl1
        '
        Me.FindFilesCtrl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FindFilesCtrl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FindFilesCtrl1.Location = New System.Drawing.Point(0, 0)
        Me.FindFilesCtrl1.Name = "FindFilesCtrl1"
        Me.FindFilesCtrl1.Size = New System.Drawing.Size(800, 600)
        Me.FindFilesCtrl1.TabIndex = 0
        '
        'ToolsFindFilesFrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.FindFilesCtrl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ToolsFindFilesFrm"
        Me.Text = "Dalvania "
        Me.ResumeLayout(False)

    End Sub

End Class
