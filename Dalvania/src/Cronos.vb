Public Class Cronos

    Public ElapsedTime As String

    Private h As Integer
    Private m As Integer
    Private s As Integer
    Private ms As Integer

    Public Sub New()
        Me.StartTimer()
    End Sub

    Public Sub StartTimer()
        Try
            h = Now.Hour
            m = Now.Minute
            s = Now.Second
            ms = Now.Millisecond
        Catch err As Exception
        End Try
    End Sub

    Public Sub GetTimer()
        Try
            Dim xms, xs, xm, xh As Integer
            xms = Now.Millisecond - ms
            If xms < 0 Then
                xms = xms + 1000
                xs = xs - 1
            End If
            xs = xs + Now.Second - s
            If xs < 0 Then
                xs = xs + 60
                xm = xm - 1
            End If
            xm = xm + Now.Minute - m
            If xm < 0 Then
                xm = xm + 60
                xh = xh - 1
            End If
            xh = xh + Now.Hour - h
            Me.ElapsedTime = Format(xh, "00") & ":" & Format(xm, "00") & ":" & Format(xs, "00") & ":" & Format(xms, "000")
        Catch err As Exception
        End Try
    End Sub

    Private Sub ResetTime()
        Me.ElapsedTime = "00:00:00:00"
    End Sub
End Class
