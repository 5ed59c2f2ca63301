Imports System.IO
Imports WaveClass
Imports CG.Animation
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports ZLIBTOOLLib
Imports Dalvania.AddFolder

Public Class FullCompressor2
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' InitializeComponent must run first because initbar fills WOutlookBar1 and ToolBar1, which it
    ''' creates. The AddFolder is created next and holds every selection until a bar click replaces
    ''' it. The compressor level starts at Maximum and stays there until NumericUpDown1 changes it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        initbar()
        addfold = New AddFolder
        AxzL.Level = enumCompressionLevel.Maximum
    End Sub

    ''' <summary>
    ''' Raised by UnpackDirect with the flag, RunScriptC1, RunScriptC2, RunScriptD1 and PackDirect
    ''' after their work has run, so a host can act when a command-line style job ends; early exits
    ''' and caught exceptions skip it.
    ''' </summary>
    Public Event FinishScript()
    ''' <summary>
    ''' Holds the chosen files, folders and archive names for the current task. Because it is
    ''' WithEvents, its UpdatingFileList and UpdatePercent events drive Lbltext and AxP, and
    ''' BarClicked swaps in a new instance to drop the previous task's choices.
    ''' </summary>
    Public WithEvents addfold As AddFolder
    ''' <summary>
    ''' Assigned just before each compress or decompress call so that CompressFileProgres,
    ''' CompressFilesProgres and AddFilesToList reach this control's handlers. A local variable
    ''' would not raise them here. Set back to Nothing after the call.
    ''' </summary>
    Public WithEvents cx As CompressFiles
    ''' <summary>
    ''' The cancel window shown during long CompressFiles operations; its CancelUser event is
    ''' handled by rx_CancelUser.
    ''' </summary>
    Private WithEvents rx As CancelFrm

    ''' <summary>
    ''' Held WithEvents so FZIP2_FinishExtract can finish the Zip-to-Dalvania conversion after
    ''' extraction.
    ''' </summary>
    Private WithEvents FZIP2 As ZipFiles
#Region "initialize"
    ''' <summary>
    ''' Only lists an archive. It switches to the unpack bar and, if the file exists, reads its
    ''' header and fills LVFOP with its entries. Nothing is extracted and FinishScript is not
    ''' raised. A missing file leaves the list unchanged, but the name is still stored in
    ''' ArchiveName.
    ''' </summary>
    Sub UnpackDirect(ByVal filename As String)
        WOutlookBar1.ActiveBar = WOutlookBar1.Bars(0)
        addfold.ArchiveName = filename
        If File.Exists(addfold.ArchiveName) Then
            Dim ham As New ArchiveHeader(addfold.ArchiveName)
            ham.ReadArchive()
            ham.PopulateFileList(LVFOP)
            ham = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Extracts the whole archive beside itself: for "C:\a\b.zxc" the destination is "C:\a". The
    ''' Boolean argument only selects this overload instead of the list-only one.
    ''' </summary>
    Sub UnpackDirect(ByVal filename As String, ByVal t As Boolean)
        addfold.ArchiveName = filename
        addfold.FolderName = System.IO.Path.GetDirectoryName(addfold.ArchiveName)
        cx = New CompressFiles
        rx = New CancelFrm
        rx.Show()
        ' The call blocks until extraction ends; progress reaches the label and bar through the
        ' compressor's events while the cancel form stays open.
        cx.DeCompress(addfold.ArchiveName, addfold.FolderName, AxzL)
        rx.Close()
        cx = Nothing

        RaiseEvent FinishScript()
    End Sub

    ''' <summary>
    ''' Builds a new archive from a list of file paths. Any file already at ArchName is removed, the
    ''' paths are added to the selection, and everything is compressed into ArchName. An exception
    ''' is shown in a message box, and FinishScript is then not raised, because the RaiseEvent sits
    ''' after the compress inside the Try.
    ''' </summary>
    Sub RunScriptC1(ByVal FNames As String(), ByVal ArchName As String)
        Try
            If (File.Exists(ArchName)) Then
                File.Delete(ArchName)
            End If
            addfold.AddFiles(FNames)
            addfold.ArchiveName = ArchName
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
            CgAnimation1.Play()
            cx = New CompressFiles
            rx = New CancelFrm
            rx.Show()
            ' FileReturns and FileNamess come from AddFolder as filled by AddFiles above, so the
            ' call must follow AddFiles.
            cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, AxzL)
            rx.Close()
            cx = Nothing

            RaiseEvent FinishScript()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Works like RunScriptC1, but the input is one folder added with AddFolder(FdName, True), and
    ''' no existing file at ArchName is removed first.
    ''' </summary>
    Sub RunScriptC2(ByVal FdName As String, ByVal ArchName As String)
        Try
            addfold.AddFolder(FdName, True)
            addfold.ArchiveName = ArchName
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
            CgAnimation1.Play()
            cx = New CompressFiles
            rx = New CancelFrm
            rx.Show()
            cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, AxzL)
            rx.Close()
            cx = Nothing

            RaiseEvent FinishScript()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' True once the list shows files extracted to disk rather than archive entries. LVFOP_MouseUp
    ''' then offers ContextMenu3 instead of ContextMenu2, and BarClicked sets it back to False.
    ''' </summary>
    Private stare As Boolean = False
    ''' <summary>
    ''' Extracts ArchName into FdName. When the archive exists its header is read into LVFOP first.
    ''' The list is then cleared and rebuilt with four columns, so the rows that AddFilesToList adds
    ''' during extraction line up with Name, Address, Extension and Attribute.
    ''' </summary>
    Sub RunScriptD1(ByVal FdName As String, ByVal ArchName As String)
        Try
            WOutlookBar1.ActiveBar = WOutlookBar1.Bars(0)
            addfold.ArchiveName = ArchName
            If File.Exists(addfold.ArchiveName) Then
                Dim ham As New ArchiveHeader(addfold.ArchiveName)
                ham.ReadArchive()
                ham.PopulateFileList(LVFOP)
                ham = Nothing
            End If
            addfold.FolderName = FdName
            LVFOP.Items.Clear()
            LVFOP.Columns.Clear()

            ' Widths are in pixels. The Address column holds the full path that the right-click
            ' menu items read back from SubItems(1).
            LVFOP.Columns.Add("Name", 75, HorizontalAlignment.Left)
            LVFOP.Columns.Add("Address", 425, HorizontalAlignment.Left)
            LVFOP.Columns.Add("Extension", 50, HorizontalAlignment.Right)
            LVFOP.Columns.Add("Attribute", 90, HorizontalAlignment.Left)

            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
            CgAnimation1.Play()
            cx = New CompressFiles
            rx = New CancelFrm
            rx.Show()
            cx.DeCompress(addfold.ArchiveName, addfold.FolderName, AxzL)
            rx.Close()
            cx = Nothing
            ' Marks the list as holding extracted files so a right-click shows ContextMenu3.
            stare = True

            RaiseEvent FinishScript()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Packs the given paths into one archive. The archive name comes from the last path that
    ''' exists. A file keeps its path with the text after its last dot replaced by "zxc":
    ''' "C:\a\doc.txt" becomes "C:\a\doc.zxc". A folder gets ".zxc" appended: "C:\a\photos" becomes
    ''' "C:\a\photos.zxc". A file name with no dot gets ".zxc". Paths that are neither a file
    ''' nor a folder are skipped.
    ''' </summary>
    Sub PackDirect(ByVal files As String())
        Dim arcname As String
        Dim i As Integer
        Dim myfiles As String
        ' A one-slot array is reused so that each existing file goes to AddFiles on its own, in
        ' the order given.
        Dim tempfiles(0 To 0) As String
        ' Files and folders all go into the same selection, so a call with one file and one folder
        ' produces a single archive holding both.
        For i = 0 To files.Length - 1
            myfiles = files(i)
            If File.Exists(myfiles) Then
                tempfiles(0) = myfiles
                addfold.AddFiles(tempfiles)
                arcname = Path.ChangeExtension(myfiles, "zxc")
            ElseIf Directory.Exists(myfiles) Then
                addfold.AddFolder(myfiles, True)
                arcname = myfiles + ".zxc"
            End If
        Next
        ' FileNos counts everything added so far. When no given path existed, nothing is
        ' compressed, one of the two messages is shown, and the method returns without raising
        ' FinishScript.
        If addfold.FileNos > 0 Then
            cx = New CompressFiles
            rx = New CancelFrm
            rx.Show()
            cx.compress(addfold.FileReturns, addfold.FileNamess, arcname, AxzL)
            rx.Close()
            cx = Nothing
        Else
            If addfold.ArchiveName = Nothing Then
                MsgBox("Please set the archive name!")
                Exit Sub
            ElseIf addfold.FileNos = 0 Then
                MsgBox("Please select and add files and/or folders to archive")
                Exit Sub
            End If
        End If

        RaiseEvent FinishScript()

    End Sub
#End Region

#Region "events"
    ''' <summary>
    ''' Dispatches every button of the bar. e.Item.Bar.Index picks the task in the order initbar
    ''' adds the bars, and e.Item.Index picks the button in the order its items are added.
    ''' Reordering either list in initbar changes which branch a button runs.
    ''' </summary>
    Private Sub WOutlookBar1_ItemClicked(ByVal sender As Object, ByVal e As LumiSoft.UI.Controls.WOutlookBar.ItemClicked_EventArgs) Handles WOutlookBar1.ItemClicked
        ' The files to pack are the ones in the Explorer pane's selection list.
        If e.Item.Bar.Index = 1 Or e.Item.Bar.Index = 2 Or e.Item.Bar.Index = 5 Or e.Item.Bar.Index = 9 Or e.Item.Bar.Index = 10 Or e.Item.Bar.Index = 11 Then
            ' For the six bars that pack or merge, each click first zeroes FileNos and then
            ' re-reads the Explorer pane, so the count restarts from zero before the pane's files
            ' and folders are added again.
            addfold.FileNos = 0
            GetAllFiles()
        End If
        If e.Item.Bar.Index = 0 Then
            If e.Item.Index = 0 Then
                ' Select archive: after the picker runs, an existing file has its entries listed;
                ' a path that does not exist leaves the list as it was.
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                addfold.SelectArchive()
                If File.Exists(addfold.ArchiveName) Then
                    Dim ham As New ArchiveHeader(addfold.ArchiveName)
                    ham.ReadArchive()
                    ham.PopulateFileList(LVFOP)
                    ham = Nothing
                End If
            ElseIf e.Item.Index = 1 Then
                ' Unpack to current folder. The destination is the archive's own directory,
                ' written into FolderName and replacing any folder chosen earlier through item 2.
                If addfold.ArchiveName <> Nothing Then

                    LVFOP.Items.Clear()
                    LVFOP.Columns.Clear()


                    LVFOP.Columns.Add("Name", 75, HorizontalAlignment.Left)
                    LVFOP.Columns.Add("Address", 425, HorizontalAlignment.Left)
                    LVFOP.Columns.Add("Extension", 50, HorizontalAlignment.Right)
                    LVFOP.Columns.Add("Attribute", 90, HorizontalAlignment.Left)


                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    CgAnimation1.Play()
                    addfold.FolderName = System.IO.Path.GetDirectoryName(addfold.ArchiveName)
                    cx = New CompressFiles
                    rx = New CancelFrm
                    rx.Show()
                    cx.DeCompress(addfold.ArchiveName, addfold.FolderName, AxzL)
                    rx.Close()

                    Lbltext.Text = "Select an item from list then Right click for more options!"
                    cx = Nothing
                    stare = True

                ElseIf addfold.ArchiveName = Nothing Then
                    MsgBox("Select an archive")
                End If
            ElseIf e.Item.Index = 2 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.folder_emty
                CgAnimation1.Play()
                addfold.SelectFolder()
            ElseIf e.Item.Index = 3 Then
                ' Needs both a destination and an archive. The messages check the folder first, so
                ' when neither is set the user is asked for the folder.
                If addfold.FolderName <> Nothing And addfold.ArchiveName <> Nothing Then

                    LVFOP.Items.Clear()
                    LVFOP.Columns.Clear()


                    LVFOP.Columns.Add("Name", 75, HorizontalAlignment.Left)
                    LVFOP.Columns.Add("Address", 425, HorizontalAlignment.Left)
                    LVFOP.Columns.Add("Extension", 50, HorizontalAlignment.Right)
                    LVFOP.Columns.Add("Attribute", 90, HorizontalAlignment.Left)
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    CgAnimation1.Play()
                    cx = New CompressFiles
                    rx = New CancelFrm
                    rx.Show()
                    cx.DeCompress(addfold.ArchiveName, addfold.FolderName, AxzL)
                    rx.Close()

                    Lbltext.Text = "Select an item from list then Right click for more options!"
                    cx = Nothing
                    stare = True

                ElseIf addfold.FolderName = Nothing Then
                    MsgBox("Select destination folder")
                ElseIf addfold.ArchiveName = Nothing Then
                    MsgBox("Select an archive")
                End If
            ElseIf e.Item.Index = 4 Then
                ' Saves a decompress script for this archive and folder instead of extracting
                ' anything.
                If addfold.FolderName <> Nothing And addfold.ArchiveName <> Nothing Then
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    cx = New CompressFiles
                    cx.WriteScriptD(addfold.ArchiveName, addfold.FolderName)
                    MsgBox("Finish")
                    cx = Nothing
                    MsgBox("Succsesfully save the script!")
                ElseIf addfold.FolderName = Nothing Then
                    MsgBox("Select destination folder")
                ElseIf addfold.ArchiveName = Nothing Then
                    MsgBox("Select an archive")
                End If
            ElseIf e.Item.Index = 5 Then

                ' Extracts into FolderName, then opens the CD burning window on that folder, so
                ' the burn starts from the unpacked files.
                If addfold.FolderName <> Nothing And addfold.ArchiveName <> Nothing Then
                    LVFOP.Items.Clear()
                    LVFOP.Columns.Clear()


                    LVFOP.Columns.Add("Name", 75, HorizontalAlignment.Left)
                    LVFOP.Columns.Add("Address", 425, HorizontalAlignment.Left)
                    LVFOP.Columns.Add("Extension", 50, HorizontalAlignment.Right)
                    LVFOP.Columns.Add("Attribute", 90, HorizontalAlignment.Left)
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    CgAnimation1.Play()
                    cx = New CompressFiles
                    rx = New CancelFrm
                    rx.Show()
                    cx.DeCompress(addfold.ArchiveName, addfold.FolderName, AxzL)
                    rx.Close()

                    Lbltext.Text = "Select an item from list then Right click for more options!"
                    cx = Nothing
                    stare = True


                    ' BurnCDFrm receives the folder path here, whereas bar 1 item 6 passes a
                    ' one-element array holding the archive path.
                    Dim fla As New BurnCDFrm(addfold.FolderName)
                    fla.WindowState = FormWindowState.Maximized
                    fla.FormBorderStyle = FormBorderStyle.Fixed3D
                    fla.ControlBox = True
                    fla.Show()
                Else
                    If addfold.FolderName = Nothing Then
                        MsgBox("Select destination folder")
                        Exit Sub
                    ElseIf addfold.ArchiveName = Nothing Then
                        MsgBox("Select an archive")
                        Exit Sub
                    End If
                End If

            ElseIf e.Item.Index = 6 Then

                ' Writes a .bat in mode D1 through WriteBatchScript(1).
                If addfold.FolderName <> Nothing And addfold.ArchiveName <> Nothing Then
                    WriteBatchScript(1)
                Else
                    If addfold.FolderName = Nothing Then
                        MsgBox("Select destination folder")
                        Exit Sub
                    ElseIf addfold.ArchiveName = Nothing Then
                        MsgBox("Select an archive")
                        Exit Sub
                    End If
                End If
            End If
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.refresh_2
            CgAnimation1.Play()
        ElseIf e.Item.Bar.Index = 1 Then
            ' Items 0 to 2 only change the Explorer pane. What they select is copied into addfold
            ' by GetAllFiles at the top of the next click on this bar.
            If e.Item.Index = 0 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.folder_emty
                CgAnimation1.Play()
                ExplorerDrag1.WBrowseFolder()
            ElseIf e.Item.Index = 1 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                ExplorerDrag1.WBrowseFiles()
            ElseIf e.Item.Index = 2 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.welcome
                CgAnimation1.Play()
                ExplorerDrag1.WClearSelectionList()
            ElseIf e.Item.Index = 3 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                addfold.SaveArchive()
            ElseIf e.Item.Index = 4 Then
                ' Items 4 to 9 all require FileNos above zero and a set ArchiveName. The checks
                ' run after GetAllFiles, so they count what the pane held at this click.
                If addfold.FileNos > 0 And addfold.ArchiveName <> Nothing Then
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    CgAnimation1.Play()
                    cx = New CompressFiles
                    rx = New CancelFrm
                    rx.Show()
                    cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, AxzL)
                    rx.Close()
                    cx = Nothing
                ElseIf addfold.ArchiveName = Nothing Then
                    MsgBox("Please set the archive name!")
                ElseIf addfold.FileNos = 0 Then
                    MsgBox("Please select and add files and/or folders to archive")
                End If
            ElseIf e.Item.Index = 5 Then
                ' Saves a compress script from the archive name and the selected paths; no archive
                ' is written.
                If addfold.FileNos > 0 And addfold.ArchiveName <> Nothing Then
                    cx = New CompressFiles
                    cx.WriteScriptC(addfold.ArchiveName, addfold.FileReturns, addfold.FileNamess)
                    cx = Nothing
                    MsgBox("Succsesfully save the script!")
                ElseIf addfold.ArchiveName = Nothing Then
                    MsgBox("Please set the archive name!")
                ElseIf addfold.FileNos = 0 Then
                    MsgBox("Please select and add files and/or folders to archive")
                End If
            ElseIf e.Item.Index = 6 Then
                ' Items 6, 7 and 8 first pack as item 4 does, then hand the result to the burn,
                ' mail or upload window. When a check fails the handler exits early, so no window
                ' opens and the closing animation is skipped.
                If addfold.FileNos > 0 And addfold.ArchiveName <> Nothing Then
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    CgAnimation1.Play()
                    cx = New CompressFiles
                    rx = New CancelFrm
                    rx.Show()
                    cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, AxzL)
                    rx.Close()
                    cx = Nothing
                Else
                    If addfold.ArchiveName = Nothing Then
                        MsgBox("Please set the archive name!")
                        Exit Sub
                    ElseIf addfold.FileNos = 0 Then
                        MsgBox("Please select and add files and/or folders to archive")
                        Exit Sub
                    End If
                End If
                ' The burn window takes a list, so the single archive path is wrapped in a
                ' one-element array.
                Dim myarray(0 To 0) As String
                myarray(0) = addfold.ArchiveName
                Dim fla As New BurnCDFrm(myarray)
                fla.WindowState = FormWindowState.Maximized
                fla.FormBorderStyle = FormBorderStyle.Fixed3D
                fla.ControlBox = True
                fla.Show()
            ElseIf e.Item.Index = 7 Then
                If addfold.FileNos > 0 And addfold.ArchiveName <> Nothing Then
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    CgAnimation1.Play()
                    cx = New CompressFiles
                    rx = New CancelFrm
                    rx.Show()
                    cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, AxzL)
                    rx.Close()
                    cx = Nothing
                Else
                    If addfold.ArchiveName = Nothing Then
                        MsgBox("Please set the archive name!")
                        Exit Sub
                    ElseIf addfold.FileNos = 0 Then
                        MsgBox("Please select and add files and/or folders to archive")
                        Exit Sub
                    End If
                End If

                ' The mail window is constructed with the archive path, while the upload window
                ' below is constructed without arguments.
                Dim mailFrm As New FTPandMail.MailFrm(addfold.ArchiveName)
                mailFrm.WindowState = FormWindowState.Maximized
                mailFrm.FormBorderStyle = FormBorderStyle.Fixed3D
                mailFrm.ControlBox = True
                mailFrm.Show()
            ElseIf e.Item.Index = 8 Then
                If addfold.FileNos > 0 And addfold.ArchiveName <> Nothing Then
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    CgAnimation1.Play()
                    cx = New CompressFiles
                    rx = New CancelFrm
                    rx.Show()
                    cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, AxzL)
                    rx.Close()
                    cx = Nothing
                Else
                    If addfold.ArchiveName = Nothing Then
                        MsgBox("Please set the archive name!")
                        Exit Sub
                    ElseIf addfold.FileNos = 0 Then
                        MsgBox("Please select and add files and/or folders to archive")
                        Exit Sub
                    End If
                End If
                Dim uptor As New FTPandMail.FtpTransfer
                uptor.WindowState = FormWindowState.Maximized
                uptor.FormBorderStyle = FormBorderStyle.Fixed3D
                uptor.ControlBox = True
                uptor.Show()

            ElseIf e.Item.Index = 9 Then
                If addfold.FileNos > 0 And addfold.ArchiveName <> Nothing Then
                    ' Writes a .bat in mode C1 with the archive name and every selected path.
                    WriteBatchScript(0)
                Else
                    If addfold.ArchiveName = Nothing Then
                        MsgBox("Please set the archive name!")
                        Exit Sub
                    ElseIf addfold.FileNos = 0 Then
                        MsgBox("Please select and add files and/or folders to archive")
                        Exit Sub
                    End If
                End If
            End If
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.refresh_2
            CgAnimation1.Play()
        ElseIf e.Item.Bar.Index = 2 Then
            If e.Item.Index = 0 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                addfold.SelectArchive()
                ' Unlike bar 0, this tests the name's length rather than File.Exists, so the
                ' header is read whenever a name was chosen.
                If addfold.ArchiveName.Length > 0 Then
                    Dim ham As New ArchiveHeader(addfold.ArchiveName)
                    ham.ReadArchive()
                    ham.PopulateFileList(LVFOP)
                    ham = Nothing
                End If
            ElseIf e.Item.Index = 1 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.folder_emty
                CgAnimation1.Play()
                ExplorerDrag1.WBrowseFolder()
            ElseIf e.Item.Index = 2 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                ExplorerDrag1.WBrowseFiles()
            ElseIf e.Item.Index = 3 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.welcome
                CgAnimation1.Play()
                ExplorerDrag1.WClearSelectionList()
            ElseIf e.Item.Index = 4 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                CgAnimation1.Play()
                ' Adds the selection into the existing archive through CompressAddFiles, then
                ' reads the header again so LVFOP shows the archive's updated contents.
                If (addfold.FileNos > 0 And addfold.ArchiveName.Length > 0) Then
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    CgAnimation1.Play()
                    cx = New CompressFiles
                    rx = New CancelFrm
                    rx.Show()
                    cx.CompressAddFiles(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, AxzL)
                    cx = Nothing
                    rx.Close()
                    Dim ham As New ArchiveHeader(addfold.ArchiveName)
                    ham.ReadArchive()
                    ham.PopulateFileList(LVFOP)
                End If

            End If
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.refresh_2
            CgAnimation1.Play()
        ElseIf e.Item.Bar.Index = 3 Then
            If e.Item.Index = 0 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                addfold.SelectArchive()
                If addfold.ArchiveName.Length > 0 Then
                    Dim ham As New ArchiveHeader(addfold.ArchiveName)
                    ham.ReadArchive()
                    ham.PopulateFileList(LVFOP)
                    ham = Nothing
                End If
            ElseIf e.Item.Index = 1 Then
                ' Select all and Unselect all only toggle check boxes. The checked rows are what
                ' item 3 of this bar and item 4 of bar 4 act on.
                Dim i As Integer

                For i = 0 To LVFOP.Items.Count - 1
                    LVFOP.Items(i).Checked = True
                Next
            ElseIf e.Item.Index = 2 Then
                Dim i As Integer

                For i = 0 To LVFOP.Items.Count - 1
                    LVFOP.Items(i).Checked = False
                Next
            ElseIf e.Item.Index = 3 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.invisible
                CgAnimation1.Play()

                ' Row indexes of checked items are collected in list order, and the array grows
                ' one slot per hit. With rows 1 and 3 of five checked, FileR is {1, 3} and c is 2.
                Dim FileR() As Long
                Dim c As Integer
                c = 0
                Dim i As Integer

                For i = 0 To LVFOP.Items.Count - 1
                    If LVFOP.Items(i).Checked = True Then
                        ReDim Preserve FileR(c)
                        FileR(c) = i
                        c += 1
                    End If
                Next

                ' Removing every entry is refused: with five rows all checked, FileR has five
                ' slots, equal to the row count. With nothing checked, FileR stays Nothing and c
                ' is 0, so neither branch runs.
                If Not FileR Is Nothing AndAlso FileR.Length = LVFOP.Items.Count Then
                    MsgBox("You select to remove all files from archive! Please select less files!")
                    Exit Sub
                ElseIf c > 0 And addfold.ArchiveName.Length > 0 Then
                    Dim ham As New ArchiveHeader(addfold.ArchiveName)
                    ham.RemoveFilesFromArchive(FileR)
                    ' After removal the same header object refills the list, so the rows show what
                    ' is left.
                    ham.PopulateFileList(LVFOP)
                End If

            End If
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.refresh_2
            CgAnimation1.Play()
        ElseIf e.Item.Bar.Index = 4 Then
            If e.Item.Index = 0 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                addfold.SelectArchive()
                If addfold.ArchiveName.Length > 0 Then
                    Dim ham As New ArchiveHeader(addfold.ArchiveName)
                    ham.ReadArchive()
                    ham.PopulateFileList(LVFOP)
                    ham = Nothing
                End If
            ElseIf e.Item.Index = 1 Then
                Dim i As Integer

                For i = 0 To LVFOP.Items.Count - 1
                    LVFOP.Items(i).Checked = True
                Next
            ElseIf e.Item.Index = 2 Then
                Dim i As Integer

                For i = 0 To LVFOP.Items.Count - 1
                    LVFOP.Items(i).Checked = False
                Next
            ElseIf e.Item.Index = 3 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.folder_emty
                CgAnimation1.Play()
                addfold.SelectFolder()
            ElseIf e.Item.Index = 4 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                CgAnimation1.Play()
                ' Checked rows must be gathered before the list is cleared below, because clearing
                ' discards their check states.
                Dim FileR() As Integer
                Dim c As Integer
                c = 0
                Dim i As Integer

                For i = 0 To LVFOP.Items.Count - 1
                    If LVFOP.Items(i).Checked = True Then
                        ReDim Preserve FileR(c)
                        FileR(c) = i
                        c += 1
                    End If
                Next
                LVFOP.Items.Clear()
                LVFOP.Columns.Clear()


                LVFOP.Columns.Add("Name", 75, HorizontalAlignment.Left)
                LVFOP.Columns.Add("Address", 425, HorizontalAlignment.Left)
                LVFOP.Columns.Add("Extension", 50, HorizontalAlignment.Right)
                LVFOP.Columns.Add("Attribute", 90, HorizontalAlignment.Left)
                ' Extraction runs only with a destination, an archive name and at least one
                ' checked row. FileR carries the row indexes of the entries to extract, e.g. {0,
                ' 2} for the first and third rows.
                If addfold.FolderName.Length > 0 And addfold.ArchiveName.Length > 0 And c > 0 Then
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    cx = New CompressFiles
                    rx = New CancelFrm
                    rx.Show()
                    cx.DeCompressExtract(addfold.ArchiveName, addfold.FolderName, AxzL, FileR)

                    rx.Close()

                    Lbltext.Text = "Select an item from list then Right click for more options!"
                    cx = Nothing
                    stare = True

                End If
            End If

            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.refresh_2
            CgAnimation1.Play()
        ElseIf e.Item.Bar.Index = 5 Then
            If e.Item.Index = 0 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.folder_emty
                CgAnimation1.Play()
                ExplorerDrag1.WClearSelectionList()
                ExplorerDrag1.WBrowseFolder()
            ElseIf e.Item.Index = 1 Then
                ExplorerDrag1.WClearSelectionList()
            ElseIf e.Item.Index = 2 Then
                If addfold.FileNos > 0 Then
                    Dim tmparch As String
                    ' The archive is placed next to the selected folder. For example, an FN of
                    ' "C:\data\photos" gives "C:\data\photos.zxc".
                    tmparch = addfold.FN + ".zxc"
                    addfold.ArchiveName = tmparch
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    CgAnimation1.Play()
                    ' This test repeats the outer FileNos check and adds the name length, which
                    ' cannot be zero here because ".zxc" was appended.
                    If (addfold.FileNos > 0 And addfold.ArchiveName.Length > 0) Then
                        CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                        CgAnimation1.Play()
                        cx = New CompressFiles
                        rx = New CancelFrm
                        rx.Show()
                        cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, AxzL)
                        cx = Nothing
                        rx.Close()
                    End If
                End If
            ElseIf e.Item.Index = 3 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                addfold.SaveArchive()
            ElseIf e.Item.Index = 4 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                CgAnimation1.Play()
                ' Uses whatever ArchiveName already holds, unlike item 2, which derives it from
                ' FN.
                If addfold.FileNos > 0 And addfold.ArchiveName.Length > 0 Then
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    CgAnimation1.Play()
                    cx = New CompressFiles
                    rx = New CancelFrm
                    rx.Show()
                    cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, AxzL)
                    cx = Nothing
                    rx.Close()
                End If
            ElseIf e.Item.Index = 5 Then
                ' Saves a folder compress script from the archive name and FN. If either is empty,
                ' nothing happens and no message is shown.
                If addfold.FN.Length > 0 And addfold.ArchiveName.Length > 0 Then
                    cx = New CompressFiles
                    cx.WriteScriptF(addfold.ArchiveName, addfold.FN)
                    cx = Nothing
                    MsgBox("Succsesfully save the script")
                End If
            ElseIf e.Item.Index = 6 Then
                If addfold.FN.Length > 0 And addfold.ArchiveName.Length > 0 Then
                    ' Writes a .bat in mode C2 with the archive name and FN.
                    WriteBatchScript(2)
                ElseIf addfold.FN.Length = 0 Then
                    MsgBox("Please select the folder to compress!")
                ElseIf addfold.ArchiveName.Length = 0 Then
                    MsgBox("Please set the archive name!")
                End If
            End If
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.refresh_2
            CgAnimation1.Play()
        ElseIf e.Item.Bar.Index = 6 Then
            ' The items of bars 6, 7 and 8 are script file names that BarClicked lists from the
            ' Scripts folder, so the caption is passed straight to RunScript.
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
            CgAnimation1.Play()
            Dim fname As String = e.Item.Caption
            cx = New CompressFiles
            rx = New CancelFrm
            rx.Show()
            cx.RunScript(fname, AxzL)
            rx.Close()
            cx = Nothing

        ElseIf e.Item.Bar.Index = 7 Then
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
            CgAnimation1.Play()
            Dim fname As String = e.Item.Caption
            cx = New CompressFiles
            rx = New CancelFrm
            rx.Show()
            cx.RunScript(fname, AxzL)
            rx.Close()
            cx = Nothing
            ' Decompress scripts put files on disk, so the list is marked as extracted, as after
            ' the unpack buttons.
            stare = True

            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.refresh_2
            CgAnimation1.Play()
        ElseIf e.Item.Bar.Index = 8 Then
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
            CgAnimation1.Play()
            Dim mfname As String = e.Item.Caption
            cx = New CompressFiles
            rx = New CancelFrm
            rx.Show()
            cx.RunScript(mfname, AxzL)
            rx.Close()
            cx = Nothing
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.refresh_2
            CgAnimation1.Play()
        ElseIf e.Item.Bar.Index = 9 Then
            If e.Item.Index = 0 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                ExplorerDrag1.WBrowseFiles()

            ElseIf e.Item.Index = 1 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.welcome
                CgAnimation1.Play()
                ExplorerDrag1.WClearSelectionList()

            ElseIf e.Item.Index = 2 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                addfold.SaveArchive()
            ElseIf e.Item.Index = 3 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.invisible
                CgAnimation1.Play()
                ' A merge needs at least two source archives, so the test is FileNos > 1.
                ' FileReturns supplies the sources and ArchiveName the target. Bar 10 differs only
                ' in passing True; its caption is "Merge and delete archives".
                If addfold.FileNos > 1 And addfold.ArchiveName <> Nothing Then
                    Dim ham As New ArchiveHeader(addfold.ArchiveName)
                    ham.MergeArchives(addfold.FileReturns, addfold.ArchiveName, False)
                    ' The header opened on the target name then lists the merged result in LVFOP.
                    ham.PopulateFileList(LVFOP)
                End If
            End If
        ElseIf e.Item.Bar.Index = 10 Then
            If e.Item.Index = 0 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                ExplorerDrag1.WBrowseFiles()

            ElseIf e.Item.Index = 1 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.welcome
                CgAnimation1.Play()
                ExplorerDrag1.WClearSelectionList()

            ElseIf e.Item.Index = 2 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                addfold.SaveArchive()
            ElseIf e.Item.Index = 3 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.invisible
                CgAnimation1.Play()
                If addfold.FileNos > 1 And addfold.ArchiveName <> Nothing Then
                    Dim ham As New ArchiveHeader(addfold.ArchiveName)
                    ham.MergeArchives(addfold.FileReturns, addfold.ArchiveName, True)
                    ham.PopulateFileList(LVFOP)
                End If
            End If
        ElseIf e.Item.Bar.Index = 11 Then
            If e.Item.Index = 0 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.folder_emty
                CgAnimation1.Play()
                ExplorerDrag1.WBrowseFolder()
            ElseIf e.Item.Index = 1 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                ExplorerDrag1.WBrowseFiles()
            ElseIf e.Item.Index = 2 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                addfold.SaveArchiveZ()
            ElseIf e.Item.Index = 3 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.welcome
                CgAnimation1.Play()
                ExplorerDrag1.WClearSelectionList()
            ElseIf e.Item.Index = 4 Then
                If addfold.FileNos > 0 And addfold.ArchiveName <> Nothing Then
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    CgAnimation1.Play()
                    ' Zip output goes through ZipFiles, shown as its own window, rather than
                    ' through the compressor, so neither the AxzL level nor the cancel form is
                    ' involved.
                    Dim zp As New ZipFiles
                    zp.Show()
                    zp.CreateArchive(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName)
                    ' DoEvents processes pending window messages so the ZipFiles window can
                    ' repaint before showarchive runs.
                    Application.DoEvents()

                    zp.showarchive(addfold.ArchiveName)
                ElseIf addfold.ArchiveName = Nothing Then
                    MsgBox("Please set the archive name!")
                ElseIf addfold.FileNos = 0 Then
                    MsgBox("Please select and add files and/or folders to archive")
                End If
            End If
        ElseIf e.Item.Bar.Index = 12 Then
            If e.Item.Index = 0 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                addfold.SelectArchiveZ()

            ElseIf e.Item.Index = 1 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.folder_emty
                CgAnimation1.Play()
                addfold.SelectFolder()

            ElseIf e.Item.Index = 2 Then

                ' Needs both names; the zip window extracts the archive into FolderName.
                If addfold.FolderName <> Nothing And addfold.ArchiveName <> Nothing Then
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    CgAnimation1.Play()
                    Dim zp As New ZipFiles
                    zp.Show()

                    zp.ExtractArchive(addfold.ArchiveName, addfold.FolderName)
                ElseIf addfold.ArchiveName = Nothing Then
                    MsgBox("Please select zip archive ")
                ElseIf addfold.FileNos = 0 Then
                    MsgBox("Please select destination folder")
                End If
            End If
        ElseIf e.Item.Bar.Index = 13 Then
            If e.Item.Index = 0 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                addfold.SelectArchiveZ()

            ElseIf e.Item.Index = 1 Then
                If addfold.ZArch <> Nothing Then
                    ' XArch is ZArch with its last four characters replaced by ".zxc":
                    ' "C:\a\b.zip" becomes "C:\a\b.zxc". A name shorter than four characters makes
                    ' Substring throw ArgumentOutOfRangeException.
                    addfold.XArch = addfold.ZArch.Substring(0, addfold.ZArch.Length - 4) + ".zxc"
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    CgAnimation1.Play()
                    FZIP2 = New ZipFiles
                    FZIP2.Show()
                    ' For "C:\a\b.zip" the files go to "<temp>\b\". FZIP2_FinishExtract receives
                    ' that folder once extraction ends, so this branch only starts the conversion.
                    Dim DestinationTemp As String = System.IO.Path.GetTempPath + System.IO.Path.GetFileNameWithoutExtension(addfold.ZArch) + "\"
                    FZIP2.ExtractArchive(addfold.ZArch, DestinationTemp)

                ElseIf addfold.ZArch = Nothing Then
                    MsgBox("Please select Zip archive ")
                End If
            ElseIf e.Item.Index = 2 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                addfold.SaveArchive()
            ElseIf e.Item.Index = 3 Then
                ' Works like item 1 but keeps the XArch already set instead of deriving it from
                ' ZArch.
                If addfold.ZArch <> Nothing And addfold.XArch <> Nothing Then
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    CgAnimation1.Play()
                    FZIP2 = New ZipFiles
                    FZIP2.Show()
                    Dim DestinationTemp As String = System.IO.Path.GetTempPath + System.IO.Path.GetFileNameWithoutExtension(addfold.ZArch) + "\"
                    FZIP2.ExtractArchive(addfold.ZArch, DestinationTemp)
                ElseIf addfold.ZArch = Nothing Then
                    MsgBox("Please select Zip archive ")
                ElseIf addfold.XArch = Nothing Then
                    MsgBox("Please save Dalvania archive")
                End If
            End If
        ElseIf e.Item.Bar.Index = 14 Then
            If e.Item.Index = 0 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                addfold.SelectArchive()
                If addfold.ArchiveName.Length > 0 Then
                    Dim ham As New ArchiveHeader(addfold.ArchiveName)
                    ham.ReadArchive()
                    ham.PopulateFileList(LVFOP)
                    ham = Nothing
                End If
            ElseIf e.Item.Index = 1 Then


                If addfold.XArch <> Nothing Then

                    ' This is the reverse of the Zip-to-Dalvania rename: the last four characters of
                    ' XArch become ".zip". For example, "C:\a\b.zxc" becomes "C:\a\b.zip".
                    addfold.ZArch = addfold.XArch.Substring(0, addfold.XArch.Length - 4) + ".zip"
                    Dim myTempFld As String

                    ' The Dalvania archive is unpacked into "<temp>\<archive name>\", and that folder
                    ' is then read back with d and zipped.
                    myTempFld = Path.GetTempPath + Path.GetFileNameWithoutExtension(addfold.XArch) + "\"
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    CgAnimation1.Play()
                    cx = New CompressFiles
                    rx = New CancelFrm
                    rx.Show()
                    ' The whole archive is extracted before AddFolder reads the temp folder,
                    ' because the Zip is built from the files on disk.
                    cx.DeCompress(addfold.XArch, myTempFld, AxzL)
                    rx.Close()
                    cx = Nothing
                    stare = True

                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.refresh_2
                    CgAnimation1.Play()
                    ' This direction runs entirely in this handler, unlike Zip-to-Dalvania, which
                    ' waits for FinishExtract. The temp folder is deleted only after CreateArchive
                    ' and showarchive have returned.
                    addfold.AddFolder(myTempFld, True)
                    FZIP2 = New ZipFiles
                    FZIP2.Show()
                    FZIP2.CreateArchive(addfold.FileReturns, addfold.FileNamess, addfold.ZArch)
                    Application.DoEvents()
                    FZIP2.showarchive(addfold.ZArch)
                    System.IO.Directory.Delete(myTempFld, True)
                    addfold.ResetAll(LVFOP)
                ElseIf addfold.XArch = Nothing Then
                    MsgBox("Please save Dalvania archive")
                End If
            ElseIf e.Item.Index = 2 Then
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.webcamer
                CgAnimation1.Play()
                addfold.SaveArchiveZ()
            ElseIf e.Item.Index = 3 Then
                ' Works like item 1 but uses the ZArch already set rather than deriving it from
                ' XArch.
                If addfold.ZArch <> Nothing And addfold.XArch <> Nothing Then
                    Dim myTempFld As String
                    myTempFld = Path.GetTempPath + Path.GetFileNameWithoutExtension(addfold.XArch) + "\"
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
                    CgAnimation1.Play()
                    cx = New CompressFiles
                    rx = New CancelFrm
                    rx.Show()
                    cx.DeCompress(addfold.XArch, myTempFld, AxzL)
                    rx.Close()
                    cx = Nothing
                    stare = True

                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.refresh_2
                    CgAnimation1.Play()
                    addfold.AddFolder(myTempFld, True)
                    FZIP2 = New ZipFiles
                    FZIP2.Show()
                    FZIP2.CreateArchive(addfold.FileReturns, addfold.FileNamess, addfold.ZArch)
                    Application.DoEvents()
                    FZIP2.showarchive(addfold.ZArch)
                    System.IO.Directory.Delete(myTempFld, True)
                    addfold.ResetAll(LVFOP)
                ElseIf addfold.ZArch = Nothing Then
                    MsgBox("Please select Zip archive ")
                ElseIf addfold.XArch = Nothing Then
                    MsgBox("Please save Dalvania archive")
                End If
            End If

        End If

        ' Reached by every branch that does not Exit Sub, so the refresh animation ends each
        ' click; some bars have just played it as well.
        CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.refresh_2
        CgAnimation1.Play()
    End Sub

    ''' <summary>
    ''' Builds the sixteen bars and their buttons. The bar order here fixes the Bar.Index values
    ''' that ItemClicked and BarClicked test, and each bar's item order fixes e.Item.Index. A new
    ''' bar or button must therefore be added in step with those branches.
    ''' </summary>
    Private Sub initbar()

        CgAnimation1.Stop()
        WOutlookBar1.ImageList = imageList10


        WOutlookBar1.ImageListSmall = imageList10

        WOutlookBar1.Bars.Add("Unpack an archive")
        WOutlookBar1.Bars.Add("Create a new archive")
        WOutlookBar1.Bars.Add("Add files and folders to archive")
        WOutlookBar1.Bars.Add("Remove files from archive")
        WOutlookBar1.Bars.Add("Extract files from archive")
        WOutlookBar1.Bars.Add("Folder compress")
        WOutlookBar1.Bars.Add("Run compress scripts")
        WOutlookBar1.Bars.Add("Run decompress scripts")
        WOutlookBar1.Bars.Add("Run folder compress scripts")
        WOutlookBar1.Bars.Add("Merge archives")
        WOutlookBar1.Bars.Add("Merge and delete archives")
        WOutlookBar1.Bars.Add("Create zip compatible archive")
        WOutlookBar1.Bars.Add("Unpack zip compatible archive")
        WOutlookBar1.Bars.Add("Zip to Dalvania archive")
        WOutlookBar1.Bars.Add("Dalvania to Zip acrhive")
        WOutlookBar1.Bars.Add("Help")

        Dim ibar As Integer
        ' The style loop covers indexes 0 to 14. The Help bar at 15 gets no items and is handled
        ' as a bar click in BarClicked.
        For ibar = 0 To 14
            WOutlookBar1.Bars(ibar).ItemsStyle = LumiSoft.UI.Controls.WOutlookBar.ItemsStyle.LargeIconsWithText
        Next

        ' The second argument of Items.Add is an index into imageList10, which serves as both the
        ' large and the small image list.
        WOutlookBar1.Bars(0).Items.Add("Select archive", 14)
        WOutlookBar1.Bars(0).Items.Add("Unpack to current folder", 17)
        WOutlookBar1.Bars(0).Items.Add("Select destination folder", 0)
        WOutlookBar1.Bars(0).Items.Add("Unpack selected archive", 10)
        WOutlookBar1.Bars(0).Items.Add("Save as a new script", 12)
        WOutlookBar1.Bars(0).Items.Add("Unpack and burn to CD", 19)
        WOutlookBar1.Bars(0).Items.Add("Save as batch script (.bat)", 21)

        WOutlookBar1.Bars(1).Items.Add("Select and add a folder to archive", 0)
        WOutlookBar1.Bars(1).Items.Add("Select and add files to archive", 1)
        WOutlookBar1.Bars(1).Items.Add("Reset selection list", 4)
        WOutlookBar1.Bars(1).Items.Add("Set the archive name and address", 14)
        WOutlookBar1.Bars(1).Items.Add("Create archive", 10)
        WOutlookBar1.Bars(1).Items.Add("Save as a new script", 12)
        WOutlookBar1.Bars(1).Items.Add("Pack and burn to CD", 19)
        WOutlookBar1.Bars(1).Items.Add("Pack and e-mail", 20)
        WOutlookBar1.Bars(1).Items.Add("Pack and upload", 18)
        WOutlookBar1.Bars(1).Items.Add("Save as batch script (.bat)", 21)

        WOutlookBar1.Bars(2).Items.Add("Open existing archive", 14)
        WOutlookBar1.Bars(2).Items.Add("Select folder to add to archive", 0)
        WOutlookBar1.Bars(2).Items.Add("Select files to add to archive", 1)
        WOutlookBar1.Bars(2).Items.Add("Reset selection list", 4)
        WOutlookBar1.Bars(2).Items.Add("Add selected files and folders to archive", 10)

        WOutlookBar1.Bars(3).Items.Add("Open existing archive", 14)
        WOutlookBar1.Bars(3).Items.Add("Select all", 16)
        WOutlookBar1.Bars(3).Items.Add("Unselect all", 15)
        WOutlookBar1.Bars(3).Items.Add("Remove selected files from archive", 10)

        WOutlookBar1.Bars(4).Items.Add("Open existing archive", 14)
        WOutlookBar1.Bars(4).Items.Add("Select all", 16)
        WOutlookBar1.Bars(4).Items.Add("Unselect all", 15)
        WOutlookBar1.Bars(4).Items.Add("Select destination folder", 0)
        WOutlookBar1.Bars(4).Items.Add("Extract selected files from archive", 10)

        WOutlookBar1.Bars(5).Items.Add("Select and add folder to archive", 0)
        WOutlookBar1.Bars(5).Items.Add("Reset selection list", 4)
        WOutlookBar1.Bars(5).Items.Add("Create archive in selected folder parent", 17)
        WOutlookBar1.Bars(5).Items.Add("Set the archive name and address", 14)
        WOutlookBar1.Bars(5).Items.Add("Create archive", 10)
        WOutlookBar1.Bars(5).Items.Add("Save as a new script", 12)
        WOutlookBar1.Bars(5).Items.Add("Save as batch script (.bat)", 21)

        ' Bars 6, 7 and 8 get no items here; BarClicked fills them with script files each time one
        ' of them is opened.
        WOutlookBar1.Bars(9).Items.Add("Add existing archive", 1)
        WOutlookBar1.Bars(9).Items.Add("Reset selection list", 4)
        WOutlookBar1.Bars(9).Items.Add("Set the archive name and address", 14)
        WOutlookBar1.Bars(9).Items.Add("Merge selected archives", 10)

        WOutlookBar1.Bars(10).Items.Add("Add existing archive", 1)
        WOutlookBar1.Bars(10).Items.Add("Reset selection list", 4)
        WOutlookBar1.Bars(10).Items.Add("Set the archive name and address", 14)
        WOutlookBar1.Bars(10).Items.Add("Merge selected archives", 10)

        WOutlookBar1.Bars(11).Items.Add("Select and add a folder to archive", 0)
        WOutlookBar1.Bars(11).Items.Add("Select and add files to archive", 1)
        WOutlookBar1.Bars(11).Items.Add("Set the archive name and address", 14)
        WOutlookBar1.Bars(11).Items.Add("Reset selection list", 4)
        WOutlookBar1.Bars(11).Items.Add("Create Zip archive", 10)

        WOutlookBar1.Bars(12).Items.Add("Select Zip archive", 14)
        WOutlookBar1.Bars(12).Items.Add("Select destination folder", 0)
        WOutlookBar1.Bars(12).Items.Add("Unpack Zip archive", 10)

        WOutlookBar1.Bars(13).Items.Add("Select Zip archive", 14)
        WOutlookBar1.Bars(13).Items.Add("Kepp name and convert Zip archive into a Dalvania archive", 10)
        WOutlookBar1.Bars(13).Items.Add("Set Dalvania archive name and address", 14)
        WOutlookBar1.Bars(13).Items.Add("Convert Zip archive into a Dalvania archive", 10)

        WOutlookBar1.Bars(14).Items.Add("Select Dalvania  archive", 14)
        WOutlookBar1.Bars(14).Items.Add("Kepp name and convert Dalvania archive into a Zip archive", 10)
        WOutlookBar1.Bars(14).Items.Add("Set Zip archive name and address", 14)
        WOutlookBar1.Bars(14).Items.Add("Convert Dalvania archive into a Zip archive", 10)

        ToolBar1.Buttons(0).DropDownMenu = ContextMenu1
        ToolBar1.Buttons(1).DropDownMenu = ContextMenu2
        ' The Create a new archive bar is the one shown when the control first appears.
        WOutlookBar1.ActiveBar = WOutlookBar1.Bars(1)

    End Sub

    ''' <summary>
    ''' Opening any bar other than Help starts a new task: the list, progress text, progress bar and
    ''' stare flag are reset and the AddFolder is replaced, so no selection or archive name carries
    ''' over. Because addfold is WithEvents, assigning the new instance moves its event handlers to
    ''' it. Help at index 15 opens a modal window and keeps the current state.
    ''' </summary>
    Private Sub WOutlookBar1_BarClicked(ByVal sender As Object, ByVal e As LumiSoft.UI.Controls.WOutlookBar.BarClicked_EventArgs) Handles WOutlookBar1.BarClicked

        If e.Bar.Index = 15 Then
            Dim ff As New Helpfrm(1)
            ff.FormBorderStyle = FormBorderStyle.Sizable
            ff.WindowState = FormWindowState.Normal
            ff.ShowDialog()
        Else


            LVFOP.Items.Clear()
            addfold = Nothing
            addfold = New AddFolder
            Lbltext.Text = "File progress"
            AxP.Value = 100
            stare = False
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.refresh_2
            CgAnimation1.Play()
            If e.Bar.Index = 6 Then
                ' Script bars read *.xsc files from a Scripts folder beside the executable. The
                ' folder is created when absent, so GetFiles returns an empty array instead of
                ' throwing DirectoryNotFoundException.
                Dim scriptsdir As New DirectoryInfo(Application.StartupPath & "\Scripts\")
                Dim MyFilesList As FileInfo()
                If scriptsdir.Exists Then
                    MyFilesList = scriptsdir.GetFiles("*.xsc")
                Else
                    scriptsdir.Create()
                    MyFilesList = scriptsdir.GetFiles("*.xsc")
                End If

                ' Clearing first stops items from piling up each time the bar is opened.
                WOutlookBar1.Bars(6).Items.Clear()

                Dim i As Integer
                For i = 0 To MyFilesList.Length - 1
                    Dim mystr As String
                    mystr = MyFilesList(i).Name
                    ' The first letter of the file name sorts scripts into bars: names starting
                    ' with C go to bar 6, D to bar 7 and F to bar 8. For example, "Cbackup.xsc"
                    ' lands here and nowhere else.
                    If mystr.Substring(0, 1) = "C" Then
                        WOutlookBar1.Bars(6).Items.Add(mystr, 9)
                    End If
                Next

            End If



            If e.Bar.Index = 7 Then
                Dim scriptsdir As New DirectoryInfo(Application.StartupPath & "\Scripts\")
                Dim MyFilesList As FileInfo()
                If scriptsdir.Exists Then
                    MyFilesList = scriptsdir.GetFiles("*.xsc")
                Else
                    scriptsdir.Create()
                    MyFilesList = scriptsdir.GetFiles("*.xsc")
                End If

                WOutlookBar1.Bars(7).Items.Clear()

                Dim i As Integer
                For i = 0 To MyFilesList.Length - 1
                    Dim mystr As String
                    mystr = MyFilesList(i).Name
                    If mystr.Substring(0, 1) = "D" Then
                        WOutlookBar1.Bars(7).Items.Add(mystr, 9)
                    End If
                Next
            End If

            If e.Bar.Index = 8 Then
                Dim scriptsdir As New DirectoryInfo(Application.StartupPath & "\Scripts\")
                Dim MyFilesList As FileInfo()
                If scriptsdir.Exists Then
                    MyFilesList = scriptsdir.GetFiles("*.xsc")
                Else
                    scriptsdir.Create()
                    MyFilesList = scriptsdir.GetFiles("*.xsc")
                End If

                WOutlookBar1.Bars(8).Items.Clear()

                Dim i As Integer
                For i = 0 To MyFilesList.Length - 1
                    Dim mystr As String
                    mystr = MyFilesList(i).Name
                    If mystr.Substring(0, 1) = "F" Then
                        WOutlookBar1.Bars(8).Items.Add(mystr, 9)
                    End If
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' Shows the AddFolder's status text while it collects files.
    ''' </summary>
    Private Sub addfold_UpdatingFileList(ByVal Mesaj As String) Handles addfold.UpdatingFileList
        Lbltext.Text = Mesaj
    End Sub

    Private Sub addfold_UpdatePercent(ByVal Percent As Integer) Handles addfold.UpdatePercent
        ' Values above 100 are dropped, so 120 leaves the bar as it was.
        If Percent <= 100 Then AxP.Value = Percent
    End Sub

    Private Sub cx_CompressFileProgres(ByVal Mesaj As String) Handles cx.CompressFileProgres
        Lbltext.Text = Mesaj
    End Sub

    Private Sub cx_CompressFilesProgres(ByVal Perc As Integer) Handles cx.CompressFilesProgres
        AxP.Value = Perc
    End Sub

    ''' <summary>
    ''' Sets CancelD on the compressor whose call is running while the cancel form is open.
    ''' </summary>
    Private Sub rx_CancelUser() Handles rx.CancelUser
        cx.CancelD = True
    End Sub
    ''' <summary>
    ''' Adds one row for each file path reported by the compressor, with name, full path, extension
    ''' and attributes read through FileInfo. Rows alternate by position: the first row (count 0) is
    ''' WhiteSmoke and the second Gainsboro. The image index ends up as 0 because the assignment
    ''' after construction replaces the 3 passed to the constructor.
    ''' </summary>
    Private Sub cx_AddFilesToList(ByVal FilePath As String) Handles cx.AddFilesToList
        Try
            Dim bgcol As Color
            Dim index As Integer = LVFOP.Items.Count()
            If index Mod 2 = 0 Then
                bgcol = Color.WhiteSmoke
            Else
                bgcol = Color.Gainsboro
            End If
            Dim NFI As New System.IO.FileInfo(FilePath)
            Dim itm As New ListViewItem(New String() {NFI.Name, NFI.FullName, NFI.Extension, NFI.Attributes.ToString}, 3)
            itm.BackColor = bgcol
            itm.ImageIndex = 0
            LVFOP.Items.Add(itm)
        Catch ed As Exception
            MsgBox(ed.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the spinner value into a compression level and names it when it equals one of the five
    ''' enumCompressionLevel members; a value equal to Maximum, for instance, adds " (maximum)". The
    ''' same number goes to Axlc and to the compressor's Level, and Label3 reads the level back from
    ''' the compressor. Any exception is swallowed, and the remaining updates are then skipped.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        Try
            Dim mynr As Integer
            mynr = Convert.ToInt32(NumericUpDown1.Value)
            Dim cmptext As String
            cmptext = "Compression Level: " & mynr
            If (mynr = ZLIBTOOLLib.enumCompressionLevel.None) Then
                cmptext = cmptext + " (none)"
            End If
            If (mynr = ZLIBTOOLLib.enumCompressionLevel.Fastest) Then
                cmptext = cmptext + " (fastest)"
            End If
            If (mynr = ZLIBTOOLLib.enumCompressionLevel.Fast) Then
                cmptext = cmptext + " (fast)"
            End If
            If (mynr = ZLIBTOOLLib.enumCompressionLevel.Standard) Then
                cmptext = cmptext + " (standard)"
            End If
            If (mynr = ZLIBTOOLLib.enumCompressionLevel.Maximum) Then
                cmptext = cmptext + " (maximum)"
            End If

            Label4.Text = cmptext
            Axlc.Value = mynr
            AxzL.Level = mynr
            Label3.Text = "Compression level: " & AxzL.Level

        Catch ex As Exception

        End Try
    End Sub


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the current archive in WordPad. The path is wrapped in quotes so that spaces in it
    ''' survive as one argument. Errors are ignored.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Try
            If addfold.ArchiveName.Length > 0 Then
                Dim fla As String = """" + addfold.ArchiveName + """"
                System.Diagnostics.Process.Start("wordpad.exe", fla)
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Opens Explorer on the folder that holds the current archive, quoting the path for the same
    ''' reason.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Try
            If addfold.ArchiveName.Length > 0 Then
                Dim finfo As New FileInfo(addfold.ArchiveName)
                Dim dr As String = """" + finfo.DirectoryName + """"
                System.Diagnostics.Process.Start("explorer.exe", dr)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LVFS_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Try


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' A right-click with exactly one selected row shows ContextMenu2 for archive entries, or
    ''' ContextMenu3 when stare marks the rows as extracted files on disk.
    ''' </summary>
    Private Sub LVFOP_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVFOP.MouseUp

        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then

                If LVFOP.SelectedItems.Count = 1 Then
                    If stare = False Then
                        ContextMenu2.Show(LVFOP, New Point(e.X, e.Y))
                    Else
                        ContextMenu3.Show(LVFOP, New Point(e.X, e.Y))
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        Try
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ContextMenu2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu2.Popup
        Try
            ' The first three items are enabled only when an archive name is set.
            If addfold.ArchiveName.Length = 0 Then
                Dim myind As Integer
                For myind = 0 To 2
                    ContextMenu2.MenuItems(myind).Enabled = False
                Next
            Else
                Dim myind As Integer
                For myind = 0 To 2
                    ContextMenu2.MenuItems(myind).Enabled = True
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Disables items 0 to 6 while stare is False; when it is True the items keep whatever state
    ''' they already had.
    ''' </summary>
    Private Sub ContextMenu3_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu3.Popup
        Try
            If stare = False Then
                Dim myind As Integer
                For myind = 0 To 6
                    ContextMenu3.MenuItems(myind).Enabled = False
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the selected extracted file with its associated program, using the full path stored in
    ''' the Address column.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Try
            If LVFOP.SelectedItems.Count = 1 Then
                Dim filename As String
                filename = LVFOP.SelectedItems(0).SubItems(1).Text
                System.Diagnostics.Process.Start(filename)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens Explorer on the folder of the selected file, again taken from the Address column.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Try
            If LVFOP.SelectedItems.Count = 1 Then
                Dim filename As String
                Dim finfo As FileInfo
                Dim dr As String
                filename = LVFOP.SelectedItems(0).SubItems(1).Text
                finfo = New FileInfo(filename)
                dr = """" + finfo.DirectoryName + """"
                System.Diagnostics.Process.Start("explorer.exe", dr)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the selected file in WordPad, with the path quoted so spaces are kept.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Try
            If LVFOP.SelectedItems.Count = 1 Then
                Dim filename As String
                Dim fla As String
                filename = LVFOP.SelectedItems(0).SubItems(1).Text
                fla = """" + filename + """"
                System.Diagnostics.Process.Start("wordpad.exe", fla)
            End If
        Catch er As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the selected file from disk after a Yes answer and then removes its row. The index
    ''' is read before the delete so the matching row goes. If File.Delete throws, the row stays and
    ''' the error is shown.
    ''' </summary>
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Try
            If LVFOP.SelectedItems.Count = 1 Then
                Dim filename As String
                Dim ind As Integer
                filename = LVFOP.SelectedItems(0).SubItems(1).Text
                ind = LVFOP.SelectedItems(0).Index
                If MsgBox("Are you sure you want to delete: " & filename & " ? Press yes to delete!", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                    File.Delete(filename)
                    LVFOP.Items(ind).Remove()
                End If
            End If
        Catch er As Exception
            MsgBox(er.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This is the second half of both Zip-to-Dalvania items. Items 13/1 and 13/3 only start the
    ''' extraction, and the Dalvania archive is built here once extraction has finished. The order
    ''' matters: compress into XArch, then delete the temp folder, then point ArchiveName at XArch
    ''' and list it. Deleting the folder earlier would lose the files before they are compressed.
    ''' </summary>
    Private Sub FZIP2_FinishExtract(ByVal DestinationFolder As String) Handles FZIP2.FinishExtract
        addfold.AddFolder(DestinationFolder, True)
        ' The zip window is closed once its extraction event arrives, before packing starts.
        FZIP2.Close()
        CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.search_folder
        CgAnimation1.Play()
        cx = New CompressFiles
        rx = New CancelFrm
        rx.Show()
        cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.XArch, AxzL)
        cx = Nothing
        rx.Close()
        Directory.Delete(DestinationFolder, True)
        addfold.ArchiveName = addfold.XArch
        ' The list is filled only if the compress produced the file.
        If File.Exists(addfold.ArchiveName) Then
            Dim ham As New ArchiveHeader(addfold.ArchiveName)
            ham.ReadArchive()
            ham.PopulateFileList(LVFOP)
            ham = Nothing
        End If
    End Sub
#End Region

#Region "old funcs"
    ''' <summary>
    ''' Copies the Explorer pane's selection into addfold: files first, then each folder with
    ''' CheckBox1.Checked as AddFolder's second argument. The two parts have separate Try blocks, so
    ''' if reading the file list fails (for example when WFiles is Nothing), folders are still
    ''' added. Errors in either part are dropped silently.
    ''' </summary>
    Private Sub GetAllFiles()
        CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.select_all
        CgAnimation1.Play()
        Dim i As Integer
        Dim UpTo As Long = 0
        Try
            ExplorerDrag1.WGetFiles()
            UpTo = ExplorerDrag1.WFiles.Length
            If UpTo > 0 Then
                addfold.AddFiles(ExplorerDrag1.WFiles)
            End If
        Catch ex As Exception
        End Try
        Try
            UpTo = ExplorerDrag1.WFolder.Length
            If UpTo > 0 Then
                For i = 0 To UpTo - 1 Step 1
                    addfold.AddFolder(ExplorerDrag1.WFolder(i), CheckBox1.Checked)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves a one-line batch file that runs this executable with a mode token and quoted
    ''' arguments. The tokens C1, D1 and C2 match the names of RunScriptC1, RunScriptD1 and
    ''' RunScriptC2. For u = 1, archive "C:\a.zxc" and folder "C:\out", the line is the quoted
    ''' executable path followed by D1 "C:\a.zxc" "C:\out".
    ''' </summary>
    Private Sub WriteBatchScript(ByVal u As Integer)
        Try
            Dim cmdline As String
            ' Quotes keep an executable path that contains spaces as a single token.
            cmdline = """" & Application.ExecutablePath & """"
            Dim commandl As String
            Select Case u
                Case 0
                    commandl = " C1"
                    commandl = commandl + " " + """" + addfold.ArchiveName + """"
                    Dim i As Integer
                    ' Case 0 appends every selected path, so the line grows with the selection.
                    For i = 0 To addfold.FileReturns.Length - 1
                        commandl = commandl + " " + """" + addfold.FileReturns(i) + """"
                    Next
                Case 1
                    commandl = " D1"
                    commandl = commandl + " " + """" + addfold.ArchiveName + """"
                    commandl = commandl + " " + """" + addfold.FolderName + """"
                Case 2
                    commandl = " C2"
                    commandl = commandl + " " + """" + addfold.ArchiveName + """"
                    commandl = commandl + " " + """" + addfold.FN + """"
            End Select
            cmdline += commandl
            Dim sfileb As New SaveFileDialog
            sfileb.AddExtension = True
            sfileb.Filter = "Batch files|*.bat"
            sfileb.ShowDialog()
            ' An empty FileName means the dialog was cancelled, and nothing is written.
            If sfileb.FileName <> String.Empty Then
                Dim writ As String
                writ = sfileb.FileName

                ' Binary mode does not truncate an existing file, so without this delete a longer
                ' old batch file would keep its trailing bytes.
                If (File.Exists(writ) = True) Then
                    File.Delete(writ)
                End If
                Dim fnum As Integer = FreeFile()
                FileOpen(fnum, writ, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.Default)
                FilePut(fnum, cmdline)
                FileClose(fnum)
                MsgBox("Sucssesfully created " & writ)
            End If
        Catch er As Exception
            MsgBox(er.Message)
        End Try
    End Sub
#End Region

End Class
