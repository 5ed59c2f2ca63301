''' <summary>
''' Expert mode: the archive controls that no interface reaches, one tab each.
''' </summary>
Public Class AdvancedFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each page hosts one Dalvania control docked to fill it; this form has no handlers, so every
    ''' action lives in those controls.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TreeCompressor1 As Dalvania.TreeCompressor
    Friend WithEvents FullCompressor21 As Dalvania.FullCompressor2
    Friend WithEvents BaseCompressorTab As Dalvania.BaseCompressor
    Friend WithEvents BaseDecompressTab As Dalvania.BaseDecompress

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TreeCompressor1 = New Dalvania.TreeCompressor
        Me.FullCompressor21 = New Dalvania.FullCompressor2
        Me.BaseCompressorTab = New Dalvania.BaseCompressor
        Me.BaseDecompressTab = New Dalvania.BaseDecompress
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        '
        'TabPages
        '
        Me.TabPage1.Controls.Add(Me.TreeCompressor1)
        Me.TabPage1.Text = "Archive tree"
        Me.TabPage2.Controls.Add(Me.FullCompressor21)
        Me.TabPage2.Text = "Archive manager"
        Me.TabPage3.Controls.Add(Me.BaseCompressorTab)
        Me.TabPage3.Text = "Compress"
        Me.TabPage4.Controls.Add(Me.BaseDecompressTab)
        Me.TabPage4.Text = "Unpack"
        Me.TreeCompressor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FullCompressor21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BaseCompressorTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BaseDecompressTab.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'AdvancedFrm
        '
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(660, 510)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "AdvancedFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dalvania - Expert mode"
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
