<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShredderFrm1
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
    Friend WithEvents ShredderCtrl1 As Dalvania.ShredderCtrl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ShredderCtrl1 = New Dalvania.ShredderCtrl()
        Me.SuspendLayout()
        '
        'ShredderCtrl1
        '
        Me.ShredderCtrl1.AutoScroll = True
        Me.ShredderCtrl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ShredderCtrl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShredderCtrl1.Location = New System.Drawing.Point(0, 0)
        Me.ShredderCtrl1.Name = "ShredderCtrl1"
        Me.ShredderCtrl1.ShR = Nothing
        Me.ShredderCtrl1.Size = New System.Drawing.Size(292, 266)
        Me.ShredderCtrl1.TabIndex = 0
        '
        'ShredderFrm1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.ShredderCtrl1)
        Me.Name = "ShredderFrm1"
        Me.Text = "Dalvania shredder"
        Me.ResumeLayout(False)

    End Sub

End Class
