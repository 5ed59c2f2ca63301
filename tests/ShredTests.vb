Imports System.IO
Imports Xunit
Imports Dalvania

Public Class ShredTests
    ''' <summary>Expands the tree from its "/" drive down to a folder or file and selects it.</summary>
    Private Shared Function SelectNode(ByVal tree As TreeView, ByVal target As String) As TreeNode
        ' Walking starts at the node named "/". Empty parts from the leading slash are dropped,
        ' and each level is expanded before First looks for the next name among its children. A
        ' missing part throws.
        Dim node = tree.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "/")
        For Each part In target.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
            node.Expand()
            node = node.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = part)
        Next
        tree.SelectedNode = node
        Return node
    End Function

    <Fact>
    Public Sub ShredderWindowDeletesThePickedFilesAndFolders()
        Dim work = NewFolder()
        Dim a = WriteFile(work, "a.txt")
        Dim keep = WriteFile(work, "keep.txt")
        WriteFile(work, "docs/sub/b.bin")
        Using driver As New JobDriver()
            Dim frm As New ShredderFrm
            frm.Show()
            frm.ExplorerDrag1.WAddFiles(New String() {a, Path.Combine(work, "docs")})
            ' With index 2 chosen, the wizard test below expects a cycle progress maximum of 3.
            frm.ComboBox1.SelectedIndex = 2
            frm.Button4.PerformClick()
            Assert.False(File.Exists(a))
            Assert.False(Directory.Exists(Path.Combine(work, "docs")))
            Assert.True(File.Exists(keep))
            Assert.StartsWith("Finished in: ", frm.Label1.Text)
            ' The whole run must complete without the driver catching any message.
            Assert.Empty(driver.Texts)
            frm.Close()
            ' Every overwrite reaches the file while it is still in its own folder, so on its own disk.
            Dim alone = WriteFile(work, "alone/c.bin")
            Dim seen As New List(Of Integer)
            Dim sh As New Shredder
            ' RaiseCicle fires once per overwrite pass, and the handler counts the files in the
            ' folder each time. A count of 1 at both passes shows the file never left its folder.
            AddHandler sh.RaiseCicle, Sub(c, t) seen.Add(Directory.GetFiles(Path.GetDirectoryName(alone)).Length)
            sh.DeleteFile(alone, 2)
            Assert.Equal({1, 1}, seen)
            Assert.Empty(Directory.GetFiles(Path.GetDirectoryName(alone)))
        End Using
    End Sub

    <Fact>
    Public Sub ShredderTreeAddsRemovesAndDeletes()
        Dim work = NewFolder()
        Dim a = WriteFile(work, "a.txt")
        Dim keep = WriteFile(work, "keep.txt")
        Dim node = WriteFile(work, "node.txt")
        WriteFile(work, "docs/b.bin")
        Using driver As New JobDriver()
            Dim frm As New ShredderFrm1
            frm.Show()
            Dim c = frm.ShredderCtrl1
            ' Button1 adds the selected tree node to the list in order: a, docs, keep. Selecting
            ' item 2, keep, and pressing Button3 removes it again.
            SelectNode(c.tvwRoot, a)
            Assert.Equal("a.txt", c.lblName.Text)
            c.Button1.PerformClick()
            SelectNode(c.tvwRoot, Path.Combine(work, "docs"))
            c.Button1.PerformClick()
            SelectNode(c.tvwRoot, keep)
            c.Button1.PerformClick()
            c.LVFS.Items(2).Selected = True
            c.Button3.PerformClick()
            Assert.Equal(2, c.LVFS.Items.Count)
            ' Button4 shreds what is still listed, leaving keep untouched.
            c.Button4.PerformClick()
            Assert.False(File.Exists(a))
            Assert.False(Directory.Exists(Path.Combine(work, "docs")))
            Assert.True(File.Exists(keep))
            Assert.StartsWith("Total time: ", c.LbFname.Text)

            SelectNode(c.tvwRoot, node)
            ' MenuItem5 deletes the node selected in the tree directly, without going through the
            ' list.
            c.MenuItem5.PerformClick()
            Assert.False(File.Exists(node))
            Assert.True(File.Exists(keep))
            Assert.Empty(driver.Texts)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SystemCleanerDeletesOnlyTheCheckedTemporaryFiles()
        ' The cleaner lists the whole temp folder. The filter on work below relies on the new
        ' folder lying inside that temp folder.
        Assert.True(Path.GetTempPath().TrimEnd("/"c) <> "/tmp", "Run the tests with TMPDIR pointed at a folder of your own: the cleaner lists the whole temp folder.")
        Dim work = NewFolder()
        Dim a = WriteFile(work, "a.tmp")
        Dim b = WriteFile(work, "b.tmp")
        Dim keep = WriteFile(work, "keep.tmp")
        Using driver As New JobDriver()
            Dim frm As New SystemCleaner
            frm.Show()
            frm.ElongatedButton1.PerformClick()
            Assert.True(frm.CheckBox1.Checked AndAlso frm.CheckBox7.Checked)
            frm.ElongatedButton2.PerformClick()
            frm.CheckBox3.Checked = True
            frm.ElongatedButton3.PerformClick()
            ' Only items whose path column starts with the test folder are considered, so other
            ' temporary files are never checked or deleted.
            Dim ours = frm.LVFS.Items.Cast(Of ListViewItem).Where(Function(i) i.SubItems(1).Text.StartsWith(work)).ToList()
            Assert.Equal(3, ours.Count)
            For Each item In ours
                ' a and b are checked and keep is unchecked, so the delete button must remove just
                ' the first two.
                item.Checked = (item.SubItems(1).Text <> keep)
            Next
            frm.ElongatedButton4.PerformClick()
            Assert.False(File.Exists(a) OrElse File.Exists(b))
            Assert.True(File.Exists(keep))
            Assert.Empty(frm.LVFS.Items)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ShredderWizardDeletesThePickedFilesAndFolders()
        Dim work = NewFolder()
        Dim a = WriteFile(work, "a.txt")
        Dim keep = WriteFile(work, "keep.txt")
        WriteFile(work, "docs/b.bin")
        ' The driver is given a and the docs folder, which BtnAddFiles and BtnAddFolder then put
        ' in the list as its two items.
        Using driver As New JobDriver(a, Path.Combine(work, "docs"))
            Dim w As New WizardShreddder
            w.Show()
            ' Pressing Next on an empty list has to bring a message containing "empty".
            w.Button2.PerformClick()
            Assert.Contains("empty", driver.AllText)
            w.BtnAddFiles.PerformClick()
            w.BtnAddFolder.PerformClick()
            Assert.Equal(2, w.LVFS.Items.Count)
            w.Button2.PerformClick()
            w.ComboBox1.SelectedIndex = 2
            w.Button2.PerformClick()
            Assert.Equal("Shred", w.Button2.Text)
            ' The button reads "Shred" at the last step, and pressing it runs the deletion.
            w.Button2.PerformClick()
            Assert.False(File.Exists(a))
            Assert.False(Directory.Exists(Path.Combine(work, "docs")))
            Assert.True(File.Exists(keep))
            Assert.Equal(3, w.PbCycles.Maximum)
            Assert.StartsWith("Finished in: ", w.LblStatus.Text)
            ' Pressed once more after finishing, the button closes the wizard.
            w.Button2.PerformClick()
            Assert.False(w.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub VerbWDeletesAFileAFolderAndTellsOfAMissingPath()
        Dim work = NewFolder()
        Dim a = WriteFile(work, "a.txt")
        WriteFile(work, "docs/sub/b.bin")
        Dim missing = Path.Combine(work, "missing.txt")
        Using driver As New JobDriver()
            ' The verb arrives as one argument, " W " followed by the path. A file and a folder
            ' each bring one success message.
            Module1.Main(New String() {" W " & a})
            Module1.Main(New String() {" W " & Path.Combine(work, "docs")})
            Assert.False(File.Exists(a))
            Assert.False(Directory.Exists(Path.Combine(work, "docs")))
            Assert.Equal(2, driver.Texts.Count)
            Assert.All(driver.Texts, Sub(t) Assert.Contains("Successfully delete", t))
            driver.Texts.Clear()
            ' For an absent path the answer is "Didn't find", and no success message appears.
            Module1.Main(New String() {" W " & missing})
            Assert.Contains("Didn't find", driver.AllText)
            Assert.DoesNotContain("Successfully", driver.AllText)
        End Using
    End Sub
End Class
