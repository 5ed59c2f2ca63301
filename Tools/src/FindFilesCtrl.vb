Imports System.IO

Public Class FindFilesCtrl

    ''' <summary>
    ''' Every handler catches its own exceptions and passes only the message to the host.
    ''' </summary>
    Public Event Eroare(ByVal ms As String)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim FLD As New FolderBrowserDialog
            If FLD.ShowDialog() = DialogResult.OK AndAlso FLD.SelectedPath.Length > 0 Then
                TextBox1.Text = FLD.SelectedPath
            End If
        Catch ex As Exception
            RaiseEvent Eroare(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the files and folders under TextBox1 whose names match the pattern in TextBox2.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Folder As String = TextBox1.Text.Trim
        Dim Pattern As String = TextBox2.Text.Trim
        If Folder = String.Empty Then
            RaiseEvent Eroare("Select the folder to search in!")
            Exit Sub
        End If
        If Pattern = String.Empty Then Pattern = "*"
        ListView1.Items.Clear()
        Label3.Text = "Searching, please wait"
        Label3.Refresh()
        Me.Cursor = Cursors.WaitCursor
        ListView1.BeginUpdate()
        Try
            SearchFolder(Folder, Pattern, CheckBox1.Checked)
        Catch ex As Exception
            RaiseEvent Eroare(ex.Message)
        Finally
            ListView1.EndUpdate()
            Me.Cursor = Cursors.Default
            Label3.Text = ListView1.Items.Count & " file(s) and folder(s) found"
        End Try
    End Sub

    Private Sub SearchFolder(ByVal Folder As String, ByVal Pattern As String, ByVal SubFolders As Boolean)
        Dim Entry As String
        For Each Entry In Directory.GetDirectories(Folder, Pattern)
            AddResult(New DirectoryInfo(Entry))
        Next
        For Each Entry In Directory.GetFiles(Folder, Pattern)
            AddResult(New FileInfo(Entry))
        Next
        If SubFolders Then
            For Each Entry In Directory.GetDirectories(Folder)
                ' Links to folders are not followed, so a link to a parent cannot loop.
                If (File.GetAttributes(Entry) And FileAttributes.ReparsePoint) = 0 Then
                    Try
                        SearchFolder(Entry, Pattern, True)
                    Catch ex As UnauthorizedAccessException
                        ' A folder that cannot be read is left out.
                    End Try
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' One row per hit: name, folder, size (files only) and last write time.
    ''' </summary>
    Private Sub AddResult(ByVal Info As FileSystemInfo)
        Dim lvi As ListViewItem = ListView1.Items.Add(Info.Name)
        lvi.SubItems.Add(Path.GetDirectoryName(Info.FullName))
        If TypeOf Info Is FileInfo Then
            lvi.SubItems.Add(CType(Info, FileInfo).Length.ToString("N0"))
        Else
            lvi.SubItems.Add(String.Empty)
        End If
        lvi.SubItems.Add(Info.LastWriteTime.ToShortDateString & " " & Info.LastWriteTime.ToShortTimeString)
        If ListView1.Items.Count Mod 2 = 0 Then
            lvi.BackColor = Color.Gainsboro
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        OpenFolder()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        OpenFolder()
    End Sub

    ''' <summary>
    ''' Opens the folder of the selected result with the system's file manager. Mono does not hand
    ''' a folder to the desktop by itself, so on Linux the desktop's xdg-open is called.
    ''' </summary>
    Private Sub OpenFolder()
        Try
            If ListView1.SelectedItems.Count <> 1 Then
                RaiseEvent Eroare("Select a file or folder from the list first!")
                Exit Sub
            End If
            Dim Folder As String = ListView1.SelectedItems(0).SubItems(1).Text
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Process.Start("xdg-open", """" & Folder & """")
            Else
                Process.Start(Folder)
            End If
        Catch ex As Exception
            RaiseEvent Eroare(ex.Message)
        End Try
    End Sub

End Class
