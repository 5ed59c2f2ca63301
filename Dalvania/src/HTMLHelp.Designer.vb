Partial Class HTMLHelp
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
    Friend WithEvents Web1 As AxSHDocVw.AxWebBrowser

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(HTMLHelp))
        Me.Web1 = New AxSHDocVw.AxWebBrowser()
        CType(Me.Web1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Web1
        '
        Me.Web1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Web1.Enabled = True
        Me.Web1.Location = New System.Drawing.Point(0, 0)
        Me.Web1.OcxState = CType(resources.GetObject("Web1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Web1.Size = New System.Drawing.Size(792, 566)
        Me.Web1.TabIndex = 0
        '
        'HTMLHelp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.Web1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "HTMLHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Help"
        Me.TopMost = True
        CType(Me.Web1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
