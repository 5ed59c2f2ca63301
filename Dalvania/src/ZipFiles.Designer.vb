Partial Public Class ZipFiles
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ZipExtract1 As WinZipCompat.ZipExtract
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ZipFiles))
        Me.Button1 = New System.Windows.Forms.Button
        Me.ZipExtract1 = New WinZipCompat.ZipExtract
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(0, 278)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(488, 40)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Exit"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ZipExtract1
        '
        Me.ZipExtract1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ZipExtract1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZipExtract1.Location = New System.Drawing.Point(0, 0)
        Me.ZipExtract1.Name = "ZipExtract1"
        Me.ZipExtract1.Size = New System.Drawing.Size(488, 278)
        Me.ZipExtract1.TabIndex = 3
        '
        'ZipFiles
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(488, 318)
        Me.Controls.Add(Me.ZipExtract1)
        Me.Controls.Add(Me.Button1)
        Me.Name = "ZipFiles"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dalvania "
        Me.ResumeLayout(False)

    End Sub

End Class
