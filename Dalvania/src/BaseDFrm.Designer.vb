<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseDFrm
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
    Friend WithEvents BaseDecompress11 As Dalvania.BaseDecompress1

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BaseDecompress11 = New Dalvania.BaseDecompress1
        Me.SuspendLayout()
        '
        ' BaseDecompress11
        '
        Me.BaseDecompress11.AutoScroll = True
        Me.BaseDecompress11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BaseDecompress11.cx = Nothing
        Me.BaseDecompress11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BaseDecompress11.Location = New System.Drawing.Point(0, 0)
        Me.BaseDecompress11.Name = "BaseDecompress11"
        Me.BaseDecompress11.Size = New System.Drawing.Size(640, 480)
        Me.BaseDecompress11.TabIndex = 0
        '
        'BaseDFrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.BaseDecompress11)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "BaseDFrm"
        Me.Text = "Dalvania unpack archive"
        Me.ResumeLayout(False)

    End Sub

End Class
