' Shows a shell folder tree, a list of the selected folder's contents, and a second list that
' collects files and folders chosen by drag, menu, file dialog or folder dialog. Picking a tree
' node fills lv1 with that node's directories and then its files, each with attribute letters,
' size, type name, date and a system image-list icon, and the CShItem kept in Tag. Entries dragged
' out of lv1 carry shell ID lists, plain paths and the CShItem objects. Entries added to ListView1
' are filtered, announced through DragFolder or DragDFile, and followed by ValidateEnabled telling
' whether the list holds anything. WGetFiles then splits ListView1 into WFolder and WFiles using
' the type column. A ManualResetEvent shared by every instance keeps AfterNodeSelect from
' refilling lv1 while a background icon pass is still walking it.
Imports ExplorerInterface.SystemImageListManager
Imports System.Threading


Partial Public Class ExplorerDrag
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
#End Region
    Public Event DragFolder(ByVal FolderName As String)
    Public Event DragDFile(ByVal FileName As String)
    Public Event SelectedChange(ByVal FileName As String, ByVal IsFolder As Boolean)
    Public Event ValidateEnabled(ByVal Da As Boolean)
    Public Event ErrorMesaj(ByVal ms As String)

    ''' <summary>
    ''' Never assigned in the code shown, so it keeps the default DateTime value; an item whose
    ''' LastWriteTime equals it gets a blank date cell instead of that placeholder date.
    ''' </summary>
    Dim NoDate As DateTime
    ''' <summary>
    ''' Set on every tree selection to the node's CShItem, before any listing work can fail.
    ''' </summary>
    Dim LastSelectedCSI As CShItem

    ''' <summary>
    ''' Starts signaled, so AfterNodeSelect does not block until LoadLV1Images resets it. Because it
    ''' is Shared, a background icon pass in one instance also holds up list refreshes in every
    ''' other instance.
    ''' </summary>
    Private Shared Event1 As New Threading.ManualResetEvent(True)

    ''' <summary>
    ''' Rebuilds lv1 from the selected node. Directories and files are sorted separately and then
    ''' joined, so every folder comes before every file. Each row's columns are name, attributes,
    ''' size, type and date, in that order; SubItems(3) is the type name that other methods test
    ''' against "File Folder". Any failure is reported through ErrorMesaj, and rows added before the
    ''' failure stay in the list.
    ''' </summary>
    Private Sub AfterNodeSelect(ByVal pathName As String, ByVal CSI As CShItem) Handles ExpTree1.ExpTreeNodeSelected
        Try
            SetListViewImageList(lv1, False, False)

            Dim SDi As New ArrayList 'Sort directories
            Dim SFi As New ArrayList ' Sort files
            LastSelectedCSI = CSI
            ' The My Computer node holds only drives and special folders, so only its directories
            ' are read and SFi stays empty.
            If CSI.DisplayName.Equals(CShItem.strMyComputer) Then
                SDi = CSI.GetDirectories(True)
            Else

                SDi = CSI.GetDirectories(True)
                SFi = CSI.GetFiles
            End If

            ' Blocks here until a running DoLoadLv has set the event, so the list is not cleared
            ' while that thread is still stepping through lv1.Items.
            Event1.WaitOne()

            Dim NrTotal As Integer = SDi.Count + SFi.Count
            If (NrTotal) > 0 Then

                ' ArrayList.Sort with no comparer relies on the items' own IComparable
                ' implementation.
                SDi.Sort()
                SFi.Sort()
                Me.Text = pathName
                ' Example: a folder with 3 subfolders and 5 files shows the path, a run of spaces,
                ' then "3 Directories 5 Files".
                sbr1.Text = pathName & "                 " & SDi.Count & " Directories " & SFi.Count & " Files"
                ' Sized to hold every entry, so adding both ranges never makes it grow.
                Dim SAl As New ArrayList(NrTotal)

                SAl.AddRange(SDi)
                SAl.AddRange(SFi)
                ' BeginUpdate suspends repainting while rows are added. The Finally makes sure
                ' EndUpdate always runs, even if a row throws partway through.
                lv1.BeginUpdate()
                Try
                lv1.Items.Clear()
                lv1.Refresh()
                For Each pit As CShItem In SAl
                    Dim ls As New ListViewItem(pit.DisplayName)
                    With ls
                        ' Here to add attributes
                        If pit.IsDisk = False And pit.IsFileSystem = True Then
                            Dim attr As IO.FileAttributes = FileSystem.GetAttr(pit.Path)
                            Dim sb As New System.Text.StringBuilder
                            ' Letters are always appended in the order S, H, R, A; for example, a
                            ' hidden read-only file shows "HR".
                            If (attr And IO.FileAttributes.System) = IO.FileAttributes.System Then sb.Append("S")
                            If (attr And IO.FileAttributes.Hidden) = IO.FileAttributes.Hidden Then sb.Append("H")
                            If (attr And IO.FileAttributes.ReadOnly) = IO.FileAttributes.ReadOnly Then sb.Append("R")
                            If (attr And IO.FileAttributes.Archive) = IO.FileAttributes.Archive Then sb.Append("A")
                            .SubItems.Add(sb.ToString)
                        Else
                            .SubItems.Add("")
                        End If
                        'End of attributes
                        If pit.IsDisk = False And pit.IsFileSystem = True And pit.IsFolder = False Then
                            If pit.Length > 1024 Then
                                .SubItems.Add(Format(pit.Length / 1024, "#,### KB"))
                            Else : .SubItems.Add(Format(pit.Length, "##0 Bytes"))
                            End If
                        Else : .SubItems.Add("")
                        End If
                        .SubItems.Add(pit.TypeName)
                        If pit.IsDisk = True Then
                            .SubItems.Add("")
                        ElseIf pit.LastWriteTime = NoDate Then
                            .SubItems.Add("")
                        Else
                            .SubItems.Add(pit.LastWriteTime)
                        End If
                        .Tag = pit

                    End With
                    ' Rows are striped by the count before the row is added: the first row (count
                    ' 0) is Gainsboro, the second WhiteSmoke, and so on.
                    If lv1.Items.Count Mod 2 = 0 Then
                        ls.BackColor = Color.Gainsboro
                    Else : ls.BackColor = Color.WhiteSmoke
                    End If
                    ls.Tag = pit
                    ' The icon index is looked up synchronously here, one row at a time, as each
                    ' row is built.
                    ls.ImageIndex = GetIconIndex(pit, False, False)
                    lv1.Items.Add(ls)
                Next
                Finally
                lv1.EndUpdate()
                End Try
            Else
                lv1.Items.Clear()
                sbr1.Text = pathName & " Has No Items"
            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Casts the integer straight to the View enum (0 LargeIcon, 1 Details, 2 SmallIcon, 3 List, 4
    ''' Tile). An out-of-range value makes the View setter throw, and the empty Catch absorbs it,
    ''' leaving the view unchanged.
    ''' </summary>
    Public Sub WChangeViewExplorer(ByVal VCode As Integer)
        Try
            Me.lv1.View = CType(VCode, View)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works the same way as WChangeViewExplorer, but for the selection list ListView1.
    ''' </summary>
    Public Sub WChangeViewSelected(ByVal VCode As Integer)
        Try
            ListView1.View = CType(VCode, View)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Passing Nothing to RefreshTree is the same call the tree's Refresh menu item makes.
    ''' </summary>
    Public Sub WRefreshTree()
        Try

            ExpTree1.RefreshTree(Nothing)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Makes the node currently selected in the tree the new root, so the tree shows only that
    ''' subtree.
    ''' </summary>
    Public Sub WChangeRoot()
        Try
            ExpTree1.RootItem = ExpTree1.SelectedItem
        Catch ex As Exception

        End Try

    End Sub

    Public Sub WSetToDesktop()
        Try
            ExpTree1.RootItem = CShItem.GetDeskTop
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Empties the selection list without raising ValidateEnabled; the MenuItem24 handler clears
    ''' the list and also raises that event.
    ''' </summary>
    Public Sub WClearSelectionList()
        Try
            ListView1.Items.Clear()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes an entry only when exactly one is selected; with several selected nothing is
    ''' removed. No ValidateEnabled is raised.
    ''' </summary>
    Public Sub WRemoveItemFromList()
        Try
            If ListView1.SelectedItems.Count = 1 Then
                ListView1.Items.Remove(ListView1.SelectedItems(0))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The first column of a ListView1 row holds the full path, so FileInfo can derive the parent
    ''' folder. The folder is wrapped in quotes so that Explorer gets paths containing spaces as a
    ''' single argument.
    ''' </summary>
    Public Sub WFindTarget()
        Try


            If ListView1.SelectedItems.Count = 1 Then
                Dim FilepathName As String = ListView1.SelectedItems(0).SubItems(0).Text

                Process.Start("explorer.exe", """" & New System.IO.FileInfo(FilepathName).DirectoryName & """")
            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' With no selection, SelectedItems(0) throws and the message goes out through ErrorMesaj.
    ''' Otherwise the path is handed to the shell, which opens it with the program registered for
    ''' its type.
    ''' </summary>
    Public Sub WOpenFile()
        Try
            Dim FilepathName As String = ListView1.SelectedItems(0).SubItems(0).Text
            Process.Start(FilepathName)

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The path is quoted so that WordPad receives a name with spaces as one argument.
    ''' </summary>
    Public Sub WopenWordpad()
        Try
            Dim FilepathName As String = """" & ListView1.SelectedItems(0).SubItems(0).Text & """"
            Process.Start("wordpad.exe", FilepathName)
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts DoLoadLv on a separate thread. Event1 is reset before Start, so an AfterNodeSelect
    ''' arriving during the pass waits until the icons are done. The apartment state has to be set
    ''' before Start to take effect.
    ''' </summary>
    Private Sub LoadLV1Images()
        Try
            Dim thr As Threading.Thread
            Dim ts As New Threading.ThreadStart(AddressOf DoLoadLv)
            thr = New Threading.Thread(ts)
            thr.ApartmentState = Threading.ApartmentState.STA
            Event1.Reset()
            thr.Start()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reassigns every row's icon from the CShItem held in its Tag, then signals Event1 so that
    ''' waiting list refreshes can go ahead.
    ''' </summary>
    Private Sub DoLoadLv()
        Try
            Dim lvi As ListViewItem
            For Each lvi In lv1.Items
                lvi.ImageIndex = GetIconIndex(lvi.Tag, False, False)
            Next
            Event1.Set()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Packs the selected rows into one DataObject in three forms, so drop targets can pick what
    ''' they understand. The forms are a Shell IDList Array stream (only added when MakeShellIDArray
    ''' returns something), FileDrop paths, and the ArrayList of CShItems stored under its own type.
    ''' </summary>
    Private Sub lv1_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lv1.ItemDrag
        Try
            With lv1

                If .SelectedItems.Count > 0 Then
                    Dim ddo As Windows.Forms.DataObject
                    ' ArrayList for pidls
                    Dim alSelectedItems As New ArrayList
                    Dim i As Integer
                    ' The array is sized to the selection count, and i advances in step with the
                    ' loop, so each selected item's path fills exactly one slot.
                    Dim strA(.SelectedItems.Count - 1) As String
                    For Each it As ListViewItem In .SelectedItems
                        alSelectedItems.Add(it.Tag)
                        strA(i) = CType(it.Tag, CShItem).Path
                        i += 1
                    Next
                    ddo = New DataObject
                    ' Get HGLOBAL with shell IDLists
                    Dim hglb As IO.MemoryStream = CProcDataObject.MakeShellIDArray(alSelectedItems)
                    With ddo
                        ' add pidls as ShellIDArray
                        If Not (hglb Is Nothing) Then
                            .SetData("Shell IDList Array", True, hglb)
                        End If
                        .SetData("FileDrop", True, strA)
                        ' add filenames as FileDrop
                        .SetData(alSelectedItems) ' add cShellItems
                    End With
                    Dim de As DragDropEffects
                    ' Dragging with the right button also offers Link, which lets the target offer
                    ' a create-shortcut choice; a left-button drag offers only copy and move.
                    If e.Button = MouseButtons.Right Then
                        de = DragDropEffects.Copy Or DragDropEffects.Move Or DragDropEffects.Link
                    Else
                        de = DragDropEffects.Copy Or DragDropEffects.Move
                    End If
                    Dim dde As DragDropEffects = .DoDragDrop(ddo, de)

                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A folder opens in the tree view, while a file is launched through the shell. The inner Try
    ''' reports a launch failure on its own; the outer one also catches the case of no selection
    ''' when SelectedItems(0) is read.
    ''' </summary>
    Private Sub lv1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv1.DoubleClick

        Try
            Dim SelectedCSI As CShItem = CType(lv1.SelectedItems(0).Tag, CShItem)
            If SelectedCSI.IsFolder = True Then
                ExpTree1.ExpandANode(SelectedCSI)
            Else
                Try
                    Process.Start(SelectedCSI.Path)
                Catch ex As Exception
                    RaiseEvent ErrorMesaj(ex.Message)
                End Try

            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

