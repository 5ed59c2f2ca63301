''' <summary>
''' The files of a folder and its subfolders for the CD list: FileReturn holds the full paths,
''' FileNames the names on the disc, which start with the folder's own name ("Photos\a\b.jpg").
''' </summary>
Public Class AddFolderCD
    Public FileReturn() As String
    Public FileNames() As String
    Public FileNo As Long = 0

    Public Sub New(ByVal FolderName As String)
        ReDim FileReturn(-1)
        ReDim FileNames(-1)
        Try
            Dim info As New System.IO.DirectoryInfo(FolderName)
            AddFolderToList(info.FullName, info.Name)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub AddFolderToList(ByVal FolderPath As String, ByVal DiscPath As String)
        Dim cFile As String
        For Each cFile In System.IO.Directory.GetFiles(FolderPath)
            ReDim Preserve FileReturn(FileNo)
            ReDim Preserve FileNames(FileNo)
            FileReturn(FileNo) = cFile
            FileNames(FileNo) = DiscPath & "\" & System.IO.Path.GetFileName(cFile)
            FileNo = FileNo + 1
        Next
        Dim cFolder As String
        For Each cFolder In System.IO.Directory.GetDirectories(FolderPath)
            AddFolderToList(cFolder, DiscPath & "\" & System.IO.Path.GetFileName(cFolder))
        Next
    End Sub
End Class
