Imports System.IO
''' <summary>
''' The unpack twin of CompressWizard: choose a .zxc archive, choose a folder, unpack it with
''' progress, done. Only one page is in TabControl1 at a time; pas is the page shown.
''' </summary>
Public Class DecompressWizard
    Inherits System.Windows.Forms.Form

#Region "declaring the variables"

    ''' <summary>
    ''' The pages are kept here because afiseaza removes every page from TabControl1; 0 is the
    ''' archive page, 1 the folder page, 2 the unpack page.
    ''' </summary>
    Public tb(2) As TabPage
    Public WithEvents addfold As AddFolder
    Public WithEvents cx As CompressFiles
    ''' <summary>
    ''' Set only by afiseaza; Button2 reads it to decide what Next does.
    ''' </summary>
    Private pas As Integer = 0

    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents LVFOP As ListView
    Friend WithEvents LVFS As ListView
    Friend WithEvents LBText As Label
    Friend WithEvents AXp As AxProject1.AxUserControl1
    Friend WithEvents AxZL As AxZLIBTOOLLib.AxZlibTool

#End Region

#Region "initializing the form"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Try
            ' The pages must be copied before afiseaza(0) empties the control, or TabPages(1) and
            ' TabPages(2) would no longer exist.
            For i As Integer = 0 To 2
                tb(i) = TabControl1.TabPages(i)
            Next
            afiseaza(0)
            addfold = New AddFolder
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub InitializeComponent()
        Me.TabControl1 = New TabControl
        Me.TextBox1 = New TextBox
        Me.TextBox2 = New TextBox
        Me.LVFOP = New ListView
        Me.LVFS = New ListView
        Me.LBText = New Label
        Me.AXp = New AxProject1.AxUserControl1
        Me.AxZL = New AxZLIBTOOLLib.AxZlibTool
        Me.Button1 = NewButton("Back", 98, 412)
        Me.Button2 = NewButton("Next", 520, 412)
        Me.Button3 = NewButton("Cancel", 8, 412)
        Me.Button4 = NewButton("Browse ...", 528, 40)
        Me.Button5 = NewButton("Browse ...", 528, 156)
        Me.Button1.Visible = False

        Me.TabControl1.Location = New Point(0, 0)
        Me.TabControl1.Size = New Size(624, 408)
        Me.TabControl1.TabPages.Add("Select the archive to unpack")
        Me.TabControl1.TabPages.Add("Select the destination folder")
        Me.TabControl1.TabPages.Add("Unpack the archive")

        Me.TextBox1.Location = New Point(16, 40)
        Me.TextBox1.Size = New Size(504, 32)
        Me.LVFOP.Location = New Point(16, 88)
        Me.LVFOP.Size = New Size(592, 280)
        Me.LVFOP.View = View.Details
        Me.LVFOP.GridLines = True
        Me.LVFOP.FullRowSelect = True
        Me.TabControl1.TabPages(0).Controls.AddRange(New Control() {NewLabel("Press browse button to choose the archive to unpack or type its name! Then press the next button.", 16, 4, 32), Me.TextBox1, Me.Button4, Me.LVFOP})

        Me.TextBox2.Location = New Point(16, 156)
        Me.TextBox2.Size = New Size(504, 32)
        Me.TabControl1.TabPages(1).Controls.AddRange(New Control() {NewLabel("Press browse button to choose the folder where to unpack the archive or type it! Then press the next button.", 16, 116, 32), Me.TextBox2, Me.Button5})

        Me.LBText.Location = New Point(16, 8)
        Me.LBText.Size = New Size(592, 32)
        Me.AXp.Location = New Point(16, 60)
        Me.AXp.Size = New Size(592, 20)
        Me.AxZL.Location = New Point(16, 100)
        Me.AxZL.Size = New Size(592, 20)
        Me.LVFS.Location = New Point(16, 128)
        Me.LVFS.Size = New Size(592, 240)
        Me.LVFS.View = View.Details
        Me.LVFS.GridLines = True
        Me.LVFS.Columns.Add("Unpacked files", 580, HorizontalAlignment.Left)
        Me.TabControl1.TabPages(2).Controls.AddRange(New Control() {Me.LBText, NewLabel("Files progress", 16, 44), Me.AXp, NewLabel("File progress", 16, 84), Me.AxZL, Me.LVFS})

        Me.ClientSize = New Size(618, 448)
        Me.Controls.AddRange(New Control() {Me.TabControl1, Me.Button1, Me.Button2, Me.Button3})
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Dalvania wizard: Unpack an archive"
    End Sub

    ''' <summary>
    ''' Every button shares the 88 by 32 size and flat colors; only text and position differ.
    ''' </summary>
    Private Function NewButton(ByVal text As String, ByVal x As Integer, ByVal y As Integer) As Button
        Dim b As New Button
        b.Text = text
        b.Location = New Point(x, y)
        b.Size = New Size(88, 32)
        b.FlatStyle = FlatStyle.Flat
        b.BackColor = Color.WhiteSmoke
        b.ForeColor = Color.SteelBlue
        Return b
    End Function

    ''' <summary>
    ''' Labels span the 592-pixel page width; height defaults to one 16-pixel line and the
    ''' instruction labels pass 32.
    ''' </summary>
    Private Function NewLabel(ByVal text As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal height As Integer = 16) As Label
        Dim l As New Label
        l.Text = text
        l.Location = New Point(x, y)
        l.Size = New Size(592, height)
        Return l
    End Function

