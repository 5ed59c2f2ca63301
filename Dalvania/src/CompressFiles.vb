Option Explicit On 
Imports AxZLIBTOOLLib
Imports System
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Packs files into a single archive, unpacks it, and saves or replays small script files that
''' describe these jobs. Each file is compressed one by one by a zlib ActiveX control passed in by
''' the caller. The compressed files are then joined behind a text header that lists each entry's
''' name and compressed size. Progress, status text and extracted paths are reported to the caller
''' through the three events.
''' </summary>
Public Class CompressFiles
    'Delegate for the events
    Public Delegate Sub CompressFilesProgresEventHandler(ByVal Perc As Integer)
    ''' <summary>
    ''' Raised with a whole percentage from 0 to 100 after each file is packed or unpacked. The
    ''' status text event carries free-form messages such as the current file name and the elapsed
    ''' time.
    ''' </summary>
    Public Event CompressFilesProgres As CompressFilesProgresEventHandler
    Public Delegate Sub CompressFileProgresEventHandler(ByVal Mesaj As String)
    Public Event CompressFileProgres As CompressFileProgresEventHandler
    Public Delegate Sub AddFilesToListEventHandler(ByVal FilePath As String)
    Public Event AddFilesToList As AddFilesToListEventHandler
    Public adf As AddFolder

    ''' <summary>
    ''' Set to the system temp path at the start of each compress or decompress call. The per-file
    ''' intermediate .ZL files are created there.
    ''' </summary>
    Private TempFolder As String
    ''' <summary>
    ''' Checked before each file in the pack and unpack loops. Setting it to True from the caller
    ''' stops the loop at the next file. The class never sets it back to False, so a new job needs
    ''' it reset first.
    ''' </summary>
    Public CancelD As Boolean = False

    ''' <summary>
    ''' Builds a new archive at iniPath from Filelist, using Filename(i) as the entry name stored
    ''' for Filelist(i). It works in two passes. First, each source is compressed to TempFolder
    ''' &amp; index &amp; ".ZL". Then a header is built from those temp files, written first, and
    ''' followed by the temp files in the same order. The order must match, because readers work out
    ''' each entry's offset by adding up the sizes in the header. Any exception is shown as a
    ''' message and not rethrown.
    ''' </summary>
    Public Sub compress(ByVal Filelist() As String, ByVal Filename() As String, ByVal iniPath As String, ByVal CompOCX As AxZlibTool)
        Try
            Dim blx As Long
            Dim BufferLength As Long
            Dim FileNo As Long

            ' FileNo is the last index, not the count. With 3 files it is 2.
            FileNo = (Filelist.Length) - 1 ' the real number of files will be FileNo+1

            Dim Files(0 To FileNo) As String
            TempFolder = IO.Path.GetTempPath
            Dim dTimer As Cronos
            dTimer = New Cronos
            dTimer.StartTimer()


            For Blx = 0 To FileNo
                If Not CancelD Then

                    'First we compress every file in a distinct file
                    RaiseEvent CompressFileProgres(Filelist(Blx))
                    ' Temp names depend only on the index, so entry 0 always goes to <temp>0.ZL.
                    ' Any leftover file with that name is deleted first, so the control writes to
                    ' a fresh file.
                    Files(Blx) = TempFolder & Blx & ".ZL"

                    If IO.File.Exists(Files(Blx)) Then IO.File.Delete(Files(Blx))
                    RaiseEvent CompressFileProgres("Compressing: " & Filelist(Blx))
                    CompOCX.InputFile = Filelist(Blx)
                    CompOCX.OutputFile = Files(Blx)
                    CompOCX.Compress()

                    ' Progress is computed on files done out of the total. With 3 files, index 0
                    ' gives Int(100/3)=33, index 1 gives 66 and index 2 gives 100.
                    Dim Perc As Integer = CType(Int(((Blx + 1) * 100) / (FileNo + 1)), Integer)
                    If Perc > 100 Then Perc = 100
                    RaiseEvent CompressFilesProgres(Perc)
                Else
                    ' On cancel, only the temp files made so far (indexes 0 to Blx-1) are removed.
                    ' The method then returns without writing or touching the output archive.
                    Dim i As Integer
                    For i = 0 To CType(Blx - 1, Integer)
                        GeneralFunctions.DeleteFile(Files(i))
                    Next
                    Exit Sub
                End If
            Next

            'Here we will write header
            Dim ArrHead() As Byte = CType(WriteHeader(Files, Filename), Byte())
            ' The header sizes come from the compressed temp files, not the sources, so each size
            ' equals the number of bytes this entry takes in the archive body.
            Dim CompFileName As String
            CompFileName = iniPath
            GeneralFunctions.DeleteFile(CompFileName)
            ' The old archive was deleted just above, so OpenOrCreate starts an empty file here.
            ' Without the delete, a shorter new archive would leave trailing bytes from the old
            ' one.
            Dim FileStr As New FileStream(CompFileName, FileMode.OpenOrCreate)
            FileStr.Write(ArrHead, 0, ArrHead.Length)
            Dim fsc As FileStream, tempLen As Long, bytes() As Byte

            'We will write Header and then every file
            For Blx = 0 To FileNo

                ' Each temp file is read whole into memory, appended to the archive, and then
                ' deleted.
                fsc = New FileStream(Files(Blx), FileMode.Open)
                tempLen = fsc.Length

                ReDim bytes(tempLen - 1)
                fsc.Read(bytes, 0, tempLen)
                FileStr.Write(bytes, 0, tempLen)
                fsc.Flush()
                fsc.Close()
                GeneralFunctions.DeleteFile(Files(Blx))
                RaiseEvent CompressFileProgres("Deleting temporary files: " & Files(Blx))

            Next

            dTimer.GetTimer()
            RaiseEvent CompressFileProgres("Finish in: " & dTimer.ElapsedTime)
            dTimer = Nothing



            BufferLength = FileStr.Length

            FileStr.Flush()
            FileStr.Close()
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Adds Filelist to an existing archive at iniPath. The new file is built in a system temp file
    ''' in this order: a merged header (old entries first, then new ones), the old archive's data
    ''' section copied unchanged, then the newly compressed files. The old archive is then deleted
    ''' and replaced by the temp file. Keeping old entries in front in both the header and the body
    ''' keeps the offset sums correct.
    ''' </summary>
    Public Sub CompressAddFiles(ByVal Filelist() As String, ByVal Filename() As String, ByVal iniPath As String, ByVal CompOCX As AxZlibTool)
        Try
            Dim blx As Long
            Dim FileNo As Long
            Dim TempFile As String


            FileNo = (Filelist.Length) - 1 ' the real number of files will be FileNo+1

            Dim Files(0 To FileNo) As String
            TempFolder = IO.Path.GetTempPath
            Dim dTimer As Cronos
            dTimer = New Cronos
            dTimer.StartTimer()
            ' Unlike compress, existing <temp>N.ZL files are not deleted first. The control is
            ' left to overwrite them.
            For Blx = 0 To FileNo
                If Not CancelD Then
                    'First we compress every file in a distinct file
                    RaiseEvent CompressFileProgres(Filelist(Blx))
                    Files(Blx) = TempFolder & Blx & ".ZL"

                    RaiseEvent CompressFileProgres("Compressing: " & Filelist(Blx))
                    CompOCX.InputFile = Filelist(Blx)
                    CompOCX.OutputFile = Files(Blx)
                    CompOCX.Compress()

                    Dim Perc As Integer = CType(Int(((Blx + 1) * 100) / (FileNo + 1)), Integer)
                    If Perc > 100 Then Perc = 100
                    RaiseEvent CompressFilesProgres(Perc)

                Else
                    Dim i As Integer
                    For i = 0 To CType(Blx - 1, Integer)
                        File.Delete(Files(i))
                    Next
                    Exit Sub
                End If
            Next

            Dim CompFileName As String
            Dim ArrHead() As Byte

            CompFileName = iniPath
            ' WriteHeaderAdd reads the current archive's header itself and appends the new entries
            ' after the old ones.
            ArrHead = CType(WriteHeaderAdd(Files, Filename, CompFileName), Byte())


            'Here is write the final file

            TempFile = IO.Path.GetTempFileName()
            Dim FileStr As New FileStream(TempFile, FileMode.OpenOrCreate)
            FileStr.Write(ArrHead, 0, ArrHead.Length)
            ' The archive is parsed again only to learn its header length. This is needed to find
            ' where the old compressed data begins.
            Dim Arc As New ArchiveHeader(CompFileName)
            Arc.ReadArchive()
            Dim ln As Long = Arc.HeaderLength
            Arc = Nothing

            ' Old data starts after the six-character length field and ln header bytes. For a
            ' 1000-byte archive with ln = 40, this copies 954 bytes starting at offset 46.
            Dim fs As New FileStream(CompFileName, FileMode.OpenOrCreate)
            Dim tmpl As Long = fs.Length

            ' In VB the array bound is the upper index, so Buff(tmpl - ln - 7) holds exactly tmpl
            ' - ln - 6 bytes, the size of the old data section.
            Dim Buff(tmpl - ln - 7) As Byte
            fs.Position = ln + 6
            fs.Read(Buff, 0, tmpl - ln - 6)

            fs.Flush()
            fs.Close()

            FileStr.Write(Buff, 0, tmpl - ln - 6)

            Dim fsc As FileStream
            Dim Bytes() As Byte, tempLen As Long
            For Blx = 0 To FileNo

                fsc = New FileStream(Files(Blx), FileMode.Open)
                tempLen = fsc.Length
                ReDim Bytes(tempLen - 1)
                fsc.Read(Bytes, 0, tempLen)
                FileStr.Write(Bytes, 0, tempLen)

                fsc.Flush()
                fsc.Close()

                GeneralFunctions.DeleteFile(Files(Blx))
                RaiseEvent CompressFileProgres("Deleting temporary files: " & Files(Blx))
            Next

            dTimer.GetTimer()


            RaiseEvent CompressFileProgres("Finish in: " & dTimer.ElapsedTime)

            dTimer = Nothing

            FileStr.Flush()
            FileStr.Close()
            ' The original is deleted only after the new archive is fully written and closed. If
            ' an earlier step throws, the old archive stays in place and the temp file is left
            ' behind.
            GeneralFunctions.DeleteFile(CompFileName)
            IO.File.Move(TempFile, CompFileName)
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Extracts every entry of archive into folder inipath. Entry names, sizes and offsets come
    ''' from ArchiveHeader. Each entry's bytes are copied to a temp file, because the control reads
    ''' from and writes to file paths. The control then decompresses to inipath\name, creating any
    ''' subfolders in the name first. Each extracted path is raised through AddFilesToList.
    ''' </summary>
    Public Sub DeCompress(ByVal archive As String, ByVal inipath As String, ByVal AXZ As AxZlibTool)
        Dim spath() As String

        TempFolder = IO.Path.GetTempPath()

        If Not GeneralFunctions.VerifyFile(archive) Then
            DisplayMesaj("Please select an valid archive!")
            Exit Sub
        End If

        Dim dtimer As New Cronos
        dtimer.StartTimer()
        Try


            Dim arcH As New ArchiveHeader(archive)
            arcH.ReadArchive()

            ' arcH.FileNo is used as the last index, so spath gets one slot per entry.
            ReDim spath(arcH.FileNo)
            Dim fst As New FileStream(archive, FileMode.Open)

            For blx As Integer = 0 To arcH.FileNo
                ' This per-entry Try lets a failure on one entry be reported while the loop moves
                ' on to the next entry.
                Try
                    If CancelD = False Then
                        Dim Bytes(arcH.FileSizes(blx) - 1) As Byte
                        fst.Position = arcH.FilePos(blx)
                        fst.Read(Bytes, 0, arcH.FileSizes(blx))

                        ' Entry names can hold subfolder parts, for example sub\a.txt, which is
                        ' why the folder is created before decompressing.
                        spath(blx) = inipath & "\" & arcH.FileNames(blx)

                        ' The joined path is resolved and must stay under inipath. A name such as
                        ' ..\x.txt resolves outside the folder, so it is reported and skipped
                        ' without writing anything.
                        If IsInsideFolder(spath(blx), inipath) Then
                            GetFolderFromString(spath(blx), inipath)

                            Dim TmpFile As String = TempFolder & "TmpXD" & blx & ".ZL"

                            Dim fst2 As New FileStream(TmpFile, FileMode.OpenOrCreate)
                            fst2.Write(Bytes, 0, arcH.FileSizes(blx))
                            fst2.Flush()
                            fst2.Close()

                            AXZ.InputFile = TmpFile
                            AXZ.OutputFile = spath(blx)
                            AXZ.Decompress()
                            RaiseEvent AddFilesToList(spath(blx))
                            GeneralFunctions.DeleteFile(TmpFile)
                        Else
                            DisplayMesaj("Invalid entry name: " & arcH.FileNames(blx))
                        End If
                        ' Progress uses the same formula as compress. With 4 entries, the second
                        ' one gives Int(200/4)=50.
                        Dim Perc As Integer = CType(Int(((blx + 1) * 100) / (arcH.FileNo + 1)), Integer)
                        If Perc > 100 Then Perc = 100
                        RaiseEvent CompressFilesProgres(Perc)
                    Else
                        ' On cancel, the files already extracted are kept. Only the archive stream
                        ' is closed and the elapsed time reported.
                        fst.Flush()
                        fst.Close()
                        dtimer.GetTimer()
                        RaiseEvent CompressFileProgres("Cancel after: " & dtimer.ElapsedTime)
                        dtimer = Nothing
                        Exit Sub
                    End If
                Catch e As Exception
                    DisplayMesaj(e.Message)
                End Try
            Next
            fst.Flush()
            fst.Close()
            dtimer.GetTimer()


            RaiseEvent CompressFileProgres("Finish in: " & dtimer.ElapsedTime)
            dtimer = Nothing

        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Extracts only the entries whose indexes appear in ListIndexes. All entries are walked in
    ''' order while n points at the next wanted index, so ListIndexes must be sorted ascending with
    ''' no repeats. Otherwise later matches are missed. Each match goes through the same temp file,
    ''' path check and decompress steps as DeCompress. TempFolder is not set here, so it holds
    ''' whatever a previous call in this instance left in it.
    ''' </summary>
    Public Sub DeCompressExtract(ByVal archive As String, ByVal inipath As String, ByVal AXZ As AxZlibTool, ByVal ListIndexes() As Integer)
        Try

            If Not GeneralFunctions.VerifyFile(archive) Then
                DisplayMesaj("Please select a valid archive!")
                Exit Sub
            End If

            Dim dtimer As New Cronos
            dtimer.StartTimer()


            Dim arcH As New ArchiveHeader(archive)
            arcH.ReadArchive()

            Dim spath() As String
            Dim n As Integer = 0


            ' spath is indexed by position in ListIndexes, not by entry index.
            ReDim spath(ListIndexes.Length - 1)
            Dim fst As New FileStream(archive, FileMode.Open)

            For blx As Integer = 0 To arcH.FileNo

                Try
                    If CancelD = False Then


                        ' An empty ListIndexes makes this lookup throw. The per-entry Catch
                        ' reports it and the loop goes on to the next entry.
                        If blx = ListIndexes(n) Then

                            Dim Bytes(arcH.FileSizes(blx) - 1) As Byte

                            fst.Position = arcH.FilePos(blx)
                            fst.Read(Bytes, 0, arcH.FileSizes(blx))

                            ' Each selected entry is staged in its own temp file named by its
                            ' entry index. The temp file is deleted after use, whether or not the
                            ' name passed the folder check.
                            Dim TmpFile As String = TempFolder & "TmpXD" & blx & ".ZL"
                            Dim fst2 As New FileStream(TmpFile, FileMode.OpenOrCreate)
                            fst2.Write(Bytes, 0, arcH.FileSizes(blx))
                            fst2.Flush()
                            fst2.Close()

                            AXZ.InputFile = TmpFile
                            spath(n) = inipath & "\" & arcH.FileNames(blx)

                            If IsInsideFolder(spath(n), inipath) Then
                                GetFolderFromString(spath(n), inipath)

                                AXZ.OutputFile = spath(n)
                                AXZ.Decompress()

                                RaiseEvent AddFilesToList(spath(n))
                            Else
                                DisplayMesaj("Invalid entry name: " & arcH.FileNames(blx))
                            End If

                            GeneralFunctions.DeleteFile(TmpFile)
                            ' The denominator is the number of selected entries plus one. With 3
                            ' selected entries, progress after each one is 25, 50 and 75.
                            Dim Perc As Integer = CType(Int(((n + 1) * 100) / (ListIndexes.Length + 1)), Integer)
                            If Perc > 100 Then Perc = 100
                            RaiseEvent CompressFilesProgres(Perc)

                            ' n stops at the last wanted index. Since indexes only go up, later
                            ' entries can no longer match and are skipped.
                            If n < ListIndexes.Length - 1 Then
                                n += 1
                            End If

                        End If
                    Else
                        fst.Flush()
                        fst.Close()
                        dtimer.GetTimer()
                        RaiseEvent CompressFileProgres("Cancel after: " & dtimer.ElapsedTime)
                        dtimer = Nothing
                        Exit Sub
                    End If
                Catch e As Exception
                    DisplayMesaj(e.Message)
                End Try

            Next


            fst.Flush()
            fst.Close()

            dtimer.GetTimer()
            arcH = Nothing
            RaiseEvent CompressFileProgres("Finish in: " & dtimer.ElapsedTime)
            dtimer = Nothing
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try
    End Sub


    Private Function WriteHeaderTotal(ByVal FileList() As String, ByVal FileName() As String) As Array

    End Function

    ''' <summary>
    ''' Creates the parent folder of the file path FileString. FilePath is not used.
    ''' </summary>
    Private Sub GetFolderFromString(ByVal FileString As String, ByVal FilePath As String)
        Dim I As Integer
        Dim K As Boolean
        Dim s As String
        Try

            I = FileString.Length - 1
            K = False
            Do
                If FileString.Chars(I) = "\" Then
                    K = True
                End If
                I -= 1
            Loop Until K = True Or I = 0
            If I > 0 And K = True Then
                s = FileString.Substring(0, I + 1)
            End If
            Call CreateFolderFromString(s)
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Tells whether FilePath, once fully resolved, lies in BaseFolder or below it. Any error from
    ''' resolving the path counts as outside.
    ''' </summary>
    Private Function IsInsideFolder(ByVal FilePath As String, ByVal BaseFolder As String) As Boolean
        Try
            ' The trailing separator means a base of C:\out matches C:\out\a.txt but not
            ' C:\out2\a.txt. The comparison ignores case.
            Dim BaseFull As String = IO.Path.GetFullPath(BaseFolder & "\")
            Dim FileFull As String = IO.Path.GetFullPath(FilePath)
            Return FileFull.StartsWith(BaseFull, StringComparison.OrdinalIgnoreCase)
        Catch
            Return False
        End Try
    End Function

    Private Sub CreateFolderFromString(ByVal FilePath As String)
        Try
            If Not Directory.Exists(FilePath) Then Directory.CreateDirectory(FilePath)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the archive header as bytes. For each file it appends name, Chr(255), file length in
    ''' bytes and Chr(255), then puts the header's character count in front as six zero-padded
    ''' digits. FileName(i) labels FileList(i), so both arrays need the same length.
    ''' </summary>
    Private Function WriteHeader(ByVal FileList() As String, ByVal FileName() As String) As Array
        Try
            Dim hst As String
            Dim i As Long
            For i = 0 To FileList.Length - 1
                Dim tmp As New FileInfo(FileList(i))
                ' Example: entry a.txt with a 120-byte compressed file adds a.txt, Chr(255), 120,
                ' Chr(255), which is 10 characters.
                hst &= FileName(i) & Chr(255) & tmp.Length & Chr(255)
            Next
            ' For those 10 characters the prefix is 000010. Readers take exactly six characters as
            ' the length and then read that many header bytes, so the body starts at offset 16.
            hst = Format(Len(hst), "000000") & hst
            Dim Arr(0 To hst.Length - 1) As Byte
            Dim ochar(0 To hst.Length - 1) As Char
            ochar = hst.ToCharArray
            For i = 0 To hst.Length - 1
                ' Each character becomes one byte through its Asc code. The six-digit count
                ' therefore equals the header's byte length, and the separator is byte 255.
                Arr(i) = CType(Asc(ochar(i)), Byte)
            Next
            Return Arr
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Builds a header in the same format as WriteHeader. It lists the entries already in archive
    ''' ArhName first, with their stored sizes, and then the new files with their compressed sizes.
    ''' This order matches the body layout CompressAddFiles writes.
    ''' </summary>
    Private Function WriteHeaderAdd(ByVal FileList() As String, ByVal FileName() As String, ByVal ArhName As String) As Array
        Try
            Dim hst As String
            Dim ArhHead As New ArchiveHeader(ArhName)
            ArhHead.ReadArchive()
            Dim i As Long
            ' The sizes of existing entries are taken from the old header rather than measured.
            ' They already describe the compressed bytes in the body.
            For i = 0 To ArhHead.FileNames.Length - 1
                hst &= ArhHead.FileNames(i) & Chr(255) & ArhHead.FileSizes(i) & Chr(255)
            Next
            For i = 0 To FileList.Length - 1
                Dim tmp As New FileInfo(FileList(i))
                hst &= FileName(i) & Chr(255) & tmp.Length & Chr(255)
            Next
            hst = Format(Len(hst), "000000") & hst
            Dim Arr(0 To hst.Length - 1) As Byte
            Dim ochar(0 To hst.Length - 1) As Char
            ochar = hst.ToCharArray
            For i = 0 To hst.Length - 1
                Arr(i) = CType(Asc(ochar(i)), Byte)
            Next
            Return Arr
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Saves a script to Application.StartupPath\Scripts\ as stype + base name of ScriptName +
    ''' .xsc, creating the folder if needed. An existing script with the same name is overwritten.
    ''' Because the letter starts the file name, the runners learn the script type from the file
    ''' name alone.
    ''' </summary>
    Public Sub WriteTheScript(ByVal ScriptText As String, ByVal stype As Char, ByVal ScriptName As String)
        Try

            Dim Bytes(ScriptText.Length - 1) As Byte
            Dim OChar(ScriptText.Length - 1) As Char
            OChar = ScriptText.ToCharArray
            Dim I As Integer

            ' The text is stored one byte per character through Asc, the same way the archive
            ' header is encoded. Chr(255) separators come out as byte 255.
            For I = 0 To ScriptText.Length - 1
                Bytes(I) = Asc(OChar(I))
            Next
            Dim DirS As New DirectoryInfo(Application.StartupPath & "\Scripts\")
            If DirS.Exists Then
                DirS.GetFiles("*.xsc")
            Else
                DirS.Create()
            End If
            Dim Path As String
            ' For stype D and ScriptName backup, the path ends in Scripts\Dbackup.xsc.
            Path = Application.StartupPath & "\Scripts\" & stype
            Path &= IO.Path.GetFileNameWithoutExtension(ScriptName)
            Path &= ".xsc"

            Dim fss As New FileStream(Path, FileMode.Create)
            fss.Write(Bytes, 0, Bytes.Length)
            fss.Flush()
            fss.Close()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Saves a type D script for extracting ArchiveName into FolderName. The content is D, archive
    ''' path, Chr(255), folder path, Chr(255). RunScript reads this layout back.
    ''' </summary>
    Public Sub WriteScriptD(ByVal ArchiveName As String, ByVal FolderName As String)
        Try
            If FolderName = "" Then
                DisplayMesaj("Set the destination folder name!")
                Exit Sub
            End If
            If ArchiveName = "" Then
                DisplayMesaj("Set the archive name!")
                Exit Sub
            End If

            Dim ScriptText As String


            Dim ScriptType As Char = "D"c

            ' The type letter is written both as the first content character and, through
            ' WriteTheScript, as the first letter of the file name.
            ScriptText = CType(ScriptType, String)
            ScriptText &= ArchiveName & Chr(255)
            ScriptText &= FolderName & Chr(255)

            WriteTheScript(ScriptText, ScriptType, IO.Path.GetFileNameWithoutExtension(ArchiveName))
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Saves a type C script for packing an explicit file list. After C and the archive path, each
    ''' file adds its source path and then its entry name, each ending in Chr(255). FileNames must
    ''' be at least as long as FilePaths.
    ''' </summary>
    Public Sub WriteScriptC(ByVal ArchiveName As String, ByVal FilePaths() As String, ByVal FileNames() As String)

        Try
            If ArchiveName = "" Then
                DisplayMesaj("Set the archive name!")
                Exit Sub
            End If
            If FilePaths.Length = 0 Then
                DisplayMesaj("There are no files in archive!")
                Exit Sub
            End If
            Dim ScriptText As String


            Dim ScriptType As Char = "C"c

            ScriptText = CType(ScriptType, String) & ArchiveName & Chr(255)
            Dim i As Integer
            For i = 0 To FilePaths.Length - 1
                ScriptText &= FilePaths(i) & Chr(255) & FileNames(i) & Chr(255)
            Next

            WriteTheScript(ScriptText, ScriptType, IO.Path.GetFileNameWithoutExtension(ArchiveName))
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Saves a type F script for packing a whole folder. The layout matches the D script: letter,
    ''' archive path, folder path, each path ending in Chr(255).
    ''' </summary>
    Public Sub WriteScriptF(ByVal ArchiveName As String, ByVal FolderName As String)
        Try
            If ArchiveName = "" Then
                DisplayMesaj("Set the archive name!")
                Exit Sub
            End If
            If FolderName.Length = 0 Then
                DisplayMesaj("Select the folder!")
                Exit Sub
            End If
            Dim ScriptText As String


            Dim ScriptType As Char = "F"c

            ScriptText = CType(ScriptType, String)
            ScriptText &= ArchiveName & Chr(255)
            ScriptText &= FolderName & Chr(255)

            WriteTheScript(ScriptText, ScriptType, IO.Path.GetFileNameWithoutExtension(ArchiveName))
        Catch e As Exception
            DisplayMesaj(e.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs a script from the Scripts folder, where Script is the file name. The type is read from
    ''' the file name's first letter. The archive path is the text between the leading type
    ''' character and the first byte 255. D extracts with DeCompress, F packs a folder, and C packs
    ''' a listed set of files with compress. Other letters do nothing.
    ''' </summary>
    Public Sub RunScript(ByVal Script As String, ByVal CompOCX As AxZlibTool)
        Try

            Dim ScriptType As Char
            Dim ScriptPath As String
            ScriptType = CType(Script.Substring(0, 1), Char)
            ScriptPath = Application.StartupPath & "\Scripts\" & Script

            Dim fst As New FileStream(ScriptPath, FileMode.Open)

            Dim Buffer(fst.Length - 1) As Byte

            fst.Read(Buffer, 0, fst.Length)
            fst.Flush()
            fst.Close()

            Dim Scriptp As String
            Dim i As Integer

            ' The bytes are turned back into characters one to one, so positions in Buffer and in
            ' the string line up until the first character is dropped below.
            For i = 0 To Buffer.Length - 1
                Scriptp = Scriptp & Chr(Buffer(i))
            Next

            Scriptp = Scriptp.Substring(1)
            i = 0

            ' The loop finds the first separator byte in Buffer, which still includes the type
            ' character at index 0. Subtracting one turns that into the archive path's length in
            ' the shortened string. For content D x.arc ÿ…, the separator is at 6, so the path
            ' length is 5.
            Do While Not (Buffer(i) = 255)
                i += 1
            Loop

            i -= 1

            Dim ArchivePath As String
            ArchivePath = Scriptp.Substring(0, i)

            ' Skipping i + 1 characters drops the archive path and its separator, leaving only the
            ' rest of the fields.
            Scriptp = Scriptp.Substring(i + 1)

            If CType(ScriptType, String) = "D" Then
                Dim FolderPath As String
                ' The trailing Chr(255) is removed to get the folder path.
                FolderPath = Scriptp.Substring(0, Scriptp.Length - 1)

                DeCompress(ArchivePath, FolderPath, CompOCX)
                DisplayMesaj(ArchivePath & vbCrLf & " Successfully  unpacked!")
            ElseIf CType(ScriptType, String) = "F" Then
                ' Any existing archive is deleted before repacking, so the script always builds a
                ' new file.
                If IO.File.Exists(ArchivePath) Then IO.File.Delete(ArchivePath)
                Dim FolderPath As String
                FolderPath = Scriptp.Substring(0, Scriptp.Length - 1)
                ' AddFolder collects the folder's files together with matching entry names through
                ' FileReturns and FileNamess.
                Dim FolderReader As New AddFolder
                FolderReader.AddFolder(FolderPath, True)
                Dim FilePaths() As String
                Dim FileNames() As String
                FilePaths = FolderReader.FileReturns
                FileNames = FolderReader.FileNamess

                compress(FilePaths, FileNames, ArchivePath, CompOCX)
                DisplayMesaj(ArchivePath & vbCrLf & " Successfully  created!")
            ElseIf CType(ScriptType, String) = "C" Then
                If IO.File.Exists(ArchivePath) Then IO.File.Delete(ArchivePath)
                ' Because every field ends in Chr(255), Split yields one empty item at the end.
                ' Two files give 5 items, and 5 \ 2 = 2 pairs, so the last item is ignored.
                Dim StrArr() As String = Scriptp.Split(Chr(255))

                Dim FileNames(StrArr.Length \ 2 - 1) As String
                Dim FilePaths(StrArr.Length \ 2 - 1) As String

                ' i steps over even positions. Position i holds a source path and i + 1 its entry
                ' name, and i / 2 is the pair number.
                For i = 0 To StrArr.Length - 2 Step 2

                    FilePaths(CType(i / 2, Integer)) = StrArr(i)
                    FileNames(CType(i / 2, Integer)) = StrArr(i + 1)
                    ' A missing source stops the whole script before anything is compressed.
                    If Not IO.File.Exists(FilePaths(CType((i / 2), Integer))) Then
                        DisplayMesaj("Couldn't find " & vbCrLf & FilePaths(CType((i / 2), Integer)) & vbCrLf & "Script aborted!")
                        Exit Sub
                    End If
                Next
                compress(FilePaths, FileNames, ArchivePath, CompOCX)
                DisplayMesaj(ArchivePath & vbCrLf & " Successfully  created!")

            End If
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Saves a type B script with the same layout as a D script: letter, archive path and
    ''' destination folder, each path ending in Chr(255). RunScriptD reads that layout.
    ''' </summary>
    Public Sub WriteScriptB(ByVal ArchiveName As String, ByVal FolderName As String)
        Try
            If FolderName = "" Then
                DisplayMesaj("Set the destination folder name!")
                Exit Sub
            End If
            If ArchiveName = "" Then
                DisplayMesaj("Set the archive name!")
                Exit Sub
            End If

            Dim ScriptText As String

            Dim ScriptType As Char = "B"c

            ScriptText = CType(ScriptType, String)
            ScriptText &= ArchiveName & Chr(255)
            ScriptText &= FolderName & Chr(255)

            WriteTheScript(ScriptText, ScriptType, IO.Path.GetFileNameWithoutExtension(ArchiveName))
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Saves a type A script with the same path and name pairs as a C script. RunScriptC handles
    ''' the A type.
    ''' </summary>
    Public Sub WriteScriptA(ByVal ArchiveName As String, ByVal FilePaths() As String, ByVal FileNames() As String)

        Try
            If ArchiveName = "" Then
                DisplayMesaj("Set the archive name!")
                Exit Sub
            End If
            If FilePaths.Length = 0 Then
                DisplayMesaj("There are no files in archive!")
                Exit Sub
            End If
            Dim ScriptText As String


            Dim ScriptType As Char = "A"c

            ScriptText = CType(ScriptType, String) & ArchiveName & Chr(255)
            Dim i As Integer
            For i = 0 To FilePaths.Length - 1
                ScriptText &= FilePaths(i) & Chr(255) & FileNames(i) & Chr(255)
            Next

            WriteTheScript(ScriptText, ScriptType, IO.Path.GetFileNameWithoutExtension(ArchiveName))
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Saves a type E script with the same layout as an F script. RunScriptC packs the folder it
    ''' names.
    ''' </summary>
    Public Sub WriteScriptE(ByVal ArchiveName As String, ByVal FolderName As String)
        Try
            If ArchiveName = "" Then
                DisplayMesaj("Set the archive name!")
                Exit Sub
            End If
            If FolderName.Length = 0 Then
                DisplayMesaj("Select the folder!")
                Exit Sub
            End If
            Dim ScriptText As String


            Dim ScriptType As Char = "E"c

            ScriptText = CType(ScriptType, String)
            ScriptText &= ArchiveName & Chr(255)
            ScriptText &= FolderName & Chr(255)

            WriteTheScript(ScriptText, ScriptType, IO.Path.GetFileNameWithoutExtension(ArchiveName))
        Catch e As Exception
            DisplayMesaj(e.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Runs an E script (whole folder) or an A script (file list) and encrypts the result. It
    ''' parses the script the same way as RunScript. The archive is first built in a system temp
    ''' file, and CryptDecrypt then writes the encrypted archive to ArchivePath with the chosen
    ''' algorithm, hash and password. The temp file is deleted afterward.
    ''' </summary>
    Public Sub RunScriptC(ByVal Script As String, ByVal CompOCX As AxZlibTool, ByVal Password As String, ByVal EncAlg As Integer, ByVal EncHash As Integer)
        Try

            Dim ScriptType As Char
            Dim ScriptPath As String
            ScriptType = CType(Script.Substring(0, 1), Char)
            ScriptPath = Application.StartupPath & "\Scripts\" & Script

            Dim fst As New FileStream(ScriptPath, FileMode.Open)

            Dim Buffer(fst.Length - 1) As Byte

            fst.Read(Buffer, 0, fst.Length)
            fst.Flush()
            fst.Close()

            Dim Scriptp As String
            Dim i As Integer

            For i = 0 To Buffer.Length - 1
                Scriptp = Scriptp & Chr(Buffer(i))
            Next

            Scriptp = Scriptp.Substring(1)
            i = 0

            Do While Not (Buffer(i) = 255)
                i += 1
            Loop

            i -= 1

            Dim ArchivePath As String
            ArchivePath = Scriptp.Substring(0, i)

            Scriptp = Scriptp.Substring(i + 1)
            Dim TmpName As String
            ' The existing target is deleted before the script type is checked. For a letter other
            ' than E or A, nothing is compressed and the still-empty temp file is passed to
            ' Encrypt.
            TmpName = IO.Path.GetTempFileName()
            If IO.File.Exists(ArchivePath) Then IO.File.Delete(ArchivePath)

            If CType(ScriptType, String) = "E" Then
                Dim FolderPath As String
                FolderPath = Scriptp.Substring(0, Scriptp.Length - 1)

                Dim FolderReader As New AddFolder
                FolderReader.AddFolder(FolderPath, True)
                Dim FilePaths() As String
                Dim FileNames() As String
                FilePaths = FolderReader.FileReturns
                FileNames = FolderReader.FileNamess

                compress(FilePaths, FileNames, TmpName, CompOCX)

            ElseIf CType(ScriptType, String) = "A" Then

                If IO.File.Exists(ArchivePath) Then IO.File.Delete(ArchivePath)
                Dim StrArr() As String = Scriptp.Split(Chr(255))

                Dim FileNames(StrArr.Length \ 2 - 1) As String
                Dim FilePaths(StrArr.Length \ 2 - 1) As String

                For i = 0 To StrArr.Length - 2 Step 2

                    FilePaths(CType(i / 2, Integer)) = StrArr(i)
                    FileNames(CType(i / 2, Integer)) = StrArr(i + 1)
                    If Not IO.File.Exists(FilePaths(CType((i / 2), Integer))) Then
                        DisplayMesaj("Couldn't find " & vbCrLf & FilePaths(CType((i / 2), Integer)) & vbCrLf & "Script aborted!")
                        Exit Sub
                    End If
                Next
                compress(FilePaths, FileNames, TmpName, CompOCX)

            End If
            Dim cd As New CryptDecrypt
            cd.Encrypt(TmpName, ArchivePath, EncAlg, EncHash, Password)
            IO.File.Delete(TmpName)
            DisplayMesaj("Done!")
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs an extract script whose archive is encrypted. The content must hold the archive path
    ''' and then the destination folder, as WriteScriptB and WriteScriptD write them. The type
    ''' letter itself is not checked. The archive is decrypted into a system temp file, which
    ''' DeCompress unpacks into the folder before it is deleted.
    ''' </summary>
    Public Sub RunScriptD(ByVal Script As String, ByVal CompOCX As AxZlibTool, ByVal Password As String)
        Try

            Dim ScriptType As Char
            Dim ScriptPath As String
            ScriptType = CType(Script.Substring(0, 1), Char)
            ScriptPath = Application.StartupPath & "\Scripts\" & Script

            Dim fst As New FileStream(ScriptPath, FileMode.Open)
            Dim ArchivePath As String
            Dim Buffer(fst.Length - 1) As Byte

            fst.Read(Buffer, 0, fst.Length)
            fst.Flush()
            fst.Close()

            Dim Scriptp As String
            Dim i As Integer
            For i = 0 To Buffer.Length - 1
                Scriptp = Scriptp & Chr(Buffer(i))
            Next

            Scriptp = Scriptp.Substring(1)
            i = 0

            Do While Not (Buffer(i) = 255)
                i += 1
            Loop

            i -= 1

            ArchivePath = Scriptp.Substring(0, i)
            Scriptp = Scriptp.Substring(i + 1)
            Dim FolderPath As String
            FolderPath = Scriptp.Substring(0, Scriptp.Length - 1)
            Dim cd As New CryptDecrypt
            Dim TmpName As String
            TmpName = IO.Path.GetTempFileName()
            ' DeCompress catches its own errors, so the temp file is still deleted and Done! is
            ' still shown even when extraction fails.
            cd.Decrypt(ArchivePath, TmpName, Password)
            DeCompress(TmpName, FolderPath, CompOCX)
            IO.File.Delete(TmpName)
            DisplayMesaj("Done!")
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Fills ListView lv with one row per archive entry, showing the name and stored compressed
    ''' size. It parses the header directly: six ASCII digits give the header length, then that many
    ''' bytes of alternating name and size fields follow, each ending in byte 255. Existing rows are
    ''' kept and new ones are added after them.
    ''' </summary>
    Public Sub ReadArchive(ByVal lv As ListView, ByVal Archive As String)
        Try

            Dim bbx As Byte
            If Not File.Exists(Archive) Then
                DisplayMesaj("Please select an valid archive!")
                Exit Sub
            End If

            Dim f As New FileStream(Archive, FileMode.Open)
            Dim Header() As Byte
            Header = New Byte(5) {}
            Dim headerSize As Long
            Dim blx As Long

            ' Only the header is read. The stream is closed before parsing, so large archive
            ' bodies are never loaded.
            f.Read(Header, 0, 6)

            'read size
            Dim s As String = ""
            For blx = 0 To 5
                s &= Chr(Header(blx))
            Next
            ' Val turns the six digit characters into the header length, for example 000010 into
            ' 10.
            headerSize = CType(Val(s), Long)
            Dim Header2() As Byte = New Byte(headerSize - 1) {}
            f.Read(Header2, 0, headerSize)
            f.Flush()
            f.Close()


            Dim FileNames() As String
            Dim FileSizes() As Long
            Dim FilePos() As Long
            Dim NoFiles As Integer
            Dim IsName As Boolean = False
            NoFiles = 0
            s = ""
            ReDim Preserve FilePos(0)
            ' The first entry's data starts right after the six-digit field and the header. Each
            ' later offset adds the previous entry's size.
            FilePos(0) = 6 + headerSize

            For blx = 0 To headerSize - 1
                bbx = Header2(blx)
                If Not (bbx = 255) Then
                    s &= Chr(bbx)
                Else
                    ' IsName switches at every separator. The first field of a pair is stored as a
                    ' name, the second as a size, and only a completed pair raises the entry
                    ' count.
                    If Not IsName Then
                        ReDim Preserve FileNames(NoFiles) ' add a new file name
                        FileNames(NoFiles) = s
                        s = ""
                        IsName = True 'hi there I'm filename don't treat me as a dimension
                    Else
                        ReDim Preserve FileSizes(NoFiles) 'add a new file dimension
                        FileSizes(NoFiles) = CType(s, Long)
                        s = ""
                        IsName = False
                        NoFiles += 1
                    End If
                End If
            Next

            ' After the loop NoFiles is the entry count, and this turns it into the last index.
            ' With 3 entries it becomes 2, giving offset slots 0 through 2.
            NoFiles -= 1 ' Because every time I found a new data I add +1

            ReDim Preserve FilePos(NoFiles)

            For blx = 1 To NoFiles
                FilePos(blx) = FilePos(blx - 1) + FileSizes(blx - 1)
            Next

            Dim istr As String
            Dim istr1 As String
            For blx = 0 To FileNames.Length - 1

                istr = FileNames(blx)
                istr1 = CType(FileSizes(blx), String)
                ' Row colour alternates on the list's current item count, so striping continues
                ' correctly when rows were already present.
                If lv.Items.Count Mod 2 = 0 Then
                    Dim lvi As ListViewItem
                    lvi = New ListViewItem(New String() {istr, istr1}, 2, Color.MidnightBlue, Color.WhiteSmoke, Nothing)
                    lv.Items.AddRange(New ListViewItem() {lvi})
                Else
                    Dim lvi As ListViewItem
                    lvi = New ListViewItem(New String() {istr, istr1}, 2, Color.MidnightBlue, Color.Gainsboro, Nothing)
                    lv.Items.AddRange(New ListViewItem() {lvi})
                End If
            Next


        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try
    End Sub

End Class