#Region "listview1"
    ''' <summary>
    ''' Each dropped path becomes a CShItem and a row with the same columns as lv1; the row text is
    ''' the dropped path. Drives, network drives, removable media and system items are skipped.
    ''' Folders raise DragFolder and plain file-system files raise DragDFile; only those two kinds
    ''' are added to the list, and anything else is dropped without a message.
    ''' </summary>
    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop
        Try


            Dim sFiles() As String = CType(e.Data.GetData("FileDrop", True), String())
            Dim i As Integer
            ListView1.BeginUpdate()

            SetListViewImageList(ListView1, False, False)

            ' A drop without FileDrop data leaves sFiles as Nothing, so reading Length throws and
            ' the Catch reports it.
            For i = 0 To sFiles.Length - 1
                Dim csi As New CShItem(sFiles(i))
                Dim ls As New ListViewItem(sFiles(i))

                With ls
                    If csi.IsDisk = False And csi.IsFileSystem = True Then
                        Dim attr As IO.FileAttributes = FileSystem.GetAttr(csi.Path)
                        Dim sb As New System.Text.StringBuilder
                        If (attr And IO.FileAttributes.System) = IO.FileAttributes.System Then sb.Append("S")
                        If (attr And IO.FileAttributes.Hidden) = IO.FileAttributes.Hidden Then sb.Append("H")
                        If (attr And IO.FileAttributes.ReadOnly) = IO.FileAttributes.ReadOnly Then sb.Append("R")
                        If (attr And IO.FileAttributes.Archive) = IO.FileAttributes.Archive Then sb.Append("A")
                        .SubItems.Add(sb.ToString)
                    Else
                        .SubItems.Add("")
                    End If
                    If csi.IsDisk = False And csi.IsFileSystem = True And csi.IsFolder = False Then
                        If csi.Length > 1024 Then
                            .SubItems.Add(Format(csi.Length / 1024, "#,### KB"))
                        Else : .SubItems.Add(Format(csi.Length, "##0 Bytes"))
                        End If
                    Else : .SubItems.Add("")
                    End If
                    .SubItems.Add(csi.TypeName)
                    If csi.IsDisk = True Then
                        .SubItems.Add("")
                    ElseIf csi.LastWriteTime = NoDate Then
                        .SubItems.Add("")
                    Else
                        .SubItems.Add(csi.LastWriteTime)
                    End If
                    .ImageIndex = GetIconIndex(csi, False, False)
                    ' Striping uses the list's running count, so only rows that pass the filter
                    ' below move the alternation along, and new rows continue the pattern from the
                    ' rows already there.
                    If ListView1.Items.Count Mod 2 = 0 Then
                        .BackColor = Color.Gainsboro
                    Else : .BackColor = Color.WhiteSmoke
                    End If
                    If csi.IsDisk = False And csi.IsNetworkDrive = False And csi.IsRemovable = False And csi.IsSystem = False Then
                        If csi.IsFolder = True Then
                            RaiseEvent DragFolder(sFiles(i))
                            ListView1.Items.Add(ls)

                        ElseIf csi.IsFileSystem = True Then
                            RaiseEvent DragDFile(sFiles(i))
                            ListView1.Items.Add(ls)
                        End If
                    End If
                End With

            Next i
            ListView1.EndUpdate()
            ' The effect is set to None after the paths are recorded, so the drag source is told
            ' no copy or move took place.
            e.Effect = DragDropEffects.None

            ' ValidateEnabled reflects the whole list, including rows from earlier drops, not just
            ' this drop.
            If ListView1.Items.Count > 0 Then
                RaiseEvent ValidateEnabled(True)
            Else
                RaiseEvent ValidateEnabled(False)
            End If
        Catch ex As Exception
            ' Balances the BeginUpdate above so the list redraws after a failure; rows added
            ' before the error stay in place.
            ListView1.EndUpdate()
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    Private Sub ListView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter
        Try
            ' Accepts the drag only when it carries FileDrop data and the source allows copying;
            ' anything else shows the no-drop cursor.
            If (e.Data.GetDataPresent("FileDrop", True) And (e.AllowedEffect And DragDropEffects.Copy) = DragDropEffects.Copy) Then
                e.Effect = DragDropEffects.Copy
            Else : e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region
    ''' <summary>
    ''' The Boolean is true when the row's type column (SubItems(3)) reads "File Folder". When the
    ''' selection becomes empty, SelectedItems(0) throws, the empty Catch absorbs it, and no event
    ''' is raised.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Try
            RaiseEvent SelectedChange(ListView1.SelectedItems(0).Text, ListView1.SelectedItems(0).SubItems(3).Text = "File Folder")
        Catch ex As Exception

        End Try
    End Sub
