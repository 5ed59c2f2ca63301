''' <summary>
''' The end of a Synchro run: the options it ran with and how it ended.
''' </summary>
Public Class SynchroResults
    Inherits System.EventArgs

    Public Options As SyncOptions
    Public Status As SyncStatus

    Public Sub New(ByVal Options As SyncOptions, ByVal Status As SyncStatus)
        Me.Options = Options
        Me.Status = Status
    End Sub
End Class