#End Region

#Region "displaying the panels"

    Private Sub afiseaza(ByVal ind As Integer)
        Try
            ' The collection wraps TabControl1's own pages, so Clear and Add change what the
            ' control shows, leaving just the chosen page.
            Dim g As New TabControl.TabPageCollection(TabControl1)
            g.Clear()
            g.Add(tb(ind))
            pas = ind
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

#End Region

#Region "diplaying the tabs"

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' Next on the first page moves on only when VerifyFile accepts the archive, whether it
            ' was browsed or typed.
            If pas = 0 Then
                If GeneralFunctions.VerifyFile(addfold.ArchiveName) Then
                    afiseaza(1)
                    Button1.Visible = True
                Else
                    MsgBox("Please select an valid archive! First choose the archive and then press the next button!")
                End If
            ElseIf pas = 1 Then
                ' For strings, <> Nothing is False for an empty string too, so a cleared TextBox2
                ' ("") gets the message as well.
                If addfold.FolderName <> Nothing Then
                    afiseaza(2)
                    ' A new CompressFiles each run; assigning the WithEvents field hooks the three
                    ' handlers below before DeCompress starts.
                    cx = New CompressFiles
                    ' DeCompress runs on this thread and the form closes right after it returns,
                    ' so the buttons are hidden rather than left to be pressed.
                    Button1.Visible = False
                    Button2.Visible = False
                    Button3.Visible = False

                    cx.DeCompress(addfold.ArchiveName, addfold.FolderName, AxZL)
                    MsgBox("Done")

                    Close()
                Else
                    DisplayMesaj("Please select the destination folder!")
                End If
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Back is visible only on the folder page, so it always returns to the archive page.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        afiseaza(0)
        Button1.Visible = False
    End Sub

#End Region

#Region "archive and folder"

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            addfold.SelectArchive()
            If addfold.ArchiveName <> Nothing Then
                ' Setting TextBox1 raises TextBox1_TextChanged, which stores the name again and
                ' lists the archive's contents.
                TextBox1.Text = addfold.ArchiveName
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Try
            ' Typed names count the same as browsed ones; the contents are listed once the file exists.
            addfold.ArchiveName = TextBox1.Text
            ' Emptied first, so a name that does not exist leaves the list blank instead of
            ' showing the previous archive.
            LVFOP.Items.Clear()
            If File.Exists(addfold.ArchiveName) Then
                Dim ah As New ArchiveHeader(addfold.ArchiveName)
                ah.ReadArchive()
                ah.PopulateFileList(LVFOP)
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            addfold.SelectFolder()
            If addfold.FolderName <> Nothing Then
                TextBox2.Text = addfold.FolderName
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        ' Typed folders are kept as they are; only Next checks them, and only for an empty value.
        addfold.FolderName = TextBox2.Text
    End Sub

#End Region

#Region "unpack"

    Private Sub cx_CompressFileProgres(ByVal Mesaj As String) Handles cx.CompressFileProgres
        LBText.Text = Mesaj
    End Sub

    Private Sub cx_CompressFilesProgres(ByVal Perc As Integer) Handles cx.CompressFilesProgres
        AXp.Value = Perc
    End Sub

    Private Sub cx_AddFilesToList(ByVal FilePath As String) Handles cx.AddFilesToList
        ' Each unpacked file becomes one row of the single column, by full path.
        LVFS.Items.Add(New FileInfo(FilePath).FullName)
    End Sub

#End Region

End Class
