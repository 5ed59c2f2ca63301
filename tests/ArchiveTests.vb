Imports System.IO
Imports System.Reflection
Imports Dalvania
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Zip.Compression.Streams
Imports Xunit
Imports Outlook = LumiSoft.UI.Controls.WOutlookBar

''' <summary>
''' Each test drives the program's windows and controls through their event handlers, or calls its
''' command-line entry, then reads the results from disk. Archives are checked with Entries, which
''' reads the format directly, so each check covers both the path taken through the user interface
''' and the bytes written. Files are created under a folder from NewFolder.
''' </summary>
Public Class ArchiveTests

#Region "helpers"

    ''' <summary>Runs a Handles sub of a form or control, as its event would.</summary>
    Private Shared Sub Fire(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        ' Looks the method up by name among both public and non-public instance methods, so
        ' private Handles subs can run without a real click. If no method has that name, GetMethod
        ' returns Nothing and the call fails. If several overloads share the name, GetMethod
        ' throws AmbiguousMatchException. An exception raised inside the handler reaches the test
        ' wrapped in TargetInvocationException.
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    ''' <summary>
    ''' Both b and item are zero-based positions in Bars and in that bar's Items, and the bar is
    ''' passed as the sender. Reordering bars or items in the designer therefore shifts what every
    ''' call here clicks.
    ''' </summary>
    Private Shared Sub ClickItem(ByVal target As Object, ByVal bar As Outlook.WOutlookBar, ByVal b As Integer, ByVal item As Integer)
        Fire(target, "WOutlookBar1_ItemClicked", bar, New Outlook.ItemClicked_EventArgs(bar.Bars(b).Items(item)))
    End Sub

    ''' <summary>
    ''' A shortcut for FullCompressor's own bar. The general overload is still needed for other
    ''' controls, such as FullCompressor2.
    ''' </summary>
    Private Shared Sub ClickItem(ByVal fc As FullCompressor, ByVal b As Integer, ByVal item As Integer)
        ClickItem(fc, fc.WOutlookBar1, b, item)
    End Sub

    ''' <summary>
    ''' Several tests click a bar before its items, such as bar 5 before its items 0, 2 and 5, as a
    ''' user would open that bar first.
    ''' </summary>
    Private Shared Sub ClickBar(ByVal fc As FullCompressor, ByVal b As Integer)
        Fire(fc, "WOutlookBar1_BarClicked", fc.WOutlookBar1, New Outlook.BarClicked_EventArgs(fc.WOutlookBar1.Bars(b)))
    End Sub

    ''' <summary>
    ''' The handler name is passed because the compressor toolbars use TB1_ButtonClick while the
    ''' unpack toolbars use ToolBar1_ButtonClick.
    ''' </summary>
    Private Shared Sub ClickButton(ByVal target As Object, ByVal handler As String, ByVal bar As ToolBar, ByVal index As Integer)
        Fire(target, handler, bar, New ToolBarButtonClickEventArgs(bar.Buttons(index)))
    End Sub

    ''' <summary>A folder named name with a text file, a binary file and a file in a subfolder.</summary>
    Private Shared Function MakeSource(ByVal root As String, Optional ByVal name As String = "src") As String
        ' The folder name becomes the first part of entry names when a whole folder is packed.
        ' With the default name, entries read "src\a.txt".
        Dim src = Path.Combine(root, name)
        Directory.CreateDirectory(Path.Combine(src, "sub"))
        ' The numbers 1 to 5000 joined by commas come to 18,893 digits plus 4,999 commas, which is
        ' 23,892 bytes of highly compressible text.
        File.WriteAllText(Path.Combine(src, "a.txt"), String.Join(",", Enumerable.Range(1, 5000)))
        ' A VB array bound is the upper index, so this array holds 70,001 bytes.
        Dim bytes(70000) As Byte
        ' The fixed seed gives the same bytes on every run, and random bytes barely compress. This
        ' file therefore tests a blob close to its raw size.
        Call New System.Random(5).NextBytes(bytes)
        File.WriteAllBytes(Path.Combine(src, "b.bin"), bytes)
        ' The nested file supplies the third entry and a subfolder level. Its exact text is
        ' checked after unpacking elsewhere in the tests.
        File.WriteAllText(Path.Combine(src, "sub", "c.txt"), "third file")
        Return src
    End Function

    ''' <summary>Every file under src has the same bytes under copy, and copy holds nothing more.</summary>
    Private Shared Sub AssertSameTree(ByVal src As String, ByVal copy As String)
        ' The lambda cuts the folder prefix off each path but keeps the leading separator, so src
        ' & n rebuilds the full path. For example, "/r/src/sub/c.txt" under "/r/src" becomes
        ' "/sub/c.txt". The names are sorted so the order returned by GetFiles does not matter.
        Dim names = Function(d As String) Directory.GetFiles(d, "*", SearchOption.AllDirectories).Select(Function(f) f.Substring(d.Length)).OrderBy(Function(f) f).ToArray()
        ' Equal sorted lists mean no file is missing and none is extra. Only files are compared,
        ' so empty folders are ignored.
        Assert.Equal(names(src), names(copy))
        For Each n In names(src)
            Assert.Equal(File.ReadAllBytes(src & n), File.ReadAllBytes(copy & n))
        Next
    End Sub

    ''' <summary>The entries of a .zxc, read by the format alone: name and inflated bytes.</summary>
    Private Shared Function Entries(ByVal archive As String) As List(Of KeyValuePair(Of String, Byte()))
        ' The first 6 bytes are the header length as ASCII decimal digits. For example, "000123"
        ' means 123 header bytes follow.
        Dim b = File.ReadAllBytes(archive)
        Dim headerLength = Integer.Parse(Text.Encoding.ASCII.GetString(b, 0, 6))
        ' The header is decoded with code page 1252, so byte 0xFF becomes ChrW(255). Fields
        ' alternate between name and compressed size, each followed by a separator. For example,
        ' "a|10|b|20|" with 0xFF as the separator splits into {"a","10","b","20",""}.
        Dim parts = Text.Encoding.GetEncoding(1252).GetString(b, 6, headerLength).Split(ChrW(255))
        Dim result As New List(Of KeyValuePair(Of String, Byte()))
        ' The compressed blobs follow the header directly, in the same order as the names.
        Dim pos = 6 + headerLength
        ' The loop stops at Length - 2 because the split leaves an empty last element. In the
        ' example above, Length is 5, so i takes the values 0 and 2.
        For i = 0 To parts.Length - 2 Step 2
            Dim size = Integer.Parse(parts(i + 1))
            ' The MemoryStream is a window of exactly size bytes at pos. InflaterInputStream
            ' expects a zlib header, so a raw deflate blob would fail here.
            Using z As New InflaterInputStream(New MemoryStream(b, pos, size)), m As New MemoryStream
                z.CopyTo(m)
                result.Add(New KeyValuePair(Of String, Byte())(parts(i), m.ToArray()))
            End Using
            ' Moving pos forward by the stored size is how the next blob is found. A wrong size in
            ' the header shifts every blob after it.
            pos += size
        Next
        ' After the last blob, pos must land exactly on the end of the file. This proves the sizes
        ' add up and no extra bytes trail the archive.
        Assert.Equal(b.Length, pos)
        Return result
    End Function

    ''' <summary>
    ''' Names keep the order the header stores them in. Tests that compare without sorting therefore
    ''' also check the writer's order.
    ''' </summary>
    Private Shared Function Names(ByVal archive As String) As String()
        Return Entries(archive).Select(Function(e) e.Key).ToArray()
    End Function

    Private Shared Sub CloseZipWindows()
        ' ToList takes a copy first, because closing a form removes it from OpenForms while the
        ' loop would still be walking that collection.
        For Each f In Application.OpenForms.OfType(Of ZipFiles)().ToList()
            f.Close()
        Next
    End Sub

    ''' <summary>Deletes the scripts a test wrote beside the program.</summary>
    Private Shared Sub DeleteScripts(ByVal ParamArray names() As String)
        ' Scripts go to the Scripts folder beside the program, which all tests share. For that
        ' reason tests give scripts Guid-based names and delete them in Finally. File.Delete does
        ' nothing when the file is not there.
        For Each n In names
            File.Delete(Path.Combine(Application.StartupPath, "Scripts", n))
        Next
    End Sub

