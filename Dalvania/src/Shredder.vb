Imports System.IO
''' <summary>
''' Deletes files or folder trees, optionally overwriting each file several times under new random
''' names first. Progress is reported through the two events.
''' </summary>
Public Class Shredder

    ''' <summary>
    ''' Fired once per file with its path, before checking that the file exists.
    ''' </summary>
    Event RaiseFile(ByVal FileN As String)
    ''' <summary>
    ''' cc runs from 1 to tc, the total number of passes.
    ''' </summary>
    Event RaiseCicle(ByVal cc As Integer, ByVal tc As Integer)

    ''' <summary>
    ''' With Cicles equal to 0 the file is simply deleted. Otherwise it is renamed, overwritten
    ''' Cicles times with a rename after each pass, and the last name is then deleted.
    ''' </summary>
    Public Sub DeleteFile(ByVal FileInput As String, ByVal Cicles As Integer)
        Try
            RaiseEvent RaiseFile(FileInput)
            Dim FInfo As New FileInfo(FileInput)
            If FInfo.Exists = True Then
                ' Clearing the attributes first lets read-only files be opened for writing and
                ' deleted.
                FInfo.Attributes = FileAttributes.Normal
                If Cicles = 0 Then
                    Try
                        FInfo.Delete()
                    Catch ex As Exception
                        DisplayMesaj(ex.Message)
                    End Try
                Else
                    Try
                        ' The file is opened only to read its length. Flen is the last index, so
                        ' an empty file gives -1 and a zero-length buffer.
                        Dim F As FileStream = New FileStream(FileInput, FileMode.Open)
                        Dim Flen As Long = F.Length - 1
                        F.Flush()
                        F.Close()
                        ' A new Byte array starts filled with zeros.
                        Dim Buffer(Flen) As Byte
                        Dim i, j As Long
                        Dim CFile As String
                        Randomize()
                        For i = 0 To Flen
                            Buffer(Flen) = CByte(0)
                        Next
                        ' FileMode.Open plus writing Flen + 1 bytes from offset 0 overwrites the
                        ' same length without growing the file. Example: Cicles = 3 gives four
                        ' renames and three overwrites.
                        CFile = RenameFile(FileInput)
                        For i = 1 To Cicles
                            F = New FileStream(CFile, FileMode.Open)
                            Application.DoEvents()
                            F.Write(Buffer, 0, Flen + 1)
                            RaiseEvent RaiseCicle(i, Cicles)
                            F.Flush()
                            F.Close()
                            CFile = RenameFile(CFile)
                        Next
                        System.IO.File.Delete(CFile)
                    Catch ex As Exception
                        DisplayMesaj(ex.Message)
                    End Try
                End If
            Else
                DisplayMesaj("Didn't find " & FileInput)
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Public Sub DeleteFolder(ByVal FolderName As String, ByVal Cicles As Integer)
        Try
            Dim DirInfo As New DirectoryInfo(FolderName)
            If DirInfo.Exists = True Then
                ' When Cicles is above 0, every file in the tree is overwritten first, and
                ' Delete(True) then removes the emptied tree.
                DirInfo.Attributes = FileAttributes.Normal
                If Cicles = 0 Then
                    DirInfo.Delete(True)
                Else
                    DeleteFolderRec(FolderName, Cicles)
                    DirInfo.Delete(True)
                End If

            End If

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Depth-first: the files in this folder, then each subfolder. Only files are overwritten, and
    ''' cicles is turned back into a number with CInt for each file.
    ''' </summary>
    Private Sub DeleteFolderRec(ByVal FolderPath As String, ByVal cicles As String)
        Try
            Dim d As String
            Dim x As String
            Dim Fi As String()
            Dim Fo As String()
            Fi = Directory.GetFiles(FolderPath)
            Fo = Directory.GetDirectories(FolderPath)
            For Each d In Fi
                DeleteFile(d, CInt(cicles))
            Next
            For Each x In Fo
                DeleteFolderRec(x, cicles)
            Next
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' On failure, shows the message and returns Nothing, so the next FileStream open in DeleteFile
    ''' throws and is caught there.
    ''' </summary>
    Private Function RenameFile(ByVal Fname As String) As String
        Try
            ' A random name in the same folder keeps the file on its own disk, so the overwrites
            ' reach the original data.
            Dim tempName As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Fname), System.IO.Path.GetRandomFileName())
            System.IO.File.Move(Fname, tempName)
            Return tempName
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function
End Class
