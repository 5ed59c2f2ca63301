Partial Class DinamicForm
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents RDG As OtherControls.RoundedWithToolBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ElongatedButton2 As OtherControls.ElongatedButton
    Friend WithEvents ElongatedButton1 As OtherControls.ElongatedButton
    Friend WithEvents ElongatedButton3 As OtherControls.ElongatedButton
    Friend WithEvents ElongatedButton4 As OtherControls.ElongatedButton
    Friend WithEvents ExpandoBox1 As OtherControls.ExpandoBox
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DinamicForm))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.RDG = New OtherControls.RoundedWithToolBar()
        Me.ExpandoBox1 = New OtherControls.ExpandoBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ElongatedButton4 = New OtherControls.ElongatedButton()
        Me.ElongatedButton3 = New OtherControls.ElongatedButton()
        Me.ElongatedButton1 = New OtherControls.ElongatedButton()
        Me.ElongatedButton2 = New OtherControls.ElongatedButton()
        Me.RDG.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'RDG
        '
        Me.RDG.BorderWidth = 5
        Me.RDG.ColorScheme = OtherControls.EnmColorScheme.Red
        Me.RDG.Controls.Add(Me.ExpandoBox1)
        Me.RDG.Controls.Add(Me.Panel1)
        Me.RDG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RDG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RDG.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDG.ForeColor = System.Drawing.Color.MidnightBlue
        Me.RDG.Location = New System.Drawing.Point(0, 0)
        Me.RDG.Name = "RDG"
        Me.RDG.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.RDG.Size = New System.Drawing.Size(736, 502)
        Me.RDG.TabIndex = 0
        Me.RDG.TabStop = False
        Me.RDG.Text = "Dalvania main menu"
        Me.RDG.ToolbarWidth = 550
        '
        'ExpandoBox1
        '
        Me.ExpandoBox1.BorderStyle = OtherControls.ExpandoBox.BorderStyles.Dotted
        Me.ExpandoBox1.CanMove = True
        Me.ExpandoBox1.CanResize = True
        Me.ExpandoBox1.CanToggle = True
        Me.ExpandoBox1.ColorScheme = OtherControls.ExpandoBox.ColorSchemes.Blue
        Me.ExpandoBox1.Expanded = True
        Me.ExpandoBox1.Location = New System.Drawing.Point(416, 48)
        Me.ExpandoBox1.Name = "ExpandoBox1"
        Me.ExpandoBox1.Orientation = OtherControls.ExpandoBox.OrientationStyle.Vertical
        Me.ExpandoBox1.ShowTitleBar = True
        Me.ExpandoBox1.Size = New System.Drawing.Size(300, 312)
        Me.ExpandoBox1.TabIndex = 3
        Me.ExpandoBox1.Text = "Dixie"
        Me.ExpandoBox1.TogglerCollapseImage = CType(resources.GetObject("ExpandoBox1.TogglerCollapseImage"), System.Drawing.Image)
        Me.ExpandoBox1.TogglerExpandImage = Nothing
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ElongatedButton4)
        Me.Panel1.Controls.Add(Me.ElongatedButton3)
        Me.Panel1.Controls.Add(Me.ElongatedButton1)
        Me.Panel1.Controls.Add(Me.ElongatedButton2)
        Me.Panel1.Location = New System.Drawing.Point(496, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(232, 20)
        Me.Panel1.TabIndex = 2
        '
        'ElongatedButton4
        '
        Me.ElongatedButton4.BackgroundGradientBottomColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton4.BackgroundGradientTopColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton4.BorderGradientBottomColor = System.Drawing.Color.Bisque
        Me.ElongatedButton4.BorderGradientTopColor = System.Drawing.Color.AntiqueWhite
        Me.ElongatedButton4.ColorScheme = OtherControls.EnmColorScheme.Red
        Me.ElongatedButton4.DefaultBorderColor = System.Drawing.Color.Azure
        Me.ElongatedButton4.DisabledFontColor = System.Drawing.Color.BlanchedAlmond
        Me.ElongatedButton4.DisabledGradientBottomColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton4.DisabledGradientTopColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton4.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.ElongatedButton4.Image = CType(resources.GetObject("ElongatedButton4.Image"), System.Drawing.Image)
        Me.ElongatedButton4.Location = New System.Drawing.Point(120, 0)
        Me.ElongatedButton4.MouseDownFontColor = System.Drawing.Color.Black
        Me.ElongatedButton4.MouseUpFontColor = System.Drawing.Color.MidnightBlue
        Me.ElongatedButton4.Name = "ElongatedButton4"
        Me.ElongatedButton4.Size = New System.Drawing.Size(48, 20)
        Me.ElongatedButton4.TabIndex = 5
        Me.ElongatedButton4.Text = "<<>>"
        '
        'ElongatedButton3
        '
        Me.ElongatedButton3.BackgroundGradientBottomColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton3.BackgroundGradientTopColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton3.BorderGradientBottomColor = System.Drawing.Color.Bisque
        Me.ElongatedButton3.BorderGradientTopColor = System.Drawing.Color.AntiqueWhite
        Me.ElongatedButton3.ColorScheme = OtherControls.EnmColorScheme.Red
        Me.ElongatedButton3.DefaultBorderColor = System.Drawing.Color.Azure
        Me.ElongatedButton3.DisabledFontColor = System.Drawing.Color.BlanchedAlmond
        Me.ElongatedButton3.DisabledGradientBottomColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton3.DisabledGradientTopColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton3.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.ElongatedButton3.Image = CType(resources.GetObject("ElongatedButton3.Image"), System.Drawing.Image)
        Me.ElongatedButton3.Location = New System.Drawing.Point(8, 0)
        Me.ElongatedButton3.MouseDownFontColor = System.Drawing.Color.Black
        Me.ElongatedButton3.MouseUpFontColor = System.Drawing.Color.MidnightBlue
        Me.ElongatedButton3.Name = "ElongatedButton3"
        Me.ElongatedButton3.Size = New System.Drawing.Size(48, 20)
        Me.ElongatedButton3.TabIndex = 4
        Me.ElongatedButton3.Text = "Help"
        '
        'ElongatedButton1
        '
        Me.ElongatedButton1.BackgroundGradientBottomColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton1.BackgroundGradientTopColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton1.BorderGradientBottomColor = System.Drawing.Color.Bisque
        Me.ElongatedButton1.BorderGradientTopColor = System.Drawing.Color.AntiqueWhite
        Me.ElongatedButton1.ColorScheme = OtherControls.EnmColorScheme.Red
        Me.ElongatedButton1.DefaultBorderColor = System.Drawing.Color.Azure
        Me.ElongatedButton1.DisabledFontColor = System.Drawing.Color.BlanchedAlmond
        Me.ElongatedButton1.DisabledGradientBottomColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton1.DisabledGradientTopColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.ElongatedButton1.Image = CType(resources.GetObject("ElongatedButton1.Image"), System.Drawing.Image)
        Me.ElongatedButton1.Location = New System.Drawing.Point(176, 0)
        Me.ElongatedButton1.MouseDownFontColor = System.Drawing.Color.Black
        Me.ElongatedButton1.MouseUpFontColor = System.Drawing.Color.MidnightBlue
        Me.ElongatedButton1.Name = "ElongatedButton1"
        Me.ElongatedButton1.Size = New System.Drawing.Size(48, 20)
        Me.ElongatedButton1.TabIndex = 3
        Me.ElongatedButton1.Text = "Exit"
        '
        'ElongatedButton2
        '
        Me.ElongatedButton2.BackgroundGradientBottomColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton2.BackgroundGradientTopColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton2.BorderGradientBottomColor = System.Drawing.Color.Bisque
        Me.ElongatedButton2.BorderGradientTopColor = System.Drawing.Color.AntiqueWhite
        Me.ElongatedButton2.ColorScheme = OtherControls.EnmColorScheme.Red
        Me.ElongatedButton2.DefaultBorderColor = System.Drawing.Color.Azure
        Me.ElongatedButton2.DisabledFontColor = System.Drawing.Color.BlanchedAlmond
        Me.ElongatedButton2.DisabledGradientBottomColor = System.Drawing.Color.AliceBlue
        Me.ElongatedButton2.DisabledGradientTopColor = System.Drawing.Color.SteelBlue
        Me.ElongatedButton2.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.ElongatedButton2.Image = CType(resources.GetObject("ElongatedButton2.Image"), System.Drawing.Image)
        Me.ElongatedButton2.Location = New System.Drawing.Point(64, 0)
        Me.ElongatedButton2.MouseDownFontColor = System.Drawing.Color.Black
        Me.ElongatedButton2.MouseUpFontColor = System.Drawing.Color.MidnightBlue
        Me.ElongatedButton2.Name = "ElongatedButton2"
        Me.ElongatedButton2.Size = New System.Drawing.Size(48, 20)
        Me.ElongatedButton2.TabIndex = 2
        Me.ElongatedButton2.Text = "About"
        '
        'DinamicForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(736, 502)
        Me.Controls.Add(Me.RDG)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "DinamicForm"
        Me.Text = "Dalvania"
        Me.RDG.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
