Imports System.IO
Imports System.Reflection
Imports Dalvania
Imports ExplorerInterface
Imports Xunit

''' <summary>The Explorer panes (ExplorerDrag, ShellList) as their host windows use them.</summary>
Public Class ExplorerTests
    ''' <summary>Calls a private event handler as its event would.</summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal handler As String, ByVal e As EventArgs)
        ' Looks the handler up among the non-public instance methods of the target's runtime type
        ' and invokes it with the target itself as sender. The handler runs directly, so nothing
        ' about the event or the control that would normally raise it takes part.
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {target, e})
    End Sub

    ''' <summary>Name, Attributes, Size and Type of each row.</summary>
    Private Shared Function Rows(ByVal lv As ListView) As String()
        ' Each row becomes its first four subitem texts joined by "|". A row with fewer subitems
        ' gives fewer fields, and an empty column stays as an empty field, so a.bin with no
        ' attributes reads "a.bin||3 KB|BIN File".
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(4).Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>
    ''' Showing the form creates the pane's window handles before the test browses. Returning the
    ''' form lets the caller's Using dispose the form together with the pane it holds.
    ''' </summary>
    Private Shared Function Shown(ByVal pane As Control) As Form
        Dim f As New Form
        f.Controls.Add(pane)
        f.Show()
        Return f
    End Function

    ''' <summary>A shell script that, when started, writes the file "ran" into folder.</summary>
    Private Shared Function Script(ByVal folder As String) As String
        ' The output path is fixed into the script text when the script is written, so a copy of
        ' the script run from elsewhere still writes "ran" into this folder. Both paths are
        ' wrapped in double quotes so spaces in the folder don't split them.
        Dim p = Path.Combine(folder, "run.sh")
        File.WriteAllText(p, "#!/bin/sh" & vbLf & "echo ""$0"" > """ & Path.Combine(folder, "ran") & """" & vbLf)
        ' File.WriteAllText creates the file without the execute bit, so starting the script needs
        ' it set first.
        Runnable(p)
        Return p
    End Function

    Private Shared Sub Runnable(ByVal file As String)
        ' WaitForExit makes sure the mode has changed before the caller starts the file.
        Process.Start("chmod", "+x """ & file & """").WaitForExit()
    End Sub

    <Fact>
    Public Sub BrowsingListsFoldersThenFilesWithSizesTypesAndCounts()
        ' A hidden file is made by its leading dot; the expected "H" in its Attributes column
        ' rests only on that name.
        Dim dir = NewFolder()
        Directory.CreateDirectory(Path.Combine(dir, "sub"))
        ' The bound in New Byte(1023) is inclusive, so this is 1024 bytes and a.bin below is 3072.
        ' The expected rows show 1024 as "1024 Bytes" and 3072 as "3 KB".
        File.WriteAllBytes(Path.Combine(dir, "b.txt"), New Byte(1023) {})
        File.WriteAllBytes(Path.Combine(dir, "a.bin"), New Byte(3071) {})
        File.WriteAllText(Path.Combine(dir, ".h.txt"), "")
        Using f = Shown(New ExplorerDrag)
            Dim ed = CType(f.Controls(0), ExplorerDrag)
            ' Setting RootItem is enough to fill lv1 and the status bar; the test makes no other
            ' call before reading them.
            ed.ExpTree1.RootItem = New CShItem(dir)
            ' The folder comes first. The files follow by name, and ".h.txt" sorts ahead of the
            ' letters. A folder has empty Attributes and Size, and the empty file shows "0 Bytes".
            Assert.Equal({"sub|||File Folder", ".h.txt|H|0 Bytes|TXT File", "a.bin||3 KB|BIN File", "b.txt||1024 Bytes|TXT File"}, Rows(ed.lv1))
            ' The count takes in all three files, the hidden one as well.
            Assert.Equal(dir & "                 1 Directories 3 Files", ed.sbr1.Text)
            ' Rows alternate background colours, beginning with Gainsboro on the first row.
            Assert.Equal({"Gainsboro", "WhiteSmoke"}, ed.lv1.Items.Cast(Of ListViewItem).Take(2).Select(Function(i) i.BackColor.Name))

            ' Row 0 is the folder "sub", so the double click opens it. Both the status bar and the
            ' tree's selection then follow the empty folder.
            ed.lv1.Items(0).Selected = True
            Raise(ed, "lv1_DoubleClick", EventArgs.Empty)
            Assert.Equal(Path.Combine(dir, "sub") & " Has No Items", ed.sbr1.Text)
            Assert.Equal(Path.Combine(dir, "sub"), ed.ExpTree1.SelectedItem.Path)
        End Using
    End Sub

    <Fact>
    Public Sub AddToSelectedAndADropFillTheListThatTheHostReads()
        Dim dir = NewFolder()
        Directory.CreateDirectory(Path.Combine(dir, "sub"))
        File.WriteAllText(Path.Combine(dir, "a.txt"), "a")
        File.WriteAllText(Path.Combine(dir, "b.txt"), "b")
        Using f = Shown(New ExplorerDrag)
            Dim ed = CType(f.Controls(0), ExplorerDrag)
            Dim enabled As Boolean
            ' The pane reports through ValidateEnabled whether its host may enable its action; the
            ' last value raised is kept here.
            AddHandler ed.ValidateEnabled, Sub(da) enabled = da
            ed.ExpTree1.RootItem = New CShItem(dir)
            ' Rows 0 and 1 are "sub" and "a.txt" in the sorted order checked above. MenuItem25
            ' moves this selection into the selected list.
            ed.lv1.Items(0).Selected = True
            ed.lv1.Items(1).Selected = True
            ed.MenuItem25.PerformClick()
            ' The root (a disk) and a path that doesn't exist are left out of the list.
            Dim drop As New DataObject(DataFormats.FileDrop, New String() {Path.Combine(dir, "b.txt"), "/", Path.Combine(dir, "gone")})
            ' Of the three dropped paths, only b.txt is expected to reach the list.
            Raise(ed, "ListView1_DragDrop", New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))

            ' WGetFiles has to run before WFiles and WFolder are read; it splits the selected list
            ' into files and folders. The files keep the order they were added in: the selection's
            ' a.txt, then the dropped b.txt.
            ed.WGetFiles()
            Assert.Equal({Path.Combine(dir, "a.txt"), Path.Combine(dir, "b.txt")}, ed.WFiles)
            Assert.Equal({Path.Combine(dir, "sub")}, ed.WFolder)
            Assert.True(enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ViewsChangeInBothPanes()
        ' The pane works here without a host form or window handles.
        Using ed As New ExplorerDrag
            ed.MenuItem7.PerformClick()
            ed.MenuItem16.PerformClick()
            Assert.Equal(View.LargeIcon, ed.lv1.View)
            Assert.Equal(View.List, ed.ListView1.View)
            ' Going by the asserts, the numbers pick the view: 2 gives SmallIcon on the browsing
            ' list and 1 gives Details on the selected list.
            ed.WChangeViewExplorer(2)
            ed.WChangeViewSelected(1)
            Assert.Equal(View.SmallIcon, ed.lv1.View)
            Assert.Equal(View.Details, ed.ListView1.View)
        End Using
    End Sub

    <Fact>
    Public Sub OpeningAFileStartsIt()
        Dim dir = NewFolder()
        ' The script is the folder's only entry, so it is row 0 once the folder is browsed.
        Dim run = Script(dir)
        Using f = Shown(New ExplorerDrag)
            Dim ed = CType(f.Controls(0), ExplorerDrag)
            ed.ExpTree1.RootItem = New CShItem(dir)
            ed.lv1.Items(0).Selected = True
            Raise(ed, "lv1_DoubleClick", EventArgs.Empty)
            ' The started process runs on its own, so its output file is polled for rather than
            ' checked once.
            Assert.True(WaitFor(Function() File.Exists(Path.Combine(dir, "ran"))))
        End Using
    End Sub

    <Fact>
    Public Sub RemovingAndClearingTheShredderListTurnTheRunButtonOff()
        Dim dir = NewFolder()
        File.WriteAllText(Path.Combine(dir, "a.txt"), "a")
        File.WriteAllText(Path.Combine(dir, "b.txt"), "b")
        Using host As New ShredderFrm
            host.Show()
            Dim ed = host.ExplorerDrag1
            ' Adding files enables the host's Button4. Removing one entry (MenuItem23) leaves it
            ' enabled, and only clearing the list (MenuItem24) turns it off.
            ed.WAddFiles({Path.Combine(dir, "a.txt"), Path.Combine(dir, "b.txt")})
            Assert.True(host.Button4.Enabled)
            ed.ListView1.Items(0).Selected = True
            ed.MenuItem23.PerformClick()
            Assert.Equal({Path.Combine(dir, "b.txt")}, ed.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            Assert.True(host.Button4.Enabled)
            ed.MenuItem24.PerformClick()
            Assert.Empty(ed.ListView1.Items)
            Assert.False(host.Button4.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ShredderSecondRunLeavesTheFirstRunsFileAlone()
        Dim dir = NewFolder()
        Dim file1 = Path.Combine(dir, "a.txt")
        Dim folder = Path.Combine(dir, "f")
        File.WriteAllText(file1, "a")
        Using watcher As New ModalWatcher, host As New ShredderFrm
            host.Show()
            host.ExplorerDrag1.WAddFiles({file1})
            ' Running the shredder deletes the listed file.
            host.Button4.PerformClick()
            Assert.False(File.Exists(file1))

            ' A new file under the old name stays: the second run holds a folder only.
            File.WriteAllText(file1, "new")
            Directory.CreateDirectory(folder)
            ' The second run's list holds only the folder. If the first run's file were still
            ' listed, the new file written under that name would be shredded too, and the last
            ' asserts would fail.
            host.ExplorerDrag1.WAddFiles({folder})
            host.Button4.PerformClick()
            Assert.False(Directory.Exists(folder))
            Assert.True(File.Exists(file1))
            ' The watcher must have recorded no text, so neither run showed a modal window that it
            ' kept text from.
            Assert.Empty(watcher.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub NewArchiveWindowTakesAFolderOnlySelection()
        Dim dir = NewFolder()
        Dim folder = Path.Combine(dir, "f")
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "1.txt"), "one")
        File.WriteAllText(Path.Combine(folder, "2.txt"), "two")
        Using watcher As New ModalWatcher, host As New BaseCompressor2
            host.Show()
            host.addfold.ArchiveName = Path.Combine(dir, "new.zxc")
            host.ExplorerDrag1.WAddFiles({folder})
            ' The toolbar handler is raised with the host's third button, and the asserts show it
            ' packing the listed folder into ArchiveName.
            Raise(host, "TB1_ButtonClick", New ToolBarButtonClickEventArgs(host.TB1.Buttons(2)))
            ' FileNos counts the files packed: the folder's two text files give 2.
            Assert.Equal(2L, host.addfold.FileNos)
            Assert.True(New FileInfo(Path.Combine(dir, "new.zxc")).Length > 0)
            ' After packing, the host's selected list is empty again.
            Assert.Empty(host.ExplorerDrag1.ListView1.Items)
            Assert.Empty(watcher.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub SteganographyWindowBrowsesAndAddsAFolderAndFilesThenResets()
        Dim dir = NewFolder()
        Dim folder = Directory.CreateDirectory(Path.Combine(dir, "f")).FullName
        Dim file1 = Path.Combine(dir, "a.txt")
        File.WriteAllText(file1, "a")
        Using dialogs As New JobDriver(folder, file1), host As New SteganoForm
            host.Show()
            ' Each click raises the side bar's item handler for item n of the first bar. Going by
            ' the asserts, items 0 and 1 add the folder and then the file, and item 2 empties the
            ' list.
            Dim click = Sub(item As Integer) Raise(host, "WOutlookBar1_ItemClicked",
                New LumiSoft.UI.Controls.WOutlookBar.ItemClicked_EventArgs(host.WOutlookBar1.Bars(0).Items(item)))
            click(0)
            click(1)
            Assert.Equal({folder, file1}, host.ExplorerDrag1.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            click(2)
            Assert.Empty(host.ExplorerDrag1.ListView1.Items)
        End Using
    End Sub

    <Fact>
    Public Sub UnpackWindowListsTheUnpackedFilesAndItsMenuOpensRemovesAndClears()
        Dim dir = NewFolder()
        Dim source = Path.Combine(dir, "src")
        Dim target = Path.Combine(dir, "out")
        Directory.CreateDirectory(source)
        Directory.CreateDirectory(target)
        ' The script packed here has no execute bit once it is unpacked again, which is why it is
        ' made runnable before being opened below.
        Script(source)
        File.WriteAllText(Path.Combine(source, "b.txt"), "b")
        Dim pack As New AddFolder
        pack.AddFolder(source, True)
        Using zl As New AxZLIBTOOLLib.AxZlibTool
            ' The archive is built with the same packing classes the program uses: AddFolder
            ' collects the folder's files and names, and CompressFiles writes them through the
            ' zlib control.
            Call New CompressFiles().compress(pack.FileReturns, pack.FileNamess, Path.Combine(dir, "a.zxc"), zl)
        End Using
        Using watcher As New ModalWatcher, host As New BaseDecompress2
            host.Show()
            host.addfold.ArchiveName = Path.Combine(dir, "a.zxc")
            host.addfold.FolderName = target
            ' The handler is raised with the host's fifth toolbar button, which unpacks
            ' ArchiveName into FolderName. The unpacked files are then listed in ShellList1.
            Raise(host, "ToolBar1_ButtonClick", New ToolBarButtonClickEventArgs(host.ToolBar1.Buttons(4)))
            Dim list = host.ShellList1.ListView1
            ' Entries are sorted ordinally, because the test does not depend on the order in which
            ' the list shows them.
            Assert.Equal({Path.Combine(target, "src", "b.txt"), Path.Combine(target, "src", "run.sh")}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(s) s, StringComparer.Ordinal))

            ' The flag starts True, so the False asserted at the end shows that ValidateEnabled
            ' was raised with False when the list was cleared.
            Dim enabled As Boolean = True
            AddHandler host.ShellList1.ValidateEnabled, Sub(da) enabled = da
            ' The archive keeps no permissions; once runnable, the script writes "ran" beside its original.
            Runnable(Path.Combine(target, "src", "run.sh"))
            list.Items.Cast(Of ListViewItem).First(Function(i) i.Text.EndsWith("run.sh")).Selected = True
            ' MenuItem18 starts the selected file, MenuItem23 removes the selected entry and
            ' MenuItem24 clears the list.
            host.ShellList1.MenuItem18.PerformClick()
            Assert.True(WaitFor(Function() File.Exists(Path.Combine(source, "ran"))))
            host.ShellList1.MenuItem23.PerformClick()
            Assert.Equal({Path.Combine(target, "src", "b.txt")}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            host.ShellList1.MenuItem24.PerformClick()
            Assert.Empty(list.Items)
            Assert.False(enabled)
            Assert.Empty(watcher.Texts)
        End Using
    End Sub
End Class
