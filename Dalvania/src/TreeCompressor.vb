''' <summary>
''' Hosts an archive tool panel whose TreeView works as a menu: top-level nodes are task groups and
''' their children are steps, each of which may play an animation and then calls a DoCompress
''' method, often passing the list views LVFS and LVFOP. The constructor builds the tree once, and
''' the AfterSelect handler dispatches only on the parent's and child's indices, so node order in
''' initbar and the case numbers must stay in step. The compression level is held on the AxZlib
''' control, which is also handed to DoCompress. DoCompress reports back through events that drive a
''' message label, three status bar panels and a progress bar.
''' </summary>
Public Class TreeCompressor
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raises domsg, UpdSB, SetPbMax and SetPBValue, which are handled at the end of this class; it
    ''' is Nothing until the constructor assigns it after initbar.
    ''' </summary>
    Public WithEvents FC As DoCompress

#Region "Windows Form Designer generated code"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' initbar must run after InitializeComponent because it fills Tree and stops CgAnimation1,
        ' which the designer code creates; FC does not exist yet at this point.
        initbar()
        FC = New DoCompress
        ' FC works with the zlib control set here; the settings branch of Tree_AfterSelect writes
        ' each new level both to AxZlib and to FC.AXZ.
        FC.AXZ = Me.AxZlib
        FC.KeepSt = True
        ' Starts at the Maximum level; Label3 shows a level only after the user picks one in the
        ' settings group.
        AxZlib.Level = ZLIBTOOLLib.enumCompressionLevel.Maximum

    End Sub
#End Region

#Region "Initialize bar"
    ''' <summary>
    ''' Builds the whole menu: eight root groups in a fixed order, then the children of groups 0, 1,
    ''' 2, 3 and 7, while groups 4 to 6 get their children later from the script folder. Each
    ''' child's position becomes its case number in Tree_AfterSelect, so inserting or moving a node
    ''' here changes which action runs. The two numbers on each TreeNode are the image and
    ''' selected-image indices into the tree's image list.
    ''' </summary>
    Private Sub initbar()
        CgAnimation1.Stop()
        Dim Md As Integer
        Dim mNode As New TreeNode("Unpack an archive", 11, 11)
        Tree.Nodes.Add(mNode)
        mNode = New TreeNode("Create a new archive", 11, 11)
        Tree.Nodes.Add(mNode)
        mNode = New TreeNode("Edit existing archive", 11, 11)
        Tree.Nodes.Add(mNode)
        mNode = New TreeNode("Set compression level", 11, 11)
        Tree.Nodes.Add(mNode)
        mNode = New TreeNode("Run compress scripts", 11, 11)
        Tree.Nodes.Add(mNode)
        mNode = New TreeNode("Run decompress scripts", 11, 11)
        Tree.Nodes.Add(mNode)
        mNode = New TreeNode("Run folder scripts", 11, 11)
        Tree.Nodes.Add(mNode)
        mNode = New TreeNode("Folder compress", 11, 11)
        Tree.Nodes.Add(mNode)
        mNode = New TreeNode("Select archive", 5, 5)
        Tree.Nodes(0).Nodes.Add(mNode)
        mNode = New TreeNode("Select destination folder", 6, 6)
        Tree.Nodes(0).Nodes.Add(mNode)
        mNode = New TreeNode("Unpack selected archive", 3, 3)
        Tree.Nodes(0).Nodes.Add(mNode)
        mNode = New TreeNode("Save as a new script", 12, 12)
        Tree.Nodes(0).Nodes.Add(mNode)
        mNode = New TreeNode("Select and add a folder to archive", 0, 0)
        Tree.Nodes(1).Nodes.Add(mNode)
        mNode = New TreeNode("Select and add files to archive", 1, 1)
        Tree.Nodes(1).Nodes.Add(mNode)
        mNode = New TreeNode("Set the archive name and address", 2, 2)
        Tree.Nodes(1).Nodes.Add(mNode)
        mNode = New TreeNode("Reset selection list", 4, 4)
        Tree.Nodes(1).Nodes.Add(mNode)
        mNode = New TreeNode("Create archive", 3, 3)
        Tree.Nodes(1).Nodes.Add(mNode)
        mNode = New TreeNode("Save as a new script", 12, 12)
        Tree.Nodes(1).Nodes.Add(mNode)
        mNode = New TreeNode("Open existing archive", 5, 5)
        Tree.Nodes(2).Nodes.Add(mNode)
        mNode = New TreeNode("Remove selected files from archive", 8, 8)
        Tree.Nodes(2).Nodes.Add(mNode)
        mNode = New TreeNode("Extract selected files from archive", 7, 7)
        Tree.Nodes(2).Nodes.Add(mNode)
        mNode = New TreeNode("Select folder to add to archive", 0, 0)
        Tree.Nodes(2).Nodes.Add(mNode)
        mNode = New TreeNode("Select files to add to archive", 1, 1)
        Tree.Nodes(2).Nodes.Add(mNode)
        mNode = New TreeNode("Add selected files and folders to archive", 3, 3)
        Tree.Nodes(2).Nodes.Add(mNode)
        mNode = New TreeNode("Reset selection list", 4, 4)
        Tree.Nodes(2).Nodes.Add(mNode)
        Dim s1 As String = "Level: " & Md
        ' Adds ten level nodes so that each node's Index equals its level number, which the
        ' settings branch of Tree_AfterSelect assigns directly as the compression level.
        For Md = 0 To 9
            s1 = "Set compression to:" + vbCrLf & "level " & Md
            ' A level gets a suffix only when it equals one of the named enumCompressionLevel
            ' values; any other number keeps the plain "level N" text.
            If Md = ZLIBTOOLLib.enumCompressionLevel.None Then s1 += " (none)"
            If Md = ZLIBTOOLLib.enumCompressionLevel.Fastest Then s1 += " (fastest)"
            If Md = ZLIBTOOLLib.enumCompressionLevel.Fast Then s1 += " (fast)"
            If Md = ZLIBTOOLLib.enumCompressionLevel.Standard Then s1 += " (standard)"
            If Md = ZLIBTOOLLib.enumCompressionLevel.Maximum Then s1 += " (maximum)"
            mNode = New TreeNode(s1, 9, 9)
            Tree.Nodes(3).Nodes.Add(mNode)
        Next
        mNode = New TreeNode("Select and add folder to archive", 0, 0)
        Tree.Nodes(7).Nodes.Add(mNode)
        mNode = New TreeNode("Set the archive name and address", 2, 2)
        Tree.Nodes(7).Nodes.Add(mNode)
        mNode = New TreeNode("Reset selection list", 4, 4)
        Tree.Nodes(7).Nodes.Add(mNode)
        mNode = New TreeNode("Create archive", 3, 3)
        Tree.Nodes(7).Nodes.Add(mNode)
        mNode = New TreeNode("Save as a new script", 12, 12)
        Tree.Nodes(7).Nodes.Add(mNode)
        ' The panel opens with the create-archive group expanded.
        Tree.Nodes(1).ExpandAll()

    End Sub
