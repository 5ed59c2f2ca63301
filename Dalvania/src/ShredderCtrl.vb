' Lets the user browse drives in a tree, gather files and folders into a list, and hand them to a
' Shredder that deletes them with a chosen number of overwrite passes. The tree fills lazily: each
' drive and folder node gets a placeholder child, and BeforeExpand swaps it for real entries. Each
' node's Tag records whether it is a file or a folder. List rows hold a name, a full path and a
' "File"/"Directory" kind, and RunShredder reads the kind back to choose DeleteFile or
' DeleteFolder. CyclesNo comes from the combo box and is passed to every delete. After any shred
' the list is emptied and the tree is rebuilt.
Imports System.IO
Public Class ShredderCtrl

#Region " Declarations "
    ''' <summary>
    ''' WithEvents means that assigning a new Shredder moves the RaiseCicle and RaiseFile handlers
    ''' below to that instance, so each run reports progress from the object doing the work.
    ''' </summary>
    Public WithEvents ShR As Dalvania.Shredder
    ''' <summary>
    ''' Placeholder child text that gives an unexpanded drive or folder its expand glyph;
    ''' BeforeExpand removes it before adding the real children.
    ''' </summary>
    Private Const DUMMY As String = "DUMMY"
    ''' <summary>
    ''' Overwrite pass count passed to DeleteFile and DeleteFolder; it takes one of 0, 1, 3, 10 or
    ''' 35, matching the combo box entries.
    ''' </summary>
    Private CyclesNo As Integer
    ''' <summary>
    ''' Stored in TreeNode.Tag. Drive root nodes get no Tag, so every comparison against these
    ''' values treats them as neither kind.
    ''' </summary>
    Private Enum ItemType
        Directory = 1
        File = 2
    End Enum
#End Region

