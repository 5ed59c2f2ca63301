<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SynchroFolder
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
    Friend WithEvents Folder1 As Dalvania.Folder

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Folder1 = New Dalvania.Folder
        Me.SuspendLayout()
        '
        'Folder1
        '
        Me.Folder1.BackColor = System.Drawing.Color.AliceBlue
        Me.Folder1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Folder1.Location = New System.Drawing.Point(0, 0)
        Me.Folder1.Name = "Folder1"
        Me.Folder1.Size = New System.Drawing.Size(640, 464)
        Me.Folder1.TabIndex = 0
        '
        'SynchroFolder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(640, 464)
        Me.Controls.Add(Me.Folder1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "SynchroFolder"
        Me.Text = "Folder synchronisation"
        Me.ResumeLayout(False)

    End Sub

End Class