#End Region

#Region "advanced interface"

    <Fact>
    Public Sub AdvancedInterfaceCreatesAnArchiveAndUnpacksIt()
        ' The archive is made inside arc. By the end, the asserts find a full copy of the tree
        ' beside it under arc, and a second copy under out minus the file deleted through the
        ' menu.
        Dim root = NewFolder(), src = MakeSource(root), arc = Path.Combine(root, "arc"), zxc = Path.Combine(arc, "a.zxc"), out = Path.Combine(root, "out")
        Directory.CreateDirectory(out)
        Directory.CreateDirectory(arc)
        ' The final checks sit after the Using block, so the window and the driver are disposed
        ' before the files are inspected.
        Using d As New JobDriver(src, zxc, zxc, out), ar As New Archive()
            ar.Show()
            Dim fc = ar.FullCompressor1
            ClickItem(fc, 1, 0)
            ClickItem(fc, 1, 3)
            ClickItem(fc, 1, 4)
            ClickBar(fc, 0)
            ClickItem(fc, 0, 0)
            ' Right after bar 0's first item runs, the unpacked-files list shows the three entries
            ' of the new archive.
            Assert.Equal(3, fc.LVFOP.Items.Count)
            ClickItem(fc, 0, 1)
            ClickItem(fc, 0, 2)
            ClickItem(fc, 0, 3)
            ' An empty AllText means the driver collected no message text during the steps above.
            Assert.Equal("", d.AllText)
            ' The unpacked-files menu deletes a file from disk once confirmed.
            d.Answer = DialogResult.Yes
            ' SubItems(1) of this list holds a full path on disk, because File.Exists checks that
            ' path after the delete.
            Dim first = fc.LVFOP.Items(0).SubItems(1).Text
            fc.LVFOP.Items(0).Selected = True
            Fire(fc, "MenuItem17_Click", Nothing, EventArgs.Empty)
            Assert.Equal(2, fc.LVFOP.Items.Count)
            Assert.False(File.Exists(first))
        End Using
        ' The names are sorted here because only the set of entries matters. The "src\" prefix
        ' comes from packing the folder itself.
        Assert.Equal({"src\a.txt", "src\b.bin", "src\sub\c.txt"}, Names(zxc).OrderBy(Function(n) n))
        AssertSameTree(src, Path.Combine(arc, "src"))
        ' Only two files remain because one was deleted from disk through the menu before this
        ' point.
        Assert.Equal(2, Directory.GetFiles(Path.Combine(out, "src"), "*", SearchOption.AllDirectories).Length)
    End Sub

    <Fact>
    Public Sub AdvancedInterfaceHandsTheArchiveOnAndWritesBatchFiles()
        ' The folder and archive name are set on addfold directly, so none of the clicks below
        ' need a path dialog to choose them.
        Dim root = NewFolder(), src = MakeSource(root), zxc = Path.Combine(root, "a.zxc"), out = Path.Combine(root, "out")
        Using d As New JobDriver(), ar As New Archive()
            Dim fc = ar.FullCompressor1
            fc.addfold.AddFolder(src, True)
            fc.addfold.ArchiveName = zxc
            ' The archive is deleted before each of items 6 to 8, so each item must write the
            ' archive again on its own.
            For Each hand In {6, 7, 8}
                File.Delete(zxc)
                ClickItem(fc, 1, hand)
                Assert.True(File.Exists(zxc))
            Next
            Assert.NotNull(OpenForm(Of FTPandMail.MailFrm)())
            Assert.NotNull(OpenForm(Of FTPandMail.FtpTransfer)())
            ' The queued path is where the batch file then appears, since the file is read back
            ' from that location after the Using block.
            d.Paths.Enqueue(Path.Combine(root, "c1.bat"))
            ClickItem(fc, 1, 9)
            d.Paths.Enqueue(Path.Combine(root, "c2.bat"))
            ClickItem(fc, 5, 6)
            fc.addfold.FolderName = out
            d.Paths.Enqueue(Path.Combine(root, "d1.bat"))
            ClickItem(fc, 0, 6)
            ClickItem(fc, 0, 5)
            Assert.Equal(2, Application.OpenForms.OfType(Of BurnCDFrm)().Count())
        End Using
        ' The Using block disposes only d and ar. These separate windows are disposed here so they
        ' do not stay in OpenForms for later tests.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) TypeOf x Is BurnCDFrm OrElse TypeOf x Is FTPandMail.MailFrm OrElse TypeOf x Is FTPandMail.FtpTransfer).ToList()
            f.Dispose()
        Next
        Dim c1 = File.ReadAllText(Path.Combine(root, "c1.bat"))
        ' The C1 line names the archive and then each file, including the nested c.txt. The C2
        ' line names the folder instead, and the D1 line names the destination folder. This is the
        ' same argument order that Module1.Main takes in the switch tests.
        Assert.Contains(" C1 """ & zxc & """ """, c1)
        Assert.Contains("""" & Path.Combine(src, "sub", "c.txt") & """", c1)
        Assert.Contains(" C2 """ & zxc & """ """ & src & """", File.ReadAllText(Path.Combine(root, "c2.bat")))
        Assert.Contains(" D1 """ & zxc & """ """ & out & """", File.ReadAllText(Path.Combine(root, "d1.bat")))
        ' The tree under out shows that the archive was also unpacked there during these clicks,
        ' not only written into a batch file.
        AssertSameTree(src, Path.Combine(out, "src"))
    End Sub

    <Fact>
    Public Sub AdvancedInterfaceAddsRemovesAndExtractsFiles()
        Dim root = NewFolder(), src = MakeSource(root), zxc = Path.Combine(root, "a.zxc"), out = Path.Combine(root, "out")
        Directory.CreateDirectory(out)
        Using d As New JobDriver(zxc, zxc, zxc, out), ar As New Archive()
            Dim fc = ar.FullCompressor1
            fc.addfold.AddFiles({Path.Combine(src, "a.txt")})
            fc.addfold.ArchiveName = zxc
            ClickItem(fc, 1, 4)
            ClickBar(fc, 2)
            ClickItem(fc, 2, 0)
            fc.addfold.AddFiles({Path.Combine(src, "b.bin"), Path.Combine(src, "sub", "c.txt")})
            ClickItem(fc, 2, 4)
            ' These names are compared without sorting, which proves that added files go after the
            ' existing entry, in the order they were given.
            Assert.Equal({"a.txt", "b.bin", "c.txt"}, Names(zxc))
            ClickBar(fc, 3)
            ClickItem(fc, 3, 0)
            ' Row 1 is b.bin here. Only checked rows are removed, so a.txt and c.txt stay.
            fc.LVFOP.Items(1).Checked = True
            ClickItem(fc, 3, 3)
            Assert.Equal({"a.txt", "c.txt"}, Names(zxc))
            ClickBar(fc, 4)
            ClickItem(fc, 4, 0)
            ' After the removal, row 1 is c.txt. Only this checked row is extracted, which is why
            ' out ends up holding a single file.
            fc.LVFOP.Items(1).Checked = True
            ClickItem(fc, 4, 3)
            ClickItem(fc, 4, 4)
        End Using
        Assert.Equal({Path.Combine(out, "c.txt")}, Directory.GetFiles(out))
        Assert.Equal("third file", File.ReadAllText(Path.Combine(out, "c.txt")))
    End Sub

    <Fact>
    Public Sub AdvancedInterfaceFolderCompressAndItsFAndDScripts()
        ' The folder name is made unique because the F and D scripts are named after it and are
        ' saved in the shared Scripts folder. The archive sits beside the folder, with the folder
        ' name plus .zxc.
        Dim root = NewFolder(), name = "f" & Guid.NewGuid().ToString("N"), src = MakeSource(root, name), zxc = src & ".zxc", out = Path.Combine(root, "out")
        Try
            Using d As New JobDriver(src), ar As New Archive()
                Dim fc = ar.FullCompressor1
                ClickBar(fc, 5)
                ClickItem(fc, 5, 0)
                ClickItem(fc, 5, 2)
                Assert.Equal(3, Names(zxc).Length)
                ClickItem(fc, 5, 5)
                ' The archive is deleted so that only running the saved F script can bring it
                ' back.
                File.Delete(zxc)
                ClickBar(fc, 8)
                Dim bar = fc.WOutlookBar1.Bars(8)
                ' The item is found by its caption, because bar 8 lists every script in the folder
                ' and its position depends on which other scripts exist.
                ClickItem(fc, 8, Enumerable.Range(0, bar.Items.Count).First(Function(i) bar.Items(i).Caption = "F" & name & ".xsc"))
                ' The expected text keeps the two spaces exactly as the program writes it.
                Assert.Contains("Successfully  created!", d.AllText)
                Assert.Equal({name & "\a.txt", name & "\b.bin", name & "\sub\c.txt"}, Names(zxc).OrderBy(Function(n) n))
                ClickBar(fc, 0)
                fc.addfold.ArchiveName = zxc
                fc.addfold.FolderName = out
                ' The D script that bar 7 lists next comes from this step, using the archive and
                ' folder set just above. Running it unpacks the tree under out.
                ClickItem(fc, 0, 4)
                ClickBar(fc, 7)
                bar = fc.WOutlookBar1.Bars(7)
                ClickItem(fc, 7, Enumerable.Range(0, bar.Items.Count).First(Function(i) bar.Items(i).Caption = "D" & name & ".xsc"))
            End Using
            AssertSameTree(src, Path.Combine(out, name))
        Finally
            DeleteScripts("F" & name & ".xsc", "D" & name & ".xsc")
        End Try
    End Sub

    <Fact>
    Public Sub AdvancedInterfaceMergesArchivesFromAnotherFolder()
        Dim root = NewFolder(), src = MakeSource(root), one = Path.Combine(root, "one.zxc"), two = Path.Combine(root, "two.zxc"), merged = Path.Combine(root, "all.zxc")
        Dim bad = Path.Combine(root, "bad.zxc")
        Using w As New ModalWatcher(), ar As New Archive()
            Dim fc = ar.FullCompressor1
            ' RunScriptC1 writes the archive from the file list and name it is given, without any
            ' dialog.
            fc.RunScriptC1({Path.Combine(src, "a.txt")}, one)
            ClickBar(fc, 1)
            fc.RunScriptC1({Path.Combine(src, "b.bin")}, two)
            ' The archives are listed by their full paths while the current folder is elsewhere.
            ClickBar(fc, 9)
            fc.addfold.AddFiles({one, two})
            fc.addfold.ArchiveName = merged
            ' Merging copies each source's entries in order, so one.zxc gives a.txt and two.zxc
            ' gives b.bin.
            ClickItem(fc, 9, 3)
            Assert.Equal({"a.txt", "b.bin"}, Names(merged))
            ClickBar(fc, 10)
            fc.addfold.AddFiles({merged, two})
            fc.addfold.ArchiveName = Path.Combine(root, "final.zxc")
            ' Bar 10 merges and then deletes its sources. The asserts after the Using block show
            ' merged.zxc and two.zxc gone. They also show final.zxc keeping b.bin twice, because
            ' duplicate names are not collapsed.
            ClickItem(fc, 10, 3)
            ' A truncated archive stops a merge and delete before anything is written or deleted.
            File.WriteAllBytes(bad, File.ReadAllBytes(one).Take(CInt(New FileInfo(one).Length) - 10).ToArray())
            ClickItem(fc, 10, 1)
            fc.addfold.AddFiles({one, bad})
            fc.addfold.ArchiveName = Path.Combine(root, "again.zxc")
            ClickItem(fc, 10, 3)
            Assert.Contains("valid archive", w.AllText)
        End Using
        Assert.Equal({"a.txt", "b.bin", "b.bin"}, Names(Path.Combine(root, "final.zxc")))
        ' again.zxc was never written. With one.zxc and bad.zxc still present, this shows the
        ' failed merge stopped before both writing and deleting.
        Assert.False(File.Exists(merged) OrElse File.Exists(two) OrElse File.Exists(Path.Combine(root, "again.zxc")))
        Assert.True(File.Exists(one) AndAlso File.Exists(bad))
    End Sub

    <Fact>
    Public Sub AdvancedInterfaceZipBarsCreateUnpackConvertAndMerge()
        Dim root = NewFolder(), src = MakeSource(root), z = "z" & Guid.NewGuid().ToString("N"), zip = Path.Combine(root, z & ".zip"), out = Path.Combine(root, "out")
        Directory.CreateDirectory(out)
        Using d As New JobDriver(src, zip, zip, out, zip), ar As New Archive()
            Dim fc = ar.FullCompressor1
            ClickBar(fc, 11)
            ClickItem(fc, 11, 0)
            ClickItem(fc, 11, 2)
            ClickItem(fc, 11, 4)
            ClickBar(fc, 12)
            ClickItem(fc, 12, 0)
            ClickItem(fc, 12, 1)
            ClickItem(fc, 12, 2)
            AssertSameTree(src, Path.Combine(out, "src"))
            ' Zip to Dalvania keeps the name: z.zip becomes z.zxc.
            ClickBar(fc, 13)
            ClickItem(fc, 13, 0)
            ClickItem(fc, 13, 1)
            ' Conversion keeps the base name and counts the same three entries as the zip.
            Assert.Equal(3, Entries(Path.Combine(root, z & ".zxc")).Count)
            ' The zip is deleted, and its windows closed, so the next step must make a new zip and
            ' OpenForm finds only the window that lists it.
            File.Delete(zip)
            CloseZipWindows()
            ' Dalvania to Zip: z.zxc becomes z.zip again, and the zip window lists the new zip.
            ClickBar(fc, 14)
            fc.addfold.XArch = Path.Combine(root, z & ".zxc")
            ClickItem(fc, 14, 1)
            ' The zip's listing is the first child control of ZipExtract1. It shows three rows for
            ' the rebuilt zip.
            Dim shown = DirectCast(OpenForm(Of ZipFiles)().ZipExtract1.Controls(0), ListView)
            Assert.Equal(3, shown.Items.Count)
            ClickBar(fc, 9)
            ' The same zip is given twice, yet m.zip ends with three entries. So unlike the .zxc
            ' merge, the zip merge does not repeat entries that are already present.
            fc.addfold.AddFiles({zip, zip})
            fc.addfold.ArchiveName = Path.Combine(root, "m.zip")
            ClickItem(fc, 9, 7)
            Assert.Equal("", d.AllText)
        End Using
        CloseZipWindows()
        ' ZipFile reads the results independently of the program. Count is the number of entries
        ' in each zip.
        Using zf As New ZipFile(zip), m As New ZipFile(Path.Combine(root, "m.zip"))
            Assert.Equal(3, zf.Count)
            Assert.Equal(3, m.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AdvancedInterfaceCompressionLevelZeroStoresTheFiles()
        Dim root = NewFolder(), src = MakeSource(root), zxc = Path.Combine(root, "a.zxc")
        Using w As New ModalWatcher(), ar As New Archive()
            Dim fc = ar.FullCompressor1
            fc.NumericUpDown1.Value = 0
            ' Changing the level updates the label at once, without any other step.
            Assert.Equal("Compression level: 0", fc.Label3.Text)
            fc.RunScriptC1({Path.Combine(src, "a.txt")}, zxc)
        End Using
        Dim size = New ArchiveHeader(zxc)
        size.ReadArchive()
        ' At level 0 the data is stored rather than deflated. The zlib header, the checksum and
        ' the stored-block framing then make the blob larger than the 23,892-byte file.
        Assert.True(size.FileSizes(0) > New FileInfo(Path.Combine(src, "a.txt")).Length)
    End Sub

    <Fact>
    Public Sub AdvancedInterfaceListMenuRemovesOneFile()
        Dim root = NewFolder(), src = MakeSource(root), zxc = Path.Combine(root, "a.zxc")
        Using w As New ModalWatcher(), ar As New Archive()
            ar.Show()
            Dim fc = ar.FullCompressor1
            fc.addfold.AddFolder(src, False)
            fc.addfold.PopulateListView(fc.LVFS)
            ' The row order matches FileNamess, so skipping the first name gives the entries
            ' expected once row 0 is removed.
            Dim kept = fc.addfold.FileNamess.Skip(1).ToArray()
            ' The list menu, opened once with no row selected, works again with one.
            Fire(fc, "ContextMenu1_Popup", fc.ContextMenu1, EventArgs.Empty)
            fc.LVFS.Items(0).Selected = True
            Fire(fc, "ContextMenu1_Popup", fc.ContextMenu1, EventArgs.Empty)
            Assert.True(fc.MenuItem7.Enabled)
            Fire(fc, "MenuItem7_Click", Nothing, EventArgs.Empty)
            ' Three rows were listed, and the menu item removed the selected one.
            Assert.Equal(2, fc.LVFS.Items.Count)
            fc.addfold.ArchiveName = zxc
            ClickItem(fc, 1, 4)
            Assert.Equal("", w.AllText)
            ' The archive holds exactly the remaining names, in list order.
            Assert.Equal(kept, Names(zxc))
        End Using
    End Sub

#End Region

#Region "other archive windows"

    <Fact>
    Public Sub SimplifiedInterfacesCompressAndUnpack()
        Dim root = NewFolder(), src = MakeSource(root), zxc = Path.Combine(root, "a.zxc"), out = Path.Combine(root, "out")
        Directory.CreateDirectory(out)
        Using d As New JobDriver(src, zxc, zxc, out), c As New BaseCFrm(), u As New BaseDFrm()
            Dim bc = c.BaseCompressor11
            ' Toolbar buttons 0, 6 and 8 of the compressor, then 0, 2 and 4 of the unpacker, take
            ' each window from its choices to the finished job.
            ClickButton(bc, "TB1_ButtonClick", bc.TB1, 0)
            ClickButton(bc, "TB1_ButtonClick", bc.TB1, 6)
            ClickButton(bc, "TB1_ButtonClick", bc.TB1, 8)
            Dim bd = u.BaseDecompress11
            ClickButton(bd, "ToolBar1_ButtonClick", bd.ToolBar1, 0)
            ClickButton(bd, "ToolBar1_ButtonClick", bd.ToolBar1, 2)
            ClickButton(bd, "ToolBar1_ButtonClick", bd.ToolBar1, 4)
            Assert.Equal(3, bd.LVFS.Items.Count)
            ' Texts(0) comes from packing and Texts(1) from unpacking, in the order the two jobs
            ' ran.
            Assert.Contains("Finish!", d.Texts(0))
            Assert.Contains("Done", d.Texts(1))
        End Using
        AssertSameTree(src, Path.Combine(out, "src"))
    End Sub

    <Fact>
    Public Sub ExplorerStyleWindowsCompressAndUnpack()
        Dim root = NewFolder(), src = MakeSource(root), zxc = Path.Combine(root, "a.zxc"), out = Path.Combine(root, "out")
        Directory.CreateDirectory(out)
        Using d As New JobDriver(zxc, zxc, out), c As New BaseCompressor2(), u As New BaseDecompress2()
            ' A folder added here is stored with its name as a prefix, which gives "sub\c.txt",
            ' while a single file keeps its bare name.
            c.ExplorerDrag1.WAddFiles({Path.Combine(src, "sub"), Path.Combine(src, "a.txt")})
            ClickButton(c, "TB1_ButtonClick", c.TB1, 1)
            ClickButton(c, "TB1_ButtonClick", c.TB1, 2)
            ' The names are compared without sorting. The stored order puts a.txt first, even
            ' though the folder was added first.
            Assert.Equal({"a.txt", "sub\c.txt"}, Names(zxc))
            ' A second archive holds only what the list holds now.
            c.ExplorerDrag1.WAddFiles({Path.Combine(src, "b.bin")})
            c.addfold.ArchiveName = Path.Combine(root, "b.zxc")
            ClickButton(c, "TB1_ButtonClick", c.TB1, 2)
            ' The second archive holds only b.bin, so the pane's list is emptied once an archive
            ' is written.
            Assert.Equal({"b.bin"}, Names(Path.Combine(root, "b.zxc")))
            ClickButton(u, "ToolBar1_ButtonClick", u.ToolBar1, 0)
            ClickButton(u, "ToolBar1_ButtonClick", u.ToolBar1, 2)
            ClickButton(u, "ToolBar1_ButtonClick", u.ToolBar1, 4)
            ' The shell list shows the contents of out: a.txt and the sub folder.
            Assert.Equal(2, u.ShellList1.ListView1.Items.Count)
        End Using
        Assert.Equal("third file", File.ReadAllText(Path.Combine(out, "sub", "c.txt")))
        Assert.Equal(File.ReadAllBytes(Path.Combine(src, "a.txt")), File.ReadAllBytes(Path.Combine(out, "a.txt")))
    End Sub

    <Fact>
    Public Sub WizardsPackAndUnpack()
        Dim root = NewFolder(), src = MakeSource(root), zxc = Path.Combine(root, "a.zxc"), out = Path.Combine(root, "out")
        Directory.CreateDirectory(out)
        Using d As New JobDriver(src), cw As New CompressWizard(), dw As New DecompressWizard()
            cw.Show()
            dw.Show()
            cw.Button7.PerformClick()
            cw.Button2.PerformClick()
            cw.TextBox1.Text = zxc
            cw.Button2.PerformClick()
            dw.TextBox1.Text = zxc
            ' Setting TextBox1 alone lists the archive's three entries, with no button clicked.
            Assert.Equal(3, dw.LVFOP.Items.Count)
            dw.Button2.PerformClick()
            dw.TextBox2.Text = out
            dw.Button2.PerformClick()
            Assert.Equal(3, dw.LVFS.Items.Count)
            ' One "Done" from each wizard means both jobs finished.
            Assert.Equal(2, d.Texts.Where(Function(t) t.Contains("Done")).Count())
        End Using
        AssertSameTree(src, Path.Combine(out, "src"))
    End Sub

    <Fact>
    Public Sub CancelWindowStopsAnArchiveBeingWritten()
        Dim root = NewFolder(), zxc = Path.Combine(root, "big.zxc")
        Dim files = Enumerable.Range(1, 3).Select(Function(i) Path.Combine(root, i & ".bin")).ToArray()
        ' Three files of 6,000,001 random bytes each take long enough to pack that the 50 ms timer
        ' can find the cancel window while the job is still running.
        Dim bytes(6000000) As Byte
        Call New System.Random(3).NextBytes(bytes)
        For Each f In files
            File.WriteAllBytes(f, bytes)
        Next
        Dim cancel As New Timer With {.Interval = 50}
        AddHandler cancel.Tick, Sub()
                                    Dim c = OpenForm(Of CancelFrm)()
                                    If c IsNot Nothing AndAlso c.Visible Then
                                        ' The timer stops before the click, so it cannot click the
                                        ' cancel button again while the confirm dialog is open.
                                        cancel.Stop()
                                        c.Button1.PerformClick()
                                    End If
                                End Sub
        ' ModalWatcher is given DialogResult.Yes, and the test then finds "Are you sure?" in the
        ' collected text.
        Using w As New ModalWatcher(DialogResult.Yes), c As New BaseCFrm()
            Dim bc = c.BaseCompressor11
            bc.addfold.AddFiles(files)
            bc.addfold.ArchiveName = zxc
            cancel.Start()
            ClickButton(bc, "TB1_ButtonClick", bc.TB1, 8)
            Assert.Contains("Are you sure?", w.AllText)
        End Using
        ' After a confirmed cancel, no part-written archive is left on disk.
        Assert.False(File.Exists(zxc))
        ' The basic encryptor writes no archive and reports no success after a cancel.
        Dim exc = Path.Combine(root, "big.exc")
        Using w As New ModalWatcher(DialogResult.Yes), e As New BaseEncryptor()
            Dim be = e.BaseEncrypt1
            be.addfold.AddFiles(files)
            be.addfold.ArchiveName = exc
            be.Password = "CancelPass"
            ' The same timer is started again, and its handler stops itself once it has clicked.
            cancel.Start()
            ClickButton(be, "TB1_ButtonClick", be.TB1, 8)
            Assert.Contains("Are you sure?", w.AllText)
            Assert.DoesNotContain("Done", w.AllText)
        End Using
        cancel.Dispose()
        Assert.False(File.Exists(exc))
    End Sub

    <Fact>
    Public Sub ExpertModeControlsPackAndUnpackThroughDoCompress()
        Dim root = NewFolder(), name = "t" & Guid.NewGuid().ToString("N"), src = MakeSource(root, name)
        Dim zxc = Path.Combine(root, name & ".zxc"), out = Path.Combine(root, "out"), out2 = Path.Combine(root, "out2")
        Try
            Using w As New JobDriver(Path.Combine(src, "a.txt"), zxc, src, zxc, zxc), bc As New BaseCompressor(), bd As New BaseDecompress(), tc As New TreeCompressor(), fc2 As New FullCompressor2()
                ' FilePaths and FileNames are parallel arrays: each path is stored under the name
                ' at the same index.
                bc.FC.FilePaths = {Path.Combine(src, "a.txt"), Path.Combine(src, "b.bin")}
                bc.FC.FileNames = {"a.txt", "b.bin"}
                bc.FC.ArchiveName = zxc
                Fire(bc, "BtnCompress_Click", Nothing, EventArgs.Empty)
                bd.Decompress(zxc, out)
                Assert.Equal(2, bd.LVFOP.Items.Count)
                ' A folder script replays through AddFolders.
                tc.FC.ArchiveName = zxc
                tc.FC.FN = src
                Dim pick = Sub(n As TreeNode) Fire(tc, "Tree_AfterSelect", tc.Tree, New TreeViewEventArgs(n))
                ' Tree nodes are reached by position, so a change to the tree's layout changes
                ' what each pick runs.
                pick(tc.Tree.Nodes(7).Nodes(4))
                pick(tc.Tree.Nodes(6))
                ' The script node is matched by its text, because the list of scripts depends on
                ' what the shared Scripts folder holds.
                pick(tc.Tree.Nodes(6).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "F" & name & ".xsc"))
                Assert.Equal(3, Names(zxc).Length)
                ' A file picked after the script joins its files in the next archive.
                pick(tc.Tree.Nodes(1).Nodes(1))
                pick(tc.Tree.Nodes(1).Nodes(4))
                ' The picked file joins the three entries from the script, which makes four.
                Assert.Equal(4, Names(zxc).Length)
                ' Two files of one name from two folders are both added.
                Dim twin = Path.Combine(root, "c.txt")
                File.WriteAllText(twin, "twin file")
                tc.FC.FilePaths = {Path.Combine(src, "sub", "c.txt"), twin}
                ' The two stored names differ ("sub/c.txt" and "c.txt"), and both files are
                ' stored. The six entries prove that neither file replaces the other.
                tc.FC.FileNames = {"sub/c.txt", "c.txt"}
                pick(tc.Tree.Nodes(2).Nodes(5))
                Assert.Equal(6, Names(zxc).Length)
                ' The archive manager packs what its Explorer pane lists.
                fc2.ExplorerDrag1.WAddFiles({src})
                fc2.addfold.ArchiveName = zxc
                ClickItem(fc2, fc2.WOutlookBar1, 1, 4)
                fc2.addfold.FolderName = out2
                ClickItem(fc2, fc2.WOutlookBar1, 0, 3)
                ' Exactly one text was collected, and its second line after a line feed is the
                ' save message, spelled as the program writes it.
                Assert.Equal({"Succsesfully save the script"}, w.Texts.Select(Function(t) t.Split(ChrW(10))(1)))
                ' The merge and zip bars pick and reset their sources in the Explorer pane, as bar 1 does.
                Dim listed = Function() fc2.ExplorerDrag1.ListView1.Items.Count
                fc2.ExplorerDrag1.WClearSelectionList()
                ' Each triple is bar, item, and the number of rows expected in the Explorer pane
                ' after that click. For example, {10, 1, 0} empties the pane and {9, 0, 1} leaves
                ' one row.
                For Each click In {({9, 0, 1}), ({10, 1, 0}), ({11, 0, 1}), ({11, 1, 2}), ({11, 3, 0}), ({10, 0, 1}), ({9, 1, 0})}
                    ClickItem(fc2, fc2.WOutlookBar1, click(0), click(1))
                    Assert.Equal(click(2), listed())
                Next
            End Using
            Assert.Equal(File.ReadAllBytes(Path.Combine(src, "b.bin")), File.ReadAllBytes(Path.Combine(out, "b.bin")))
            AssertSameTree(src, Path.Combine(out2, name))
        Finally
            DeleteScripts("F" & name & ".xsc")
        End Try
    End Sub

#End Region

#Region "command line"

    <Fact>
    Public Sub SwitchesC1C2AndD1PackAndUnpack()
        Dim root = NewFolder(), src = MakeSource(root), c1 = Path.Combine(root, "c1.zxc"), c2 = Path.Combine(root, "c2.zxc"), out = Path.Combine(root, "out")
        Using w As New ModalWatcher()
            ' A switch comes first, then the archive, then the files or folder to pack, or the
            ' destination when unpacking.
            Module1.Main({"C1", c1, Path.Combine(src, "a.txt"), Path.Combine(src, "b.bin")})
            Module1.Main({"C2", c2, src})
            Module1.Main({"D1", c2, out})
            ' Texts(1), from C2, is not checked here.
            Assert.Contains("Successfully create archive", w.Texts(0))
            Assert.Contains("Successfully unpack archive", w.Texts(2))
        End Using
        Assert.Equal({"a.txt", "b.bin"}, Names(c1))
        AssertSameTree(src, Path.Combine(out, "src"))
    End Sub

    <Fact>
    Public Sub VerbsAXAndCPackAddAndUnpackBeside()
        Dim root = NewFolder(), src = MakeSource(root), extra = Path.Combine(root, "extra.txt")
        File.WriteAllText(extra, "added later")
        Using d As New JobDriver(src & ".zxc")
            ' A verb is passed as one argument with spaces around the letter. " A " packs the
            ' folder into src.zxc beside it.
            Module1.Main({" A " & src})
            Module1.Main({" X " & extra})
            Directory.Move(src, src & "-old")
            ' The folder is moved away first, so unpacking beside the archive has to recreate src
            ' from the archive alone.
            Module1.Main({" C " & src & ".zxc"})
            Assert.Contains("Successfully add to archive", d.AllText)
        End Using
        ' The three packed files plus extra.txt. Because extra.txt is stored without the src
        ' prefix, it unpacks beside src, and the tree comparison is not affected.
        Assert.Equal(4, Names(src & ".zxc").Length)
        AssertSameTree(src & "-old", src)
    End Sub

    <Fact>
    Public Sub ArchivePathArgumentUnpacksToAChosenFolder()
        Dim root = NewFolder(), src = MakeSource(root), out = Path.Combine(root, "out"), out2 = Path.Combine(root, "out2")
        Directory.CreateDirectory(out)
        Directory.CreateDirectory(out2)
        Using d As New JobDriver(out, out2)
            Module1.Main({" A " & src})
            ' A later destination pick from the unpack bar does not unpack again.
            Dim later As New Timer With {.Interval = 50}
            ' Once the Archive window opens, a second unpack pick is made after 50 ms and the
            ' window is then closed. out2 staying empty proves that pick did nothing.
            d.On(Of Archive)(Sub(a)
                                 AddHandler later.Tick, Sub()
                                                            later.Stop()
                                                            ClickItem(a.FullCompressor1, 0, 2)
                                                            a.Close()
                                                        End Sub
                                 later.Start()
                             End Sub)
            ' Passing only an archive path opens the Archive window, which unpacks to the first
            ' destination given to the driver.
            Module1.Main({src & ".zxc"})
            Assert.Contains("Unpacked in: " & out, d.AllText)
        End Using
        AssertSameTree(src, Path.Combine(out, "src"))
        Assert.Empty(Directory.GetFileSystemEntries(out2))
    End Sub

    <Fact>
    Public Sub VerbsZAndUZipBesideAndUnzipBeside()
        Dim root = NewFolder(), src = MakeSource(root), there = Path.Combine(root, "there")
        Directory.CreateDirectory(there)
        Using w As New ModalWatcher()
            ' A folder that does not exist makes no zip and shows no message.
            Module1.Main({" Z " & Path.Combine(root, "missing")})
            Assert.Empty(w.Texts)
            Module1.Main({" Z " & src})
            ' The zip is moved first, so its contents must unpack beside its new location, not
            ' beside the original folder.
            File.Move(src & ".zip", Path.Combine(there, "src.zip"))
            Module1.Main({" U " & Path.Combine(there, "src.zip")})
            Assert.Contains("Successfully unpacked archive", w.AllText)
        End Using
        AssertSameTree(src, Path.Combine(there, "src"))
    End Sub

#End Region

#Region "rules the jobs rest on"

    <Fact>
    Public Sub ArchivesOfEveryWriterOpenInEveryReader()
        ' Each archive is written by one writer and read by the other reader: the folder archive
        ' from RunScriptC2 by BaseDecompress, and BaseCompressor's archive by RunScriptD1.
        Dim root = NewFolder(), src = MakeSource(root), byCf = Path.Combine(root, "cf.zxc"), byDc = Path.Combine(root, "dc.zxc")
        Using w As New ModalWatcher(), ar As New Archive(), bc As New BaseCompressor(), bd As New BaseDecompress()
            ar.FullCompressor1.RunScriptC2(src, byCf)
            bc.FC.FilePaths = {Path.Combine(src, "a.txt")}
            bc.FC.FileNames = {"a.txt"}
            bc.FC.ArchiveName = byDc
            Fire(bc, "BtnCompress_Click", Nothing, EventArgs.Empty)
            bd.Decompress(byCf, Path.Combine(root, "dc-out"))
            ' RunScriptD1 takes the destination first and the archive second.
            ar.FullCompressor1.RunScriptD1(Path.Combine(root, "cf-out"), byDc)
            ' All texts that do not report success are joined, so any error message fails the test
            ' with its text.
            Assert.Equal("", String.Join("", w.Texts.Where(Function(t) Not t.Contains("Successfully"))))
        End Using
        AssertSameTree(src, Path.Combine(root, "dc-out", "src"))
        Assert.Equal(File.ReadAllBytes(Path.Combine(src, "a.txt")), File.ReadAllBytes(Path.Combine(root, "cf-out", "a.txt")))
    End Sub

    <Fact>
    Public Sub HeaderHoldsLengthNamesAndSizesThenZlibStreams()
        Dim root = NewFolder(), src = MakeSource(root), zxc = Path.Combine(root, "a.zxc")
        Using w As New ModalWatcher(), ar As New Archive()
            ar.FullCompressor1.RunScriptC2(src, zxc)
        End Using
        Dim b = File.ReadAllBytes(zxc)
        Dim header = Text.Encoding.GetEncoding(1252).GetString(b, 6, Integer.Parse(Text.Encoding.ASCII.GetString(b, 0, 6)))
        ' The whole header must be exactly three groups of a "src\" name without 0xFF, a
        ' separator, decimal digits and a separator.
        Assert.Matches("^(src\\[^\xFF]+\xFF\d+\xFF){3}$", header)
        ' Each blob starts with a zlib header (deflate, 32K window) and inflates to the file.
        Assert.Equal(CByte(&H78), b(6 + header.Length))
        For Each e In Entries(zxc)
            ' Backslashes are replaced so the path also resolves on Unix. Entry names are relative
            ' to root, because the folder name leads each one.
            Assert.Equal(File.ReadAllBytes(Path.Combine(root, e.Key.Replace("\", "/"))), e.Value)
        Next
    End Sub

    <Fact>
    Public Sub UnpackingRefusesEntriesLeadingOutOfTheFolder()
        Dim root = NewFolder(), zxc = Path.Combine(root, "evil.zxc"), out = Path.Combine(root, "out")
        Directory.CreateDirectory(out)
        Dim blob As Byte()
        Using m As New MemoryStream()
            ' DeflaterOutputStream writes a zlib stream, which is the same framing that Entries
            ' expects. Closing it flushes the end of the stream before m is read.
            Using z As New DeflaterOutputStream(m)
                z.Write({65, 66}, 0, 2)
            End Using
            blob = m.ToArray()
        End Using
        ' Both entries point at copies of the same blob of "AB". The first name climbs out of the
        ' destination folder.
        Dim header = "..\evil.txt" & ChrW(255) & blob.Length & ChrW(255) & "ok.txt" & ChrW(255) & blob.Length & ChrW(255)
        ' Code page 1252 turns each ChrW(255) into one byte, so header.Length in characters equals
        ' its length in bytes, padded to the six digits the reader expects.
        File.WriteAllBytes(zxc, Text.Encoding.GetEncoding(1252).GetBytes(header.Length.ToString("000000") & header).Concat(blob).Concat(blob).ToArray())
        Using w As New ModalWatcher(), bd As New BaseDecompress()
            ' CompressFiles.DeCompress reports the bad name, skips it, and still writes ok.txt.
            Call New CompressFiles().DeCompress(zxc, out, New AxZLIBTOOLLib.AxZlibTool())
            Assert.Contains("Invalid entry name: ..\evil.txt", w.AllText)
            Assert.Equal("AB", File.ReadAllText(Path.Combine(out, "ok.txt")))
            ' BaseDecompress reports the bad name and writes nothing at all, which is why out2 has
            ' no ok.txt.
            bd.Decompress(zxc, Path.Combine(root, "out2"))
            Assert.Contains("Invalid entry name in archive: ..\evil.txt", w.AllText)
        End Using
        ' Neither reader wrote a file above the destination folder.
        Assert.False(File.Exists(Path.Combine(root, "evil.txt")))
        Assert.False(File.Exists(Path.Combine(root, "out2", "ok.txt")))
    End Sub

    <Fact>
    Public Sub CompressScriptsWithAnEvenNumberOfFilesAndShorterRewritesRun()
        Dim root = NewFolder(), src = MakeSource(root), name = "c" & Guid.NewGuid().ToString("N"), zxc = Path.Combine(root, name & ".zxc")
        Try
            Using w As New ModalWatcher()
                Dim cf As New CompressFiles()
                ' WriteScriptC saves a script named "C" plus the archive's base name, and
                ' RunScript finds that script by its file name.
                cf.WriteScriptC(zxc, {Path.Combine(src, "a.txt"), Path.Combine(src, "b.bin")}, {"a.txt", "b.bin"})
                cf.RunScript("C" & name & ".xsc", New AxZLIBTOOLLib.AxZlibTool())
                Assert.Equal({"a.txt", "b.bin"}, Names(zxc))
                ' Rewritten with one short path, the script must not keep the end of the longer one.
                cf.WriteScriptC(zxc, {Path.Combine(src, "sub", "c.txt")}, {"c"})
                cf.RunScript("C" & name & ".xsc", New AxZLIBTOOLLib.AxZlibTool())
                Assert.Equal({"c"}, Names(zxc))
                Assert.Equal("", String.Join("", w.Texts.Where(Function(t) Not t.Contains("Successfully"))))
            End Using
        Finally
            DeleteScripts("C" & name & ".xsc")
        End Try
    End Sub

#End Region

End Class