#Region "Menuitems"
    ''' <summary>
    ''' Context-menu entry that lets the user add a folder picked in a dialog.
    ''' </summary>
    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        Me.WBrowseFolder()
    End Sub

    ''' <summary>
    ''' Context-menu entry that lets the user add one or more files picked in a dialog.
    ''' </summary>
    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        Me.WBrowseFiles()
    End Sub

    ''' <summary>
    ''' Does the same work as WRefreshTree, from the tree's context menu.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Try
            ExpTree1.RefreshTree(Nothing)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does the same work as WChangeRoot.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try
            ExpTree1.RootItem = ExpTree1.SelectedItem
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Does the same work as WSetToDesktop.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Try
            ExpTree1.RootItem = CShItem.GetDeskTop
        Catch ex As Exception

        End Try

    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        lv1.View = View.LargeIcon

    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        lv1.View = View.Details

    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        lv1.View = View.SmallIcon

    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        lv1.View = View.List

    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        ListView1.View = View.LargeIcon
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        ListView1.View = View.Details
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        ListView1.View = View.SmallIcon
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        ListView1.View = View.List
    End Sub

    ''' <summary>
    ''' Does the same work as WOpenFile, from ListView1's context menu.
    ''' </summary>
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Try
            Dim FilepathName As String = ListView1.SelectedItems(0).SubItems(0).Text
            Process.Start(FilepathName)

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Does the same work as WopenWordpad.
    ''' </summary>
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Try
            Dim FilepathName As String = """" & ListView1.SelectedItems(0).SubItems(0).Text & """"
            Process.Start("wordpad.exe", FilepathName)
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Does the same work as WFindTarget.
    ''' </summary>
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Try

            If ListView1.SelectedItems.Count = 1 Then
                Dim FilepathName As String = ListView1.SelectedItems(0).SubItems(0).Text

                Process.Start("explorer.exe", """" & New System.IO.FileInfo(FilepathName).DirectoryName & """")
            End If

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Like WRemoveItemFromList, but it then tells listeners whether any entries remain.
    ''' </summary>
    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        Try
            If ListView1.SelectedItems.Count = 1 Then
                ListView1.Items.Remove(ListView1.SelectedItems(0))
            End If
            If ListView1.Items.Count > 0 Then
                RaiseEvent ValidateEnabled(True)
            Else : RaiseEvent ValidateEnabled(False)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' After Clear the count is always zero, so this always raises ValidateEnabled(False).
    ''' </summary>
    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        Try
            ListView1.Items.Clear()
            If ListView1.Items.Count > 0 Then
                RaiseEvent ValidateEnabled(True)
            Else : RaiseEvent ValidateEnabled(False)
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "popup"

    ''' <summary>
    ''' Shows the context menu at the right-click point, given in lv1's own coordinates.
    ''' </summary>
    Private Sub lv1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv1.MouseUp
        Try
            If e.Button = MouseButtons.Right Then
                ContextMenu2.Show(lv1, New Point(e.X, e.Y))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the selection list's context menu at the right-click point.
    ''' </summary>
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        Try
            If e.Button = MouseButtons.Right Then
                ContextMenu3.Show(ListView1, New Point(e.X, e.Y))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the tree's context menu at the right-click point.
    ''' </summary>
    Private Sub ExpTree1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ExpTree1.MouseUp
        Try
            If e.Button = MouseButtons.Right Then
                ContextMenu1.Show(ExpTree1, New Point(e.X, e.Y))
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Copies lv1's selected rows into ListView1, rebuilding each row from the CShItem in its Tag
    ''' with the same filter and events as a drop. An empty selection returns before BeginUpdate, so
    ''' no update is left open. Adding rows never empties the list, so only ValidateEnabled(True) is
    ''' raised here.
    ''' </summary>
    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Try
            If lv1.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            ListView1.BeginUpdate()
            SetListViewImageList(ListView1, False, False)

            Dim i As Integer
            For i = 0 To lv1.SelectedItems.Count - 1
                Dim csi As CShItem = CType(lv1.SelectedItems(i).Tag, CShItem)
                Dim ls As New ListViewItem(csi.Path)
                With ls
                    If csi.IsDisk = False And csi.IsFileSystem = True Then
                        Dim attr As IO.FileAttributes = FileSystem.GetAttr(csi.Path)
                        Dim sb As New System.Text.StringBuilder
                        If (attr And IO.FileAttributes.System) = IO.FileAttributes.System Then sb.Append("S")
                        If (attr And IO.FileAttributes.Hidden) = IO.FileAttributes.Hidden Then sb.Append("H")
                        If (attr And IO.FileAttributes.ReadOnly) = IO.FileAttributes.ReadOnly Then sb.Append("R")
                        If (attr And IO.FileAttributes.Archive) = IO.FileAttributes.Archive Then sb.Append("A")
                        .SubItems.Add(sb.ToString)
                    Else
                        .SubItems.Add("")
                    End If
                    If csi.IsDisk = False And csi.IsFileSystem = True And csi.IsFolder = False Then
                        If csi.Length > 1024 Then
                            .SubItems.Add(Format(csi.Length / 1024, "#,### KB"))
                        Else : .SubItems.Add(Format(csi.Length, "##0 Bytes"))
                        End If
                    Else : .SubItems.Add("")
                    End If
                    .SubItems.Add(csi.TypeName)
                    If csi.IsDisk = True Then
                        .SubItems.Add("")
                    ElseIf csi.LastWriteTime = NoDate Then
                        .SubItems.Add("")
                    Else
                        .SubItems.Add(csi.LastWriteTime)
                    End If
                    .Tag = csi
                    .ImageIndex = GetIconIndex(csi, False, False)

                    If ListView1.Items.Count Mod 2 = 0 Then
                        .BackColor = Color.Gainsboro
                    Else : .BackColor = Color.WhiteSmoke
                    End If
                    If csi.IsDisk = False And csi.IsNetworkDrive = False And csi.IsRemovable = False And csi.IsSystem = False Then
                        If csi.IsFolder = True Then
                            RaiseEvent DragFolder(csi.Path)
                            ListView1.Items.Add(ls)

                        ElseIf csi.IsFileSystem = True Then
                            RaiseEvent DragDFile(csi.Path)
                            ListView1.Items.Add(ls)
                        End If
                    End If

                End With
            Next
            ListView1.EndUpdate()
            If ListView1.Items.Count > 0 Then
                RaiseEvent ValidateEnabled(True)
            End If
        Catch ex As Exception
            ListView1.EndUpdate()
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' With exactly one row selected, a folder opens in Explorer and a file opens through the shell
    ''' with its associated program.
    ''' </summary>
    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        Try

            If lv1.SelectedItems.Count = 1 Then
                Dim CSI As CShItem = CType(lv1.SelectedItems(0).Tag, CShItem)
                If CSI.IsFolder Then
                    Process.Start("explorer.exe", """" & CSI.Path & """")
                Else

                    Process.Start(CSI.Path)
                End If

            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' With exactly one row selected, a folder opens in Explorer and a file opens in WordPad using
    ''' its full quoted path.
    ''' </summary>
    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        Try

            If lv1.SelectedItems.Count = 1 Then

                Dim CSI As CShItem = CType(lv1.SelectedItems(0).Tag, CShItem)
                Dim strFolder As String
                If CSI.IsFolder Then
                    strFolder = CSI.Path
                    Process.Start("explorer.exe", """" & strFolder & """")
                Else
                    Dim FI As New System.IO.FileInfo(CSI.Path)

                    strFolder = """" & FI.FullName & """"

                    Process.Start("wordpad.exe", strFolder)

                End If
            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' With exactly one row selected, a folder opens in Explorer itself, while a file opens its
    ''' containing folder.
    ''' </summary>
    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        Try

            If lv1.SelectedItems.Count = 1 Then
                Dim CSI As CShItem = CType(lv1.SelectedItems(0).Tag, CShItem)
                Dim strFolder As String
                If CSI.IsFolder Then
                    strFolder = CSI.Path
                    Process.Start("explorer.exe", """" & strFolder & """")
                Else
                    Dim FI As New System.IO.FileInfo(CSI.Path)

                    strFolder = """" & FI.DirectoryName & """"

                    Process.Start("explorer.exe", strFolder)
                End If


            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

#Region "Add files folder"
    ''' <summary>
    ''' Filled only by WGetFiles, with the full paths of entries whose type column is not "File
    ''' Folder".
    ''' </summary>
    Public WFiles() As String
    ''' <summary>
    ''' Filled only by WGetFiles, with the full paths of entries whose type column reads "File
    ''' Folder".
    ''' </summary>
    Public WFolder() As String
    ''' <summary>
    ''' Both arrays are reset to empty first, so calling this again does not add to earlier results.
    ''' Entries are sorted by the type column alone: a folder whose type text differs from "File
    ''' Folder" ends up in WFiles.
    ''' </summary>
    Public Sub WGetFiles()
        Try

            Dim i As Integer
            Dim d, f As Integer
            WFiles = New String() {} : WFolder = New String() {}
            For i = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).SubItems(3).Text = "File Folder" Then
                    ' Each array grows by one slot per match. An array with no matches is left empty.
                    ReDim Preserve WFolder(f)
                    WFolder(f) = ListView1.Items(i).Text
                    f = f + 1
                Else
                    ReDim Preserve WFiles(d)
                    WFiles(d) = ListView1.Items(i).Text
                    d = d + 1
                End If

            Next
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The dialog's result is not checked; after Cancel, FileNames is an empty array, so the Length
    ''' test skips adding.
    ''' </summary>
    Public Sub WBrowseFiles()
        Try

            Dim l As New Windows.Forms.OpenFileDialog
            With l
                .CheckFileExists = True
                .Multiselect = True
                l.ShowDialog()
                If .FileNames.Length > 0 Then WAddFiles(.FileNames)
            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Browsing starts at My Computer. A non-empty chosen path is wrapped in a one-element array so
    ''' it goes through the same WAddFiles route as files.
    ''' </summary>
    Public Sub WBrowseFolder()
        Try
            Dim bf As New Windows.Forms.FolderBrowserDialog
            With bf
                .RootFolder = Environment.SpecialFolder.MyComputer
                bf.ShowDialog()

                If Not .SelectedPath = String.Empty Then

                    Dim p() As String
                    ReDim p(0)
                    p(0) = .SelectedPath
                    WAddFiles(p)
                End If
            End With
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Adds paths the same way a drop does, except each row also keeps its CShItem in Tag. An empty
    ''' array returns before BeginUpdate, so no update is left open. Any failure goes out through
    ''' ErrorMesaj after EndUpdate, and rows added before it stay in place.
    ''' </summary>
    Public Sub WAddFiles(ByVal FilesPaths() As String)
        Try
            Dim i As Integer

            If FilesPaths.Length = 0 Then Exit Sub
            ListView1.BeginUpdate()
            SetListViewImageList(ListView1, False, False)

            For i = 0 To FilesPaths.Length - 1
                Dim csi As CShItem = New CShItem(FilesPaths(i))
                Dim ls As New ListViewItem(csi.Path)
                With ls
                    If csi.IsDisk = False And csi.IsFileSystem = True Then
                        Dim attr As IO.FileAttributes = FileSystem.GetAttr(csi.Path)
                        Dim sb As New System.Text.StringBuilder
                        If (attr And IO.FileAttributes.System) = IO.FileAttributes.System Then sb.Append("S")
                        If (attr And IO.FileAttributes.Hidden) = IO.FileAttributes.Hidden Then sb.Append("H")
                        If (attr And IO.FileAttributes.ReadOnly) = IO.FileAttributes.ReadOnly Then sb.Append("R")
                        If (attr And IO.FileAttributes.Archive) = IO.FileAttributes.Archive Then sb.Append("A")
                        .SubItems.Add(sb.ToString)
                    Else
                        .SubItems.Add("")
                    End If
                    If csi.IsDisk = False And csi.IsFileSystem = True And csi.IsFolder = False Then
                        If csi.Length > 1024 Then
                            .SubItems.Add(Format(csi.Length / 1024, "#,### KB"))
                        Else : .SubItems.Add(Format(csi.Length, "##0 Bytes"))
                        End If
                    Else : .SubItems.Add("")
                    End If
                    .SubItems.Add(csi.TypeName)
                    If csi.IsDisk = True Then
                        .SubItems.Add("")
                    ElseIf csi.LastWriteTime = NoDate Then
                        .SubItems.Add("")
                    Else
                        .SubItems.Add(csi.LastWriteTime)
                    End If

                    .Tag = csi
                    .ImageIndex = GetIconIndex(csi, False, False)
                    If ListView1.Items.Count Mod 2 = 0 Then
                        .BackColor = Color.Gainsboro
                    Else : .BackColor = Color.WhiteSmoke
                    End If
                    ' Drives, network drives, removable media and system items never reach the
                    ' list or raise an event; folders go before other file-system items in the
                    ' check.
                    If csi.IsDisk = False And csi.IsNetworkDrive = False And csi.IsRemovable = False And csi.IsSystem = False Then
                        If csi.IsFolder = True Then
                            RaiseEvent DragFolder(FilesPaths(i))
                            ListView1.Items.Add(ls)
                        ElseIf csi.IsFileSystem = True Then
                            RaiseEvent DragDFile(FilesPaths(i))
                            ListView1.Items.Add(ls)
                        End If
                    End If
                End With

            Next
            ListView1.EndUpdate()
            ' Only ValidateEnabled(True) is raised, because adding rows cannot empty the list.
            If ListView1.Items.Count > 0 Then
                RaiseEvent ValidateEnabled(True)
            End If

        Catch ex As Exception
            ListView1.EndUpdate()
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
#End Region


End Class
