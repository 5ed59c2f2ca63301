Partial Public Class BaseEncryptor
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    Friend WithEvents BaseEncrypt1 As Dalvania.BaseEncrypt
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.BaseEncrypt1 = New Dalvania.BaseEncrypt
        Me.SuspendLayout()
        '
        'BaseEncrypt1
        '
        Me.BaseEncrypt1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BaseEncrypt1.cx = Nothing
        Me.BaseEncrypt1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BaseEncrypt1.Location = New System.Drawing.Point(0, 0)
        Me.BaseEncrypt1.Name = "BaseEncrypt1"
        Me.BaseEncrypt1.Size = New System.Drawing.Size(384, 334)
        Me.BaseEncrypt1.TabIndex = 0
        '
        'BaseEncryptor
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(384, 334)
        Me.Controls.Add(Me.BaseEncrypt1)
        Me.Name = "BaseEncryptor"
        Me.Text = "Dalvania secure archives"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
