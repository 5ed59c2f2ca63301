' Gathers files from system folders the user ticks (cookies, internet cache, temp, favorites,
' history, recent and any drive's RECYCLER folder) into the LVFS list through the AddFolder agent,
' then passes each checked entry to Shredder.DeleteFile with a cycle count taken from the combo
' box. The constructor builds the agent and runs LoadTreeView, which finds the recycler folders
' and fills the combo. The list is always rebuilt through Adf (ResetAll, PopulateListView,
' RemoveFile), and the agent's events drive the progress bar and status label. After a shred run
' the list is reset, so the user must load the files again.
Imports System.Runtime.InteropServices
Partial Public Class SystemCleaner

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Adf is created after InitializeComponent so that its WithEvents handlers can update
        ' controls that already exist.
        Adf = New AddFolder
        LoadTreeView()
        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Number of cycles passed to every DeleteFile call, set from ComboBox1's index.
    ''' </summary>
    Dim CyclesNo As Integer
    ''' <summary>
    ''' Root-level RECYCLER paths, one per drive that has one, filled once at startup.
    ''' </summary>
    Dim RecyclerFolders As String()

    Private WithEvents Adf As AddFolder
    ''' <summary>
    ''' Replaced with a new instance on each shred run, and assigning to the WithEvents field moves
    ''' the RaiseFile handler to that instance.
    ''' </summary>
    Public WithEvents ShR As Shredder

    Private Sub Adf_UpdatePercent(ByVal Percent As Integer) Handles Adf.UpdatePercent
        ' The agent reports a percentage while it gathers files, and it is written straight to the
        ' progress bar.
        AXP.Value = Percent
    End Sub

    Private Sub Adf_UpdatingFileList(ByVal Mesaj As String) Handles Adf.UpdatingFileList
        Label1.Text = Mesaj
    End Sub

    Private Sub ElongatedButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElongatedButton1.Click
        CheckBox1.Checked = True
        CheckBox2.Checked = True
        CheckBox3.Checked = True
        CheckBox4.Checked = True
        CheckBox5.Checked = True
        CheckBox6.Checked = True
        CheckBox7.Checked = True
    End Sub

    Private Sub ElongatedButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElongatedButton2.Click
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False
        CheckBox4.Checked = False
        CheckBox5.Checked = False
        CheckBox6.Checked = False
        CheckBox7.Checked = False
    End Sub

    Private Sub ElongatedButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElongatedButton3.Click
        LoadFiles()
    End Sub

    Private Sub LoadFiles()
        Try
            'clear the listview
            'add files to add folder agent
            Adf.ResetAll(LVFS)
            ' Each ticked box adds one folder in a fixed order, and the final PopulateListView
            ' call moves everything gathered into LVFS at once.
            If CheckBox1.Checked = True Then Adf.AddFolder(Environment.GetFolderPath(Environment.SpecialFolder.Cookies), False)
            If CheckBox2.Checked = True Then Adf.AddFolder(Environment.GetFolderPath(Environment.SpecialFolder.InternetCache), False)
            If CheckBox3.Checked = True Then Adf.AddFolder(System.IO.Path.GetTempPath(), False)
            If CheckBox4.Checked = True Then Adf.AddFolder(Environment.GetFolderPath(Environment.SpecialFolder.Favorites), False)
            If CheckBox5.Checked = True Then Adf.AddFolder(Environment.GetFolderPath(Environment.SpecialFolder.History), False)
            If CheckBox6.Checked = True Then Adf.AddFolder(Environment.GetFolderPath(Environment.SpecialFolder.Recent), False)
            ' AndAlso stops the loop from being reached when no drive had a RECYCLER folder.
            If CheckBox7.Checked = True AndAlso Not RecyclerFolders Is Nothing Then
                Dim i As Integer
                For i = 0 To RecyclerFolders.Length - 1
                    Adf.AddFolder(RecyclerFolders(i), False)
                Next
            End If
            'transfer the files from the add folder agent 
            'to the list view;
            Adf.PopulateListView(LVFS)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub ElongatedButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElongatedButton4.Click
        Try
            ' The list is reset only after a shred run, so entries for deleted files do not stay
            ' visible.
            If LVFS.Items.Count > 0 Then
                RunShredder()
                Adf.ResetAll(LVFS)
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub RunShredder()
        Try
            Dim i As Integer
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.cgDeleteFile
            CgAnimation1.Play()
            Dim mLen As Long
            ' The item count is read once, so the loop and the progress maths use the same total.
            mLen = LVFS.Items.Count
            ShR = New Shredder()
            With New Cronos
                .StartTimer()
                If mLen > 0 Then
                    AXP.Value = 0
                    For i = 0 To CType(mLen - 1, Integer)
                        If LVFS.Items(i).Checked Then
                            ' SubItems(1) holds the full file path, the same text the context-menu
                            ' actions open. Unchecked items are skipped but still move the
                            ' progress bar.
                            ShR.DeleteFile(LVFS.Items(i).SubItems(1).Text, CyclesNo)
                        End If
                        ' Int truncates, so with 3 items the bar reads 0, 33 and 66, and the line
                        ' after the loop sets it to 100.
                        AXP.Value = CType(Int(i * 100 / mLen), Integer)
                    Next
                    AXP.Value = 100
                    .GetTimer()
                    ' This overwrites the last file name shown by ShR_RaiseFile with the total run
                    ' time.
                    LbFname.Text = "Total time: " & .ElapsedTime
                End If
            End With
            ' An exception during the loop skips this line, so the delete animation type stays
            ' set.
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.cgSearchForFiles
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Indices 0 to 4 follow the order of the items added in LoadTreeView, so index 2 gives 3
        ' cycles and index 4 gives 35. Any other index leaves CyclesNo unchanged.
        Select Case ComboBox1.SelectedIndex
            Case 0
                CyclesNo = 0
            Case 1
                CyclesNo = 1
            Case 2
                CyclesNo = 3
            Case 3
                CyclesNo = 10
            Case 4
                CyclesNo = 35
        End Select
    End Sub

    Private Sub ShR_RaiseFile(ByVal FileN As String) Handles ShR.RaiseFile
        LbFname.Text = FileN
    End Sub

    Private Sub LoadTreeView()
        Try
            Dim I As Integer
            Dim driveRoot As String
            I = 0
            ' GetLogicalDrives returns roots with a trailing backslash, such as C:\, so plain
            ' concatenation gives C:\RECYCLER.
            For Each driveRoot In System.IO.Directory.GetLogicalDrives()
                If System.IO.Directory.Exists(driveRoot & "RECYCLER") Then
                    ' The array grows by one entry per match. If no drive matches, RecyclerFolders
                    ' stays Nothing, and LoadFiles checks for that before using it.
                    ReDim Preserve RecyclerFolders(I)
                    RecyclerFolders(I) = driveRoot & "RECYCLER"
                    I = I + 1
                End If
            Next
            ComboBox1.Items.Clear()
            ComboBox1.Items.Add("Just delete (0 overwritten cycles)")
            ComboBox1.Items.Add("Simple (1 overwritten cycles)")
            ComboBox1.Items.Add("Dod standard (3 overwritten cycles)")
            ComboBox1.Items.Add("Very secure (10 overwritten cycles)")
            ComboBox1.Items.Add("SFS standard (35 overwritten cycles)")
            ' Setting SelectedIndex raises SelectedIndexChanged, which also sets CyclesNo to 1 for
            ' index 1.
            ComboBox1.SelectedIndex = 1
            CyclesNo = 1
            ' Links the context menu to the first toolbar button as its drop-down.
            ToolBar1.Buttons(0).DropDownMenu = ContextMenu1
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Try
            If LVFS.SelectedItems.Count = 1 Then
                Dim TFName As String
                TFName = LVFS.SelectedItems(0).SubItems(1).Text
                ' Opens the file with whatever program the shell associates with it.
                Diagnostics.Process.Start(TFName)
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try
            Dim TFName As String
            ' The path is quoted so that spaces in it reach wordpad as a single argument.
            TFName = """" & LVFS.SelectedItems(0).SubItems(1).Text & """"
            Diagnostics.Process.Start("wordpad.exe", TFName)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Try
            Dim TFName As String
            Dim FInfo As System.IO.FileInfo
            ' FileInfo is used only to get the folder that holds the file, and explorer then opens
            ' that folder.
            FInfo = New System.IO.FileInfo(LVFS.SelectedItems(0).SubItems(1).Text)
            TFName = """" & FInfo.DirectoryName & """"
            Diagnostics.Process.Start("explorer.exe", TFName)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Try
            Dim ItmIX As Integer
            ' Adf drops the entry and rebuilds LVFS from what is left. With no selection,
            ' SelectedItems(0) throws and the click does nothing.
            ItmIX = LVFS.SelectedItems(0).Index
            Adf.RemoveFile(ItmIX, LVFS)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Try
            Dim i As Integer
            If LVFS.Items.Count > 0 Then
                ' The button Tag is compared with integers. Tag 0 does nothing, 1 and 2 check or
                ' uncheck every entry, and 3 runs the same shred-and-reset path as
                ' ElongatedButton4. Nothing runs when the list is empty.
                Select Case e.Button.Tag
                    Case 0
                    Case 1
                        For i = 0 To LVFS.Items.Count - 1
                            LVFS.Items(i).Checked = True
                        Next
                    Case 2
                        For i = 0 To LVFS.Items.Count - 1
                            LVFS.Items(i).Checked = False
                        Next
                    Case 3
                        ' Lets pending window messages finish, such as repainting after the
                        ' toolbar click, before the shred loop holds the UI thread.
                        Application.DoEvents()
                        RunShredder()
                        Adf.ResetAll(LVFS)
                End Select
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub LVFS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVFS.MouseUp
        Try
            If e.Button = MouseButtons.Right Then
                ' The menu opens only for a single selected item, so the MenuItem handlers
                ' normally find SelectedItems(0) present. Any error here is ignored.
                If LVFS.SelectedItems.Count = 1 Then
                    ContextMenu1.Show(LVFS, New System.Drawing.Point(e.X, e.Y))
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