#End Region

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Skips the update if CheckBox1 changes before the constructor has assigned FC.
        If FC Is Nothing Then Exit Sub
        FC.KeepSt = CheckBox1.Checked
    End Sub

    ''' <summary>
    ''' For a root node the tree collapses, the selections are reset, the script lists of groups 4
    ''' to 6 are rebuilt when chosen, and the chosen root is expanded. For a child node the handler
    ''' dispatches on the parent index, then on the child index. On every path the animation is
    ''' stopped at the end, after the called method has returned.
    ''' </summary>
    Private Sub Tree_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree.AfterSelect
        If e.Node.Parent Is Nothing Then
            Tree.CollapseAll()
            ' Index 3 is the settings group; skipping the reset there lets the user change the
            ' level without losing the current lists.
            If e.Node.Index <> 3 Then FC.ResetAll(LVFS, LVFOP)
            If e.Node.Index = 4 Then
                ' Scripts are kept in a Scripts folder under the application start-up folder; when
                ' it is missing it is created first, so GetFiles finds nothing and the group stays
                ' empty.
                Dim dir As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(Application.StartupPath & "\Scripts\")
                Dim fis() As System.IO.FileInfo
                If dir.Exists Then
                    fis = dir.GetFiles("*.xsc")
                Else
                    dir.Create()
                    fis = dir.GetFiles("*.xsc")
                End If
                Dim i As Integer
                ' Clearing first makes each reselection rebuild the list instead of appending
                ' duplicates.
                Tree.Nodes(4).Nodes.Clear()
                For i = 0 To fis.Length - 1
                    Dim tstr As String = fis(i).Name
                    ' Only names starting with C are listed here; the create group saves with
                    ' WriteScript("C"c), the unpack group with "D" and folder compress with "F",
                    ' matching the filters used for groups 5 and 6.
                    If tstr.Substring(0, 1) = "C" Then
                        Dim m_node As New TreeNode(tstr, 9, 9)
                        Tree.Nodes(4).Nodes.Add(m_node)
                    End If
                Next
            End If
            ' Same scan as group 4, keeping names that start with D.
            If e.Node.Index = 5 Then
                Dim dir As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(Application.StartupPath & "\Scripts\")
                Dim fis() As System.IO.FileInfo
                If dir.Exists Then
                    fis = dir.GetFiles("*.xsc")
                Else
                    dir.Create()
                    fis = dir.GetFiles("*.xsc")
                End If
                Dim i As Integer
                Tree.Nodes(5).Nodes.Clear()
                For i = 0 To fis.Length - 1
                    Dim tstr As String = fis(i).Name
                    If tstr.Substring(0, 1) = "D" Then
                        Dim m_node As New TreeNode(tstr, 9, 9)
                        Tree.Nodes(5).Nodes.Add(m_node)
                    End If
                Next
            End If
            ' Same scan again, keeping names that start with F.
            If e.Node.Index = 6 Then
                Dim dir As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(Application.StartupPath & "\Scripts\")
                Dim fis() As System.IO.FileInfo
                If dir.Exists Then
                    fis = dir.GetFiles("*.xsc")
                Else
                    dir.Create()
                    fis = dir.GetFiles("*.xsc")
                End If
                Dim i As Integer
                Tree.Nodes(6).Nodes.Clear()
                For i = 0 To fis.Length - 1
                    Dim tstr As String = fis(i).Name
                    If tstr.Substring(0, 1) = "F" Then
                        Dim m_node As New TreeNode(tstr, 9, 9)
                        Tree.Nodes(6).Nodes.Add(m_node)
                    End If
                Next
            End If
            e.Node.ExpandAll()
        Else
            Select Case e.Node.Parent.Index
                Case 0 'operations to unpack
                    Select Case e.Node.Index
                        Case 0
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypeCopy
                            CgAnimation1.Play()
                            FC.OpArh(LVFOP)
                        Case 1
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypePaste
                            CgAnimation1.Play()
                            FC.SelectDestination()
                        Case 2
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypeSearch
                            CgAnimation1.Play()
                            FC.DecompressArchive(LVFS)
                        Case 3
                            ' Saves the current unpack steps under the letter D, which is the
                            ' prefix group 5 lists.
                            FC.WriteScript("D"c)
                            MsgBox("Succsesfully save the script!")
                    End Select
                Case 1 'operations to compress
                    Select Case e.Node.Index
                        Case 0
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypePaste
                            CgAnimation1.Play()
                            FC.AddFolderToArchive(LVFS)
                        Case 1
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypeCopy
                            CgAnimation1.Play()
                            FC.AddFilesToArchive(LVFS)
                        Case 2
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypeCopy
                            CgAnimation1.Play()
                            FC.SaveArchiveName()
                        Case 3
                            FC.ResetAll(LVFS, LVFOP)
                        Case 4
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypeSearch
                            CgAnimation1.Play()
                            FC.CompressArchive()
                        Case 5
                            FC.WriteScript("C"c)
                            MsgBox("Succsesfully save the script!")
                    End Select
                Case 2 'operations to edit
                    Select Case e.Node.Index
                        Case 0
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypeCopy
                            CgAnimation1.Play()
                            FC.OpArh(LVFOP)
                        Case 1
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypeSearchMirror
                            CgAnimation1.Play()
                            Dim t() As Long
                            Dim tm As Integer = 0
                            Dim i As Integer
                            ' Collects the positions of the checked rows in LVFOP; for example,
                            ' checks on rows 1 and 3 give t = {1, 3}. ReDim Preserve grows the
                            ' array by one entry per hit and keeps the earlier entries. When no
                            ' row is checked, t is never allocated and is passed as Nothing.
                            For i = 0 To LVFOP.Items.Count - 1
                                If LVFOP.Items(i).Checked = True Then
                                    ReDim Preserve t(tm)
                                    t(tm) = i
                                    tm += 1
                                End If
                            Next
                            ' RemFiles also receives LVFOP, while ExtractFiles below gets only the
                            ' indices.
                            FC.RemFiles(t, LVFOP)
                        Case 2
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypeSearch
                            CgAnimation1.Play()
                            Dim t() As Long
                            Dim tm As Integer = 0
                            Dim i As Integer
                            ' Same collection of checked row positions as in the remove step.
                            For i = 0 To LVFOP.Items.Count - 1
                                If LVFOP.Items(i).Checked = True Then
                                    ReDim Preserve t(tm)
                                    t(tm) = i
                                    tm += 1
                                End If
                            Next
                            FC.ExtractFiles(t)
                        Case 3
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypePaste
                            CgAnimation1.Play()
                            FC.AddFolderToArchive(LVFS)
                        Case 4
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypeCopy
                            CgAnimation1.Play()
                            FC.AddFilesToArchive(LVFS)
                        Case 5
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypeSearch
                            CgAnimation1.Play()
                            FC.AddFilesToArh(LVFOP)
                        Case 6
                            FC.ResetAll(LVFS, LVFOP)
                    End Select
                Case 3 'settings
                    ' The child's Index is the level, as set up by the loop in initbar: picking
                    ' the sixth child (Index 5) sets both AxZlib and FC.AXZ to level 5 and shows
                    ' "Compression level: 5".
                    AxZlib.Level = e.Node.Index
                    FC.AXZ.Level = e.Node.Index
                    Label3.Text = "Compression level: " & e.Node.Index

                ' A script node's text is just the file name, which RunScript receives together
                ' with LVFS after the lists are reset, so each script starts from an empty
                ' selection.
                Case 4
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypeSearch
                    CgAnimation1.Play()
                    FC.ResetAll(LVFS, LVFOP)
                    FC.RunScript(e.Node.Text, LVFS)

                ' Decompress scripts follow the same reset-then-run sequence as group 4.
                Case 5
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypeSearch
                    CgAnimation1.Play()
                    FC.ResetAll(LVFS, LVFOP)
                    FC.RunScript(e.Node.Text, LVFS)

                ' Folder scripts use the same reset-then-run sequence too.
                Case 6
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypeSearch
                    CgAnimation1.Play()
                    FC.ResetAll(LVFS, LVFOP)
                    FC.RunScript(e.Node.Text, LVFS)

                Case 7
                    Select Case e.Node.Index
                        Case 0
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypePaste
                            CgAnimation1.Play()
                            ' Unlike group 1, this step resets the lists before adding, so each
                            ' folder compress starts with only the newly chosen folder.
                            FC.ResetAll(LVFS, LVFOP)
                            FC.AddFolderToArchive(LVFS)
                        Case 1
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypeCopy
                            CgAnimation1.Play()
                            FC.SaveArchiveName()
                        Case 2
                            FC.ResetAll(LVFS, LVFOP)
                        Case 3
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypeSearch
                            CgAnimation1.Play()
                            FC.CompressArchive()
                        Case 4
                            FC.WriteScript("F"c)
                            MsgBox("Succsesfully save the script")
                    End Select
            End Select
        End If
        ' Runs after every selection, including root nodes and steps that never started the
        ' animation.
        CgAnimation1.Stop()
    End Sub

    ''' <summary>
    ''' Passes the second-column text of the first selected row to FC.OpenFile; with no row selected
    ''' the double-click does nothing.
    ''' </summary>
    Private Sub LVFS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LVFS.DoubleClick
        If LVFS.SelectedItems.Count > 0 Then
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.eAVITypeCopy
            CgAnimation1.Play()
            FC.OpenFile(LVFS.SelectedItems(0).SubItems(1).Text)
            CgAnimation1.Stop()
        End If
    End Sub

#Region "Progress update"
    ''' <summary>
    ''' Shows FC's latest message in LblPer, replacing the previous text.
    ''' </summary>
    Private Sub FC_domsg(ByVal ms As System.String) Handles FC.domsg
        LblPer.Text = ms
    End Sub

    ''' <summary>
    ''' Expects an array of at least three strings, assigned in order to the first three status bar
    ''' panels.
    ''' </summary>
    Private Sub FC_UpdSB(ByVal Ms() As System.String) Handles FC.UpdSB
        StatusBar2.Panels(0).Text = Ms(0)
        StatusBar2.Panels(1).Text = Ms(1)
        StatusBar2.Panels(2).Text = Ms(2)
    End Sub

    ''' <summary>
    ''' ProgressBar rejects a Value above its Maximum, so FC has to raise SetPbMax with a large
    ''' enough bound before the matching SetPBValue events.
    ''' </summary>
    Private Sub FC_SetPbMax(ByVal Vmax As System.Int32) Handles FC.SetPbMax
        PbProg.Maximum = Vmax
    End Sub

    Private Sub FC_SetPBValue(ByVal VValue As System.Int32) Handles FC.SetPBValue
        PbProg.Value = VValue
    End Sub
#End Region
End Class
