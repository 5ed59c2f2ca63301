<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StegoHideFrm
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
    Friend WithEvents MainStegano1 As SteganoTools.MainStegano

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainStegano1 = New SteganoTools.MainStegano
        Me.SuspendLayout()
        '
        'MainStegano1
        '
        Me.MainStegano1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MainStegano1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainStegano1.FileSel = Nothing
        Me.MainStegano1.Location = New System.Drawing.Point(0, 0)
        Me.MainStegano1.Name = "MainStegano1"
        Me.MainStegano1.Size = New System.Drawing.Size(496, 462)
        Me.MainStegano1.TabIndex = 0
        '
        'StegoHideFrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(496, 462)
        Me.Controls.Add(Me.MainStegano1)
        Me.Name = "StegoHideFrm"
        Me.Text = "Dalvania steganography"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

End Class
