<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StegoHideUFrm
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
    Friend WithEvents MainSteganoUnhide1 As SteganoTools.MainSteganoUnhide

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainSteganoUnhide1 = New SteganoTools.MainSteganoUnhide
        Me.SuspendLayout()
        '
        'MainSteganoUnhide1
        '
        Me.MainSteganoUnhide1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MainSteganoUnhide1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSteganoUnhide1.Location = New System.Drawing.Point(0, 0)
        Me.MainSteganoUnhide1.Name = "MainSteganoUnhide1"
        Me.MainSteganoUnhide1.Size = New System.Drawing.Size(292, 266)
        Me.MainSteganoUnhide1.TabIndex = 0
        '
        'StegoHideUFrm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.MainSteganoUnhide1)
        Me.Name = "StegoHideUFrm"
        Me.Text = "Dalvania steganography"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

End Class
