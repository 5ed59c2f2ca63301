' Keeps a list of files and folders, built from Explorer drag-and-drop or from AddFiles, and shows
' each entry as a row: path, attribute letters, size, shell type name, modified date and a system
' image list icon. Each accepted path raises DragFolder or DragDFile. ValidateEnabled is raised so
' the host knows whether the list has any rows. Public W* methods and the context menu items act
' on the current selection or the whole list. WGetFiles copies the rows out into the WFolder and
' WFiles arrays. Most failures are reported through ErrorMesaj instead of being thrown to the
' caller.
Imports System.IO
Imports System.Text
Public Class ShellList

    Public Sub New()
        ' InitializeComponent must run before any member touches ListView1 or the context menu.
        ' Starting the system image list load here gives it time to finish before the first drop
        ' or AddFiles call needs icons.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ' Async loading of System Image list
        SystemImageListManager.InitialiseSystemImageListAsync()
    End Sub

    ''' <summary>
    ''' VCode is converted to the View enumeration, so 0 gives LargeIcon, 1 Details, 2 SmallIcon and
    ''' 3 List.
    ''' </summary>
    Public Sub WChangeViewSelected(ByVal VCode As Integer)
        Me.ListView1.View = VCode
    End Sub
    ''' <summary>
    ''' After Clear the count is 0, so this reports False to ValidateEnabled. Any exception is
    ''' swallowed silently, unlike most other methods, which report through ErrorMesaj.
    ''' </summary>
    Public Sub WClearSelectionList()
        Try
            Me.ListView1.Items.Clear()
            If Me.ListView1.Items.Count > 0 Then
                RaiseEvent ValidateEnabled(True)
            Else
                RaiseEvent ValidateEnabled(False)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Acts only when exactly one row is selected. ValidateEnabled is raised either way, so the
    ''' host's enabled state stays in step with the row count.
    ''' </summary>
    Public Sub WRemoveItemFromList()
        Try
            If Me.ListView1.SelectedItems.Count = 1 Then
                Me.ListView1.Items.Remove(Me.ListView1.SelectedItems(0))
            End If
            If Me.ListView1.Items.Count > 0 Then
                RaiseEvent ValidateEnabled(True)
            Else
                RaiseEvent ValidateEnabled(False)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' FileInfo.DirectoryName takes the parent of the stored path, so for a folder row this opens
    ''' the folder that contains it, not the folder itself. The path is quoted so that spaces
    ''' survive as a single argument to Explorer.
    ''' </summary>
    Public Sub WFindTarget()
        Try
            If Me.ListView1.SelectedItems.Count = 1 Then
                Dim vfil As String
                vfil = New System.IO.FileInfo(Me.ListView1.SelectedItems(0).SubItems(0).Text).DirectoryName
                ' Like "Find target", this opens Explorer on the item's containing directory.
                System.Diagnostics.Process.Start("explorer.exe", """" & vfil & """")
            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Process.Start with only a path opens it through its shell association. With no selection,
    ''' SelectedItems(0) throws and the message goes out through ErrorMesaj.
    ''' </summary>
    Public Sub WOpenFile()
        Try
            Dim wordfile As String
            wordfile = Me.ListView1.SelectedItems(0).SubItems(0).Text

            System.Diagnostics.Process.Start(wordfile)

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The quotes keep a path with spaces as one command-line argument to WordPad.
    ''' </summary>
    Public Sub WopenWordpad()
        Try
            Dim wordfile As String
            wordfile = """" & Me.ListView1.SelectedItems(0).SubItems(0).Text & """"

            System.Diagnostics.Process.Start("wordpad.exe", wordfile)

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Raised once for each dropped or added folder that is accepted into the list, just before its
    ''' row is added.
    ''' </summary>
    Public Event DragFolder(ByVal FolderName As String)
    Public Event DragDFile(ByVal FileName As String)
    ''' <summary>
    ''' Builds one row per dropped path, in the column order that the rest of the class indexes.
    ''' SubItems(0) is the path, 1 the attributes, 2 the size, 3 the type name and 4 the modified
    ''' date. Unlike AddFiles, the row text is the dropped path as given, and no CShItem is stored
    ''' in Tag.
    ''' </summary>
    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop
        Try
            ' "FileDrop" with autoconvert True yields the full paths of the dropped items as a
            ' string array.
            Dim wFilesPath() As String = CType(e.Data.GetData("FileDrop", True), String())
            Dim ind As Integer
            Dim wCshItem As CShItem
            Dim wattr As FileAttributes
            With Me.ListView1
                ' BeginUpdate suppresses repainting while rows are added. It is balanced by
                ' EndUpdate both here and in the catch block.
                .BeginUpdate()
                'Attach System image list to the ListView
                SystemImageListManager.SetListViewImageList(Me.ListView1, False, False)
                For ind = 0 To wFilesPath.Length - 1
                    wCshItem = New CShItem(wFilesPath(ind))
                    Dim witem As New ListViewItem(wFilesPath(ind))
                    With witem
                        ' Attributes are read only for file-system items that are not drives. For
                        ' example, a hidden read-only file gives "HR", because letters are
                        ' appended in the fixed order S, H, R, A.
                        If Not wCshItem.IsDisk And wCshItem.IsFileSystem Then
                            wattr = GetAttr(wCshItem.Path)
                            Dim strAttr As StringBuilder = New StringBuilder()

                            If (wattr And FileAttributes.System) = FileAttributes.System Then
                                strAttr.Append("S")
                            End If
                            If (wattr And FileAttributes.Hidden) = FileAttributes.Hidden Then
                                strAttr.Append("H")
                            End If
                            If (wattr And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                                strAttr.Append("R")
                            End If
                            If (wattr And FileAttributes.Archive) = FileAttributes.Archive Then
                                strAttr.Append("A")
                            End If
                            witem.SubItems.Add(strAttr.ToString)
                        Else
                            .SubItems.Add("")
                        End If
                        ' Sizes above 1024 bytes are shown in KB, rounded to whole units. For
                        ' example, 5000 bytes is 4.88 KB and shows as "5 KB", while exactly 1024
                        ' bytes stays "1024 Bytes" and an empty file shows "0 Bytes". Folders and
                        ' drives get an empty size cell.
                        If Not wCshItem.IsDisk And wCshItem.IsFileSystem And Not wCshItem.IsFolder Then
                            If wCshItem.Length > 1024 Then
                                .SubItems.Add(Format(wCshItem.Length / 1024, "#,### KB"))
                            Else
                                .SubItems.Add(Format(wCshItem.Length, "##0 Bytes"))
                            End If
                        Else
                            .SubItems.Add("")
                        End If
                        .SubItems.Add(wCshItem.TypeName)
                        If wCshItem.IsDisk Then
                            .SubItems.Add("")
                        Else
                            ' A LastWriteTime equal to NoDate leaves the Modified column blank
                            ' instead of showing a date.
                            If wCshItem.LastWriteTime = NoDate Then
                                .SubItems.Add("")
                            Else
                                .SubItems.Add(wCshItem.LastWriteTime)
                            End If
                        End If
                        .ImageIndex = SystemImageListManager.GetIconIndex(wCshItem, False, False)

                        ' Colour is chosen from the row count before this row is added, so the
                        ' first added row is Gainsboro, the second WhiteSmoke, and so on. Skipped
                        ' paths do not break the alternation.
                        If Me.ListView1.Items.Count Mod 2 = 0 Then
                            .BackColor = Color.Gainsboro
                        Else
                            .BackColor = Color.WhiteSmoke
                        End If
                        ' Drives, network drives, removable items and system items are never
                        ' added. Among the rest, only folders and file-system items are kept, and
                        ' each one raises its event before being added.
                        If Not wCshItem.IsDisk And Not wCshItem.IsNetworkDrive And Not wCshItem.IsRemovable And Not wCshItem.IsSystem Then
                            If wCshItem.IsFolder Then
                                RaiseEvent DragFolder(wFilesPath(ind))
                                Me.ListView1.Items.Add(witem)
                            ElseIf wCshItem.IsFileSystem Then
                                RaiseEvent DragDFile(wFilesPath(ind))
                                Me.ListView1.Items.Add(witem)
                            End If
                        End If
                    End With
                Next
                .EndUpdate()
                ' The effect is set to None after the drop is handled.
                e.Effect = DragDropEffects.None
                ' The enabled state is recomputed from the final row count, so a drop whose paths
                ' were all rejected still reports False on an empty list.
                If Me.ListView1.Items.Count > 0 Then
                    RaiseEvent ValidateEnabled(True)
                Else
                    RaiseEvent ValidateEnabled(False)
                End If
            End With
        Catch ex As Exception
            ' Closes the BeginUpdate batch so the ListView repaints even when a path fails
            ' part-way through the loop. Rows added before the failure remain.
            Me.ListView1.EndUpdate()
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    Private Sub ListView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter
        Try
            ' The drop is offered only for Explorer-style file drops whose source allows Copy.
            ' Anything else shows the no-drop cursor.
            If e.Data.GetDataPresent("FileDrop", True) And (e.AllowedEffect And DragDropEffects.Copy) = DragDropEffects.Copy Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' IsFolder is derived from the type column text, so it is True only when column 3 reads
    ''' exactly "File Folder".
    ''' </summary>
    Public Event SelectedChange(ByVal FileName As String, ByVal IsFolder As Boolean)
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Try
            ' This also fires when the selection is cleared. SelectedItems(0) then throws, and the
            ' empty catch means no event is raised.
            RaiseEvent SelectedChange(Me.ListView1.SelectedItems(0).Text, Me.ListView1.SelectedItems(0).SubItems(3).Text = "File Folder")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The handlers for MenuItem13 to MenuItem16 switch the view directly, matching what
    ''' WChangeViewSelected does with the codes 0, 1, 2 and 3.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Me.ListView1.View = View.LargeIcon
    End Sub
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Me.ListView1.View = View.Details
    End Sub
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Me.ListView1.View = View.SmallIcon
    End Sub
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Me.ListView1.View = View.List
    End Sub

    ''' <summary>
    ''' Same behaviour as WOpenFile, wired to the context menu.
    ''' </summary>
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Try
            Dim wordfile As String
            wordfile = Me.ListView1.SelectedItems(0).SubItems(0).Text

            System.Diagnostics.Process.Start(wordfile)

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same behaviour as WopenWordpad, wired to the context menu.
    ''' </summary>
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Try
            Dim wordfile As String
            wordfile = """" & Me.ListView1.SelectedItems(0).SubItems(0).Text & """"

            System.Diagnostics.Process.Start("wordpad.exe", wordfile)

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same behaviour as WFindTarget, wired to the context menu.
    ''' </summary>
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Try
            If Me.ListView1.SelectedItems.Count = 1 Then
                Dim vfol As System.IO.FileInfo
                Dim vfil As String
                vfil = Me.ListView1.SelectedItems(0).SubItems(0).Text
                vfol = New System.IO.FileInfo(vfil)
                System.Diagnostics.Process.Start("explorer.exe", """" & vfol.DirectoryName & """")
            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as WRemoveItemFromList, removing only a single selected row.
    ''' </summary>
    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        Try
            If Me.ListView1.SelectedItems.Count = 1 Then
                Me.ListView1.Items.Remove(Me.ListView1.SelectedItems(0))
            End If
            If Me.ListView1.Items.Count > 0 Then
                RaiseEvent ValidateEnabled(True)
            Else
                RaiseEvent ValidateEnabled(False)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same as WClearSelectionList, which always ends by reporting False.
    ''' </summary>
    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        Try
            Me.ListView1.Items.Clear()
            If Me.ListView1.Items.Count > 0 Then
                RaiseEvent ValidateEnabled(True)
            Else
                RaiseEvent ValidateEnabled(False)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        Try
            ' The menu is placed at the mouse position relative to ListView1, so it appears where
            ' the right button was released.
            If e.Button = MouseButtons.Right Then
                Me.ContextMenu3.Show(Me.ListView1, New Point(e.X, e.Y))
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' WFolder and WFiles are filled by WGetFiles, with nrfol and nrfil holding how many of each
    ''' were found. Callers should go by the counts: an array is left untouched from an earlier call
    ''' when no row of its kind is found.
    ''' </summary>
    Public WFiles() As String, WFolder() As String, nrfol As Integer, nrfil As Integer
    ''' <summary>
    ''' Splits the rows by type column into folders and everything else, growing each array one
    ''' element at a time with ReDim Preserve. For example, rows [folder, file, file] give WFolder
    ''' of length 1 and WFiles of length 2, with nrfol = 1 and nrfil = 2.
    ''' </summary>
    Public Sub WGetFiles()
        Dim ind As Integer, ind1 As Integer = 0, ind2 As Integer = 0
        Me.nrfol = 0
        Me.nrfil = 0
        Try
            For ind = 0 To Me.ListView1.Items.Count - 1
                If Me.ListView1.Items(ind).SubItems(3).Text = "File Folder" Then
                    ReDim Preserve Me.WFolder(ind2)
                    Me.WFolder(ind2) = Me.ListView1.Items(ind).Text
                    ind2 = ind2 + 1
                    Me.nrfol = Me.nrfol + 1
                Else
                    ReDim Preserve Me.WFiles(ind1)
                    Me.WFiles(ind1) = Me.ListView1.Items(ind).Text
                    ind1 = ind1 + 1
                    Me.nrfil = Me.nrfil + 1
                End If
            Next
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Raised with True when the list has rows and False when it is empty, after removals, clears
    ''' and drops.
    ''' </summary>
    Public Event ValidateEnabled(ByVal Da As Boolean)
    Public Event ErrorMesaj(ByVal ms As String)
    ''' <summary>
    ''' Same row building as the drop handler, but the row text is CShItem.Path and the CShItem is
    ''' kept in Tag. An empty array returns before BeginUpdate. A Nothing array throws on Length and
    ''' is reported through ErrorMesaj.
    ''' </summary>
    Public Sub AddFiles(ByVal FilesPaths() As String)
        Dim ind As Integer
        Dim wCshItem As CShItem
        Dim wattr As FileAttributes
        Try
            If FilesPaths.Length = 0 Then Exit Sub

            With Me.ListView1
                .BeginUpdate()
                ' Finally guarantees EndUpdate even if a CShItem or attribute lookup throws. The
                ' exception still reaches the outer catch.
                Try
                'Attach System image list to the ListView
                SystemImageListManager.SetListViewImageList(Me.ListView1, False, False)

                For ind = 0 To FilesPaths.Length - 1
                    wCshItem = New CShItem(FilesPaths(ind))
                    Dim witem As New ListViewItem(wCshItem.Path)
                    With witem
                        If Not wCshItem.IsDisk And wCshItem.IsFileSystem Then
                            wattr = GetAttr(wCshItem.Path)
                            Dim strAttr As StringBuilder = New StringBuilder()

                            If (wattr And FileAttributes.System) = FileAttributes.System Then
                                strAttr.Append("S")
                            End If
                            If (wattr And FileAttributes.Hidden) = FileAttributes.Hidden Then
                                strAttr.Append("H")
                            End If
                            If (wattr And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                                strAttr.Append("R")
                            End If
                            If (wattr And FileAttributes.Archive) = FileAttributes.Archive Then
                                strAttr.Append("A")
                            End If
                            witem.SubItems.Add(strAttr.ToString)
                        Else
                            .SubItems.Add("")
                        End If
                        If Not wCshItem.IsDisk And wCshItem.IsFileSystem And Not wCshItem.IsFolder Then
                            If wCshItem.Length > 1024 Then
                                .SubItems.Add(Format(wCshItem.Length / 1024, "#,### KB"))
                            Else
                                .SubItems.Add(Format(wCshItem.Length, "##0 Bytes"))
                            End If
                        Else
                            .SubItems.Add("")
                        End If
                        .SubItems.Add(wCshItem.TypeName)
                        If wCshItem.IsDisk Then
                            .SubItems.Add("")
                        Else
                            If wCshItem.LastWriteTime = NoDate Then
                                .SubItems.Add("")
                            Else
                                .SubItems.Add(wCshItem.LastWriteTime)
                            End If
                        End If
                        'Attach object to the item
                        .Tag = wCshItem
                        .ImageIndex = SystemImageListManager.GetIconIndex(wCshItem, False, False)

                        If Me.ListView1.Items.Count Mod 2 = 0 Then
                            .BackColor = Color.Gainsboro
                        Else
                            .BackColor = Color.WhiteSmoke
                        End If
                        If Not wCshItem.IsDisk And Not wCshItem.IsNetworkDrive And Not wCshItem.IsRemovable And Not wCshItem.IsSystem Then
                            If wCshItem.IsFolder Then
                                RaiseEvent DragFolder(FilesPaths(ind))
                                Me.ListView1.Items.Add(witem)
                            ElseIf wCshItem.IsFileSystem Then
                                RaiseEvent DragDFile(FilesPaths(ind))
                                Me.ListView1.Items.Add(witem)
                            End If
                        End If
                    End With
                Next
                Finally
                .EndUpdate()
                End Try
            End With
            ' Only the True case is raised here, so adding paths that are all rejected sends no
            ' ValidateEnabled event.
            If Me.ListView1.Items.Count > 0 Then
                RaiseEvent ValidateEnabled(True)
            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    Private Shared Event1 As New System.Threading.ManualResetEvent(True)
    Private NoDate As Date
    Private LastSelectedCSI As CShItem
End Class
