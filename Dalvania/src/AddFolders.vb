''' <summary>
''' An AddFolder that holds one folder's files from the start, as DoCompress uses it.
''' </summary>
Public Class AddFolders
    Inherits AddFolder

    Public Sub New(ByVal FolderName As String, ByVal KeepFolder As Boolean)
        MyBase.New()
        AddFolder(FolderName, KeepFolder)
    End Sub
End Class
