<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseDecryptor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents BaseDecrypt1 As Dalvania.BaseDecrypt

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BaseDecrypt1 = New Dalvania.BaseDecrypt
        Me.SuspendLayout()
        '
        'BaseDecrypt1
        '
        Me.BaseDecrypt1.cx = Nothing
        Me.BaseDecrypt1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BaseDecrypt1.Location = New System.Drawing.Point(0, 0)
        Me.BaseDecrypt1.Name = "BaseDecrypt1"
        Me.BaseDecrypt1.Size = New System.Drawing.Size(632, 438)
        Me.BaseDecrypt1.TabIndex = 0
        '
        'BaseDecryptor
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(632, 438)
        Me.Controls.Add(Me.BaseDecrypt1)
        Me.Name = "BaseDecryptor"
        Me.Text = "Dalvania unpack archive"
        Me.ResumeLayout(False)

    End Sub

End Class
