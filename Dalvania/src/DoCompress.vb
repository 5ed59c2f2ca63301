' Builds, reads, edits and extracts a single-file archive: six ASCII digits giving the header
' length, a header of name and compressed-length pairs each ended by byte 255, then each entry's
' compressed blob in header order. Compression and decompression go through the AxZlibTool
' control, using temporary .ZL files in the temp folder. Public wrappers called from a form run
' the private workers inside Try blocks that pass any exception to DisplayMesaj. Fields carry the
' shared state: FileNames, FilePaths and NFiles for a new archive, ArchiveName, FolderName and FN
' for the chosen paths, and HdFiles, HdLengths and HdPos, which ViewHeader parses and which
' listing, extracting and removing rely on. Progress and status reach the form only through the
' events, and scripts in the Scripts folder replay a decompress, folder-compress or file-compress
' from the same fields.
Imports System.IO
Imports System.IO.Path
Imports System.Array
Imports AxZLIBTOOLLib.AxZlibTool

Public Class DoCompress
    ''' <summary>
    ''' Raised with the index of the item just processed; SetPbMax gets the last index, so the bar
    ''' runs from 0 to that index.
    ''' </summary>
    Public Event SetPBValue(ByVal VValue As Integer)
    ''' <summary>
    ''' Carries three status texts: file count, archive name, destination folder.
    ''' </summary>
    Public Event UpdSB(ByVal Ms() As String)
    ''' <summary>
    ''' Carries free text for the form: the current input file during progress, or the elapsed time
    ''' after a run.
    ''' </summary>
    Public Event domsg(ByVal ms As String)
    Public Event SetPbMax(ByVal Vmax As Integer)
    ''' <summary>
    ''' Every compress and decompress here sets InputFile and OutputFile on this control before
    ''' calling it; its Progress event is handled by AXZ_Progress.
    ''' </summary>
    Public WithEvents AXZ As AxZLIBTOOLLib.AxZlibTool
    ''' <summary>
    ''' Parallel arrays of source paths and stored names for a new archive; slot i in one matches
    ''' slot i in the other.
    ''' </summary>
    Public FileNames(0), FilePaths(0) As String
    ''' <summary>
    ''' Index of the last used slot in FileNames/FilePaths, so the count is NFiles + 1 and -1 means
    ''' no files.
    ''' </summary>
    Public NFiles As Integer = -1
    Public ArchiveName, FolderName As String
    Public KeepSt As Boolean
    ''' <summary>
    ''' Folder last picked in AddFolder; written into "F" scripts.
    ''' </summary>
    Public FN As String
    Public Mesaj As String
    ''' <summary>
    ''' Entry table filled by ViewHeader: stored names, compressed lengths and absolute byte offsets
    ''' of each blob in the archive.
    ''' </summary>
    Private HdFiles() As String
    Private HdLengths(), HdPos() As Long
    ''' <summary>
    ''' Set by the constructor from GetTempPath, which ends in a separator, so file names are
    ''' appended directly.
    ''' </summary>
    Private TempFolder As String
    ''' <summary>
    ''' Header length, without the six-digit prefix, of the archive last parsed; AddFilesToArchiveZ
    ''' uses it to find where the old blobs start.
    ''' </summary>
    Private OldHLength As Long
    Private ElapsedTime As String
    ''' <summary>
    ''' FileNames/FilePaths go back to one empty slot while NFiles = -1 marks them unused.
    ''' </summary>
    Public Sub ResetAll(ByVal lv1 As ListView, ByVal LV2 As ListView)
        Try
            ReDim FileNames(0)
            FileNames(0) = ""
            ReDim FilePaths(0)
            FilePaths(0) = ""
            NFiles = -1
            ArchiveName = ""
            FolderName = ""
            lv1.Items.Clear()
            LV2.Items.Clear()
            resetsbx()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' If the dialog is cancelled, the previous ArchiveName is listed again.
    ''' </summary>
    Public Sub OpArh(ByVal LV As ListView)
        Try

            SelectArchive()
            ReadArchive(LV)

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try


    End Sub
    Public Sub SelectDestination()
        Try
            SelectFolder()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Public Sub DecompressArchive(ByVal LV As ListView)
        Try

            DeCompress(LV)

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' SelectedFiles are header indexes; the list is re-read afterwards because indexes and offsets
    ''' shift once entries are gone.
    ''' </summary>
    Public Sub RemFiles(ByVal SelectedFiles() As Long, ByVal LV As ListView)
        Try

            RemoveFilesFromArchive(SelectedFiles)
            ReadArchive(LV)

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub
    Public Sub AddFolderToArchive(ByVal lv As ListView)
        Try

            AddFolder(lv)
            UpdateSBX()

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub
    Public Sub AddFilesToArchive(ByVal lv As ListView)
        Try
            AddFiles(lv)
            UpdateSBX()
        Catch ex As Exception
            DisplayMesaj(ex.Message)

        End Try
    End Sub
    Public Sub SaveArchiveName()
        Try

            SaveArchive()
            UpdateSBX()

        Catch ex As Exception
            DisplayMesaj(ex.Message)

        End Try
    End Sub
    Public Sub CompressArchive()
        Try

            Compress()

        Catch ex As Exception
            DisplayMesaj(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' SelectFolder keeps the old FolderName when cancelled, so this check only stops extraction
    ''' when no folder was ever chosen.
    ''' </summary>
    Public Sub ExtractFiles(ByVal SelectedFiles() As Long)
        Try
            SelectFolder()
            If FolderName = "" Then
                DisplayMesaj("Please select your folder!")
                Exit Sub
            End If
            ExtractFilesFromArchive(SelectedFiles)
        Catch ex As Exception
            DisplayMesaj(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Appends FilePaths to the open archive, then relists it so the new entries show.
    ''' </summary>
    Public Sub AddFilesToArh(ByVal lv As ListView)
        Try
            AddFilesToArchiveZ()
            ReadArchive(lv)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Script layout: the type letter, then ArchiveName, then the destination folder ("D"), each
    ''' path and stored-name pair ("C") or the folder in FN ("F"), with every field ended by byte
    ''' 255.
    ''' </summary>
    Public Sub WriteScript(ByVal SType As Char)
        Try

            Dim i As Integer

            If ArchiveName = "" Then
                MsgBox("Set the archive name!")
                Exit Sub
            End If
            Dim StringScript As String
            StringScript = SType

            If SType = "D" Then
                StringScript = StringScript & ArchiveName & Chr(255)
                If FolderName = "" Then
                    MsgBox("Set the destination folder name!")
                    Exit Sub
                End If
                StringScript = StringScript & FolderName & Chr(255)
            ElseIf SType = "C" Then
                StringScript = StringScript & ArchiveName & Chr(255)
                If FilePaths.Length = 0 Then
                    MsgBox("There are no files in archive!")
                    Exit Sub
                End If
                For i = 0 To FilePaths.Length - 1
                    StringScript = StringScript & FilePaths(i) & Chr(255) & FileNames(i) & Chr(255)
                Next i

            ElseIf SType = "F" Then
                StringScript = StringScript & ArchiveName & Chr(255)
                If FN = "" Then
                    MsgBox("Set the folder name!")
                    Exit Sub
                End If
                StringScript = StringScript & FN & Chr(255)
            End If
            ' Each char becomes one byte through Asc, so RunScript can turn the bytes back with
            ' Chr.
            Dim StrByte(StringScript.Length - 1) As Byte
            Dim StrChar(StringScript.Length - 1) As Char
            StrChar = StringScript.ToCharArray
            For i = 0 To StringScript.Length - 1
                StrByte(i) = Asc(StrChar(i))
            Next i

            ' The Scripts folder is created on first use.
            Dim di As New DirectoryInfo(Application.StartupPath & "\Scripts\")

            Dim files() As FileInfo
            If di.Exists Then
                files = di.GetFiles("*.xsc")
            Else
                di.Create()
            End If
            ' The file name is the type letter plus the archive's base name, e.g. "C" with
            ' "C:\data\backup.zxc" gives Scripts\Cbackup.xsc; RunScript reads the type back from
            ' that first letter.
            Dim Path As String
            Path = Application.StartupPath & "\Scripts\"

            Path = Path & SType

            Path = Path & GetFileNameWithoutExtension(ArchiveName)
            Path = Path & ".xsc"

            ' FileMode.Create replaces an older script of the same type and archive.
            Dim FsW As New FileStream(Path, FileMode.Create)
            FsW.Write(StrByte, 0, StrByte.Length)
            FsW.Flush()
            FsW.Close()

        Catch ex As Exception
            DisplayMesaj(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Script is a file name inside the Scripts folder; its first letter picks the action, matching
    ''' the naming in WriteScript.
    ''' </summary>
    Public Sub RunScript(ByVal Script As String, ByVal LV As ListView)
        Try
            Dim i As Integer
            Dim ScriptType As Char = Script.Substring(0, 1)
            Dim PScript As String = Application.StartupPath & "\Scripts\" & Script

            Dim fs As New FileStream(PScript, FileMode.Open)
            Dim Strbyte(fs.Length - 1) As Byte
            fs.Read(Strbyte, 0, fs.Length)
            fs.Flush()
            fs.Close()
            Dim strscrpt As String
            For i = 0 To Strbyte.Length - 1
                strscrpt = strscrpt & Chr(Strbyte(i))
            Next
            ' Drops the type letter so strscrpt starts with the archive name.
            strscrpt = strscrpt.Substring(1)
            i = 0
            ' Searches the raw bytes, which still include the type byte, so i - 1 is the
            ' separator's index in strscrpt. E.g. bytes "D", "a.zxc", 255 give i = 6, ArchiveName
            ' = "a.zxc", and the rest starts after the separator.
            Do While Strbyte(i) <> 255
                i = i + 1
            Loop
            i = i - 1
            ArchiveName = strscrpt.Substring(0, i)
            strscrpt = strscrpt.Substring(i + 1)

            If ScriptType = "D" Then
                ' The rest is the folder plus its trailing separator, which is cut off.
                FolderName = strscrpt.Substring(0, strscrpt.Length - 1)
                DeCompress(LV)
            ElseIf ScriptType = "F" Then
                ' The archive is deleted first because Compress rebuilds it from scratch.
                DeleteFile(ArchiveName)
                ' AddFolders supplies the count and the path and name arrays; NFiles becomes the
                ' last index before the arrays are resized to fit them.
                Dim objaddfolder As New AddFolders(strscrpt.Substring(0, strscrpt.Length - 1), KeepSt)
                NFiles = objaddfolder.FileNos - 1
                ReDim Preserve FileNames(NFiles)
                ReDim Preserve FilePaths(NFiles)
                objaddfolder.FileNamess.CopyTo(FileNames, 0)
                objaddfolder.FileReturns.CopyTo(FilePaths, 0)
                PopulateFilesList(LV, 0, NFiles)
                Compress()

            ElseIf ScriptType = "C" Then

                Dim ncrt As Int32
                Dim str() As String
                ncrt = 0
                DeleteFile(ArchiveName)
                ' Split leaves an empty last element after the trailing separator, so the loop
                ' stops at Length - 2. Even items are paths and odd items are names, and ncrt
                ' counts finished pairs: p1, n1, p2, n2 give ncrt = 2 and NFiles = 1.
                str = strscrpt.Split(Chr(255))
                For i = 0 To str.Length - 2
                    If i Mod 2 = 0 Then
                        ReDim Preserve FilePaths(ncrt)
                        FilePaths(ncrt) = str(i)
                    Else
                        ReDim Preserve FileNames(ncrt)
                        FileNames(ncrt) = str(i)
                        ncrt = ncrt + 1
                    End If
                Next i

                NFiles = ncrt - 1
                PopulateFilesList(LV, 0, ncrt - 1)
                Compress()
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Lengths shown come from the header, so they are compressed sizes, not original sizes; row
    ''' backgrounds alternate by the current item count.
    ''' </summary>
    Private Sub ReadArchive(ByVal lv As ListView)
        Dim i As Long
        Dim s1, s2 As String
        Try
            If ArchiveName <> "" Then
                UpdateSBX()
                lv.Items.Clear()
                ' Refreshes HdFiles and HdLengths from disk before they are read below.
                ViewHeader()

                For i = 0 To HdFiles.Length - 1
                    s1 = HdFiles(i)
                    s2 = HdLengths(i)
                    If lv.Items.Count Mod 2 = 0 Then
                        Dim LvItm As ListViewItem
                        LvItm = New ListViewItem(New String() {s1, s2}, 2, Color.MidnightBlue, Color.AliceBlue, Nothing)
                        lv.Items.AddRange(New ListViewItem() {LvItm})
                    Else
                        Dim LvItme As ListViewItem
                        LvItme = New ListViewItem(New String() {s1, s2}, 2, Color.MidnightBlue, Color.Ivory, Nothing)
                        lv.Items.AddRange(New ListViewItem() {LvItme})
                    End If


                Next i
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Appends the files in FilePaths to the existing ArchiveName, keeping its entries. Temp blob
    ''' names come from the source file names and their place in the list, so two files of the same
    ''' name get two blobs.
    ''' </summary>
    Private Sub AddFilesToArchiveZ()
        ' The new archive is built under the same name in TempFolder and moved over the old one
        ' afterwards, because old blob bytes are read from the original while the new file is
        ' being written.
        Try

            Dim Archive As String = ArchiveName
            Dim FileList() As String = FilePaths
            Dim FileName() As String = FileNames
            Dim nf As Long = FileList.Length - 1
            Dim fl(nf) As String
            Dim CronM As New Cronos


            If Not VerifyFileS(FileList) Then
                MsgBox("One or more files is missed. Please reselect files!")
                Exit Sub
            End If
            ChangePbMax(nf)
            Dim i As Long
            For i = 0 To nf
                fl(i) = (TempFolder & i & "_" & GetFileName(FileList(i))) & ".ZL"
                AXZ.InputFile = FileList(i)
                AXZ.OutputFile = fl(i)
                AXZ.Compress()
                ChangePBV(i)
            Next i

            Dim CompFile As String = TempFolder & GetFileName(Archive)

            ' Must run before the copy below: it sets OldHLength, which places the first old blob
            ' at OldHLength + 6.
            Dim bye() As Byte = PrepareHeaderAdd(Archive, fl, FileName)
            Dim fs As New FileStream(CompFile, FileMode.Create)
            fs.Write(bye, 0, bye.Length)

            Dim FsA As New FileStream(Archive, FileMode.Open)
            ' Old blobs run from just after the header to the end of the file; e.g. a 1000-byte
            ' archive with a 40-byte header gives 954 bytes read from position 46.
            ReDim bye(FsA.Length - 1 - OldHLength - 6)
            FsA.Position = OldHLength + 6
            FsA.Read(bye, 0, FsA.Length - OldHLength - 6)
            FsA.Flush()
            FsA.Close()
            fs.Write(bye, 0, bye.Length)
            Dim FsR As FileStream
            Dim FileLen As Long
            ' New blobs follow the old ones in the order their entries were appended to the
            ' header, so the offsets ViewHeader derives stay correct.
            For i = 0 To nf
                FsR = New FileStream(fl(i), FileMode.Open)
                FileLen = FsR.Length
                ReDim bye(FileLen - 1)
                FsR.Read(bye, 0, FileLen)
                fs.Write(bye, 0, FileLen)
                FsR.Flush()
                FsR.Close()
                DeleteFile(fl(i))
            Next i
            fs.Flush()
            fs.Close()
            ' The original goes first because FileInfo.MoveTo fails when the target exists.
            DeleteFile(Archive)

            Dim fn As New FileInfo(CompFile)
            fn.MoveTo(Archive)
            ElapsedTime = CronM.ElapsedTime
            PopulateSB()

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Each file is compressed to TempFolder &amp; index &amp; ".ZL", the header is built from
    ''' those compressed sizes with names from FileNames, then the header and blobs are written in
    ''' index order.
    ''' </summary>
    Private Sub Compress()
        Try
            Dim Archive As String = ArchiveName
            Dim FileList() As String = FilePaths
            Dim FileName() As String = FileNames
            Dim nf As Long = FileList.Length - 1
            Dim fl(nf) As String
            Dim CronM As New Cronos
            ' Every source must exist before anything is written; one missing file ends the run
            ' with the archive untouched.
            If Not VerifyFileS(FileList) Then
                MsgBox("One or more files is missed. Please reselect files!")
                Exit Sub
            End If
            ChangePbMax(nf)
            Dim i As Long
            For i = 0 To nf
                fl(i) = (TempFolder & CStr(i)) & ".ZL"
                AXZ.InputFile = FileList(i)
                AXZ.OutputFile = fl(i)
                AXZ.Compress()
                ChangePBV(i)
            Next i


            ' WriteHeader reads the sizes of the temp .ZL files, so it has to come after the
            ' compress loop.
            Dim AOut As [Byte]() = WriteHeader(fl, FileName)
            Dim ff As String = Archive
            ' Deleted first because OpenOrCreate on an existing longer file would keep its old
            ' tail bytes past the new end.
            DeleteFile(ff)
            Dim FsHeader As New FileStream(ff, FileMode.OpenOrCreate)
            FsHeader.Write(AOut, 0, AOut.Length)
            ' Resets the bar to the same range for the write pass.
            ChangePbMax(nf)
            Dim FsR As FileStream
            Dim FileLen As Long
            For i = 0 To nf

                FsR = New FileStream(fl(i), FileMode.Open)
                FileLen = FsR.Length
                ReDim AOut(FileLen - 1)
                FsR.Read(AOut, 0, FileLen)
                FsHeader.Write(AOut, 0, FileLen)
                FsR.Flush()
                FsR.Close()
                DeleteFile(fl(i))
                ChangePBV(i)
            Next i

            Dim t As Long = FsHeader.Length
            FsHeader.Flush()
            FsHeader.Close()
            CronM.GetTimer()
            ElapsedTime = CronM.ElapsedTime
            PopulateSB()

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' FileIndex holds header indexes; each entry is read at its HdPos offset, staged in a temp
    ''' file and decompressed to its target under FolderName, with subfolders created as needed.
    ''' </summary>
    Private Sub ExtractFilesFromArchive(ByVal FileIndex() As Long)
        Try
            Dim i As Integer
            Dim Archive As String = ArchiveName
            Dim FPath As String = FolderName
            ' Fills HdFiles, HdPos and HdLengths, which the index lookups below read.
            ViewHeader()
            If Not VerifyFile(Archive) Then
                MsgBox("Please select an valid archive!")
                Exit Sub
            End If

            Dim CronM As New Cronos
            Dim FS As New FileStream(Archive, FileMode.Open)
            Dim nf As Long = FileIndex.Length - 1
            Dim FL(nf) As String
            Dim EntryPos(nf) As Long
            Dim IHDLenght(nf) As Long
            Dim Findex As Integer
            Dim FSNAME As String
            For i = 0 To nf
                Findex = FileIndex(i)
                ' EntryPath throws when a name resolves outside FPath; every target is checked in
                ' this loop before any output is written, so one bad name stops the whole
                ' extraction.
                FL(i) = EntryPath(FPath, HdFiles(Findex))
                EntryPos(i) = HdPos(Findex)
                IHDLenght(i) = HdLengths(Findex)
                GetFolderFromString(FL(i), FPath)
            Next i
            ChangePbMax(nf)
            For i = 0 To nf
                Dim Blob(IHDLenght(i) - 1) As Byte
                ' Seeking by HdPos lets the selected entries come in any order.
                FS.Position = EntryPos(i)
                FS.Read(Blob, 0, IHDLenght(i))
                FSNAME = TempFolder & "TmpXD" & CStr(i) & ".ZL"
                Dim FDec As New FileStream(FSNAME, FileMode.OpenOrCreate)
                FDec.Write(Blob, 0, IHDLenght(i))
                FDec.Flush()
                FDec.Close()
                AXZ.InputFile = FSNAME
                AXZ.OutputFile = FL(i)
                AXZ.Decompress()
                DeleteFile(FSNAME)
                ChangePBV(i)
            Next i
            FS.Flush()
            FS.Close()
            CronM.GetTimer()
            ElapsedTime = CronM.ElapsedTime
            PopulateSB()

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Each header entry is kept as raw text, name, separator, length, separator, so joining the
    ''' surviving entries rebuilds valid header text without re-encoding. E.g. entries a/10 and b/20
    ''' with index 0 removed leave b's 5 characters behind the prefix "000005".
    ''' </summary>
    Private Function PrepareHeader(ByVal Archive As String, ByVal FileIndex() As Long) As Array
        Try
            Dim FsH As New FileStream(Archive, FileMode.Open)
            Dim ByH(5) As Byte
            FsH.Read(ByH, 0, 6)
            Dim i As Long
            Dim StrL As String = ""
            For i = 0 To 5
                StrL = StrL & Chr(ByH(i))
            Next i
            ' The first six bytes are the header length in ASCII digits; the header text follows.
            Dim HeaderL As Long = Val(StrL)
            Dim byHeader(HeaderL - 1) As Byte
            FsH.Read(byHeader, 0, HeaderL)
            FsH.Flush()
            FsH.Close()
            Dim bByte As Byte
            Dim ExpectLength As Boolean = False
            Dim FCtr As Integer = 0
            Dim String1 As String = ""
            Dim FileListH(0) As String
            For i = 0 To HeaderL - 1
                bByte = byHeader(i)
                ' The separator is appended before the check, so each stored entry keeps both of
                ' its 255 bytes.
                String1 = String1 & Chr(bByte)
                If bByte = 255 Then
                    If ExpectLength = False Then
                        ExpectLength = True
                    Else
                        ReDim Preserve FileListH(FCtr)
                        FileListH(FCtr) = String1
                        String1 = ""
                        ExpectLength = False
                        FCtr = FCtr + 1
                    End If
                End If
            Next i


            ViewHeader()
            Dim j As Long
            For j = 0 To FileIndex.Length - 1
                ' Removed entries become empty strings and add nothing to the joined text.
                FileListH(FileIndex(j)) = ""
            Next j

            Dim ToHD As String
            For i = 0 To FileListH.Length - 1
                ToHD = ToHD & FileListH(i)
            Next i

            ' The prefix is padded to six digits and readers take exactly six, so the header text
            ' has to stay under 1,000,000 characters.
            ToHD = Format(Len(ToHD), "000000") & ToHD

            Dim Bas(ToHD.Length - 1) As Byte
            Dim Bcs(ToHD.Length - 1) As Char
            Bcs = ToHD.ToCharArray()

            For i = 0 To ToHD.Length - 1
                Bas(i) = Asc(Bcs(i))
            Next i

            Return Bas

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Returns the old header text followed by entries for the new files, under one prefix covering
    ''' both; WriteHeader's own prefix is dropped. E.g. 20 old characters and a 6 + 14 byte new
    ''' header give prefix "000034" and 40 bytes in all.
    ''' </summary>
    Private Function PrepareHeaderAdd(ByVal Archive As String, ByVal FileList() As String, ByVal FileName() As String) As Array
        Try
            Dim FsH As New FileStream(Archive, FileMode.Open)
            Dim ByH(5) As Byte
            FsH.Read(ByH, 0, 6)
            Dim i As Long
            Dim StrL As String = ""
            For i = 0 To 5
                StrL = StrL & Chr(ByH(i))
            Next i
            Dim HeaderL As Long = Val(StrL)
            ' Kept for AddFilesToArchiveZ, which copies old blobs from offset OldHLength + 6.
            OldHLength = HeaderL
            Dim byHeader(HeaderL - 1) As Byte
            FsH.Read(byHeader, 0, HeaderL)
            FsH.Flush()
            FsH.Close()
            Dim bByte As Byte
            Dim ExpectLength As Boolean = False
            Dim FCtr As Integer = 0
            Dim String1 As String = ""
            Dim FileListH(0) As String
            For i = 0 To HeaderL - 1
                bByte = byHeader(i)
                String1 = String1 & Chr(bByte)
                If bByte = 255 Then
                    If ExpectLength = False Then
                        ExpectLength = True
                    Else
                        ReDim Preserve FileListH(FCtr)
                        FileListH(FCtr) = String1
                        String1 = ""
                        ExpectLength = False
                        FCtr = FCtr + 1
                    End If
                End If
            Next i


            Dim ToHD As String
            For i = 0 To FileListH.Length - 1
                ToHD = ToHD & FileListH(i)
            Next i

            ' FileList holds the temp compressed files here, so the new lengths are compressed
            ' sizes.
            Dim byhd() As Byte = WriteHeader(FileList, FileName)

            ToHD = Format(ToHD.Length + byhd.Length - 6, "000000") & ToHD

            Dim Bcs(ToHD.Length - 1) As Char
            Bcs = ToHD.ToCharArray()

            Dim Bas(ToHD.Length - 1 + byhd.Length - 6) As Byte
            For i = 0 To ToHD.Length - 1
                Bas(i) = Asc(Bcs(i))
            Next i

            ' Skips the six prefix bytes of byhd and places only its entry text after the old
            ' header.
            Dim SM(byhd.Length - 7) As Byte
            Array.Copy(byhd, 6, SM, 0, byhd.Length - 6)
            Array.Copy(SM, 0, Bas, ToHD.Length, SM.Length)

            Return Bas
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Writes the new header and the blobs of kept entries to a temp copy, then replaces the
    ''' archive with it. FileIndex has to be ascending, because the pointer into it moves only on a
    ''' match: {1, 3} over five entries copies 0, 2 and 4.
    ''' </summary>
    Private Sub RemoveFilesFromArchive(ByVal FileIndex() As Long)
        Try
            Dim i As Integer

            Dim Archive As String = ArchiveName
            Dim tempf As String = TempFolder & GetFileName(Archive)
            ' A leftover temp copy is removed so its bytes can't trail the shorter new file opened
            ' with OpenOrCreate.
            If VerifyFile(tempf) Then
                DeleteFile(tempf)
            End If

            ' Must run first, since the copy loop reads offsets from HdPos and HdLengths.
            ViewHeader()

            Dim bye() As Byte = PrepareHeader(Archive, FileIndex)
            Dim fsw As New FileStream(tempf, FileMode.OpenOrCreate)
            Dim fsr As New FileStream(Archive, FileMode.OpenOrCreate)
            fsw.Write(bye, 0, bye.Length)
            ChangePbMax(HdFiles.Length - 1)
            Dim IndexFileToRemove As Integer = 0
            For i = 0 To HdFiles.Length - 1

                If IndexFileToRemove < FileIndex.Length AndAlso i = FileIndex(IndexFileToRemove) Then
                    IndexFileToRemove = IndexFileToRemove + 1
                Else
                    ReDim bye(HdLengths(i) - 1)
                    fsr.Position = HdPos(i)
                    fsr.Read(bye, 0, HdLengths(i))
                    fsw.Write(bye, 0, HdLengths(i))

                End If
                ChangePBV(i)
            Next i

            fsr.Flush()
            fsr.Close()

            fsw.Flush()
            fsw.Close()
            DeleteFile(Archive)
            Dim fn As New FileInfo(tempf)
            fn.MoveTo(Archive)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Text before the first separator of a pair is the name and before the second the length.
    ''' Offsets start right after the header and add each length in turn: a 30-byte header with
    ''' lengths 100 and 50 gives offsets 36 and 136.
    ''' </summary>
    Private Sub ViewHeader()
        Try
            Dim Archive As String = ArchiveName
            If Not VerifyFile(Archive) Then
                MsgBox("Please select an valid archive!")
                Exit Sub
            End If
            Dim FS As New FileStream(Archive, FileMode.Open)
            Dim ByH(5) As Byte
            FS.Read(ByH, 0, 6)
            Dim i As Long
            Dim StrL As String = ""
            For i = 0 To 5
                StrL = StrL & Chr(ByH(i))
            Next i
            Dim HeaderL As Long = Val(StrL)
            OldHLength = HeaderL
            Dim byHeader(HeaderL - 1) As Byte
            FS.Read(byHeader, 0, HeaderL)
            FS.Flush()
            FS.Close()
            Dim bByte As Byte
            Dim ExpectLength As Boolean = False
            Dim FCtr As Integer = 0
            Dim String1 As String = ""
            ReDim Preserve HdPos(0)
            HdPos(0) = 6 + HeaderL
            For i = 0 To HeaderL - 1
                bByte = byHeader(i)
                If bByte <> 255 Then
                    String1 = String1 & Chr(bByte)
                Else
                    If ExpectLength = False Then

                        ReDim Preserve HdFiles(FCtr)
                        HdFiles(FCtr) = String1
                        String1 = ""
                        ExpectLength = True
                    Else
                        ReDim Preserve HdLengths(FCtr)
                        HdLengths(FCtr) = CLng(String1)
                        String1 = ""
                        ExpectLength = False
                        FCtr = FCtr + 1
                    End If
                End If
            Next i

            ' FCtr counted the entries; it becomes the last index, and HdPos is resized to match.
            FCtr = FCtr - 1
            ReDim Preserve HdPos(FCtr)

            For i = 1 To FCtr
                HdPos(i) = HdPos(i - 1) + HdLengths(i - 1)
            Next i

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Extracts every entry under FolderName in header order and lists each output file in LVFS.
    ''' Blobs are read back to back from where the header read stopped, so it depends on blobs being
    ''' stored in header order.
    ''' </summary>
    Private Sub DeCompress(ByVal LVFS As ListView)
        Dim Archive, FPath As String
        Try
            Archive = ArchiveName
            FPath = FolderName

            If Not VerifyFile(Archive) Then
                MsgBox("Please select an valid archive!")
                Exit Sub
            End If

            Dim CronM As New Cronos

            Dim FS As New FileStream(Archive, FileMode.Open)
            Dim ByH(5) As Byte
            FS.Read(ByH, 0, 6)
            Dim i As Long
            Dim StrL As String = ""
            For i = 0 To 5
                StrL = StrL & Chr(ByH(i))
            Next i

            Dim HeaderL As Long = CLng(StrL)
            Dim byHeader(HeaderL - 1) As Byte
            FS.Read(byHeader, 0, HeaderL)
            Dim bByte As Byte
            Dim ExpectLength As Boolean = False
            Dim FCtr As Integer = 0
            Dim String1 As String = ""
            Dim FileList() As String
            Dim FileLengths() As Long
            For i = 0 To HeaderL - 1
                bByte = byHeader(i)
                If bByte <> 255 Then
                    String1 = String1 & Chr(bByte)
                Else
                    If ExpectLength = False Then
                        ReDim Preserve FileList(FCtr)
                        ' Paths are checked and their folders created while parsing, so a bad
                        ' entry name stops the run before any file is written.
                        FileList(FCtr) = EntryPath(FPath, String1)
                        GetFolderFromString(FileList(FCtr), FPath)
                        String1 = ""
                        ExpectLength = True
                    Else
                        ReDim Preserve FileLengths(FCtr)
                        FileLengths(FCtr) = CLng(String1)
                        String1 = ""
                        ExpectLength = False
                        FCtr = FCtr + 1
                    End If
                End If
            Next i

            FCtr = FCtr - 1
            ChangePbMax(FCtr)
            Dim FSNAME As String

            For i = 0 To FCtr
                ' Each blob is staged in TempFolder because the control works on files, and it is
                ' deleted after decompression.
                Dim Blob((FileLengths(i) - 1)) As Byte
                FS.Read(Blob, 0, FileLengths(i))
                FSNAME = TempFolder & "TmpXD" & CStr(i) & ".ZL"
                Dim FDec As New FileStream(FSNAME, FileMode.OpenOrCreate)
                FDec.Write(Blob, 0, (FileLengths(i)))
                FDec.Flush()
                FDec.Close()
                AXZ.InputFile = FSNAME
                AXZ.OutputFile = FileList(i)
                AXZ.Decompress()
                PopulateFileList(FileList(i), GetFileName(FileList(i)), LVFS)
                DeleteFile(FSNAME)
                ChangePBV(i)
            Next i
            FS.Flush()
            FS.Close()
            CronM.GetTimer()
            ElapsedTime = CronM.ElapsedTime
            PopulateSB()

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Joins the entry name to BaseFolder and resolves both to full paths; the target has to begin
    ''' with the base plus a separator, compared case-insensitively. E.g. base "C:\Out" accepts
    ''' "sub\a.txt" but rejects "..\a.txt", which resolves to C:\a.txt, with an IOException; the
    ''' trailing separator also stops C:\Output\a.txt from passing.
    ''' </summary>
    Private Function EntryPath(ByVal BaseFolder As String, ByVal EntryName As String) As String
        Dim Target As String = BaseFolder & "\" & EntryName
        Dim FullBase As String = GetFullPath(BaseFolder & "\").TrimEnd(DirectorySeparatorChar, AltDirectorySeparatorChar) & DirectorySeparatorChar
        Dim FullTarget As String = GetFullPath(Target)
        If Not FullTarget.StartsWith(FullBase, StringComparison.OrdinalIgnoreCase) Then
            Throw New IOException("Invalid entry name in archive: " & EntryName)
        End If
        Return Target
    End Function
    ''' <summary>
    ''' Scans back from the end for the last backslash; i is decremented after the match, so
    ''' Substring(0, i + 1) stops before the separator: "C:\Out\sub\a.txt" gives "C:\Out\sub".
    ''' </summary>
    Private Sub GetFolderFromString(ByVal FileString As String, ByVal FilePath As String)
        Try
            Dim i As Integer = FileString.Length - 1
            Dim FoundSeparator As Boolean = False
            Dim FilPath As String
            Do
                If FileString.Chars(i) = "\" Then
                    FoundSeparator = True
                End If
                i = i - 1
            Loop Until FoundSeparator Or i = 0
            If i > 0 And FoundSeparator = True Then
                FilPath = FileString.Substring(0, i + 1)
            End If
            CreateFolderFromString(FilPath)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub CreateFolderFromString(ByVal FilePath As String)
        Try
            If Not Directory.Exists(FilePath) Then
                Directory.CreateDirectory(FilePath)
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the file with its associated program, only if it exists.
    ''' </summary>
    Public Sub OpenFile(ByVal FileName As String)
        Try
            If VerifyFile(FileName) Then
                Process.Start(FileName)
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Missing files are ignored, and delete errors go to DisplayMesaj instead of reaching the
    ''' caller.
    ''' </summary>
    Public Sub DeleteFile(ByVal InFile As String)
        Try
            Dim FI As New FileInfo(InFile)
            If FI.Exists Then
                FI.Delete()
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Function VerifyFile(ByVal InFile As String) As Boolean
        Dim FI As FileInfo
        Try
            FI = New FileInfo(InFile)
            If FI.Exists Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Stops at the first missing path and names it in a message box.
    ''' </summary>
    Private Function VerifyFileS(ByVal InFile() As String) As Boolean
        Try
            Dim i As Long
            For i = 0 To InFile.Length - 1
                If Not VerifyFile(InFile(i)) Then
                    MsgBox(InFile(i) & " IS MISSED OR CORRUPTED!")
                    Return False
                End If
            Next
            Return True
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' For each file it writes the stored name, byte 255, the file's current size in decimal and
    ''' byte 255, behind a six-digit length. E.g. name "a.txt" with a 120-byte file gives ten
    ''' characters and the prefix "000010".
    ''' </summary>
    Private Function WriteHeader(ByVal FileList() As String, ByVal FileName() As String) As Array
        Try
            Dim i As Long
            Dim ByteArray() As Byte
            Dim CharArray() As Char
            Dim StringHead As String
            Dim FInfo As FileInfo
            For i = 0 To FileList.Length - 1
                FInfo = New FileInfo(FileList(i))
                StringHead = StringHead & FileName(i) & Chr(255) & FInfo.Length & Chr(255)
            Next i

            StringHead = Format(Len(StringHead), "000000") & StringHead
            ReDim ByteArray(StringHead.Length - 1)
            ReDim CharArray(StringHead.Length - 1)
            CharArray = StringHead.ToCharArray
            For i = 0 To StringHead.Length - 1
                ByteArray(i) = Asc(CharArray(i))
            Next i
            Return ByteArray
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' New slots run from NFiles - Fcount + 1 to NFiles: from NFiles = -1, three files give NFiles
    ''' = 2 and fill slots 0 to 2. A cancelled dialog returns no names and exits with nothing
    ''' changed.
    ''' </summary>
    Private Sub AddFiles(ByVal LV As ListView)
        Try
            Dim ofd As New OpenFileDialog
            Dim Fcount, i As Integer
            With ofd
                .Multiselect = True
                .CheckFileExists = True
                .CheckPathExists = True
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                .Title = "Select files to add"
            End With
            ofd.ShowDialog()

            Fcount = ofd.FileNames.Length
            If Fcount = 0 Then
                Exit Sub
            End If


            NFiles = NFiles + Fcount
            ReDim Preserve FileNames(NFiles)
            ReDim Preserve FilePaths(NFiles)
            ofd.FileNames.CopyTo(FilePaths, NFiles - Fcount + 1)

            For i = 0 To Fcount - 1
                FileNames(i + NFiles - Fcount + 1) = GetFileName(ofd.FileNames(i))
            Next i

            PopulateFilesList(LV, NFiles - Fcount + 1, NFiles)

            UpdateSBX()

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same append scheme as AddFiles, with paths and names taken from AddFolders for the chosen
    ''' folder and KeepSt passed through; FN keeps the folder for "F" scripts.
    ''' </summary>
    Private Sub AddFolder(ByVal LV As ListView)
        Try

            Dim FolderBrowser As New FolderBrowserDialog
            With FolderBrowser
                .RootFolder = Environment.SpecialFolder.MyComputer
                .ShowNewFolderButton = False
                .Description = "Select the folder"
            End With

            FolderBrowser.ShowDialog()
            If FolderBrowser.SelectedPath.Length = 0 Then
                Exit Sub
            End If
            Dim objaddfolder As New AddFolders(FolderBrowser.SelectedPath, KeepSt)
            Dim AddedCount As Integer = objaddfolder.FileNos

            If AddedCount = 0 Then
                Exit Sub
            End If

            NFiles = NFiles + AddedCount
            ReDim Preserve FileNames(NFiles)
            ReDim Preserve FilePaths(NFiles)
            objaddfolder.FileNamess.CopyTo(FileNames, NFiles - AddedCount + 1)
            objaddfolder.FileReturns.CopyTo(FilePaths, NFiles - AddedCount + 1)
            PopulateFilesList(LV, NFiles - AddedCount + 1, NFiles)
            FN = FolderBrowser.SelectedPath
            UpdateSBX()

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' ArchiveName changes only when a file was picked; the status is refreshed either way.
    ''' </summary>
    Private Sub SelectArchive()
        Try
            Dim FD As New OpenFileDialog
            With FD
                .Multiselect = False
                .DefaultExt = "zxc" ' Default file extension 
                .AddExtension = True ' Add extension 
                .CheckPathExists = True 'Check path is valid 
                .Filter = "Dalvania Archive (.zxc)|*.zxc"
                .Title = "Select archive"
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                .CheckFileExists = True
            End With
            FD.ShowDialog()
            If FD.FileName.Length > 0 Then
                ArchiveName = FD.FileName
            End If
            UpdateSBX()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only sets the name; nothing is written until Compress runs.
    ''' </summary>
    Private Sub SaveArchive()
        Try

            Dim FD As New SaveFileDialog
            With FD
                .DefaultExt = "zxc" ' Default file extension 
                .AddExtension = True ' Add extension 
                .CheckPathExists = True ' Check path is valid 
                .Filter = "Dalvania Archive (.zxc)|*.zxc"
                .Title = "Select archive"
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            End With
            FD.ShowDialog()
            If FD.FileName.Length > 0 Then
                ArchiveName = FD.FileName
            End If


            UpdateSBX()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub SelectFolder()
        Try
            Dim FB As New FolderBrowserDialog
            With FB
                .ShowNewFolderButton = True
                .RootFolder = Environment.SpecialFolder.MyComputer
            End With
            FB.ShowDialog()
            If FB.SelectedPath.Length > 0 Then
                FolderName = FB.SelectedPath
            End If
            UpdateSBX()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds rows for slots L1 to l2 inclusive.
    ''' </summary>
    Private Sub PopulateFilesList(ByVal LVFiles As ListView, ByVal L1 As Integer, ByVal l2 As Integer)
        Dim i As Long
        Try
            For i = L1 To l2
                PopulateFileList(FilePaths(i), FileNames(i), LVFiles)
            Next
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub RefreshList(ByVal LVFiles As ListView)
        LVFiles.Items.Clear()
        Dim i As Long
        Try
            For i = 0 To NFiles - 1
                PopulateFileList(FilePaths(i), FileNames(i), LVFiles)
            Next
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Columns are stored name, full source path, size in bytes and last write date, with size and
    ''' date read from the file on disk; backgrounds alternate by row count.
    ''' </summary>
    Private Sub PopulateFileList(ByVal FilePath As String, ByVal FileName As String, ByVal LV As ListView)
        Try
            Dim FInfo As New FileInfo(FilePath)
            Dim nrcmp As String = FileName
            Dim numecompletecmp As String = FInfo.FullName
            Dim dimCmp As String = FInfo.Length.ToString & " Bytes"
            Dim dataCmp As String = FInfo.LastWriteTime.ToShortDateString
            If LV.Items.Count Mod 2 = 0 Then
                Dim LvItm As ListViewItem
                LvItm = New ListViewItem(New String() {nrcmp, numecompletecmp, dimCmp, dataCmp}, 2, Color.SteelBlue, Color.Gainsboro, Nothing)
                LV.Items.AddRange(New ListViewItem() {LvItm})
            Else
                Dim LvItme As ListViewItem
                LvItme = New ListViewItem(New String() {nrcmp, numecompletecmp, dimCmp, dataCmp}, 2, Color.SteelBlue, Color.WhiteSmoke, Nothing)
                LV.Items.AddRange(New ListViewItem() {LvItme})
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Public Sub New()
        Try
            TempFolder = GetTempPath()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reports the file being processed on each progress callback.
    ''' </summary>
    Private Sub AXZ_Progress(ByVal sender As Object, ByVal e As AxZLIBTOOLLib._DZlibToolEvents_ProgressEvent) Handles AXZ.Progress
        Mesaj = AXZ.InputFile
        RaiseEvent domsg(Mesaj)
    End Sub
    Private Sub PopulateSB()
        Try
            RaiseEvent domsg(ElapsedTime)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fields stay Nothing when ArchiveName or FolderName is empty. SBX(2) shows GetDirectoryName
    ''' of FolderName, its parent path, so "C:\Out\sub" shows "C:\Out"; exceptions are dropped
    ''' silently.
    ''' </summary>
    Private Sub UpdateSBX()
        Try
            Dim SBX(2) As String
            SBX(0) = CStr(NFiles + 1) & " Files"
            If ArchiveName.Length > 0 Then
                SBX(1) = "Archive: " & GetFileName(ArchiveName)
            End If
            If FolderName.Length > 0 Then
                SBX(2) = GetDirectoryName(FolderName)
            End If
            RaiseEvent UpdSB(SBX)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Sets the three status texts back to their blank labels.
    ''' </summary>
    Private Sub resetsbx()
        Dim SBX(2) As String
        SBX(0) = "0 Files"
        SBX(1) = "Archive name: "
        SBX(2) = "Destination folder: "
        RaiseEvent UpdSB(SBX)
    End Sub
    Private Sub ChangePbMax(ByVal v As Integer)
        RaiseEvent SetPbMax(v)
    End Sub
    Private Sub ChangePBV(ByVal v As Integer)
        RaiseEvent SetPBValue(v)
    End Sub
End Class
