''' <summary>
''' Forwards archive requests to the ZipExtract1 component: creating, showing, extracting and
''' merging archives. Create and extract raise FinishCreate or FinishExtract only when the component
''' call returns without throwing. In create, show and extract, any exception is caught and its
''' message passed to DisplayMesaj, so on failure the caller sees no exception and gets no finish
''' event.
''' </summary>
Public Class ZipFiles

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Public Sub CreateArchive(ByVal FilesList() As String, ByVal filenames() As String, ByVal ZipFileName As String)
        Try
            Me.ZipExtract1.CreateZipArchive(FilesList, filenames, ZipFileName)
            RaiseEvent FinishCreate(ZipFileName)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Public Sub showarchive(ByVal Archivename As String)
        Try
            Me.ZipExtract1.ShowArchive(Archivename)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Public Overloads Sub ExtractArchive(ByVal ZipFileName As String, ByVal DestinationFolder As String)
        Try
            Me.ZipExtract1.ExtractArchiveOld(ZipFileName, DestinationFolder)
            RaiseEvent FinishExtract(DestinationFolder)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Public Event FinishCreate(ByVal ZipFileName As String)
    Public Event FinishExtract(ByVal DestinationFolder As String)
    ''' <summary>
    ''' Unlike the other calls, merging has no Try block, so an exception from MergeArchivesU
    ''' reaches the caller.
    ''' </summary>
    Public Function MergeArchives(ByVal arc() As String) As String
        Return Me.ZipExtract1.MergeArchivesU(arc)
    End Function
End Class
