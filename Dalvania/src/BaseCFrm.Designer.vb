Partial Class BaseCFrm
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

    Friend WithEvents BaseCompressor11 As Dalvania.BaseCompressor1
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.BaseCompressor11 = New Dalvania.BaseCompressor1
        Me.SuspendLayout()
        '
        'BaseCompressor11
        '
        Me.BaseCompressor11.AutoScroll = True
        Me.BaseCompressor11.BackColor = System.Drawing.Color.AliceBlue
        Me.BaseCompressor11.cx = Nothing
        Me.BaseCompressor11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BaseCompressor11.Location = New System.Drawing.Point(0, 0)
        Me.BaseCompressor11.Name = "BaseCompressor11"
        Me.BaseCompressor11.Size = New System.Drawing.Size(640, 480)
        Me.BaseCompressor11.TabIndex = 0
        '
        'BaseCFrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.BaseCompressor11)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "BaseCFrm"
        Me.Text = "Dalvania archivator"
        Me.ResumeLayout(False)

    End Sub

End Class