#Region " Methods "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Must come after InitializeComponent, because LoadTreeView fills the tree and combo box
        ' that InitializeComponent creates.
        LoadTreeView()
    End Sub


    Private Sub tvwRoot_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwRoot.AfterSelect
        Dim fil As FileInfo
        Dim dir As DirectoryInfo
        Try
            With e.Node
                ' Tag is an Object, so this match is late-bound. Drive nodes have a Nothing Tag
                ' and fall to Case Else, which clears the labels and disables Button1.
                Select Case .Tag
                    Case ItemType.File
                        Me.lblParent.Text = String.Empty
                        Me.lblRoot.Text = String.Empty
                        Me.lblParentLabel.Enabled = False
                        Me.lblRootLabel.Enabled = False
                        Me.lblLengthLabel.Enabled = True
                        ' The path is rebuilt with NodePath rather than FullPath so that the
                        ' separator after the drive is not doubled.
                        fil = New FileInfo(NodePath(e.Node))
                        Me.lblLength.Text = fil.Length.ToString
                        DisplayFSIProperties(fil)
                        Me.Button1.Enabled = True
                        Me.Button1.Text = "Add file: " & fil.Name
                    Case ItemType.Directory
                        Me.lblLength.Text = String.Empty
                        Me.lblLengthLabel.Enabled = False
                        Me.lblParentLabel.Enabled = True
                        Me.lblRootLabel.Enabled = True
                        dir = New DirectoryInfo(NodePath(e.Node))
                        ' Only tagged folders reach this branch, and they always sit below a
                        ' drive, so Parent is not Nothing here.
                        Me.lblParent.Text = dir.Parent.Name
                        Me.lblRoot.Text = dir.Root.Name
                        DisplayFSIProperties(dir)
                        ' Button1 stays enabled only while a file or folder is selected;
                        ' tvwRoot_MouseUp uses that state to decide which menu items to show.
                        Me.Button1.Enabled = True
                        Me.Button1.Text = "Add folder: " & dir.Name
                    Case Else
                        ClearProperties()
                        Me.Button1.Enabled = False
                        Me.Button1.Text = "Add file/folder"
                End Select
            End With
        Catch ex As Exception
            ' Errors reading the entry, for example a file removed since the tree was filled, are
            ' reported and not raised.
            DisplayMesaj(ex.Message)
        End Try
    End Sub


        ''' <summary>
        ''' Empties the shred list and disables the three buttons that need at least one entry:
        ''' clear, remove and run.
        ''' </summary>
        Private Sub ClearList()
            Me.LVFS.Items.Clear()
            Me.Button2.Enabled = False
            Me.Button3.Enabled = False
            Me.Button4.Enabled = False
        End Sub

    Private Sub tvwRoot_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwRoot.BeforeExpand
        Try
            ' Removes the DUMMY placeholder, or earlier children if the node was expanded before,
            ' so each expansion re-reads the disk and does not add duplicates.
            e.Node.Nodes.Clear()
            ' Folders are added before files, so subfolders appear above files under each node.
            Me.AddFolders(e.Node)
            Me.AddFiles(e.Node)
        Catch ioEx As IOException
            ' Ignore these exceptions - they just mean
            ' we don't have permissions to access that
            ' particular CD-ROM drive or the hidden
            ' file directory
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Adds one leaf node per file in the node's folder, using images 0 and 1 and the File tag.
    ''' Files get no placeholder child, so they never expand.
    ''' </summary>
    Private Sub AddFiles(ByVal nod As TreeNode)
        Dim fileName As String
        Dim nodeFil As TreeNode
        Dim nodePath As String = Me.NodePath(nod)
        Try
            With nod
                ' If GetFiles throws, for example on access denied, nothing has been added yet.
                ' The empty Catch leaves the node without files instead of failing the expansion.
                For Each fileName In Directory.GetFiles(nodePath)
                    nodeFil = nod.Nodes.Add(Path.GetFileName(fileName))
                    nodeFil.Tag = ItemType.File
                    nodeFil.ImageIndex = 0
                    nodeFil.SelectedImageIndex = 1
                    nodeFil = Nothing
                Next
            End With
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Adds one node per subfolder with images 2 and 3 and the Directory tag. Any enumeration error
    ''' is swallowed the same way as in AddFiles.
    ''' </summary>
    Private Sub AddFolders(ByVal nod As TreeNode)
        Dim dirName As String
        Dim nodeDir As TreeNode
        Dim nodePath As String = Me.NodePath(nod)

        Try
            With nod
                For Each dirName In Directory.GetDirectories(nodePath)
                    nodeDir = nod.Nodes.Add(Path.GetFileName(dirName))
                    nodeDir.Tag = ItemType.Directory
                    nodeDir.ImageIndex = 2
                    nodeDir.SelectedImageIndex = 3
                    ' Gives each new folder its own placeholder, so folders can be expanded
                    ' without reading their contents ahead of time.
                    nodeDir.Nodes.Add(DUMMY)
                    nodeDir = Nothing
                Next
            End With
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' FullPath joins with "\", which gives "/\tmp" below the "/" drive; this joins as the system does.
    ''' </summary>
    Private Function NodePath(ByVal nod As TreeNode) As String
        ' The recursion stops at the drive root, whose text is the drive name itself. For example,
        ' a root "C:\" with child "Windows" and grandchild "Temp" gives "C:\", then "C:\Windows",
        ' then "C:\Windows\Temp".
        If nod.Parent Is Nothing Then Return nod.Text
        Return Path.Combine(NodePath(nod.Parent), nod.Text)
    End Function

    ''' <summary>
    ''' Resets every property label and the current-file label. It does not change which label
    ''' captions are enabled.
    ''' </summary>
    Private Sub ClearProperties()
        Me.lblParent.Text = String.Empty
        Me.lblRoot.Text = String.Empty
        Me.lblLength.Text = String.Empty
        Me.lblAttributes.Text = String.Empty
        Me.lblCreationTime.Text = String.Empty
        Me.lblLastAccessTime.Text = String.Empty
        Me.lblLastWriteTime.Text = String.Empty
        Me.lblExtension.Text = String.Empty
        Me.lblFullName.Text = String.Empty
        Me.lblName.Text = String.Empty
        LbFname.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Fills the properties shared by files and folders. Any error while reading them is swallowed,
    ''' which can leave earlier values in the remaining labels.
    ''' </summary>
    Private Sub DisplayFSIProperties(ByVal fsi As FileSystemInfo)
        Try
            With fsi
                Me.lblAttributes.Text = .Attributes.ToString
                Me.lblCreationTime.Text = .CreationTime.ToString
                Me.lblLastAccessTime.Text = .LastAccessTime.ToString
                Me.lblLastWriteTime.Text = .LastWriteTime.ToString
                Me.lblExtension.Text = .Extension
                Me.lblFullName.Text = .FullName
                Me.lblName.Text = .Name
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from the current logical drives and resets the method combo box. It is
    ''' called at startup and after every shred, so deleted entries disappear from the tree.
    ''' </summary>
    Private Sub LoadTreeView()
        Dim driveName As String
        Try
            Me.tvwRoot.Nodes.Clear()
            Me.Button1.Enabled = False
            Me.Button1.Text = "Add file/folder"
            Dim nod As TreeNode
            ' Drive nodes use images 4 and 5 and get no Tag, so they cannot be added to the list
            ' or shredded as a whole.
            For Each driveName In Directory.GetLogicalDrives
                nod = Me.tvwRoot.Nodes.Add(driveName)
                nod.ImageIndex = 4
                nod.SelectedImageIndex = 5
                nod.Nodes.Add(DUMMY)
                nod = Nothing
            Next
            Me.ComboBox1.Items.Clear()
            Me.ComboBox1.Items.Add("Just delete (0 overwritten cycles)")
            Me.ComboBox1.Items.Add("Simple (1 overwritten cycles)")
            Me.ComboBox1.Items.Add("Dod standard (3 overwritten cycles)")
            Me.ComboBox1.Items.Add("Very secure (10 overwritten cycles)")
            Me.ComboBox1.Items.Add("SFS standard (35 overwritten cycles)")
            ' Setting SelectedIndex to 1 selects the single-pass entry. CyclesNo is set to 1
            ' directly as well, so the pass count matches the combo box whether or not the change
            ' event runs.
            Me.ComboBox1.SelectedIndex = 1
            Me.CyclesNo = 1

        Catch ex As Exception

        End Try
    End Sub

    Private Sub tvwRoot_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwRoot.MouseUp
        Try
            ' Button1.Enabled stands for "a file or folder is selected". When it is false, the add
            ' and secure-delete items (0, 1, 3 and 4) are hidden, and the menu still opens for the
            ' other items.
            If e.Button = MouseButtons.Right Then
                If Me.Button1.Enabled Then
                    If Me.tvwRoot.SelectedNode.Tag = ItemType.Directory Then
                        ContextMenu1.MenuItems(0).Text = "Add folder: " & Me.tvwRoot.SelectedNode.FullPath
                        ' Item 4 is relabelled with the target path, so the user sees exactly what
                        ' the direct secure delete will remove.
                        ContextMenu1.MenuItems(4).Text = "Secure delete folder:" & Me.tvwRoot.SelectedNode.FullPath
                    Else
                        ContextMenu1.MenuItems(0).Text = "Add file:" & Me.tvwRoot.SelectedNode.FullPath
                        ContextMenu1.MenuItems(4).Text = "Secure delete file:" & Me.tvwRoot.SelectedNode.FullPath
                    End If
                    Me.ContextMenu1.MenuItems(0).Visible = True
                    Me.ContextMenu1.MenuItems(1).Visible = True
                    Me.ContextMenu1.MenuItems(3).Visible = True
                    Me.ContextMenu1.MenuItems(4).Visible = True
                Else
                    Me.ContextMenu1.MenuItems(0).Visible = False
                    Me.ContextMenu1.MenuItems(1).Visible = False
                    Me.ContextMenu1.MenuItems(3).Visible = False
                    Me.ContextMenu1.MenuItems(4).Visible = False
                End If
                Me.ContextMenu1.Show(Me.tvwRoot, New Point(e.X, e.Y))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Overloads Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            AddFToList(NodePath(Me.tvwRoot.SelectedNode), CType(Me.tvwRoot.SelectedNode.Tag, ItemType))
        Catch ex As Exception
            Module1.DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Adds one row, with columns name, full path and kind, only if the path still exists; a
    ''' missing path returns without a message. No duplicate check is made, so adding the same path
    ''' twice gives two rows and two delete attempts.
    ''' </summary>
    Private Overloads Sub AddFToList(ByVal FileN As String, ByVal tip As ItemType)
        Dim fn As FileInfo
        Dim df As DirectoryInfo
        Try
            ' VB array bounds are inclusive, so subIt(2) holds three entries, one per list column.
            Dim subIt(2) As String, si As ListViewItem
            If tip = ItemType.Directory Then
                df = New DirectoryInfo(FileN)
                If df.Exists Then
                    subIt(0) = df.Name
                    subIt(1) = df.FullName
                    subIt(2) = "Directory"
                    ' Image index 9 marks folders in the list, and index 8 marks files.
                    si = New ListViewItem(subIt, 9)
                    Me.LVFS.Items.Add(si)
                    Me.Button2.Enabled = True
                    Me.Button3.Enabled = True
                    Me.Button4.Enabled = True
                Else
                    Exit Sub
                End If
            ElseIf tip = ItemType.File Then
                fn = New FileInfo(FileN)
                If fn.Exists Then
                    subIt(0) = fn.Name
                    subIt(1) = fn.FullName
                    subIt(2) = "File"
                    si = New ListViewItem(subIt, 8)
                    Me.LVFS.Items.Add(si)
                    Me.Button2.Enabled = True
                    Me.Button3.Enabled = True
                    Me.Button4.Enabled = True
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ClearList()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' Only one row is removed at a time; with no selection or several selected rows,
            ' nothing happens.
            If Me.LVFS.SelectedItems.Count = 1 Then
                Me.LVFS.Items.Remove(Me.LVFS.SelectedItems(0))
                ' Once the last row is gone, the list-dependent buttons are disabled, the same as
                ' in ClearList.
                If Me.LVFS.Items.Count = 0 Then
                    Me.Button2.Enabled = False
                    Me.Button3.Enabled = False
                    Me.Button4.Enabled = False
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            If Me.LVFS.Items.Count > 0 Then
                RunShredder()
            Else
                DisplayMesaj("First add files or folders to shredder!")
            End If
        Catch ex As Exception
            Module1.DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Maps combo position to pass count. For example, index 2 ("Dod standard") gives 3 and
        ' index 4 gives 35. Any other index leaves CyclesNo unchanged.
        Select Case Me.ComboBox1.SelectedIndex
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

    Private Sub ShR_RaiseCicle(ByVal cc As Integer, ByVal tc As Integer) Handles ShR.RaiseCicle
        ' Max is assigned before Value, so each update's value is measured against that update's
        ' total.
        Me.AxC.Max = tc
        Me.AxC.Value = cc
    End Sub

    Private Sub ShR_RaiseFile(ByVal FileN As String) Handles ShR.RaiseFile
        Me.LbFname.Text = FileN
    End Sub
    ''' <summary>
    ''' Shreds every list row in order, using column 2 to choose between file and folder deletion
    ''' and column 1 as the path. AxF tracks item progress and AxC tracks pass progress through
    ''' events.
    ''' </summary>
    Private Sub RunShredder()
        Dim c As Long
        Dim i As Integer
        Dim t2 As Cronos
        Try
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.AVIF_ERASEFILES
            CgAnimation1.Play()
            c = LVFS.Items.Count
            ' A fresh Shredder per run also re-points the WithEvents handlers.
            ShR = New Shredder
            t2 = New Cronos
            ' The timer starts before the first delete and is read only after the tree reload, so
            ' the reported total includes clearing and reloading.
            t2.StartTimer()
            If c > 0 Then
                AxF.Max = CInt(c)
                AxF.Value = 0
                For i = 0 To c - 1
                    If LVFS.Items(i).SubItems(2).Text = "File" Then
                        ShR.DeleteFile(LVFS.Items(i).SubItems(1).Text, CyclesNo)
                    Else
                        ShR.DeleteFolder(LVFS.Items(i).SubItems(1).Text, CyclesNo)
                    End If
                    ' Value becomes i after item i, so with 3 items it reads 0, 1, 2. The line
                    ' after the loop then sets it to Max to show completion.
                    AxF.Value = i
                Next
                AxF.Value = AxF.Max
                AxC.Value = AxC.Max
                ' The rows refer to paths that were just deleted, so the list, the labels and the
                ' tree are all reset.
                ClearList()
                ClearProperties()
                LoadTreeView()
                t2.GetTimer()
                Me.LbFname.Text = "Total time: " & t2.ElapsedTime
                t2 = Nothing
            End If
            ' The animation type is switched back after the run; on an error, the Catch skips this
            ' line.
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.AVIF_PRNPARAMETERS
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        AddFToList(NodePath(Me.tvwRoot.SelectedNode), CType(Me.tvwRoot.SelectedNode.Tag, ItemType))
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ClearList()
        ClearProperties()
        LoadTreeView()
    End Sub

    ''' <summary>
    ''' Shreds the selected tree node directly, without using the list. The item bar is set to a
    ''' single step, and the cleanup matches RunShredder, including clearing the list.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Try
            ShR = New Shredder
            Dim t2 As Cronos = New Cronos
            t2.StartTimer()
            AxF.Max = 1 : AxF.Value = 0
            ' Any node not tagged File, including a drive root, goes to DeleteFolder.
            If Me.tvwRoot.SelectedNode.Tag = ItemType.File Then
                ShR.DeleteFile(NodePath(Me.tvwRoot.SelectedNode), CyclesNo)
            Else
                ShR.DeleteFolder(NodePath(Me.tvwRoot.SelectedNode), CyclesNo)
            End If
            AxF.Value = AxF.Max
            AxC.Value = AxC.Max
            ClearList()
            ClearProperties()
            LoadTreeView()
            t2.GetTimer()
            Me.LbFname.Text = "Total time: " & t2.ElapsedTime
            t2 = Nothing

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub


    Private Sub LVFS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LVFS.SelectedIndexChanged
        Dim fp As String, it As String
        Dim fil As FileInfo
        Dim dir As DirectoryInfo
        Try
            ' Properties are shown only when exactly one row is selected. If the path no longer
            ' exists, the FileInfo or DirectoryInfo call throws and the empty Catch leaves the
            ' labels as they were.
            If Me.LVFS.SelectedItems.Count = 1 Then
                it = Me.LVFS.SelectedItems(0).SubItems(2).Text
                fp = Me.LVFS.SelectedItems(0).SubItems(1).Text
                If it = "File" Then
                    fil = New FileInfo(fp)
                    Me.lblLength.Text = fil.Length.ToString
                    DisplayFSIProperties(fil)
                    Me.lblParent.Text = String.Empty
                    Me.lblRoot.Text = String.Empty
                    Me.lblParentLabel.Enabled = False
                    Me.lblRootLabel.Enabled = False
                    Me.lblLengthLabel.Enabled = True
                Else
                    Me.lblLength.Text = String.Empty
                    Me.lblLengthLabel.Enabled = False
                    Me.lblParentLabel.Enabled = True
                    Me.lblRootLabel.Enabled = True
                    dir = New DirectoryInfo(fp)
                    Me.lblParent.Text = dir.Parent.Name
                    Me.lblRoot.Text = dir.Root.Name
                    DisplayFSIProperties(dir)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LVFS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVFS.MouseUp
        Try
            If e.Button = MouseButtons.Right Then
                Me.ContextMenu2.Show(Me.LVFS, New Point(e.X, e.Y))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Try
            If Me.LVFS.Items.Count > 0 Then
                RunShredder()
            Else
                DisplayMesaj("First add files or folders to shredder!")
            End If
        Catch ex As Exception
            Module1.DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ClearList()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Try
            If Me.LVFS.SelectedItems.Count = 1 Then
                Me.LVFS.Items.Remove(Me.LVFS.SelectedItems(0))
                If Me.LVFS.Items.Count = 0 Then
                    Me.Button2.Enabled = False
                    Me.Button3.Enabled = False
                    Me.Button4.Enabled = False
                End If
            End If
        Catch ex As Exception
            Module1.DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Items 0, 2 and 4 need a non-empty list. Item 2 also needs exactly one selected row, and in
    ''' that case its caption names that row's path.
    ''' </summary>
    Private Sub ContextMenu2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu2.Popup
        Try
            If Me.LVFS.Items.Count = 0 Then
                Me.ContextMenu2.MenuItems(0).Enabled = False
                Me.ContextMenu2.MenuItems(2).Enabled = False
                Me.ContextMenu2.MenuItems(4).Enabled = False
            Else
                Me.ContextMenu2.MenuItems(0).Enabled = True
                Me.ContextMenu2.MenuItems(2).Enabled = True
                Me.ContextMenu2.MenuItems(4).Enabled = True
            End If
            If Me.LVFS.SelectedItems.Count <> 1 Then
                Me.ContextMenu2.MenuItems(2).Enabled = False
            Else
                Me.ContextMenu2.MenuItems(2).Text = "Remove " & Me.LVFS.SelectedItems(0).SubItems(1).Text & " from selection list."
            End If
        Catch ex As Exception
            Module1.DisplayMesaj(ex.Message)
        End Try
    End Sub


    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Try
            If Me.tvwRoot.SelectedNode.Tag = ItemType.File Then
                ' A single path argument opens the file with its associated program through the
                ' shell.
                Process.Start(NodePath(Me.tvwRoot.SelectedNode))
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Try
            If Me.tvwRoot.SelectedNode.Tag = ItemType.File Then
                ' The path is wrapped in double quotes (Chr(34)) so that spaces do not split it
                ' into several arguments.
                Process.Start("wordpad.exe", Chr(34) & Me.tvwRoot.SelectedNode.FullPath & Chr(34))
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        Try
            ' Items 6 and 8 are enabled only for file nodes; folders and drives disable them.
            If Me.tvwRoot.SelectedNode.Tag = ItemType.File Then
                Me.ContextMenu1.MenuItems(6).Enabled = True
                Me.ContextMenu1.MenuItems(8).Enabled = True
            Else
                Me.ContextMenu1.MenuItems(6).Enabled = False
                Me.ContextMenu1.MenuItems(8).Enabled = False
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Try
            If Me.tvwRoot.SelectedNode.Tag = ItemType.Directory Then
                Dim dirPath As String = Me.tvwRoot.SelectedNode.FullPath
                ' FullPath joins with "\" after a drive text that already ends in one. For
                ' example, "C:\" plus "Windows" gives "C:\\Windows"; IndexOf returns 2 and
                ' Remove(3, 1) drops the extra backslash, leaving "C:\Windows".
                Dim i As Integer = dirPath.IndexOf("\\")
                If i > 0 Then
                    dirPath = dirPath.Remove(i + 1, 1)
                End If
                Process.Start("explorer.exe", Chr(34) & dirPath & Chr(34))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region
End Class
