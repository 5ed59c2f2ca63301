Option Strict On
Option Explicit On 
Imports System.IO
''' <summary>
''' Panel that runs every archive task from the outlook bar. Failures, and some success notes, go
''' out through ErrorMesaj. Finished script runs report summary lines through FinishScript1.
''' </summary>
Public Class FullCompressor
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Raised only by the entry points that run without the bar (RunScriptC1, RunScriptC2,
    ''' RunScriptD1, PackAdd, PackDirect, the no-dialog UnpackDirect) and by the unpack that follows
    ''' UnpackDirect(filename). Each raise comes after the work has returned without an exception. A
    ''' create or add sends two lines, the result and the archive. An unpack or a folder pack sends
    ''' three, with the folder added. Item clicks on the bar never raise it, so a listener hears
    ''' nothing from those runs.
    ''' </summary>
    Public Event FinishScript1(ByVal vs() As String)
    Public Event FinishScript()
    ''' <summary>
    ''' Every Catch in this class raises it with ex.Message alone, so a listener gets no exception
    ''' type or stack. It also carries plain notices: missing archive or folder prompts, the batch
    ''' script results and the bar 5 script save. Only the text tells a listener whether something
    ''' failed.
    ''' </summary>
    Public Event ErrorMesaj(ByVal ms As String)
    ''' <summary>
    ''' Holds the selection that all bar items share: ArchiveName, FolderName, the FileReturns and
    ''' FileNamess lists, FileNos, and the Zip names ZArch and XArch. WOutlookBar1_BarClicked swaps
    ''' in a new instance on every bar change except Help, so each bar starts over. An outside
    ''' caller that kept the old reference no longer sees the current selection.
    ''' </summary>
    Public WithEvents addfold As AddFolder
    ''' <summary>
    ''' Assigned a new CompressFiles just before each compress, unpack or script run, and set back
    ''' to Nothing after the call returns. Because the field is WithEvents, each assignment binds
    ''' cx_CompressFileProgres, cx_CompressFilesProgres and cx_AddFilesToList to the new instance.
    ''' That binding is how progress text and unpacked file rows reach this control.
    ''' </summary>
    Public WithEvents cx As CompressFiles
    ''' <summary>
    ''' Each long run shows a new CancelFrm before the call and closes it afterwards. It is opened
    ''' with Show, not ShowDialog, so the call starts while the window is up. Its CancelUser event
    ''' is handled by rx_CancelUser.
    ''' </summary>
    Private WithEvents rx As CancelFrm
    ''' <summary>
    ''' Set to a new ZipFiles by the bar 13 and bar 14 conversions. As a WithEvents field it routes
    ''' FinishExtract to FZIP2_FinishExtract, where the bar 13 conversion is completed. A local
    ''' variable, like zp on other bars, would not reach that handler.
    ''' </summary>
    Private WithEvents FZIP2 As ZipFiles

    ''' <summary>
    ''' True once an unpack or extract has filled LVFOP with real files. It chooses ContextMenu3
    ''' over ContextMenu2 on right click and is cleared when another bar is opened.
    ''' </summary>
    Private stare As Boolean = False
    ''' <summary>
    ''' Set only by UnpackDirect(filename), so that the folder pick it starts leads straight to an
    ''' unpack. That pick clears it.
    ''' </summary>
    Private StareX As Boolean = False

    ''' <summary>
    ''' The order matters. initbar needs the designer controls, and addfold is created only after
    ''' initbar, so nothing in initbar may use addfold. The level is set last on AxzL, the object
    ''' that every compress and unpack call in this class receives.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' initbar needs the designer controls, so it runs after InitializeComponent.
        initbar()
        addfold = New AddFolder()
        ' Maximum compression matches the designer default of 9 in NumericUpDown1.
        AxzL.Level = ZLIBTOOLLib.enumCompressionLevel.Maximum
    End Sub

    ''Freparea fisiereleor
    Public Sub UnpackDirect(ByVal filename As String)
        ' Opens an archive from outside and then asks for a folder. It loads the archive listing
        ' into LVFOP on bar 0 and starts addfold.SelectFolder with StareX set. The unpack itself
        ' runs in addfold_EFolderSelect when addfold raises EFolderSelect for that pick, and that
        ' handler raises FinishScript1. An exception before the prompt goes to ErrorMesaj and no
        ' unpack follows.
        Try
            ''Selectez prima bara de optiuni
            WOutlookBar1.ActiveBar = WOutlookBar1.Bars(0)
            addfold.ArchiveName = filename
            ' A name that is not on disk only skips the listing. The folder prompt still opens,
            ' and the later unpack receives that same name.
            If File.Exists(addfold.ArchiveName) = True Then
                Dim ah As New ArchiveHeader(addfold.ArchiveName)
                ah.ReadArchive()
                ah.PopulateFileList(LVFOP)
                ah = Nothing
            End If
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingToAFolder
            CgAnimation1.Play()
            ''exec
            StareX = True
            ' StareX is set on the line above, so the flag is already up if EFolderSelect is
            ' raised while SelectFolder is still running.
            addfold.SelectFolder()
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    Public Sub UnpackDirect(ByVal filename As String, ByVal t As Boolean)
        ' Unpacks with no dialog into the folder that holds the archive, e.g. "C:\d\a.zxc" unpacks
        ' into "C:\d". The three summary lines go out through FinishScript1 once DeCompress has
        ' returned.
        Try
            ''unpack archive
            addfold.ArchiveName = filename
            ' Unpacks into the folder that holds the archive.
            addfold.FolderName = System.IO.Path.GetDirectoryName(addfold.ArchiveName)
            ' A fresh cx for each run, so its WithEvents handlers bind to this instance and
            ' progress text reaches Lbltext and AxP.
            cx = New CompressFiles()
            ' While rx is open, its CancelUser event sets cx.CancelD, so cx is assigned before rx
            ' is shown.
            rx = New CancelFrm()
            rx.Show()
            ' DeCompress gets the shared AxzL, so it works with the level last set through
            ' NumericUpDown1. If it throws, control jumps to the Catch: rx.Close on the next line
            ' and the summary event are both skipped.
            cx.DeCompress(addfold.ArchiveName, addfold.FolderName, Me.AxzL)
            rx.Close()
            cx = Nothing
            ' Dim s(2) gives three slots, 0 to 2, one for each summary line.
            Dim s(2) As String
            s(0) = "Successfully unpack archive"
            s(1) = "Archive: " & filename
            s(2) = "Unpacked in: " & addfold.FolderName
            RaiseEvent FinishScript1(s)
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try

    End Sub

    Public Sub RunScriptC1(ByVal FNames As String(), ByVal ArchName As String)
        ' Creates the archive ArchName from the paths in FNames with no dialog, then reports two
        ' summary lines. Any file already at ArchName is deleted first, so compress starts with no
        ' file at that path.
        Try
            ''Selectez arhiva si fisierile
            If File.Exists(ArchName) Then
                File.Delete(ArchName)
            End If
            ' All of FNames go to addfold in one call. compress then reads them back through
            ' FileReturns and FileNamess.
            addfold.AddFiles(FNames)
            addfold.ArchiveName = ArchName
            'Animatie ca comprim
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
            CgAnimation1.Play()
            ''Executa
            cx = New CompressFiles()
            rx = New CancelFrm()
            rx.Show()
            cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, Me.AxzL)
            rx.Close()
            cx = Nothing
            Dim s(1) As String
            s(0) = "Successfully create archive"
            s(1) = "Archive: " & addfold.ArchiveName
            RaiseEvent FinishScript1(s)
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    Public Sub RunScriptC2(ByVal FdName As String, ByVal ArchName As String)
        ' Packs the folder FdName into ArchName with no dialog. Unlike RunScriptC1 it does not
        ' delete an existing ArchName first. Its summary has a third line naming the folder.
        Try
            ''Selectez arhiva si folderele
            addfold.AddFolder(FdName, True)
            addfold.ArchiveName = ArchName
            'Animatie ca comprim
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
            CgAnimation1.Play()
            ''Comprim
            cx = New CompressFiles()
            rx = New CancelFrm()
            rx.Show()
            cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, Me.AxzL)
            rx.Close()
            cx = Nothing
            Dim s(2) As String
            s(0) = "Successfully create archive"
            s(1) = "Archive: " & addfold.ArchiveName
            s(2) = "Content: " & FdName
            RaiseEvent FinishScript1(s)
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    Public Sub RunScriptD1(ByVal FdName As String, ByVal ArchName As String)
        ' Unpacks ArchName into FdName with no dialog. The archive listing is loaded into LVFOP
        ' first. The list is then cleared and given the four columns for the unpacked-file rows
        ' that cx_AddFilesToList adds during DeCompress. After the run, LVFOP shows files on disk
        ' and stare is set to match.
        Try
            ''Selet bara
            Me.WOutlookBar1.ActiveBar = WOutlookBar1.Bars(0)
            addfold.ArchiveName = ArchName
            ' A missing archive only skips the listing. DeCompress is still called with that name,
            ' and any error it raises ends in the Catch.
            If File.Exists(addfold.ArchiveName) = True Then
                Dim ah As New ArchiveHeader(addfold.ArchiveName)
                ah.ReadArchive()
                ah.PopulateFileList(LVFOP)
                ah = Nothing
            End If
            addfold.FolderName = FdName
            ' The four columns match the four strings per row that cx_AddFilesToList adds: name,
            ' full path, extension and attributes.
            LVFOP.Items.Clear()
            LVFOP.Columns.Clear()
            LVFOP.Columns.Add("Name", 75, HorizontalAlignment.Left)
            LVFOP.Columns.Add("Address", 425, HorizontalAlignment.Left)
            LVFOP.Columns.Add("Extension", 50, HorizontalAlignment.Right)
            LVFOP.Columns.Add("Attribute", 90, HorizontalAlignment.Left)
            ''decomprim
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
            CgAnimation1.Play()
            cx = New CompressFiles()
            rx = New CancelFrm()
            rx.Show()
            cx.DeCompress(addfold.ArchiveName, addfold.FolderName, Me.AxzL)
            rx.Close()
            cx = Nothing
            ' stare is set only after DeCompress returns, so a failed unpack leaves the context
            ' menu choice as it was.
            stare = True
            Dim s(2) As String
            s(0) = "Successfully unpack archive"
            s(1) = "Archive: " & addfold.ArchiveName
            s(2) = "In folder: " & FdName
            RaiseEvent FinishScript1(s)
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    Public Sub PackAdd(ByVal files As String())
        ' Asks for a target archive, adds each path in files, and appends them to that archive
        ' with CompressAddFiles. When nothing usable was added or no archive was chosen, the
        ' method returns without raising any event.
        Try
            ''Selectez arhiva
            addfold.SelectArchive()
            ' One-slot array reused for every file, so AddFiles receives a single path per call.
            Dim s(0) As String
            Dim i As Integer
            Dim ds As String
            ' Each path is added as a file or a folder. A path that is neither is skipped.
            For i = 0 To files.Length - 1
                ds = files(i)
                If File.Exists(ds) = True Then
                    s(0) = ds
                    addfold.AddFiles(s)
                ElseIf Directory.Exists(ds) = True Then
                    addfold.AddFolder(ds, True)
                End If
            Next
            ' VB's And does not short-circuit, so ArchiveName.Length is evaluated even when
            ' FileNos is 0.
            If addfold.FileNos > 0 And addfold.ArchiveName.Length > 0 Then
                cx = New CompressFiles()
                rx = New CancelFrm()
                rx.Show()
                ' CompressAddFiles adds to the archive chosen by SelectArchive instead of creating
                ' a new one.
                cx.CompressAddFiles(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, Me.AxzL)
                cx = Nothing
                rx.Close()
                Dim s2(1) As String
                s2(0) = "Successfully add to archive"
                s2(1) = "Archive: " & addfold.ArchiveName
                RaiseEvent FinishScript1(s2)
            End If

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    Public Sub PackDirect(ByVal files As String())
        ' Packs every path in files that exists, as a file or a folder, into one new archive named
        ' from the paths, with no dialog. Paths that are neither a file nor a folder are skipped.
        Try
            Dim i As Integer
            Dim sarch As String
            Dim ds As String
            Dim s(0) As String
            For i = 0 To files.Length - 1
                ds = files(i)
                If File.Exists(ds) = True Then
                    s(0) = ds
                    addfold.AddFiles(s)
                    ' The archive is named after the path, e.g. "C:\a\b.txt" gives "C:\a\b.zxc"
                    ' and folder "C:\a\docs" gives "C:\a\docs.zxc". A later entry in files
                    ' overrides an earlier one.
                    sarch = Path.ChangeExtension(ds, "zxc")
                ElseIf Directory.Exists(ds) = True Then
                    addfold.AddFolder(ds, True)
                    sarch = ds & ".zxc"
                End If
            Next
            ' compress receives sarch, not addfold.ArchiveName, so an archive name that addfold
            ' already holds plays no part in where the result is written.
            If addfold.FileNos > 0 Then
                ''comprim
                cx = New CompressFiles()
                rx = New CancelFrm()
                rx.Show()
                cx.compress(addfold.FileReturns, addfold.FileNamess, sarch, Me.AxzL)
                rx.Close()
                cx = Nothing
                Dim s2(1) As String
                s2(0) = "Successfully create archive"
                s2(1) = "Archive: " & sarch
                RaiseEvent FinishScript1(s2)
            Else
                ' A String compared with = Nothing is also True for an empty string. So "" counts
                ' as unset here and in every = Nothing or <> Nothing test in this class.
                If addfold.ArchiveName = Nothing Then
                    RaiseEvent ErrorMesaj("Please set the archive name!")
                ElseIf addfold.FileNos = 0 Then
                    RaiseEvent ErrorMesaj("Please select and add files and/or folders to archive")
                End If
            End If

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    Private Sub WOutlookBar1_ItemClicked(ByVal sender As Object, ByVal e As LumiSoft.UI.Controls.WOutlookBar.ItemClicked_EventArgs) Handles WOutlookBar1.ItemClicked
        ' Dispatches on the bar index, then on the item index. Every long action has the same
        ' shape: play an animation, create cx, show rx, make the call, close rx, release cx. Bars
        ' 0 to 5, 7 and 8 reset the animation at their end, and the shared reset after the outer
        ' Select runs for every bar. An exception in any case goes to the single Catch at the
        ' bottom, which reports it and skips that final reset.
        Try
            ' Bar and item indexes here must follow the order of Bars.Add and Items.Add in
            ' initbar. Inserting, removing or reordering an entry there shifts every case below
            ' it.
            Select Case e.Item.Bar.Index
                Case 0
                    ''Bara de dezarhivare
                    Select Case e.Item.Index
                        ' Select archive: the pick goes into addfold.ArchiveName. When that file
                        ' exists, its header listing fills LVFOP.
                        Case 0
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            ''Selectez arhiva
                            addfold.SelectArchive()
                            ' File.Exists also covers a cancelled pick, because an empty or
                            ' missing name skips ArchiveHeader entirely.
                            If System.IO.File.Exists(addfold.ArchiveName) = True Then
                                Dim ah As New ArchiveHeader(addfold.ArchiveName)
                                ah.ReadArchive()
                                ah.PopulateFileList(LVFOP)
                                ah = Nothing
                            End If
                        ' Unpack to current folder: FolderName is overwritten with the archive's
                        ' own folder, so a destination picked earlier with item 2 is replaced.
                        Case 1
                            If addfold.ArchiveName <> Nothing Then
                                ' The list is cleared and rebuilt with the four unpacked-file
                                ' columns before DeCompress, because cx_AddFilesToList appends a
                                ' row for each file during the run.
                                LVFOP.Items.Clear()
                                LVFOP.Columns.Clear()
                                LVFOP.Columns.Add("Name", 75, HorizontalAlignment.Left)
                                LVFOP.Columns.Add("Address", 425, HorizontalAlignment.Left)
                                LVFOP.Columns.Add("Extension", 50, HorizontalAlignment.Right)
                                LVFOP.Columns.Add("Attribute", 90, HorizontalAlignment.Left)
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                CgAnimation1.Play()
                                ''Unpack
                                addfold.FolderName = System.IO.Path.GetDirectoryName(addfold.ArchiveName)
                                cx = New CompressFiles()
                                rx = New CancelFrm()
                                rx.Show()
                                cx.DeCompress(addfold.ArchiveName, addfold.FolderName, Me.AxzL)
                                rx.Close()
                                Lbltext.Text() = "Select an item from list then Right click for more options!"
                                cx = Nothing
                                stare = True
                            Else
                                If addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Select an archive")
                                End If
                            End If
                        Case 2
                            ' Only stores the destination. The unpack waits for item 3 or item 5,
                            ' which read FolderName.
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingToAFolder
                            CgAnimation1.Play()
                            ''Selectez destinatia
                            addfold.SelectFolder()
                        Case 3
                            ' Both names must be set. The folder is tested first, so when neither
                            ' is set only the folder prompt appears.
                            If addfold.FolderName <> Nothing And addfold.ArchiveName <> Nothing Then
                                LVFOP.Items.Clear()
                                LVFOP.Columns.Clear()
                                LVFOP.Columns.Add("Name", 75, HorizontalAlignment.Left)
                                LVFOP.Columns.Add("Address", 425, HorizontalAlignment.Left)
                                LVFOP.Columns.Add("Extension", 50, HorizontalAlignment.Right)
                                LVFOP.Columns.Add("Attribute", 90, HorizontalAlignment.Left)
                                ''decomprim
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                CgAnimation1.Play()
                                cx = New CompressFiles()
                                rx = New CancelFrm()
                                rx.Show()
                                cx.DeCompress(addfold.ArchiveName, addfold.FolderName, Me.AxzL)
                                rx.Close()
                                Lbltext.Text() = "Select an item from list then Right click for more options!"
                                cx = Nothing
                                stare = True
                            Else
                                If addfold.FolderName = Nothing Then
                                    RaiseEvent ErrorMesaj("Select destination folder")
                                ElseIf addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Select an archive")
                                End If
                            End If
                        Case 4
                            ' Save as script: WriteScriptD receives the archive and the
                            ' destination. Nothing is unpacked now, so no rx window is shown.
                            If addfold.FolderName <> Nothing And addfold.ArchiveName <> Nothing Then
                                ''Salvez Script
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                cx = New CompressFiles()
                                cx.WriteScriptD(addfold.ArchiveName, addfold.FolderName)
                                cx = Nothing
                                DisplayMesaj("Succsesfully save the script!")
                            Else
                                If addfold.FolderName = Nothing Then
                                    RaiseEvent ErrorMesaj("Select destination folder")
                                ElseIf addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Select an archive")
                                End If
                            End If
                        Case 5
                            ' Unpack and burn: the same unpack as item 3, followed by a BurnCDFrm
                            ' built on the destination folder. The form opens only after
                            ' DeCompress has returned, so the files are already there.
                            If addfold.FolderName <> Nothing And addfold.ArchiveName <> Nothing Then
                                LVFOP.Items.Clear()
                                LVFOP.Columns.Clear()
                                LVFOP.Columns.Add("Name", 75, HorizontalAlignment.Left)
                                LVFOP.Columns.Add("Address", 425, HorizontalAlignment.Left)
                                LVFOP.Columns.Add("Extension", 50, HorizontalAlignment.Right)
                                LVFOP.Columns.Add("Attribute", 90, HorizontalAlignment.Left)
                                ''decomprim
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                CgAnimation1.Play()
                                cx = New CompressFiles()
                                rx = New CancelFrm()
                                rx.Show()
                                cx.DeCompress(addfold.ArchiveName, addfold.FolderName, Me.AxzL)
                                rx.Close()
                                Lbltext.Text() = "Select an item from list then Right click for more options!"
                                cx = Nothing
                                stare = True
                                ''Ardere
                                Dim br As New BurnCDFrm(addfold.FolderName)
                                br.WindowState = FormWindowState.Maximized
                                br.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
                                br.ControlBox = True
                                br.Show()
                            Else
                                If addfold.FolderName = Nothing Then
                                    RaiseEvent ErrorMesaj("Select destination folder")
                                    ' Exit Sub stops the burn step when no unpack took place. The
                                    ' animation reset at the end of the handler is skipped as
                                    ' well.
                                    Exit Sub
                                ElseIf addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Select an archive")
                                    Exit Sub
                                End If
                            End If
                        Case 6
                            ' Mode 1 of WriteBatchScript writes a D1 command line from ArchiveName
                            ' and FolderName.
                            If addfold.FolderName <> Nothing And addfold.ArchiveName <> Nothing Then
                                WriteBatchScript(1)
                            Else
                                If addfold.FolderName = Nothing Then
                                    RaiseEvent ErrorMesaj("Select destination folder")
                                    Exit Sub
                                ElseIf addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Select an archive")
                                    Exit Sub
                                End If
                            End If
                    End Select
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.DoNotCopyCopyingFromAFloppy
                    CgAnimation1.Play()
                Case 1
                    ''Bara de creare arhiva
                    Select Case e.Item.Index
                        Case 0
                            ' The state of CheckBox1 at click time goes to BrowseFolder, together
                            ' with LVFS, the list that shows this bar's selection.
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingToAFolder
                            CgAnimation1.Play()
                            ''Selectez folder
                            addfold.BrowseFolder(LVFS, CheckBox1.Checked)
                        Case 1
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            ''Selectez fisiere
                            addfold.BrowseFiles(LVFS)
                        Case 2
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.MovingFilesIntoAFolder
                            CgAnimation1.Play()
                            ' ResetAll receives LVFS, the list that shows the selection being
                            ' reset.
                            addfold.ResetAll(LVFS)
                        Case 3
                            ' Set the archive name: items 4 to 9 on this bar all need ArchiveName
                            ' set and FileNos above 0 before they act.
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.SaveArchive()
                        Case 4
                            ''Comprim
                            If addfold.FileNos > 0 And addfold.ArchiveName <> Nothing Then
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                CgAnimation1.Play()
                                cx = New CompressFiles()
                                rx = New CancelFrm()
                                rx.Show()
                                cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, Me.AxzL)
                                rx.Close()
                                cx = Nothing
                            Else
                                If addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Please set the archive name!")
                                ElseIf addfold.FileNos = 0 Then
                                    RaiseEvent ErrorMesaj("Please select and add files and/or folders to archive")
                                End If
                            End If
                        Case 5
                            ' Save as script hands the archive name and both file lists to
                            ' WriteScriptC. Nothing is compressed now.
                            If addfold.FileNos > 0 And addfold.ArchiveName <> Nothing Then
                                cx = New CompressFiles()
                                cx.WriteScriptC(addfold.ArchiveName, addfold.FileReturns, addfold.FileNamess)
                                cx = Nothing
                                DisplayMesaj("Succsesfully save the script!")
                            Else
                                If addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Please set the archive name!")
                                ElseIf addfold.FileNos = 0 Then
                                    RaiseEvent ErrorMesaj("Please select and add files and/or folders to archive")
                                End If
                            End If
                        ' Pack and burn: the same compress as item 4. BurnCDFrm opens only after
                        ' that call returns. A missing name or an empty list leaves the handler at
                        ' once.
                        Case 6
                            ''Comprim
                            If addfold.FileNos > 0 And addfold.ArchiveName <> Nothing Then
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                CgAnimation1.Play()
                                cx = New CompressFiles()
                                rx = New CancelFrm()
                                rx.Show()
                                cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, Me.AxzL)
                                rx.Close()
                                cx = Nothing
                            Else
                                If addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Please set the archive name!")
                                    ' Exit Sub keeps the burn form from opening when nothing was
                                    ' compressed. It also skips the animation reset at the end of
                                    ' the handler.
                                    Exit Sub
                                ElseIf addfold.FileNos = 0 Then
                                    RaiseEvent ErrorMesaj("Please select and add files and/or folders to archive")
                                    Exit Sub
                                End If
                            End If
                            ''Ardere
                            Dim s2(0) As String
                            s2(0) = addfold.ArchiveName
                            ' The burn form gets a one-element list holding the archive just
                            ' written.
                            Dim b As New BurnCDFrm(s2)
                            b.WindowState = FormWindowState.Maximized
                            b.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
                            b.ControlBox = True
                            b.Show()
                        ' Pack and e-mail: compress as in item 4, then the mail form is built with
                        ' ArchiveName.
                        Case 7
                            ''Comprim
                            If addfold.FileNos > 0 And addfold.ArchiveName <> Nothing Then
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                CgAnimation1.Play()
                                cx = New CompressFiles()
                                rx = New CancelFrm()
                                rx.Show()
                                cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, Me.AxzL)
                                rx.Close()
                                cx = Nothing
                            Else
                                If addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Please set the archive name!")
                                    Exit Sub
                                ElseIf addfold.FileNos = 0 Then
                                    RaiseEvent ErrorMesaj("Please select and add files and/or folders to archive")
                                    Exit Sub
                                End If
                            End If
                            ' Opened only after the archive has been written, so the mail form
                            ' gets the finished file.
                            Dim mx As New FTPandMail.MailFrm(addfold.ArchiveName)
                            mx.WindowState = FormWindowState.Maximized
                            mx.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
                            mx.ControlBox = True
                            mx.Show()
                        ' Pack and upload: compress as in item 4, then the upload form opens.
                        Case 8
                            ''Comprim
                            If addfold.FileNos > 0 And addfold.ArchiveName <> Nothing Then
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                CgAnimation1.Play()
                                cx = New CompressFiles()
                                rx = New CancelFrm()
                                rx.Show()
                                cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, Me.AxzL)
                                rx.Close()
                                cx = Nothing
                            Else
                                If addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Please set the archive name!")
                                    Exit Sub
                                ElseIf addfold.FileNos = 0 Then
                                    RaiseEvent ErrorMesaj("Please select and add files and/or folders to archive")
                                    Exit Sub
                                End If
                            End If
                            ' Reached only after a successful compress. The upload form is not
                            ' given the archive name.
                            Dim f As New FTPandMail.FtpTransfer
                            f.WindowState = FormWindowState.Maximized
                            f.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
                            f.ControlBox = True
                            f.Show()
                        ' Mode 0 of WriteBatchScript writes a C1 command line with ArchiveName and
                        ' every file in FileReturns.
                        Case 9
                            If addfold.FileNos > 0 And addfold.ArchiveName <> Nothing Then
                                WriteBatchScript(0)
                            Else
                                If addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Please set the archive name!")
                                    Exit Sub
                                ElseIf addfold.FileNos = 0 Then
                                    RaiseEvent ErrorMesaj("Please select and add files and/or folders to archive")
                                    Exit Sub
                                End If
                            End If
                    End Select
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.DoNotCopyCopyingFromAFloppy
                    CgAnimation1.Play()
                Case 2
                    ''Bara cu 5 optiuni
                    Select Case e.Item.Index
                        Case 0
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            ''Selectez o arhiva
                            addfold.SelectArchive()
                            ' Only the length of the name is tested here, not whether the file
                            ' exists.
                            If addfold.ArchiveName.Length > 0 Then
                                Dim ah As New ArchiveHeader(addfold.ArchiveName)
                                ah.ReadArchive()
                                ah.PopulateFileList(LVFOP)
                                ah = Nothing
                            End If
                        Case 1
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingToAFolder
                            CgAnimation1.Play()
                            ''Selectez folder
                            addfold.BrowseFolder(LVFS, CheckBox1.Checked)
                        Case 2
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            ''Selectez fisiere
                            addfold.BrowseFiles(LVFS)
                        Case 3
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.MovingFilesIntoAFolder
                            CgAnimation1.Play()
                            addfold.ResetAll(LVFS)
                        Case 4
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                            CgAnimation1.Play()
                            ' A selection and an archive name are both needed. When either is
                            ' missing, the item does nothing and raises no message.
                            If addfold.FileNos > 0 And addfold.ArchiveName.Length > 0 Then
                                ''Comprim
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                CgAnimation1.Play()
                                cx = New CompressFiles()
                                rx = New CancelFrm()
                                rx.Show()
                                cx.CompressAddFiles(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, Me.AxzL)
                                cx = Nothing
                                rx.Close()
                                ' The listing is read again so it shows the files just added.
                                Dim ah As New ArchiveHeader(addfold.ArchiveName)
                                ah.ReadArchive()
                                ah.PopulateFileList(LVFOP)
                            End If
                    End Select
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.DoNotCopyCopyingFromAFloppy
                    CgAnimation1.Play()
                Case 3
                    ' Remove files: open an archive into LVFOP, check rows with items 1 and 2,
                    ' then item 3 removes the checked entries from the archive file.
                    Select Case e.Item.Index
                        Case 0
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            ''Selectez o arhiva
                            addfold.SelectArchive()
                            If addfold.ArchiveName.Length > 0 Then
                                Dim ah As New ArchiveHeader(addfold.ArchiveName)
                                ah.ReadArchive()
                                ah.PopulateFileList(LVFOP)
                                ah = Nothing
                            End If

                        Case 1
                            ''Selectez Toti
                            Dim m As Integer
                            ' Marks every row. The checked set is what item 3 later collects.
                            For m = 0 To LVFOP.Items.Count - 1
                                LVFOP.Items(m).Checked = True
                            Next
                        Case 2
                            ''Dechektez Toti
                            Dim m As Integer
                            For m = 0 To LVFOP.Items.Count - 1
                                LVFOP.Items(m).Checked = False
                            Next
                        Case 3
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesFromOneFolderToAnother
                            CgAnimation1.Play()
                            ' Indexes of the checked rows, in list order, passed to
                            ' RemoveFilesFromArchive.
                            Dim r() As Long
                            Dim ds As Integer = 0
                            Dim n As Integer
                            ' e.g. five rows with rows 1 and 3 checked give r = {1, 3} and ds = 2.
                            ' ReDim Preserve grows r by one slot per checked row and keeps the
                            ' earlier values.
                            For n = 0 To LVFOP.Items.Count - 1
                                If LVFOP.Items(n).Checked = True Then
                                    ReDim Preserve r(ds)
                                    r(ds) = n
                                    ds += 1
                                End If
                            Next
                            ' Removing every entry would leave an empty archive, so the request is
                            ' refused and the user is asked to pick fewer files.
                            If r.Length = LVFOP.Items.Count Then
                                DisplayMesaj("You select to remove all files from archive! Please select less files!")
                                Exit Sub
                            Else
                                If ds > 0 And addfold.ArchiveName.Length > 0 Then
                                    Dim ar As New ArchiveHeader(addfold.ArchiveName)
                                    ' The same header object then refills LVFOP, so the list shows
                                    ' what is left in the archive.
                                    ar.RemoveFilesFromArchive(r)
                                    ar.PopulateFileList(LVFOP)
                                End If
                            End If
                    End Select
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.DoNotCopyCopyingFromAFloppy
                    CgAnimation1.Play()
                Case 4
                    ' Extract: open an archive, check rows, pick a destination, then item 4
                    ' extracts only the checked entries.
                    Select Case e.Item.Index
                        Case 0
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            ''Selectez o arhiva
                            addfold.SelectArchive()
                            If addfold.ArchiveName.Length > 0 Then
                                Dim ah As New ArchiveHeader(addfold.ArchiveName)
                                ah.ReadArchive()
                                ah.PopulateFileList(LVFOP)
                                ah = Nothing
                            End If
                        Case 1
                            ''Selectez Toti
                            Dim m As Integer
                            For m = 0 To LVFOP.Items.Count - 1
                                LVFOP.Items(m).Checked = True
                            Next
                        Case 2
                            ''Dechektez Toti
                            Dim m As Integer
                            For m = 0 To LVFOP.Items.Count - 1
                                LVFOP.Items(m).Checked = False
                            Next
                        Case 3
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingToAFolder
                            CgAnimation1.Play()
                            ''Selectez destinatia pt extract
                            addfold.SelectFolder()
                        Case 4
                            ''Extract
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                            CgAnimation1.Play()
                            Dim r() As Integer
                            Dim ds As Integer = 0
                            Dim n As Integer
                            ' Same gathering as the remove item, but into an Integer array, the
                            ' type passed to DeCompressExtract.
                            For n = 0 To LVFOP.Items.Count - 1
                                If LVFOP.Items(n).Checked = True Then
                                    ReDim Preserve r(ds)
                                    r(ds) = n
                                    ds += 1
                                End If
                            Next
                            ' Clear discards the check marks, so the checked indexes are collected
                            ' into r before this point.
                            LVFOP.Items.Clear()
                            LVFOP.Columns.Clear()
                            LVFOP.Columns.Add("Name", 75, HorizontalAlignment.Left)
                            LVFOP.Columns.Add("Address", 425, HorizontalAlignment.Left)
                            LVFOP.Columns.Add("Extension", 50, HorizontalAlignment.Right)
                            LVFOP.Columns.Add("Attribute", 90, HorizontalAlignment.Left)
                            ' Extraction needs a destination folder, an archive and at least one
                            ' checked file.
                            If addfold.FolderName.Length > 0 And addfold.ArchiveName.Length > 0 And r.Length > 0 Then
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                cx = New CompressFiles()
                                rx = New CancelFrm()
                                rx.Show()
                                ' r holds row indexes from the header listing, gathered before the
                                ' list was cleared. DeCompressExtract therefore receives the
                                ' positions of the checked entries in that listing.
                                cx.DeCompressExtract(addfold.ArchiveName, addfold.FolderName, Me.AxzL, r)
                                rx.Close()
                                Lbltext.Text() = "Select an item from list then Right click for more options!"
                                cx = Nothing
                                stare = True
                            End If
                    End Select
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.DoNotCopyCopyingFromAFloppy
                    CgAnimation1.Play()
                Case 5 ''Bara C
                    ' Folder compress works on one folder at a time, because item 0 resets the
                    ' selection before browsing.
                    Select Case e.Item.Index
                        Case 0
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingToAFolder
                            CgAnimation1.Play()
                            addfold.ResetAll(LVFS)
                            ''Selectez folder
                            addfold.BrowseFolder(LVFS, CheckBox1.Checked)
                        Case 1
                            ''Resetez
                            addfold.ResetAll(LVFS)
                        Case 2
                            ''Comprim
                            If addfold.FileNos > 0 Then
                                Dim sarch As String
                                ' The archive name is TempFld with ".zxc" appended, e.g.
                                ' "C:\x\photos" gives "C:\x\photos.zxc".
                                sarch = addfold.TempFld & ".zxc"
                                addfold.ArchiveName = sarch
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                CgAnimation1.Play()
                                If addfold.FileNos > 0 And addfold.ArchiveName.Length > 0 Then
                                    ''Comprim
                                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                    CgAnimation1.Play()
                                    cx = New CompressFiles()
                                    rx = New CancelFrm()
                                    rx.Show()
                                    cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, Me.AxzL)
                                    cx = Nothing
                                    rx.Close()
                                End If
                            End If
                        Case 3
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.SaveArchive()
                        Case 4
                            ' Create archive at the name chosen with item 3. Like item 2, it shows
                            ' no message on success or when a value is missing.
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                            CgAnimation1.Play()
                            If addfold.FileNos > 0 And addfold.ArchiveName.Length > 0 Then
                                ''Comprim
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                CgAnimation1.Play()
                                cx = New CompressFiles()
                                rx = New CancelFrm()
                                rx.Show()
                                cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, Me.AxzL)
                                cx = Nothing
                                rx.Close()
                            End If

                        Case 5
                            ' Save as script: WriteScriptF receives ArchiveName and addfold.FN.
                            ' The success notice goes out through ErrorMesaj, and a missing value
                            ' is skipped without a message.
                            If addfold.FN.Length > 0 And addfold.ArchiveName.Length > 0 Then
                                ''Salvez Script
                                cx = New CompressFiles
                                cx.WriteScriptF(addfold.ArchiveName, addfold.FN)
                                cx = Nothing
                                RaiseEvent ErrorMesaj("Succsesfully save the script")
                            End If
                        Case 6
                            ' Mode 2 of WriteBatchScript writes a C2 line. The checks are ordered
                            ' so that an empty FN is reported before a missing archive name.
                            If addfold.FN.Length > 0 And addfold.ArchiveName.Length > 0 Then
                                WriteBatchScript(2)
                            ElseIf addfold.FN.Length = 0 Then
                                RaiseEvent ErrorMesaj("Please select the folder to compress!")
                            ElseIf addfold.ArchiveName.Length = 0 Then
                                RaiseEvent ErrorMesaj("Please set the archive name!")
                            End If
                    End Select
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.DoNotCopyCopyingFromAFloppy
                    CgAnimation1.Play()

                Case 6 ''ScriptC
                    ' Compress scripts: each item caption is a script file name, and a click runs
                    ' that script at once with the shared AxzL level. No FinishScript1 is raised
                    ' for these runs.
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                    CgAnimation1.Play()
                    ' The item caption is the script file name listed from the Scripts folder in
                    ' WOutlookBar1_BarClicked.
                    Dim fnames As String = e.Item.Caption
                    cx = New CompressFiles()
                    rx = New CancelFrm()
                    rx.Show()
                    ' The caption is only the name from FileInfo.Name, without the Scripts folder
                    ' path.
                    cx.RunScript(fnames, Me.AxzL)
                    rx.Close()
                    cx = Nothing
                Case 7
                    ' Decompress scripts, run the same way as bar 6.
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                    CgAnimation1.Play()
                    Dim fnamed As String = e.Item.Caption
                    cx = New CompressFiles()
                    rx = New CancelFrm()
                    rx.Show()
                    cx.RunScript(fnamed, Me.AxzL)
                    rx.Close()
                    cx = Nothing
                    ' Decompress scripts put files on disk, so the unpacked-files menu applies.
                    stare = True
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.DoNotCopyCopyingFromAFloppy
                    CgAnimation1.Play()
                Case 8
                    ' Folder compress scripts, run the same way as bar 6.
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                    CgAnimation1.Play()
                    Dim fnamef As String = e.Item.Caption
                    cx = New CompressFiles()
                    rx = New CancelFrm()
                    rx.Show()
                    cx.RunScript(fnamef, Me.AxzL)
                    rx.Close()
                    cx = Nothing
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.DoNotCopyCopyingFromAFloppy
                    CgAnimation1.Play()
                Case 9
                    ' Merge archives into ArchiveName. Items 0 to 3 merge native archives through
                    ' ArchiveHeader; items 4 to 7 merge Zip archives through ZipFiles. The item
                    ' numbers follow the eight Items.Add calls for bar 9 in initbar.
                    Select Case e.Item.Index
                        Case 0
                            'Adaugare arhive
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.BrowseFilesX(LVFS, True)
                        Case 1
                            'Resetare
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.MovingFilesIntoAFolder
                            CgAnimation1.Play()
                            addfold.ResetAll(LVFS)
                        Case 2
                            'Save Archive
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.SaveArchive()
                        Case 3
                            'Merge Archives
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesFromOneFolderToAnother
                            CgAnimation1.Play()
                            ' A merge needs at least two archives in the list and a target name.
                            If addfold.FileNos > 1 And addfold.ArchiveName <> Nothing Then
                                Dim ah As New ArchiveHeader(addfold.ArchiveName)
                                ' MergeArchives receives the source list and the target name. The
                                ' False argument is the only difference from the bar 10 merge. The
                                ' same header object then refills LVFOP from the target.
                                ah.MergeArchives(addfold.FileReturns, addfold.ArchiveName, False)
                                ah.PopulateFileList(LVFOP)
                            End If
                        Case 4
                            'Adaugare Zip
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.BrowseFilesZ(LVFS)
                        ' Select Case matches by value, so this Case 6 before Case 5 does not
                        ' change which item runs.
                        Case 6
                            'Save Zip
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.SaveArchiveZ()
                        Case 5
                            'Resetare
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.MovingFilesIntoAFolder
                            CgAnimation1.Play()
                            addfold.ResetAll(LVFS)
                        Case 7
                            ' Zip merge: the sources are combined into the folder sx, the
                            ' selection is rebuilt from sx, and a new Zip is written to
                            ' ArchiveName from it.
                            If addfold.FileReturns.Length < 1 Then
                                DisplayMesaj("Select 2 or more Zip compatible archives")
                                Exit Sub
                            End If
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                            CgAnimation1.Play()
                            Dim zp As New ZipFiles
                            Dim sx As String = zp.MergeArchives(addfold.FileReturns)
                            Dim sh As New Shredder
                            ' MergeArchives has already read FileReturns, so the reset comes after
                            ' it. AddFolder then refills FileReturns and FileNamess from sx for
                            ' CreateArchive.
                            addfold.ResetAll(LVFS)
                            addfold.AddFolder(sx, True)
                            zp.Show()
                            zp.CreateArchive(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName)
                            ' sx is the folder MergeArchives filled. It is shredded once the
                            ' merged Zip has been written from its files.
                            sh.DeleteFolder(sx, 2)
                    End Select
                Case 10
                    ' Same items as bar 9, but the native merge passes True to MergeArchives and
                    ' the Zip merge shreds the source files.
                    Select Case e.Item.Index
                        Case 0
                            'Adaugare arhive
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.BrowseFilesX(LVFS, True)
                        Case 1
                            'Resetare
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.MovingFilesIntoAFolder
                            CgAnimation1.Play()
                            addfold.ResetAll(LVFS)
                        Case 2
                            'Save Archive
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.SaveArchive()
                        Case 3
                            'Merge Archives
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesFromOneFolderToAnother
                            CgAnimation1.Play()
                            If addfold.FileNos > 1 And addfold.ArchiveName <> Nothing Then
                                Dim ah As New ArchiveHeader(addfold.ArchiveName)
                                ' Identical to the merge on bar 9 except that the last argument is
                                ' True.
                                ah.MergeArchives(addfold.FileReturns, addfold.ArchiveName, True)
                                ah.PopulateFileList(LVFOP)
                            End If
                        Case 4
                            'Adaugare Zip
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.BrowseFilesZ(LVFS)
                        Case 6
                            'Save Zip
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.SaveArchiveZ()
                        Case 5
                            'Resetare
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.MovingFilesIntoAFolder
                            CgAnimation1.Play()
                            addfold.ResetAll(LVFS)
                        Case 7
                            If addfold.FileReturns.Length < 1 Then
                                DisplayMesaj("Select 2 or more Zip compatible archives")
                                Exit Sub
                            End If
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                            CgAnimation1.Play()
                            Dim zp As New ZipFiles
                            Dim sx As String = zp.MergeArchives(addfold.FileReturns)
                            Dim sh As New Shredder
                            Dim i As Integer
                            ' The source archives are shredded while FileReturns still lists them.
                            ' The list is then rebuilt from the merged folder sx for
                            ' CreateArchive.
                            For i = 0 To addfold.FileReturns.Length - 1
                                sh.DeleteFile(addfold.FileReturns(i), 3)
                            Next
                            addfold.ResetAll(LVFS)
                            addfold.AddFolder(sx, True)
                            zp.Show()
                            zp.CreateArchive(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName)
                            sh.DeleteFolder(sx, 2)
                    End Select
                Case 11
                    ' Create a Zip archive: items 0 to 3 build the selection and set the name,
                    ' item 4 writes the archive with ZipFiles and shows it.
                    Select Case e.Item.Index
                        Case 0
                            'Adaugare Dosare
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingToAFolder
                            CgAnimation1.Play()
                            addfold.BrowseFolder(LVFS, CheckBox1.Checked)
                        Case 1
                            'Adaugare Fisiere
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.BrowseFiles(LVFS)
                        Case 2
                            'Save Zip
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.SaveArchiveZ()
                        Case 3
                            'Resetare
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.MovingFilesIntoAFolder
                            CgAnimation1.Play()
                            addfold.ResetAll(LVFS)
                        Case 4
                            'Create Archive
                            If addfold.FileNos > 0 And addfold.ArchiveName <> Nothing Then
                                ''comprim
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                CgAnimation1.Play()
                                ' zp is a local variable and not WithEvents, so no event it raises
                                ' is handled in this class.
                                Dim zp As New ZipFiles
                                zp.Show()
                                zp.CreateArchive(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName)
                                ' Lets the Zip window process pending messages before showarchive
                                ' runs.
                                Application.DoEvents()
                                zp.showarchive(addfold.ArchiveName)
                            Else
                                If addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Please set the archive name!")
                                ElseIf addfold.FileNos = 0 Then
                                    RaiseEvent ErrorMesaj("Please select and add files and/or folders to archive")
                                End If
                            End If
                    End Select
                Case 12
                    Select Case e.Item.Index
                        Case 0
                            'Selectez Zip ARCHIVE
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.SelectArchiveZ()
                        Case 1
                            'Select folder
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingToAFolder
                            CgAnimation1.Play()
                            ' Stores the destination that item 2 reads from FolderName.
                            addfold.SelectFolder()
                        Case 2
                            'Unpack archive
                            If addfold.FolderName <> Nothing And addfold.ArchiveName <> Nothing Then
                                ''extract
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                CgAnimation1.Play()
                                ' ExtractArchive writes into FolderName. zp is local, so no
                                ' FinishExtract handling follows, unlike the bar 13 conversion.
                                Dim zp As New ZipFiles
                                zp.Show()
                                zp.ExtractArchive(addfold.ArchiveName, addfold.FolderName)
                            Else
                                If addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Please select zip archive ")
                                ElseIf addfold.FileNos = 0 Then
                                    RaiseEvent ErrorMesaj("Please select destination folder")
                                End If
                            End If

                    End Select
                Case 13
                    ' Zip to native archive. Item 1 derives XArch from ZArch and converts; item 3
                    ' converts into the XArch already set. In both, ZipFiles extracts into a temp
                    ' folder named after the Zip, and FZIP2_FinishExtract compresses that folder
                    ' into XArch and deletes it.
                    Select Case e.Item.Index
                        Case 0
                            'Selectez Zip ARCHIVE
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.SelectArchiveZ()
                        Case 1
                            ' Keep name: XArch is rebuilt from ZArch on every click, so a name set
                            ' earlier with item 2 is replaced.
                            If addfold.ZArch <> Nothing Then
                                ' The last four characters are taken to be the extension with its
                                ' dot, e.g. "C:\in\pack.zip" becomes "C:\in\pack.zxc".
                                addfold.XArch = addfold.ZArch.Substring(0, addfold.ZArch.Length - 4) & ".zxc"
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                CgAnimation1.Play()
                                ' FZIP2 is the WithEvents field, not a local like zp elsewhere, so
                                ' FinishExtract reaches FZIP2_FinishExtract. The Dalvania archive
                                ' is written there, not here.
                                FZIP2 = New ZipFiles
                                FZIP2.Show()
                                ' The temp folder is named after the Zip file, e.g. "C:\Temp\" &
                                ' "pack" & "\" gives "C:\Temp\pack\".
                                Dim DestinationTemp As String = System.IO.Path.GetTempPath & System.IO.Path.GetFileNameWithoutExtension(addfold.ZArch) & "\"
                                FZIP2.ExtractArchive(addfold.ZArch, DestinationTemp)
                            Else
                                If addfold.ZArch = Nothing Then
                                    RaiseEvent ErrorMesaj("Please select Zip archive ")
                                End If
                            End If
                        Case 2
                            'Salvez Dalvania archive
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.SaveArchive()
                        Case 3
                            'Extract from existing Zip archive and convert in dalvania archive
                            If addfold.ZArch <> Nothing And addfold.XArch <> Nothing Then
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                CgAnimation1.Play()
                                FZIP2 = New ZipFiles
                                FZIP2.Show()
                                Dim DestinationTemp As String = System.IO.Path.GetTempPath & System.IO.Path.GetFileNameWithoutExtension(addfold.ZArch) & "\"
                                FZIP2.ExtractArchive(addfold.ZArch, DestinationTemp)
                            Else
                                If addfold.ZArch = Nothing Then
                                    RaiseEvent ErrorMesaj("Please select Zip archive ")
                                ElseIf addfold.XArch = Nothing Then
                                    RaiseEvent ErrorMesaj("Please save Dalvania archive")
                                End If
                            End If

                    End Select
                Case 14
                    ' Native archive to Zip, done in one pass here: unpack XArch into a temp
                    ' folder, rebuild the selection from it, write ZArch with ZipFiles, show it,
                    ' then delete the temp folder.
                    Select Case e.Item.Index
                        Case 0
                            'Selectez DALVANIA  ARCHIVE
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.SelectArchive()
                            If addfold.ArchiveName.Length > 0 Then
                                Dim ah As New ArchiveHeader(addfold.ArchiveName)
                                ah.ReadArchive()
                                ah.PopulateFileList(LVFOP)
                                ah = Nothing
                            End If
                        Case 1

                            If addfold.XArch <> Nothing Then
                                ' Same four-character rule the other way, e.g. "C:\out\pack.zxc"
                                ' becomes "C:\out\pack.zip".
                                addfold.ZArch = addfold.XArch.Substring(0, addfold.XArch.Length - 4) & ".zip"
                                ' e.g. XArch "C:\out\pack.zxc" with a temp path of "C:\Temp\"
                                ' gives "C:\Temp\pack\".
                                Dim DestinationTemp As String = System.IO.Path.GetTempPath() & System.IO.Path.GetFileNameWithoutExtension(addfold.XArch) & "\"
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                CgAnimation1.Play()
                                ''DESTRACTCARCHIVA
                                cx = New CompressFiles()
                                rx = New CancelFrm()
                                rx.Show()
                                ' DeCompress writes into the temp folder with the shared AxzL
                                ' object. stare is set afterwards, as after any unpack.
                                cx.DeCompress(addfold.XArch, DestinationTemp, Me.AxzL)
                                rx.Close()
                                cx = Nothing
                                stare = True
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.DoNotCopyCopyingFromAFloppy
                                CgAnimation1.Play()
                                ' The selection is cleared and rebuilt from the unpacked folder,
                                ' so CreateArchive packs the files just written there.
                                addfold.ResetAll(LVFS)
                                addfold.AddFolder(DestinationTemp, True)
                                FZIP2 = New ZipFiles()
                                FZIP2.Show()
                                ' CreateArchive reads the lists that AddFolder just filled.
                                ' DoEvents then lets the Zip window process pending messages
                                ' before showarchive runs.
                                FZIP2.CreateArchive(addfold.FileReturns, addfold.FileNamess, addfold.ZArch)
                                Application.DoEvents()
                                FZIP2.showarchive(addfold.ZArch)
                                ' The extracted copy is removed only after CreateArchive has
                                ' returned, because it is the source of the Zip. The True flag
                                ' deletes its subfolders too.
                                System.IO.Directory.Delete(DestinationTemp, True)
                                ' ResetAll is handed LVFOP here rather than LVFS.
                                addfold.ResetAll(LVFOP)
                            Else
                                If addfold.XArch = Nothing Then
                                    RaiseEvent ErrorMesaj("Please save Dalvania archive")
                                End If
                            End If
                        Case 2
                            'Salvez Zip archive
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SearchingForAFile
                            CgAnimation1.Play()
                            addfold.SaveArchiveZ()
                        ' Same conversion as item 1, but ZArch must already be set through item 2
                        ' instead of being derived from XArch.
                        Case 3
                            'Extract from existing dalvania archive and convert in zip archive
                            If addfold.ZArch <> Nothing And addfold.XArch <> Nothing Then
                                Dim DestinationTemp As String = System.IO.Path.GetTempPath() & System.IO.Path.GetFileNameWithoutExtension(addfold.XArch) & "\"
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                                CgAnimation1.Play()
                                ''DESTRACTCARCHIVA
                                cx = New CompressFiles()
                                rx = New CancelFrm()
                                rx.Show()
                                cx.DeCompress(addfold.XArch, DestinationTemp, Me.AxzL)
                                rx.Close()
                                cx = Nothing
                                stare = True
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.DoNotCopyCopyingFromAFloppy
                                CgAnimation1.Play()

                                addfold.ResetAll(LVFS)
                                addfold.AddFolder(DestinationTemp, True)
                                FZIP2 = New ZipFiles()
                                FZIP2.Show()
                                FZIP2.CreateArchive(addfold.FileReturns, addfold.FileNamess, addfold.ZArch)
                                Application.DoEvents()
                                FZIP2.showarchive(addfold.ZArch)
                                ' Same cleanup as item 1: the temp copy is removed only after the
                                ' Zip has been written.
                                System.IO.Directory.Delete(DestinationTemp, True)
                                addfold.ResetAll(LVFOP)
                            Else
                                If addfold.ZArch = Nothing Then
                                    RaiseEvent ErrorMesaj("Please select Zip archive ")
                                ElseIf addfold.XArch = Nothing Then
                                    RaiseEvent ErrorMesaj("Please save Dalvania archive")
                                End If
                            End If

                    End Select
            End Select
            ' Resets the animation after any item, unless an earlier Exit Sub left the handler.
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.DoNotCopyCopyingFromAFloppy
            CgAnimation1.Play()
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    Private Sub WOutlookBar1_BarClicked(ByVal sender As Object, ByVal e As LumiSoft.UI.Controls.WOutlookBar.BarClicked_EventArgs) Handles WOutlookBar1.BarClicked
        ' Runs when a bar header is clicked. Help opens its own window and returns. Every other
        ' bar starts from a new selection, and bars 6, 7 and 8 rebuild their items from the
        ' Scripts folder, so scripts saved in the meantime appear on the next click.
        Try
            ' Help is bar 15. It opens modally and returns before the selection is reset, so the
            ' current state survives.
            If e.Bar.Index = 15 Then
                ' Helpfrm opens with ShowDialog, so this handler waits until it closes before Exit
                ' Sub.
                Dim h As New Helpfrm(1)
                h.FormBorderStyle = FormBorderStyle.Sizable
                h.WindowState = FormWindowState.Normal
                h.ShowDialog()
                Exit Sub
            End If
            ' Every other bar starts from an empty selection, empty lists and a new AddFolder.
            addfold.ResetAll(LVFS)
            LVFS.Items.Clear()
            LVFOP.Items.Clear()
            addfold = Nothing
            ' Assigning a new instance to the WithEvents field moves the Handles bindings to it.
            ' The UpdatingFileList, UpdatePercent and EFolderSelect handlers then listen to the
            ' fresh AddFolder, and the old one no longer reaches this control.
            addfold = New AddFolder()
            Lbltext.Text() = "File progress"
            ' Lbltext returns to its idle caption and AxP to 100, the starting display for each
            ' bar.
            AxP.Value = 100
            ' The new bar's LVFOP starts as an archive listing, so a right click offers
            ' ContextMenu2 again.
            stare = False
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.DoNotCopyCopyingFromAFloppy
            CgAnimation1.Play()
            Dim i, j As Integer
            Dim k As Integer
            If e.Bar.Index = 6 Then
                ' The Scripts folder is looked up under Application.StartupPath, the folder of the
                ' running executable, not the current directory.
                Dim diDir As DirectoryInfo = New DirectoryInfo(Application.StartupPath & "\Scripts\")
                Dim fia() As FileInfo
                If diDir.Exists = True Then
                    ' A three-letter extension pattern also matches longer extensions that start
                    ' with "xsc" on Windows.
                    fia = diDir.GetFiles("*.xsc")
                Else
                    ' GetFiles would throw on a missing folder, so the Scripts folder is created
                    ' first and then yields an empty list.
                    diDir.Create()
                    fia = diDir.GetFiles("*.xsc")
                End If
                Dim s As String
                ' Items are cleared before the loop, so repeated clicks do not add duplicate
                ' entries.
                WOutlookBar1.Bars(6).Items.Clear()
                For k = 0 To fia.Length - 1
                    s = fia(k).Name
                    ' The first letter of the script file name decides its bar: C for compress, D
                    ' for decompress, F for folder compress.
                    If s.Substring(0, 1) = "C" Then
                        ' The first-letter test is case sensitive: "Cbackup.xsc" is listed here,
                        ' but "cbackup.xsc" appears on no bar. The second argument to Add is the
                        ' image index.
                        WOutlookBar1.Bars(6).Items.Add(s, 9)
                    End If
                Next
            End If
            If e.Bar.Index = 7 Then
                Dim diDir As DirectoryInfo = New DirectoryInfo(Application.StartupPath & "\Scripts\")
                Dim fia() As FileInfo
                If diDir.Exists = True Then
                    fia = diDir.GetFiles("*.xsc")
                Else
                    diDir.Create()
                    fia = diDir.GetFiles("*.xsc")
                End If
                Dim s2 As String
                WOutlookBar1.Bars(7).Items.Clear()
                For j = 0 To fia.Length - 1
                    s2 = fia(j).Name
                    ' Only names starting with an upper-case D reach bar 7. The list is rebuilt on
                    ' each click.
                    If s2.Substring(0, 1) = "D" Then
                        WOutlookBar1.Bars(7).Items.Add(s2, 9)
                    End If
                Next
            End If
            If e.Bar.Index = 8 Then
                Dim diDir As DirectoryInfo = New DirectoryInfo(Application.StartupPath & "\Scripts\")
                Dim fia() As FileInfo
                If diDir.Exists = True Then
                    fia = diDir.GetFiles("*.xsc")
                Else
                    diDir.Create()
                    fia = diDir.GetFiles("*.xsc")
                End If
                Dim s2 As String
                WOutlookBar1.Bars(8).Items.Clear()
                For i = 0 To fia.Length - 1
                    s2 = fia(i).Name
                    ' Only names starting with an upper-case F reach bar 8, on the same rule as
                    ' bars 6 and 7.
                    If s2.Substring(0, 1) = "F" Then
                        WOutlookBar1.Bars(8).Items.Add(s2, 9)
                    End If
                Next
            End If

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    Private Sub initbar()
        ' Builds the bar layout once, from New. The order of the Bars.Add and Items.Add calls is
        ' the contract that WOutlookBar1_ItemClicked depends on. Bars 6, 7 and 8 get no items here
        ' because WOutlookBar1_BarClicked fills them from the Scripts folder, and Help gets none.
        ' Because this runs inside New, no caller can have attached to ErrorMesaj yet, so an error
        ' raised here reaches no listener.
        Try
            CgAnimation1.Stop()
            ' Replaces the designer image list. The numbers passed to Items.Add below index into
            ' imageList10.
            WOutlookBar1.ImageList = imageList10
            WOutlookBar1.ImageListSmall = imageList10
            ' Bars.Add order gives the bar index used in WOutlookBar1_ItemClicked and
            ' WOutlookBar1_BarClicked, and 15 for Help.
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
            Dim i As Integer
            ' Style is set for bars 0 to 14 only, leaving the Help bar as added.
            For i = 0 To 14
                WOutlookBar1.Bars(i).ItemsStyle = LumiSoft.UI.Controls.WOutlookBar.ItemsStyle.LargeIcons
            Next
            ''-------------------------------''
            ''Specific el bara                  ''
            ''-------------------------------''
            ''Item1 - Unpack an archive     ''
            ''-------------------------------''
            WOutlookBar1.Bars(0).Items.Add("Select archive", 14)
            ' Items.Add order gives the item index that WOutlookBar1_ItemClicked switches on.
            WOutlookBar1.Bars(0).Items.Add("Unpack to current folder", 17)
            WOutlookBar1.Bars(0).Items.Add("Select destination folder", 0)
            WOutlookBar1.Bars(0).Items.Add("Unpack selected archive", 10)
            WOutlookBar1.Bars(0).Items.Add("Save as a new script", 12)
            WOutlookBar1.Bars(0).Items.Add("Unpack and burn to CD", 19)
            WOutlookBar1.Bars(0).Items.Add("Save as batch script (.bat)", 21)
            ''-------------------------------''
            ''Specific el bara                  ''
            ''-------------------------------''
            ''Item2 - Create a new archive  ''
            ''-------------------------------''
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
            ''-------------------------------''
            ''Specific el bara                  ''
            ''-------------------------------''
            ''Item3- Add files and folders ''
            ''-------------------------------''
            WOutlookBar1.Bars(2).Items.Add("Open existing archive", 14)
            WOutlookBar1.Bars(2).Items.Add("Select folder to add to archive", 0)
            WOutlookBar1.Bars(2).Items.Add("Select files to add to archive", 1)
            WOutlookBar1.Bars(2).Items.Add("Reset selection list", 4)
            WOutlookBar1.Bars(2).Items.Add("Add selected files and folders to archive", 10)
            ''-------------------------------''
            ''Specific el bara                  ''
            ''-------------------------------''
            ''Item 4- Remove files from archive ''
            ''-------------------------------''
            WOutlookBar1.Bars(3).Items.Add("Open existing archive", 14)
            WOutlookBar1.Bars(3).Items.Add("Select all", 16)
            WOutlookBar1.Bars(3).Items.Add("Unselect all", 15)
            WOutlookBar1.Bars(3).Items.Add("Remove selected files from archive", 10)
            ''-------------------------------''
            ''Specific el bara                  ''
            ''-------------------------------''
            ''Item 5- Extract files from    ''
            ''archive                                  ''
            ''-------------------------------''
            WOutlookBar1.Bars(4).Items.Add("Open existing archive", 14)
            WOutlookBar1.Bars(4).Items.Add("Select all", 16)
            WOutlookBar1.Bars(4).Items.Add("Unselect all", 15)
            WOutlookBar1.Bars(4).Items.Add("Select destination folder", 0)
            WOutlookBar1.Bars(4).Items.Add("Extract selected files from archive", 10)
            ''-------------------------------''
            ''Specific el bara                  ''
            ''-------------------------------''
            ''Item 6                                   ''
            ''-------------------------------''
            WOutlookBar1.Bars(5).Items.Add("Select and add folder to archive", 0)
            WOutlookBar1.Bars(5).Items.Add("Reset selection list", 4)
            WOutlookBar1.Bars(5).Items.Add("Create archive in selected folder parent", 17)
            WOutlookBar1.Bars(5).Items.Add("Set the archive name and address", 14)
            WOutlookBar1.Bars(5).Items.Add("Create archive", 10)
            WOutlookBar1.Bars(5).Items.Add("Save as a new script", 12)
            WOutlookBar1.Bars(5).Items.Add("Save as batch script (.bat)", 21)
            ''-------------------------------''
            ''Specific el bara                  ''
            ''-------------------------------''
            ''Item 10                                ''
            ''-------------------------------''
            WOutlookBar1.Bars(9).Items.Add("Add existing Dalvania archive", 1)
            WOutlookBar1.Bars(9).Items.Add("Reset selection list", 4)
            WOutlookBar1.Bars(9).Items.Add("Set the archive name and address", 14)
            WOutlookBar1.Bars(9).Items.Add("Merge selected Dalvania archives", 10)
            WOutlookBar1.Bars(9).Items.Add("Add existing Zip archive", 1)
            WOutlookBar1.Bars(9).Items.Add("Reset selection list", 4)
            WOutlookBar1.Bars(9).Items.Add("Set the archive name and address", 14)
            WOutlookBar1.Bars(9).Items.Add("Merge selected Zip compatible archives", 10)
            ''-------------------------------''
            ''Specific el bara                  ''
            ''-------------------------------''
            ''Item 11                                ''
            ''-------------------------------''
            WOutlookBar1.Bars(10).Items.Add("Add existing Dalvania archive", 1)
            WOutlookBar1.Bars(10).Items.Add("Reset selection list", 4)
            WOutlookBar1.Bars(10).Items.Add("Set the archive name and address", 14)
            WOutlookBar1.Bars(10).Items.Add("Merge selected Dalvania archives", 10)
            WOutlookBar1.Bars(10).Items.Add("Add existing Zip compatible archive", 1)
            WOutlookBar1.Bars(10).Items.Add("Reset selection list", 4)
            WOutlookBar1.Bars(10).Items.Add("Set the archive name and address", 14)
            WOutlookBar1.Bars(10).Items.Add("Merge selected Zip compatible archives", 10)
            ''-------------------------------''
            ''Specific el bara                  ''
            ''-------------------------------''
            ''Item 12                                ''
            ''-------------------------------''
            WOutlookBar1.Bars(11).Items.Add("Select and add a folder to archive", 0)
            WOutlookBar1.Bars(11).Items.Add("Select and add files to archive", 1)
            WOutlookBar1.Bars(11).Items.Add("Set the archive name and address", 14)
            WOutlookBar1.Bars(11).Items.Add("Reset selection list", 4)
            WOutlookBar1.Bars(11).Items.Add("Create Zip archive", 10)
            ''-------------------------------''
            ''Specific el bara                  ''
            ''-------------------------------''
            ''Item 13                                ''
            ''-------------------------------''
            WOutlookBar1.Bars(12).Items.Add("Select Zip archive", 14)
            WOutlookBar1.Bars(12).Items.Add("Select destination folder", 0)
            WOutlookBar1.Bars(12).Items.Add("Unpack Zip archive", 10)
            ''-------------------------------''
            ''Specific el bara                  ''
            ''-------------------------------''
            ''Item 14                                 ''
            ''-------------------------------''
            WOutlookBar1.Bars(13).Items.Add("Select Zip archive", 14)
            WOutlookBar1.Bars(13).Items.Add("Kepp name and convert Zip archive into a Dalvania archive", 10)
            WOutlookBar1.Bars(13).Items.Add("Set Dalvania archive name and address", 14)
            WOutlookBar1.Bars(13).Items.Add("Convert Zip archive into a Dalvania archive", 10)
            ''-------------------------------''
            ''Specific el bara                  ''
            ''-------------------------------''
            ''Item 15                                ''
            ''-------------------------------''
            WOutlookBar1.Bars(14).Items.Add("Select Dalvania  archive", 14)
            WOutlookBar1.Bars(14).Items.Add("Kepp name and convert Dalvania archive into a Zip archive", 10)
            WOutlookBar1.Bars(14).Items.Add("Set Zip archive name and address", 14)
            WOutlookBar1.Bars(14).Items.Add("Convert Dalvania archive into a Zip archive", 10)
            ''-------------------------------''
            ''Instalez si Menul dropdown      ''
            ''-------------------------------''
            Me.ToolBar1.Buttons(0).DropDownMenu = Me.ContextMenu1
            ' Toolbar button 0 drops down ContextMenu1, the menu LVFS shows, and button 1 drops
            ' down ContextMenu2, the menu LVFOP shows for an archive listing. Either menu can open
            ' without a right click, and its Popup handler still runs.
            Me.ToolBar1.Buttons(1).DropDownMenu = Me.ContextMenu2
            ' The control opens on the create-archive bar.
            WOutlookBar1.ActiveBar = WOutlookBar1.Bars(1)
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    ''''Zip FIle Finish
    Private Sub FZIP2_FinishExtract(ByVal DestinationFolder As String) Handles FZIP2.FinishExtract
        ' Second half of the bar 13 conversion, run when FZIP2 reports that extraction into
        ' DestinationFolder is done. The extracted folder is added to the selection and compressed
        ' into XArch. The folder is then deleted, and the new archive is listed in LVFOP.
        Try
            ''Compress
            addfold.AddFolder(DestinationFolder, True)
            ' The Zip window is closed before compressing the extracted folder into XArch.
            FZIP2.Close()
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
            CgAnimation1.Play()
            cx = New CompressFiles()
            rx = New CancelFrm()
            rx.Show()
            ' compress writes to XArch, not to ArchiveName, which is updated only after the run.
            cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.XArch, Me.AxzL)
            cx = Nothing
            rx.Close()
            ' The extracted folder and its subfolders are removed only after compress has
            ' returned.
            System.IO.Directory.Delete(DestinationFolder, True)
            ' The new archive becomes the current one so its listing can be shown below.
            addfold.ArchiveName = addfold.XArch
            ' The listing is shown only if compress left a file at XArch.
            If File.Exists(addfold.ArchiveName) = True Then
                Dim ah As New ArchiveHeader(addfold.ArchiveName)
                ah.ReadArchive()
                ah.PopulateFileList(LVFOP)
                ah = Nothing
            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    Private Sub addfold_UpdatingFileList(ByVal Mesaj As String) Handles addfold.UpdatingFileList
        ' Shows addfold's status text in Lbltext, the same label that cx progress text uses, so
        ' the label shows whichever message came last.
        Lbltext.Text = Mesaj
    End Sub
    Private Sub addfold_UpdatePercent(ByVal Percent As Integer) Handles addfold.UpdatePercent
        ''Seteaza progresul fisierului despre arhiva
        If Percent <= 100 Then
            Me.AxP.Value = Percent
        End If
    End Sub
    Private Sub cx_CompressFileProgres(ByVal Mesaj As String) Handles cx.CompressFileProgres
        Lbltext.Text = Mesaj
    End Sub
    Private Sub cx_CompressFilesProgres(ByVal Perc As Integer) Handles cx.CompressFilesProgres
        ' Unlike addfold_UpdatePercent, Perc goes to AxP without a range check.
        AxP.Value = Perc
    End Sub
    Private Sub rx_CancelUser() Handles rx.CancelUser
        ' Relies on cx still being set while the cancel window is open.
        cx.CancelD = True
    End Sub
    Private Sub cx_AddFilesToList(ByVal FilePath As String) Handles cx.AddFilesToList
        ' Adds one row to LVFOP for each file that cx reports during an unpack or extract.
        Try
            Dim bkColor As Color
            ' Rows alternate by position: even index gets WhiteSmoke, odd gets Gainsboro.
            Dim index As Integer = Me.LVFOP.Items.Count
            ' e.g. with three rows already listed, index is 3 and the new row is Gainsboro. The
            ' first row, index 0, is WhiteSmoke.
            If index Mod 2 = 0 Then
                bkColor = Color.WhiteSmoke
            Else
                bkColor = Color.Gainsboro
            End If
            ' FileInfo supplies Name, FullName, Extension and Attributes for the path cx passes,
            ' so the row describes the file as it is on disk.
            Dim fs As New IO.FileInfo(FilePath)
            ' Column order must match the one built before each unpack. Column 1 holds the full
            ' path that the ContextMenu3 items read back.
            Dim itmp As New ListViewItem(New String() {fs.Name, fs.FullName, fs.Extension, fs.Attributes.ToString()}, 3)
            itmp.BackColor = bkColor
            itmp.ImageIndex = 0
            Me.LVFOP.Items.Add(itmp)
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' Maps the spinner to AxzL.Level, the level every compress call in this class passes on,
        ' and updates both labels and Axlc. e.g. a value of 4, which has no named member below,
        ' shows "Compression Level: 4" with no suffix.
        Try
            ' NumericUpDown1 limits the level to 0 through 9. Only 0, 1, 3, 6 and 9 get a
            ' description.
            Dim lvl As Integer = Convert.ToInt32(NumericUpDown1.Value)
            Dim mesaj As String = "Compression Level: " & lvl
            ' Each test stands alone rather than using ElseIf, so a value that matches no member
            ' leaves the message without a suffix.
            If lvl = ZLIBTOOLLib.enumCompressionLevel.None Then mesaj = mesaj & " (none)"
            If lvl = ZLIBTOOLLib.enumCompressionLevel.Fastest Then mesaj = mesaj & " (fastest)"
            If lvl = ZLIBTOOLLib.enumCompressionLevel.Fast Then mesaj = mesaj & " (fast)"
            If lvl = ZLIBTOOLLib.enumCompressionLevel.Standard Then mesaj = mesaj & " (standard)"
            If lvl = ZLIBTOOLLib.enumCompressionLevel.Maximum Then mesaj = mesaj & " (maximum)"
            Label4.Text = mesaj
            Axlc.Value = lvl
            ' The integer is cast straight to the enum, so members are taken by their numeric
            ' value.
            Me.AxzL.Level = CType(lvl, ZLIBTOOLLib.enumCompressionLevel)
            ' Reads the level back from AxzL, so the label shows what the control holds.
            Label3.Text = "Compression level: " & CInt(AxzL.Level)
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Opens the selected LVFS file with its shell association. With any other selection count,
        ' nothing happens.
        Try
            If LVFS.SelectedItems.Count = 1 Then
                ' SubItems(1) is the File Path column. Process.Start opens the file through its
                ' shell association.
                Dim fn As String = LVFS.SelectedItems(0).SubItems(1).Text
                System.Diagnostics.Process.Start(fn)
            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' With no selected row, SelectedItems(0) throws and the Catch reports it through
        ' ErrorMesaj.
        Try
            ' The path is quoted so a path with spaces stays one argument.
            Dim s As String = """" & LVFS.SelectedItems(0).SubItems(1).Text & """"
            System.Diagnostics.Process.Start("wordpad.exe", s)
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' Opens Explorer on the folder that holds the selected file; the folder is passed, not the
        ' file.
        Try
            Dim fInfo As New FileInfo(LVFS.SelectedItems(0).SubItems(1).Text)
            Dim s As String = """" & fInfo.DirectoryName & """"
            System.Diagnostics.Process.Start("explorer.exe", s)
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Try
            ' addfold drops the entry and rebuilds LVFS from what is left.
            Dim index As Integer = LVFS.SelectedItems(0).Index
            addfold.RemoveFile(index, LVFS)
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' Opens the current archive file itself in WordPad. Nothing happens while the name is
        ' empty.
        Try
            If addfold.ArchiveName.Length > 0 Then
                Dim s As String = """" & addfold.ArchiveName & """"
                System.Diagnostics.Process.Start("wordpad.exe", s)
            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' Opens Explorer on the folder that holds the current archive.
        Try
            If addfold.ArchiveName.Length > 0 Then
                Dim fInfo As New FileInfo(addfold.ArchiveName)
                Dim s As String = """" & fInfo.DirectoryName & """"
                System.Diagnostics.Process.Start("explorer.exe", s)
            End If

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    Private Sub LVFS_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVFS.MouseUp
        ' A right click shows ContextMenu1 only when exactly one row is selected. The empty Catch
        ' drops any error without a message.
        Try
            If e.Button = MouseButtons.Right Then
                If LVFS.SelectedItems.Count = 1 Then
                    ContextMenu1.Show(LVFS, New Point(e.X, e.Y))
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub LVFOP_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVFOP.MouseUp
        ' Shows a context menu only for a single selected row. Errors are dropped by the empty
        ' Catch.
        Try
            If e.Button = MouseButtons.Right Then
                If LVFOP.SelectedItems.Count = 1 Then
                    ' stare decides which menu fits the list: ContextMenu2 for an archive listing,
                    ' ContextMenu3 for files already unpacked to disk.
                    If stare = False Then
                        ContextMenu2.Show(LVFOP, New Point(e.X, e.Y))
                    Else
                        ContextMenu3.Show(LVFOP, New Point(e.X, e.Y))
                    End If
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        ' Runs each time ContextMenu1 opens, whether from a right click on LVFS or from toolbar
        ' button 0. Its items are enabled only for a single selected row.
        Try
            If LVFS.SelectedItems.Count <> 1 Then
                Dim i As Integer
                ' All seven entries, separators included, are disabled when the selection is not
                ' exactly one row.
                For i = 0 To 6
                    ContextMenu1.MenuItems(i).Enabled = False
                Next
            Else
                Dim i As Integer
                For i = 0 To 6
                    ContextMenu1.MenuItems(i).Enabled = True
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ContextMenu2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu2.Popup
        ' Enables or disables the first three items together, depending on whether an archive name
        ' is set.
        Try
            ' Without an archive name the archive menu items have nothing to act on.
            If addfold.ArchiveName.Length = 0 Then
                Dim i As Integer
                For i = 0 To 2
                    ContextMenu2.MenuItems(i).Enabled = False
                Next
            Else
                Dim i As Integer
                For i = 0 To 2
                    ContextMenu2.MenuItems(i).Enabled = True
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ContextMenu3_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu3.Popup
        Try
            If stare = (False) Then
                Dim i As Integer
                For i = 0 To 6
                    ContextMenu3.MenuItems(i).Enabled = False
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ' Opens the selected unpacked file with its shell association.
        Try
            If LVFOP.SelectedItems.Count = 1 Then
                ' SubItems(1) is the full path column written by cx_AddFilesToList.
                Dim fn As String = LVFOP.SelectedItems(0).SubItems(1).Text
                System.Diagnostics.Process.Start(fn)
            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        ' Opens Explorer on the folder holding the selected unpacked file. Errors are dropped by
        ' the empty Catch.
        Try
            If LVFOP.SelectedItems.Count = 1 Then
                Dim fn As String = LVFOP.SelectedItems(0).SubItems(1).Text
                Dim fInfo As New FileInfo(fn)
                Dim s As String = """" & fInfo.DirectoryName & """"
                System.Diagnostics.Process.Start("explorer.exe", s)
            End If
        Catch
        End Try
    End Sub
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        ' Opens the selected unpacked file in WordPad, with the path quoted so that spaces
        ' survive.
        Try
            If LVFOP.SelectedItems.Count = 1 Then
                Dim fn As String = LVFOP.SelectedItems(0).SubItems(1).Text
                Dim s As String = """" & fn & """"
                System.Diagnostics.Process.Start("wordpad.exe", s)
            End If
        Catch
        End Try
    End Sub
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        ' Deletes the selected unpacked file after confirmation and then removes its row. The row
        ' index is read before the dialog, so the row removed is the one whose path was shown.
        Try
            If LVFOP.SelectedItems.Count = 1 Then
                Dim fn As String = LVFOP.SelectedItems(0).SubItems(1).Text
                Dim index As Integer = LVFOP.SelectedItems(0).Index
                ' vbYesNo Or vbInformation combines the button set and the icon flag into one
                ' style value.
                If MsgBox("Are you sure you want to delete: " & fn & " ? Press yes to delete!", vbYesNo Or vbInformation) = MsgBoxResult.Yes Then
                    ' Deletes the extracted file on disk, not the entry in the archive, and only
                    ' after a Yes answer.
                    File.Delete(fn)
                    LVFOP.Items(index).Remove()
                End If
            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    Private Sub WriteBatchScript(ByVal u As Integer)
        ' Builds a .bat file that runs this executable in one of three modes and saves it where
        ' the user chooses. u picks the mode: 0 writes C1 for bar 1, 1 writes D1 for bar 0, 2
        ' writes C2 for bar 5. The lines before the command echo a title and the paths. BatchText
        ' escapes each path, unquoted for echo and quoted for arguments.
        Try

        Dim script As String
        ' The header lines set the console title and colour and turn echo off before any path is
        ' echoed.
        script = "Title Dalvania Securiy Suite" & vbCrLf
        script = script & "Color 4F" & vbCrLf
        script = script & "echo off" & vbCrLf
        script = script & "cls" & vbCrLf
        script = script & "Echo Starting Dalvania Security Suite" & vbCrLf
        script = script & "Echo Runing script..." & vbCrLf
        script = script & "Echo Press cancel to abort " & vbCrLf
        Dim pr As String = """" & Application.ExecutablePath & """"
        Dim i, j, k As Integer
        Dim param As String
        Select Case u
            Case 0
                ' C1 takes the archive name followed by every file in FileReturns, each as its own
                ' quoted argument.
                param = " C1"
                param = param & " " & """" & BatchText(addfold.ArchiveName, True) & """"
                script = script & "Echo Script type: Create archive " & vbCrLf
                script = script & "Echo Archive name:  " & BatchText(addfold.ArchiveName, False) & vbCrLf
                script = script & "Echo Archive content:  " & vbCrLf
                ' e.g. archive C:\a.zxc with files C:\x.txt and C:\y.txt gives the tail C1
                ' "C:\a.zxc" "C:\x.txt" "C:\y.txt".
                For i = 0 To addfold.FileReturns.Length - 1
                    script = script & "Echo " & BatchText(addfold.FileReturns(i), False) & vbCrLf
                    param = param & " " & """" & BatchText(addfold.FileReturns(i), True) & """"
                Next
            Case 1
                script = script & "Echo Script type: Unpack archive " & vbCrLf
                script = script & "Echo Archive name:  " & BatchText(addfold.ArchiveName, False) & vbCrLf
                script = script & "Echo Unpack to:  " & BatchText(addfold.FolderName, False) & vbCrLf
                ' D1 takes the archive followed by the destination folder.
                param = " D1"
                param = param & " " & """" & BatchText(addfold.ArchiveName, True) & """"
                param = param & " " & """" & BatchText(addfold.FolderName, True) & """"
            Case 2
                script = script & "Echo Script type: Folder compress " & vbCrLf
                script = script & "Echo Archive name:  " & BatchText(addfold.ArchiveName, False) & vbCrLf
                script = script & "Echo Folder archived:  " & BatchText(addfold.FN, False) & vbCrLf
                ' C2 takes the archive followed by the folder in FN.
                param = " C2"
                param = param & " " & """" & BatchText(addfold.ArchiveName, True) & """"
                param = param & " " & """" & BatchText(addfold.FN, True) & """"
        End Select
        ' The command line is the quoted executable path, the mode token, then quoted paths, e.g.
        ' "C:\App\app.exe" D1 "C:\a.zxc" "C:\out".
        Dim direct As String = script & pr & param & vbCrLf
        direct = direct & "Echo Finish" & vbCrLf
        Dim s As New SaveFileDialog()
        s.AddExtension = True
        s.Filter = "Batch files|*.bat"
        s.CheckFileExists = False
        s.ShowDialog()
        Dim filesn As String = s.FileName
        ' A cancelled dialog leaves FileName empty, and nothing is written.
        If filesn = String.Empty Then Exit Sub
        ' An existing file gets a three-way choice: Yes appends, No replaces, and Cancel asks for
        ' another name.
        If System.IO.File.Exists(filesn) = True Then
            Dim mb As New MsgBoxResult
            ' With vbYesNoCancel, closing the box with its close button returns Cancel, which
            ' restarts the save.
            mb = MsgBox("The file already exist. If you to add current script to selected script (combine them) then press YES, if you want to replace selected script with current script press NO, if you want to change script name press CANCEl button!", vbYesNoCancel Or vbInformation)
            If mb = MsgBoxResult.Cancel Then ''reintru
                ' Cancel starts over with a new dialog. When that call returns, this one has
                ' nothing left to do.
                WriteBatchScript(u)
            ElseIf mb = MsgBoxResult.No Then
                ''sterg
                System.IO.File.Delete(filesn)
                ' The delete above matters: Binary mode opens an existing file without truncating
                ' it, so a shorter script written over a longer one would leave the old tail
                ' behind. FreeFile returns an unused file number for FileOpen.
                i = FreeFile()
                FileOpen(i, filesn, OpenMode.Binary, OpenAccess.ReadWrite) ''creez
                ' In Binary mode FilePut writes the string's characters with no length prefix, so
                ' the file holds only the script text.
                FilePut(i, direct)
                FileClose(i)
                RaiseEvent ErrorMesaj("Sucssesfully created " & filesn)
            ElseIf mb = MsgBoxResult.Yes Then
                ''adaug
                j = FreeFile()
                FileOpen(j, filesn, OpenMode.Binary, OpenAccess.ReadWrite)
                direct = vbCrLf & direct
                ' Binary positions are 1-based, so LOF + 1 is the first byte after the current
                ' end. The leading vbCrLf keeps the appended script on a new line.
                FilePut(j, direct, LOF(j) + 1)
                FileClose(j)
                RaiseEvent ErrorMesaj("Sucssesfully add to: " & filesn)
            End If

        Else
            ' No file exists yet: FileOpen creates it and the script is written from the start.
            k = FreeFile()
            FileOpen(k, filesn, OpenMode.Binary, OpenAccess.ReadWrite) ''creez
            FilePut(k, direct)
            FileClose(k)
            RaiseEvent ErrorMesaj("Sucssesfully created " & filesn)
        End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Escapes a path for a batch file. % is doubled everywhere. ^ and &amp; are escaped only for
    ''' unquoted echo text, since inside quotes they are literal. e.g. "50%&amp;up" gives
    ''' "50%%^&amp;up" unquoted and "50%%&amp;up" quoted.
    ''' </summary>
    Private Function BatchText(ByVal s As String, ByVal quoted As Boolean) As String
        ' Nothing is returned unchanged instead of calling Replace on it.
        If s Is Nothing Then Return s
        ' % is doubled even for quoted arguments, because cmd expands %name% inside quotes as
        ' well.
        s = s.Replace("%", "%%")
        ' ^ is doubled before & is escaped, otherwise the ^ added in front of & would be doubled
        ' as well.
        If Not quoted Then s = s.Replace("^", "^^").Replace("&", "^&")
        Return s
    End Function

    ''' <summary>
    ''' The unpack runs here only when UnpackDirect(filename) set StareX. Folder picks from the bar
    ''' items do nothing here.
    ''' </summary>
    Private Sub addfold_EFolderSelect(ByVal B As Boolean) Handles addfold.EFolderSelect
        ''Este apelat deoarece nu a fost selectat folderul inainte de unpack
        If StareX = False Then

        Else
            ' StareX is cleared first, whether or not a folder was picked, so each
            ' UnpackDirect(filename) call leads to at most one unpack.
            StareX = False
            If B = True Then
                Try
                    ' Same unpack as bar 0 item 3, into the folder just picked. stare is set
                    ' afterwards so the list offers ContextMenu3.
                    If addfold.ArchiveName <> Nothing Then
                        LVFOP.Items.Clear()
                        LVFOP.Columns.Clear()
                        LVFOP.Columns.Add("Name", 75, HorizontalAlignment.Left)
                        LVFOP.Columns.Add("Address", 425, HorizontalAlignment.Left)
                        LVFOP.Columns.Add("Extension", 50, HorizontalAlignment.Right)
                        LVFOP.Columns.Add("Attribute", 90, HorizontalAlignment.Left)
                        CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.CopyingFilesMovingToAFolder
                        CgAnimation1.Play()
                        ''Unpack
                        cx = New CompressFiles()
                        rx = New CancelFrm()
                        rx.Show()
                        cx.DeCompress(addfold.ArchiveName, addfold.FolderName, Me.AxzL)
                        rx.Close()
                        Lbltext.Text() = "Select an item from list then Right click for more options!"
                        cx = Nothing
                        stare = True
                    Else
                        If addfold.ArchiveName = Nothing Then
                            RaiseEvent ErrorMesaj("Select an archive")
                        End If
                    End If
                    Dim s(2) As String
                    s(0) = "Successfully unpack archive"
                    s(1) = "Archive: " & addfold.ArchiveName
                    s(2) = "Unpacked in: " & addfold.FolderName
                    RaiseEvent FinishScript1(s)
                Catch ex As Exception
                    RaiseEvent ErrorMesaj(ex.Message)
                End Try
            Else
                ' B is False when no destination was chosen, so the user is asked to pick one.
                DisplayMesaj("Select destination folder then press Unpack")
            End If
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub
End Class
