''' <summary>
''' Three-step shredder wizard: the files and folders, the method (the passes ShredderFrm offers),
''' then the secure delete with progress. Pagina is the step shown.
''' </summary>
Public Class WizardShreddder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ShR is created anew for each run in RunShredder, and WithEvents routes its RaiseCicle and
    ''' RaiseFile events to the two handlers at the end of the form.
    ''' </summary>
    Public WithEvents ShR As Shredder
    ''' <summary>
    ''' Pagina holds the wizard step: 0 is the file list, 1 the method, 2 the run; Back passes
    ''' Pagina - 1 to ShowPage and Next dispatches on it.
    ''' </summary>
    Private Pagina As Integer = 0
    ''' <summary>
    ''' Indexed by ComboBox1.SelectedIndex, so its order must match the order in which
    ''' InitializeComponent adds the combo items: index 2, the third item, gives 3 passes and index
    ''' 0 gives 0.
    ''' </summary>
    Private ReadOnly Cycles() As Integer = {0, 1, 3, 10, 35}

    Friend WithEvents Label1 As New Label
    Friend WithEvents PnlFiles As New Panel
    Friend WithEvents PnlMethod As New Panel
    Friend WithEvents PnlRun As New Panel
    Friend WithEvents LVFS As New ListView
    Friend WithEvents BtnAddFiles As New Button
    Friend WithEvents BtnAddFolder As New Button
    Friend WithEvents BtnRemove As New Button
    Friend WithEvents BtnReset As New Button
    Friend WithEvents ComboBox1 As New ComboBox
    Friend WithEvents LblFile As New Label
    Friend WithEvents LblStatus As New Label
    Friend WithEvents PbItems As New ProgressBar
    Friend WithEvents PbCycles As New ProgressBar
    Friend WithEvents Button1 As New Button
    Friend WithEvents Button2 As New Button
    Friend WithEvents Button3 As New Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The wizard always opens on the file-selection step.
        ShowPage(0)
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Label1.Dock = DockStyle.Top
        Label1.Height = 44
        Label1.BackColor = Color.AliceBlue
        Label1.Padding = New Padding(8)
        Dim bottom As New Panel
        bottom.Dock = DockStyle.Bottom
        bottom.Height = 40
        Button1.Text = "Back"
        Button2.Text = "Next"
        Button3.Text = "Cancel"
        Dim x As Integer = 8
        For Each b As Button In New Button() {Button1, Button2, Button3}
            b.SetBounds(x, 8, 90, 26)
            bottom.Controls.Add(b)
            x += 96
        Next
        'files and folders
        BtnAddFiles.Text = "Add files"
        BtnAddFolder.Text = "Add folder"
        BtnRemove.Text = "Remove"
        BtnReset.Text = "Reset selection"
        x = 8
        For Each b As Button In New Button() {BtnAddFiles, BtnAddFolder, BtnRemove, BtnReset}
            b.SetBounds(x, 8, 100, 26)
            PnlFiles.Controls.Add(b)
            x += 106
        Next
        LVFS.View = View.Details
        LVFS.FullRowSelect = True
        LVFS.Columns.Add("Name", 160, HorizontalAlignment.Left)
        LVFS.Columns.Add("Path", 300, HorizontalAlignment.Left)
        LVFS.Columns.Add("Type", 80, HorizontalAlignment.Left)
        LVFS.SetBounds(8, 40, 560, 240)
        LVFS.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        PnlFiles.Controls.Add(LVFS)
        'method
        ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox1.Items.Add("Just delete (0 overwritten cycles)")
        ComboBox1.Items.Add("Simple (1 overwritten cycles)")
        ComboBox1.Items.Add("Dod standard (3 overwritten cycles)")
        ComboBox1.Items.Add("Very secure (10 overwritten cycles)")
        ComboBox1.Items.Add("SFS standard (35 overwritten cycles)")
        ComboBox1.SelectedIndex = 1
        ComboBox1.SetBounds(8, 8, 300, 24)
        PnlMethod.Controls.Add(ComboBox1)
        'run
        LblFile.SetBounds(8, 8, 560, 20)
        PbItems.SetBounds(8, 32, 560, 20)
        PbCycles.SetBounds(8, 58, 560, 20)
        LblStatus.SetBounds(8, 86, 560, 40)
        For Each c As Control In New Control() {LblFile, PbItems, PbCycles, LblStatus}
            c.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            PnlRun.Controls.Add(c)
        Next
        For Each p As Panel In New Panel() {PnlFiles, PnlMethod, PnlRun}
            p.Dock = DockStyle.Fill
            Me.Controls.Add(p)
        Next
        Me.Controls.Add(bottom)
        Me.Controls.Add(Label1)
        Me.ClientSize = New Size(576, 400)
        Me.Text = "Dalvania shredder wizard"
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Shows exactly one of the three panels and keeps Pagina in step with it; the Back button is
    ''' hidden on step 0.
    ''' </summary>
    Private Sub ShowPage(ByVal pag As Integer)
        Pagina = pag
        PnlFiles.Visible = (pag = 0)
        PnlMethod.Visible = (pag = 1)
        PnlRun.Visible = (pag = 2)
        Button1.Visible = (pag = 1 OrElse pag = 2)
        Select Case pag
            Case 0
                Label1.Text = "Select the files and folders you want to delete securely. After you finish the selection press Next button."
                Button2.Text = "Next"
            Case 1
                Label1.Text = "Select the method: each overwrite cycle writes over the file once more before it is deleted. Press Next button."
                Button2.Text = "Next"
            Case 2
                ' The summary is built when the page is entered, e.g. "Press Shred to delete 3
                ' selected items with: Simple (1 overwritten cycles)."; both progress bars are
                ' reset so a repeated visit starts from zero.
                Label1.Text = "Press Shred to delete " & LVFS.Items.Count & " selected items with: " & ComboBox1.Text & ". They cannot be recovered."
                Button2.Text = "Shred"
                LblFile.Text = ""
                LblStatus.Text = ""
                PbItems.Value = 0
                PbCycles.Value = 0
        End Select
    End Sub

    Friend Sub AddFiles(ByVal FileNames() As String)
        For Each f As String In FileNames
            AddItem(f, "File")
        Next
    End Sub

    Friend Sub AddFolder(ByVal FolderName As String)
        AddItem(FolderName, "Folder")
    End Sub

    ''' <summary>
    ''' Ignores a path whose Path column already holds identical text; the comparison is exact and
    ''' case-sensitive, so "C:\a" and "c:\a" both get in.
    ''' </summary>
    Private Sub AddItem(ByVal ItemPath As String, ByVal Kind As String)
        For Each it As ListViewItem In LVFS.Items
            If it.SubItems(1).Text = ItemPath Then Exit Sub
        Next
        ' Trailing separators are trimmed first so a folder path like "C:\Data\" still yields
        ' "Data" in the Name column; the third column ("File" or "Folder") is what RunShredder
        ' reads to choose the delete call.
        LVFS.Items.Add(New ListViewItem(New String() {IO.Path.GetFileName(ItemPath.TrimEnd("\"c, "/"c)), ItemPath, Kind}))
    End Sub

    Private Sub BtnAddFiles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAddFiles.Click
        Try
            Dim ofd As New OpenFileDialog
            ofd.Multiselect = True
            ofd.Title = "Select files to delete"
            If ofd.ShowDialog() = DialogResult.OK Then AddFiles(ofd.FileNames)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub BtnAddFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAddFolder.Click
        Try
            Dim fbd As New FolderBrowserDialog
            fbd.Description = "Select the folder to delete"
            If fbd.ShowDialog() = DialogResult.OK AndAlso fbd.SelectedPath <> "" Then AddFolder(fbd.SelectedPath)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub BtnRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRemove.Click
        For Each it As ListViewItem In LVFS.SelectedItems
            it.Remove()
        Next
    End Sub

    Private Sub BtnReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnReset.Click
        LVFS.Items.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ShowPage(Pagina - 1)
    End Sub

    ''' <summary>
    ''' One button acts as Next, Shred and Finish; which one depends on Pagina and, on step 2, on
    ''' the caption RunShredder sets.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Try
            Select Case Pagina
                Case 0
                    ' Moving past step 0 requires at least one item, so RunShredder never starts
                    ' on an empty list.
                    If LVFS.Items.Count = 0 Then
                        DisplayMesaj("Your selection list is empty! First add files or folders to selection list and then press the next button!")
                    Else
                        ShowPage(1)
                    End If
                Case 1
                    ShowPage(2)
                Case 2
                    ' After a run the caption is "Finish", so a second press closes the form
                    ' instead of shredding again.
                    If Button2.Text = "Finish" Then
                        Me.Close()
                    Else
                        RunShredder()
                    End If
            End Select
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread; Back is hidden and Next and Cancel are disabled so no click can start
    ''' a second run or leave the page while items are being deleted.
    ''' </summary>
    Private Sub RunShredder()
        Button1.Visible = False
        Button2.Enabled = False
        Button3.Enabled = False
        ShR = New Shredder
        Dim Ch As New Cronos
        Ch.StartTimer()
        ' With "Dod standard" selected, SelectedIndex 2 maps to 3 overwrite cycles for every item.
        Dim CyclesNo As Integer = Cycles(ComboBox1.SelectedIndex)
        ' PbItems counts finished items: with 4 items its Maximum is 4 and Value becomes 1, 2, 3,
        ' 4 after each one.
        PbItems.Maximum = LVFS.Items.Count
        Dim i As Integer
        For i = 0 To LVFS.Items.Count - 1
            Dim itemPath As String = LVFS.Items(i).SubItems(1).Text
            LblFile.Text = itemPath
            ' Lets the label repaint before the blocking delete call.
            Application.DoEvents()
            If LVFS.Items(i).SubItems(2).Text = "Folder" Then
                ShR.DeleteFolder(itemPath, CyclesNo)
            Else
                ShR.DeleteFile(itemPath, CyclesNo)
            End If
            PbItems.Value = i + 1
        Next
        Ch.GetTimer()
        LblFile.Text = ""
        LblStatus.Text = "Finished in: " & Ch.ElapsedTime
        Label1.Text = "The selected files and folders are deleted. Press Finish button."
        ' The list is emptied after the run, so the step-2 text no longer applies and only Finish
        ' or Cancel remain.
        LVFS.Items.Clear()
        Button2.Text = "Finish"
        Button2.Enabled = True
        Button3.Enabled = True
    End Sub

    ''' <summary>
    ''' cc is the current cycle and tc the total from ShR; Maximum is set before Value so the new
    ''' Value is checked against the new range, not the previous one.
    ''' </summary>
    Private Sub ShR_RaiseCicle(ByVal cc As Integer, ByVal tc As Integer) Handles ShR.RaiseCicle
        PbCycles.Maximum = tc
        PbCycles.Value = cc
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Replaces the item path shown in LblFile with the name ShR reports.
    ''' </summary>
    Private Sub ShR_RaiseFile(ByVal FileN As String) Handles ShR.RaiseFile
        LblFile.Text = FileN
    End Sub
End Class
