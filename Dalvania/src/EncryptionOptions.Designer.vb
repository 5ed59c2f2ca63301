Partial Public Class EncryptionOptions

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Expando3 As XPExplorerBar.Expando

    Friend WithEvents TaskItem3 As XPExplorerBar.TaskItem

    Friend WithEvents TaskItem4 As XPExplorerBar.TaskItem

    Friend WithEvents TaskItem5 As XPExplorerBar.TaskItem

    Friend WithEvents TaskItem6 As XPExplorerBar.TaskItem

    Friend WithEvents TaskItem7 As XPExplorerBar.TaskItem

    Friend WithEvents TaskPane1 As XPExplorerBar.TaskPane

    Friend WithEvents OptionControl1 As Dalvania.OptionControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Dalvania.EncryptionOptions))
        Me.Expando3 = New XPExplorerBar.Expando
        Me.TaskItem3 = New XPExplorerBar.TaskItem
        Me.TaskItem4 = New XPExplorerBar.TaskItem
        Me.TaskItem5 = New XPExplorerBar.TaskItem
        Me.TaskItem6 = New XPExplorerBar.TaskItem
        Me.TaskItem7 = New XPExplorerBar.TaskItem
        Me.TaskPane1 = New XPExplorerBar.TaskPane
        Me.OptionControl1 = New Dalvania.OptionControl
        CType(Me.Expando3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expando3.SuspendLayout()
        CType(Me.TaskPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TaskPane1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Expando3
        '
        Me.Expando3.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.Expando3.ExpandedHeight = 200
        Me.Expando3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Expando3.Items.AddRange(New System.Windows.Forms.Control() {Me.TaskItem3, Me.TaskItem4, Me.TaskItem5, Me.TaskItem6, Me.TaskItem7})
        Me.Expando3.Location = New System.Drawing.Point(12, 12)
        Me.Expando3.Name = "Expando3"
        Me.Expando3.Size = New System.Drawing.Size(168, 200)
        Me.Expando3.TabIndex = 0
        Me.Expando3.Text = "Encryption options"
        Me.Expando3.TitleImage = CType(resources.GetObject("Expando3.TitleImage"), System.Drawing.Image)
        '
        'TaskItem3
        '
        Me.TaskItem3.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.TaskItem3.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem3.Image = CType(resources.GetObject("TaskItem3.Image"), System.Drawing.Image)
        Me.TaskItem3.Location = New System.Drawing.Point(0, 32)
        Me.TaskItem3.Name = "TaskItem3"
        Me.TaskItem3.Size = New System.Drawing.Size(150, 25)
        Me.TaskItem3.TabIndex = 2
        Me.TaskItem3.Text = "Add system key"
        Me.TaskItem3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem4
        '
        Me.TaskItem4.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.TaskItem4.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem4.Image = CType(resources.GetObject("TaskItem4.Image"), System.Drawing.Image)
        Me.TaskItem4.Location = New System.Drawing.Point(0, 56)
        Me.TaskItem4.Name = "TaskItem4"
        Me.TaskItem4.Size = New System.Drawing.Size(150, 25)
        Me.TaskItem4.TabIndex = 3
        Me.TaskItem4.Text = "Add public key"
        Me.TaskItem4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem5
        '
        Me.TaskItem5.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.TaskItem5.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem5.Image = CType(resources.GetObject("TaskItem5.Image"), System.Drawing.Image)
        Me.TaskItem5.Location = New System.Drawing.Point(0, 80)
        Me.TaskItem5.Name = "TaskItem5"
        Me.TaskItem5.Size = New System.Drawing.Size(150, 25)
        Me.TaskItem5.TabIndex = 4
        Me.TaskItem5.Text = "Key manager"
        Me.TaskItem5.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem6
        '
        Me.TaskItem6.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.TaskItem6.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem6.Image = CType(resources.GetObject("TaskItem6.Image"), System.Drawing.Image)
        Me.TaskItem6.Location = New System.Drawing.Point(0, 104)
        Me.TaskItem6.Name = "TaskItem6"
        Me.TaskItem6.Size = New System.Drawing.Size(150, 25)
        Me.TaskItem6.TabIndex = 5
        Me.TaskItem6.Text = "Help"
        Me.TaskItem6.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskItem7
        '
        Me.TaskItem7.Anchor = (System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))
        Me.TaskItem7.BackColor = System.Drawing.Color.Transparent
        Me.TaskItem7.Image = CType(resources.GetObject("TaskItem7.Image"), System.Drawing.Image)
        Me.TaskItem7.Location = New System.Drawing.Point(0, 128)
        Me.TaskItem7.Name = "TaskItem7"
        Me.TaskItem7.Size = New System.Drawing.Size(150, 25)
        Me.TaskItem7.TabIndex = 6
        Me.TaskItem7.Text = "Exit"
        Me.TaskItem7.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TaskPane1
        '
        Me.TaskPane1.AutoScrollMargin = New System.Drawing.Size(12, 12)
        Me.TaskPane1.CustomSettings.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.TaskPane1.CustomSettings.GradientEndColor = System.Drawing.Color.White
        Me.TaskPane1.CustomSettings.GradientStartColor = System.Drawing.Color.SteelBlue
        Me.TaskPane1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TaskPane1.Expandos.AddRange(New XPExplorerBar.Expando() {Me.Expando3})
        Me.TaskPane1.Location = New System.Drawing.Point(0, 0)
        Me.TaskPane1.Name = "TaskPane1"
        Me.TaskPane1.Size = New System.Drawing.Size(192, 334)
        Me.TaskPane1.TabIndex = 10
        Me.TaskPane1.Text = "TaskPane1"
        '
        'OptionControl1
        '
        Me.OptionControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OptionControl1.Location = New System.Drawing.Point(192, 0)
        Me.OptionControl1.Name = "OptionControl1"
        Me.OptionControl1.Size = New System.Drawing.Size(576, 334)
        Me.OptionControl1.TabIndex = 11
        '
        'EncryptionOptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(768, 334)
        Me.Controls.Add(Me.OptionControl1)
        Me.Controls.Add(Me.TaskPane1)
        Me.Name = "EncryptionOptions"
        Me.Text = "Dalvania security options"
        CType(Me.Expando3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expando3.ResumeLayout(False)
        CType(Me.TaskPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TaskPane1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
