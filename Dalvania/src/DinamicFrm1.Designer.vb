Partial Class DinamicFrm1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents RDG As OtherControls.RoundedWithToolBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ElongatedButton4 As OtherControls.ElongatedButton
    Friend WithEvents ElongatedButton2 As OtherControls.ElongatedButton
    Friend WithEvents ElongatedButton3 As OtherControls.ElongatedButton
    Friend WithEvents ElongatedButton1 As OtherControls.ElongatedButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DinamicFrm1))
        Me.RDG = New OtherControls.RoundedWithToolBar
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ElongatedButton1 = New OtherControls.ElongatedButton
        Me.ElongatedButton3 = New OtherControls.ElongatedButton
        Me.ElongatedButton2 = New OtherControls.ElongatedButton
        Me.ElongatedButton4 = New OtherControls.ElongatedButton
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.RDG.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RDG
        '
        Me.RDG.BorderWidth = 5
        Me.RDG.ColorScheme = OtherControls.EnmColorScheme.cWhiteSmoke
        Me.RDG.Controls.Add(Me.Panel1)
        Me.RDG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RDG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RDG.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDG.ForeColor = System.Drawing.Color.MidnightBlue
        Me.RDG.Location = New System.Drawing.Point(0, 0)
        Me.RDG.Name = "RDG"
        Me.RDG.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.RDG.Size = New System.Drawing.Size(350, 454)
        Me.RDG.TabIndex = 1
        Me.RDG.TabStop = False
        Me.RDG.ToolbarWidth = 550
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ElongatedButton1)
        Me.Panel1.Controls.Add(Me.ElongatedButton3)
        Me.Panel1.Controls.Add(Me.ElongatedButton2)
        Me.Panel1.Controls.Add(Me.ElongatedButton4)
        Me.Panel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Panel1.Location = New System.Drawing.Point(0, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(352, 20)
        Me.Panel1.TabIndex = 2
        '
        'ElongatedButton1
        '
        Me.ElongatedButton1.BackColor = System.Drawing.Color.Transparent
        Me.ElongatedButton1.BackgroundGradientBottomColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton1.BackgroundGradientTopColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton1.BorderGradientBottomColor = System.Drawing.Color.Bisque
        Me.ElongatedButton1.BorderGradientTopColor = System.Drawing.Color.AntiqueWhite
        Me.ElongatedButton1.ColorScheme = OtherControls.EnmColorScheme.cWhiteSmoke
        Me.ElongatedButton1.DefaultBorderColor = System.Drawing.Color.Azure
        Me.ElongatedButton1.DisabledFontColor = System.Drawing.Color.BlanchedAlmond
        Me.ElongatedButton1.DisabledGradientBottomColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton1.DisabledGradientTopColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ElongatedButton1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.ElongatedButton1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ElongatedButton1.Image = CType(resources.GetObject("ElongatedButton1.Image"), System.Drawing.Image)
        Me.ElongatedButton1.Location = New System.Drawing.Point(255, 0)
        Me.ElongatedButton1.MouseDownFontColor = System.Drawing.Color.Black
        Me.ElongatedButton1.MouseUpFontColor = System.Drawing.Color.MidnightBlue
        Me.ElongatedButton1.Name = "ElongatedButton1"
        Me.ElongatedButton1.Size = New System.Drawing.Size(85, 20)
        Me.ElongatedButton1.TabIndex = 8
        Me.ElongatedButton1.Text = "Quit"
        '
        'ElongatedButton3
        '
        Me.ElongatedButton3.BackColor = System.Drawing.Color.Transparent
        Me.ElongatedButton3.BackgroundGradientBottomColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton3.BackgroundGradientTopColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton3.BorderGradientBottomColor = System.Drawing.Color.Bisque
        Me.ElongatedButton3.BorderGradientTopColor = System.Drawing.Color.AntiqueWhite
        Me.ElongatedButton3.ColorScheme = OtherControls.EnmColorScheme.cWhiteSmoke
        Me.ElongatedButton3.DefaultBorderColor = System.Drawing.Color.Azure
        Me.ElongatedButton3.DisabledFontColor = System.Drawing.Color.BlanchedAlmond
        Me.ElongatedButton3.DisabledGradientBottomColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton3.DisabledGradientTopColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton3.Dock = System.Windows.Forms.DockStyle.Left
        Me.ElongatedButton3.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.ElongatedButton3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ElongatedButton3.Image = CType(resources.GetObject("ElongatedButton3.Image"), System.Drawing.Image)
        Me.ElongatedButton3.Location = New System.Drawing.Point(170, 0)
        Me.ElongatedButton3.MouseDownFontColor = System.Drawing.Color.Black
        Me.ElongatedButton3.MouseUpFontColor = System.Drawing.Color.MidnightBlue
        Me.ElongatedButton3.Name = "ElongatedButton3"
        Me.ElongatedButton3.Size = New System.Drawing.Size(85, 20)
        Me.ElongatedButton3.TabIndex = 7
        Me.ElongatedButton3.Text = "XP style"
        '
        'ElongatedButton2
        '
        Me.ElongatedButton2.BackColor = System.Drawing.Color.Transparent
        Me.ElongatedButton2.BackgroundGradientBottomColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton2.BackgroundGradientTopColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton2.BorderGradientBottomColor = System.Drawing.Color.Bisque
        Me.ElongatedButton2.BorderGradientTopColor = System.Drawing.Color.AntiqueWhite
        Me.ElongatedButton2.ColorScheme = OtherControls.EnmColorScheme.cWhiteSmoke
        Me.ElongatedButton2.DefaultBorderColor = System.Drawing.Color.Azure
        Me.ElongatedButton2.DisabledFontColor = System.Drawing.Color.BlanchedAlmond
        Me.ElongatedButton2.DisabledGradientBottomColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton2.DisabledGradientTopColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton2.Dock = System.Windows.Forms.DockStyle.Left
        Me.ElongatedButton2.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.ElongatedButton2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ElongatedButton2.Image = CType(resources.GetObject("ElongatedButton2.Image"), System.Drawing.Image)
        Me.ElongatedButton2.Location = New System.Drawing.Point(85, 0)
        Me.ElongatedButton2.MouseDownFontColor = System.Drawing.Color.Black
        Me.ElongatedButton2.MouseUpFontColor = System.Drawing.Color.MidnightBlue
        Me.ElongatedButton2.Name = "ElongatedButton2"
        Me.ElongatedButton2.Size = New System.Drawing.Size(85, 20)
        Me.ElongatedButton2.TabIndex = 6
        Me.ElongatedButton2.Text = "All in one"
        '
        'ElongatedButton4
        '
        Me.ElongatedButton4.BackColor = System.Drawing.Color.Transparent
        Me.ElongatedButton4.BackgroundGradientBottomColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton4.BackgroundGradientTopColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton4.BorderGradientBottomColor = System.Drawing.Color.Bisque
        Me.ElongatedButton4.BorderGradientTopColor = System.Drawing.Color.AntiqueWhite
        Me.ElongatedButton4.ColorScheme = OtherControls.EnmColorScheme.cWhiteSmoke
        Me.ElongatedButton4.DefaultBorderColor = System.Drawing.Color.Azure
        Me.ElongatedButton4.DisabledFontColor = System.Drawing.Color.BlanchedAlmond
        Me.ElongatedButton4.DisabledGradientBottomColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton4.DisabledGradientTopColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton4.Dock = System.Windows.Forms.DockStyle.Left
        Me.ElongatedButton4.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.ElongatedButton4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ElongatedButton4.Image = CType(resources.GetObject("ElongatedButton4.Image"), System.Drawing.Image)
        Me.ElongatedButton4.Location = New System.Drawing.Point(0, 0)
        Me.ElongatedButton4.MouseDownFontColor = System.Drawing.Color.Black
        Me.ElongatedButton4.MouseUpFontColor = System.Drawing.Color.MidnightBlue
        Me.ElongatedButton4.Name = "ElongatedButton4"
        Me.ElongatedButton4.Size = New System.Drawing.Size(85, 20)
        Me.ElongatedButton4.TabIndex = 5
        Me.ElongatedButton4.Text = "Classic"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 50
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'DinamicFrm1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(350, 454)
        Me.Controls.Add(Me.RDG)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "DinamicFrm1"
        Me.Opacity = 0
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dalvania"
        Me.RDG.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
