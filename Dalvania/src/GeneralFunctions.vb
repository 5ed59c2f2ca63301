''' <summary>
''' Shared file helpers open, delete and check files and return the temp folder. Each one runs
''' inside Try and passes any exception's message to DisplayMesaj instead of rethrowing, so callers
''' get False or Nothing rather than an exception.
''' </summary>
Public Class GeneralFunctions
    Public Shared Sub OpenFile(ByVal FileName As String)
        Try
            ' Process.Start hands the path to the shell, so a document opens in its associated
            ' program as well as an executable running.
            Process.Start(FileName)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Public Shared Sub DeleteFile(ByVal FileName As String)
        Try
            Dim CheckFile As New System.IO.FileInfo(FileName)
            ' Checking Exists first lets a path that is already absent pass without error.
            If CheckFile.Exists Then
                CheckFile.Delete()
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Public Shared Function VerifyFileS(ByVal FileList() As String) As Boolean
        Try
            Dim a As Long
            Dim FileCount As Long
            ' A Nothing list leaves FileCount at zero, so the loop is skipped and True is
            ' returned.
            If FileList IsNot Nothing Then FileCount = FileList.Length
            For a = 0 To FileCount - 1
                Dim Check As New System.IO.FileInfo(FileList(a))
                If Not Check.Exists Then
                    ' Stops at the first missing path, so later files are neither checked nor
                    ' reported.
                    MsgBox(FileList(a) & " IS MISSED OR CORRUPTED!")
                    Return False
                End If
            Next
            Return True
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function
    Public Shared Function GetTempPath() As String
        Try
            Return IO.Path.GetTempPath
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function
    Public Shared Function VerifyFile(ByVal InFile As String) As Boolean
        Try
            Dim CheckFile As New System.IO.FileInfo(InFile)
            If CheckFile.Exists Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function

End Class
