Partial Class Archive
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

    Friend WithEvents FullCompressor1 As Dalvania.FullCompressor
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.FullCompressor1 = New Dalvania.FullCompressor
        Me.SuspendLayout()
        '
        'FullCompressor1
        '
        Me.FullCompressor1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FullCompressor1.cx = Nothing
        Me.FullCompressor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FullCompressor1.Location = New System.Drawing.Point(0, 0)
        Me.FullCompressor1.Name = "FullCompressor1"
        Me.FullCompressor1.Size = New System.Drawing.Size(632, 446)
        Me.FullCompressor1.TabIndex = 0
        '
        'Archive
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.ControlBox = False
        Me.Controls.Add(Me.FullCompressor1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Archive"
        Me.Text = "Dalvania archivator"
        Me.ResumeLayout(False)

    End Sub

End Class
