''' <summary>
''' Reads and rewrites an archive laid out as a six-digit ASCII header length, then a header of name
''' and size pairs with each field ended by byte 255, then the stored files' bytes back to back in
''' header order. ReadArchive opens the file named by ArchiveName and fills FileNames, FileSizes,
''' FilePos and FileNo. FileNo is the index of the last entry, not a count. The other methods read
''' those tables, so ReadArchive must run first. RemoveFilesFromArchive and MergeArchives call
''' ReadArchive, stop when ReadFailed is set, write a new header, copy data spans and re-read the
''' result, and errors are shown through Module1.DisplayMesaj rather than thrown.
''' </summary>
Public Class ArchiveHeader
    Public FileNames() As String
    Public FileSizes() As Long
    Public FilePos() As Long
    Public FileNo As Long
    Public HeaderLength As Long
    Public ArchiveName As String
    ' Set when the last ReadArchive could not read the archive, so its tables are not to be used.
    Private ReadFailed As Boolean

    Public Sub New()

    End Sub
    Public Sub New(ByVal ArchiveN As String)
        ArchiveName = ArchiveN
    End Sub

    Public Sub ReadArchive()
        ' ReadFailed is cleared only after every check passes, so an early exit or a caught
        ' exception leaves callers seeing a failed read.
        ReadFailed = True
        Try
            'deschidem fisierul arhiva
            If System.IO.File.Exists(ArchiveName) = False Then
                Module1.DisplayMesaj("Please select an valid archive!")
                Exit Sub
            End If
            Dim fs As New System.IO.FileStream(ArchiveName, IO.FileMode.Open)
            Dim ArchiveLength As Long = fs.Length

            'alocam 6 bytes 
            Dim TempBytes(5) As Byte

            'citim primii 6 bytes
            fs.Read(TempBytes, 0, 6)

            'ii convertim in string
            Dim TempHeader As String = ""
            Dim i As Long
            For i = 0 To 5
                TempHeader = TempHeader & Chr(TempBytes(i))
            Next
            'stabilim dimensiunea headerului
            HeaderLength = Val(TempHeader)
            ' Val parses the six prefix characters, so "000013" gives 13; a length that is
            ' negative or longer than what follows the prefix is rejected before a buffer is sized
            ' from it.
            If HeaderLength < 0 OrElse HeaderLength > ArchiveLength - 6 Then
                fs.Close()
                Throw New System.IO.InvalidDataException("Please select an valid archive!")
            End If

            'alocam buffer pentru headerul fizierului

            Dim ArchiveHeaderBytes(0 To HeaderLength - 1) As Byte

            'citim headerul fizierului
            fs.Read(ArchiveHeaderBytes, 0, HeaderLength)

            fs.Flush() : fs.Close()
            Dim GetSize As Boolean
            GetSize = False
            FileNo = 0
            TempHeader = ""
            ReDim Preserve FilePos(0)
            ' The first stored file begins right after the prefix and the header, for example at 6
            ' + 13 = 19.
            FilePos(0) = 6 + HeaderLength
            For i = 0 To HeaderLength - 1
                Dim MyBT As Byte
                MyBT = ArchiveHeaderBytes(i)
                ' Bytes alternate between a name and its size, and byte 255 ends each field.
                ' GetSize tells which of the two the finished text is, and FileNo advances only
                ' once a size completes the pair. For example, the 13 header bytes
                ' a.txt,255,12,255,b,255,3,255 give names a.txt and b with sizes 12 and 3.
                If MyBT <> 255 Then
                    TempHeader = TempHeader & Chr(MyBT)
                Else
                    If GetSize = False Then
                        ReDim Preserve FileNames(FileNo)
                        FileNames(FileNo) = TempHeader
                        TempHeader = "" : GetSize = True
                    Else
                        ReDim Preserve FileSizes(FileNo)
                        FileSizes(FileNo) = Val(TempHeader)
                        TempHeader = "" : GetSize = False
                        FileNo = FileNo + 1
                    End If
                End If
            Next
            ' FileNo becomes the last index, so two entries leave 1 and an empty header leaves -1,
            ' and the loops below then run zero times.
            FileNo = FileNo - 1
            ReDim Preserve FilePos(FileNo)
            For i = 1 To FileNo
                FilePos(i) = FilePos(i - 1) + FileSizes(i - 1)
            Next
            ' Every entry must lie wholly inside the file; in the example, positions 19 and 31
            ' with sizes 12 and 3 need at least 34 bytes.
            For i = 0 To FileNo
                If FileSizes(i) < 0 OrElse FilePos(i) + FileSizes(i) > ArchiveLength Then
                    Throw New System.IO.InvalidDataException("Please select an valid archive!")
                End If
            Next
            ReadFailed = False
        Catch ex As Exception
            Module1.DisplayMesaj(ex.Message)
        End Try

    End Sub

    Public Sub RemoveFilesFromArchive(ByVal FileIndex() As Long)
        Try
            ReadArchive()
            If ReadFailed Then Exit Sub
            Dim k As Integer
            Dim TempIndex As Integer = 0
            Dim CurIndex As Integer
            Dim i As Integer
            Dim KeepFiles() As Integer
            Dim KeepFilesCount As Integer = 0

            For i = 0 To FileNo
                ' FileIndex is walked with a single pointer while i rises, so it is taken in
                ' ascending order. The pointer stops at its last element. For FileNo 3 and
                ' FileIndex {1,3}, files 0 and 2 are kept.
                CurIndex = FileIndex(TempIndex)
                If i <> CurIndex Then
                    ReDim Preserve KeepFiles(KeepFilesCount)
                    KeepFiles(KeepFilesCount) = i
                    KeepFilesCount = KeepFilesCount + 1
                Else
                    If TempIndex < FileIndex.Length - 1 Then
                        TempIndex = TempIndex + 1
                    End If
                End If
            Next
            Dim TempHeader As String
            For TempIndex = 0 To KeepFiles.Length - 1
                k = KeepFiles(TempIndex)
                TempHeader = TempHeader & FileNames(k) & Chr(255) & FileSizes(k) & Chr(255)
            Next
            ' The new header uses the layout ReadArchive parses: sizes as decimal text, each field
            ' ended by Chr(255), and the whole prefixed by its length padded to six digits.
            TempHeader = Format(Len(TempHeader), "000000") & TempHeader
            Dim TempBytes() As Byte
            ReDim TempBytes(TempHeader.Length - 1)
            Dim TempChars(TempHeader.Length - 1) As Char
            TempChars = TempHeader.ToCharArray
            ' Asc turns each character into one byte, so the Chr(255) separators are written as
            ' byte 255.
            For k = 0 To TempHeader.Length - 1
                TempBytes(k) = Asc(TempChars(k))
            Next

            Dim TheNewArchive, TempFile As IO.FileStream
            ' The result is built in a temporary file and replaces the original only after all
            ' kept data has been copied.
            Dim TheNewArchiveName As String = System.IO.Path.GetTempFileName()
            TheNewArchive = New IO.FileStream(TheNewArchiveName, IO.FileMode.Create)
            TempFile = New IO.FileStream(ArchiveName, IO.FileMode.Open)
            TheNewArchive.Write(TempBytes, 0, TempBytes.Length)
            For TempIndex = 0 To KeepFiles.Length - 1
                k = KeepFiles(TempIndex)
                ' Kept files are copied from their old offsets in kept order, so their new offsets
                ' follow from the new header alone.
                TempFile.Position = FilePos(k)
                Dim FileBuffer(0 To FileSizes(k) - 1) As Byte
                TempFile.Read(FileBuffer, 0, FileSizes(k))
                TheNewArchive.Write(FileBuffer, 0, FileSizes(k))

            Next
            TheNewArchive.Flush() : TheNewArchive.Close()
            TempFile.Flush() : TempFile.Close()
            System.IO.File.Delete(ArchiveName)

            System.IO.File.Move(TheNewArchiveName, ArchiveName)
            ' Re-reading loads the tables for the rewritten archive.
            ReadArchive()
        Catch ex As Exception
            Module1.DisplayMesaj(ex.Message)
        End Try
    End Sub

    Public Sub PopulateFileList(ByVal lv As System.Windows.Forms.ListView)
        lv.Items.Clear()
        lv.Columns.Clear()

        lv.Columns.Add("File name", 300, HorizontalAlignment.Left)
        lv.Columns.Add("File size", 300, HorizontalAlignment.Left)

        Try
            Dim i As Integer
            Dim nt(1) As String, lvi As ListViewItem
            For i = 0 To FileNo
                nt(0) = FileNames(i)
                nt(1) = FileSizes(i)
                ' Row colour alternates with the number of rows already added, which gives striped
                ' rows; image index 2 is passed for every row.
                If lv.Items.Count Mod 2 = 0 Then
                    lvi = New ListViewItem(nt, 2, Color.MidnightBlue, Color.WhiteSmoke, Nothing)
                Else
                    lvi = New ListViewItem(nt, 2, Color.MidnightBlue, Color.Gainsboro, Nothing)
                End If
                lv.Items.Add(lvi)
            Next
        Catch ex As Exception
            Module1.DisplayMesaj(ex.Message)
        End Try
    End Sub

    Public Sub MergeArchives(ByVal Archives() As String, ByVal NewArchive As String, ByVal DeleteAfter As Boolean)
        Try
            Dim TempFilesNames() As String
            Dim TempFileSizes() As Long
            Dim TempFileNo As Integer = 0
            Dim TempFileNoOld As Integer = 0
            Dim i, k As Integer
            For i = 0 To Archives.Length - 1
                ArchiveName = Archives(i)
                ReadArchive()
                ' A source that fails to read ends the whole merge before the output file is
                ' created.
                If ReadFailed Then Exit Sub
                TempFileNo = TempFileNo + FileNo + 1
                ReDim Preserve TempFilesNames(TempFileNo - 1)
                ReDim Preserve TempFileSizes(TempFileNo - 1)
                ' Each archive's FileNo + 1 entries are appended after the earlier ones, so the
                ' merged header keeps the order of Archives.
                Array.Copy(FileNames, 0, TempFilesNames, TempFileNoOld, FileNo + 1)
                Array.Copy(FileSizes, 0, TempFileSizes, TempFileNoOld, FileNo + 1)
                TempFileNoOld = TempFileNo
            Next

            Dim TempHeader As String
            For k = 0 To TempFilesNames.Length - 1
                TempHeader = TempHeader & TempFilesNames(k) & Chr(255) & TempFileSizes(k) & Chr(255)
            Next
            TempHeader = Format(Len(TempHeader), "000000") & TempHeader
            Dim TempBytes() As Byte
            ReDim TempBytes(TempHeader.Length - 1)
            Dim TempChars(TempHeader.Length - 1) As Char
            TempChars = TempHeader.ToCharArray
            For i = 0 To TempHeader.Length - 1
                TempBytes(i) = Asc(TempChars(i))
            Next
            Dim TheNewArchive As New IO.FileStream(NewArchive, IO.FileMode.Create)

            TheNewArchive.Write(TempBytes, 0, TempBytes.Length)
            For k = 0 To Archives.Length - 1
                ArchiveName = Archives(k)
                ReadArchive()
                Dim TempArch As New IO.FileStream(Archives(k), IO.FileMode.Open)
                ' Each data section, meaning everything after the prefix and header, is copied
                ' unchanged in header order, so offsets summed from the merged header land on the
                ' same bytes.
                TempArch.Position = HeaderLength + 6
                Dim TempLen As Long = TempArch.Length - HeaderLength - 6
                Dim TempBuffer(0 To TempLen - 1) As Byte
                TempArch.Read(TempBuffer, 0, TempLen)
                TheNewArchive.Write(TempBuffer, 0, TempLen)
                TempArch.Flush() : TempArch.Close()
                ' DoEvents keeps the window responsive between archives.
                System.Windows.Forms.Application.DoEvents()
            Next
            TheNewArchive.Flush() : TheNewArchive.Close()
            ' ArchiveName is left pointing at the merged archive, and its tables are loaded for
            ' later calls.
            ArchiveName = NewArchive
            ReadArchive()
            ' Sources are deleted only after the merged file is written; a failed delete is
            ' reported and the remaining deletes are still tried.
            If DeleteAfter = True Then
                For k = 0 To Archives.Length - 1
                    Try
                        System.IO.File.Delete(Archives(k))
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                Next
            End If
        Catch ex As Exception
            Module1.DisplayMesaj(ex.Message)
        End Try
    End Sub

End Class
