''' <summary>
''' Captures the time of day when constructed or when StartTimer runs, and GetTimer turns the gap to
''' the current time into an hh:mm:ss:fff string in ElapsedTime, so StartTimer must run before
''' GetTimer for a meaningful value.
''' </summary>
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
            Dim t As Date = Now
            h = t.Hour
            m = t.Minute
            s = t.Second
            ms = t.Millisecond
        Catch err As Exception
        End Try
    End Sub

    Public Sub GetTimer()
        Try
            Dim xms, xs, xm, xh As Integer
            Dim t As Date = Now
            ' Subtracts field by field with a borrow. For example, start 10:59:58.900 and now
            ' 11:00:01.200 give 300 ms, 2 s, 0 min and 0 h. The +24 step wraps past midnight, so
            ' gaps of a day or more are lost.
            xms = t.Millisecond - ms
            If xms < 0 Then
                xms = xms + 1000
                xs = xs - 1
            End If
            xs = xs + t.Second - s
            If xs < 0 Then
                xs = xs + 60
                xm = xm - 1
            End If
            xm = xm + t.Minute - m
            If xm < 0 Then
                xm = xm + 60
                xh = xh - 1
            End If
            xh = xh + t.Hour - h
            If xh < 0 Then
                xh = xh + 24
            End If
            Me.ElapsedTime = Format(xh, "00") & ":" & Format(xm, "00") & ":" & Format(xs, "00") & ":" & Format(xms, "000")
        Catch err As Exception
        End Try
    End Sub

    Private Sub ResetTime()
        Me.ElapsedTime = "00:00:00:00"
    End Sub
End Class
