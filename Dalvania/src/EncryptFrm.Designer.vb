Partial Public Class EncryptFrm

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

    Friend WithEvents EncryptCompress1 As EncryptCompress

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.EncryptCompress1 = New EncryptCompress
        Me.SuspendLayout()
        '
        'EncryptCompress1
        '
        Me.EncryptCompress1.cx = Nothing
        Me.EncryptCompress1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EncryptCompress1.Fopt = Nothing
        Me.EncryptCompress1.Location = New System.Drawing.Point(0, 0)
        Me.EncryptCompress1.Name = "EncryptCompress1"
        Me.EncryptCompress1.Size = New System.Drawing.Size(568, 350)
        Me.EncryptCompress1.TabIndex = 0
        '
        'EncryptFrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(568, 350)
        Me.Controls.Add(Me.EncryptCompress1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "EncryptFrm"
        Me.Text = "Dalvania secure archives"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

End Class
