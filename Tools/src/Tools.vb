' Cronos measures time elapsed since a recorded time of day and formats it as hh:mm:ss:mmm, and
' CounterDisplayItem wraps a PerformanceCounter so it can be listed as text and checked for
' writability. Cronos stores the start in four integer fields; GetTimer reads them back.
' CounterDisplayItem's members all allow the wrapped counter to be Nothing.
Imports System.Data.SqlTypes
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Reference Class for use in performance testing for sections of the compiterized game.
''' </summary>
Public Class Cronos
    Public ElapsedTime As String
    Dim h As Integer
    Dim m As Integer
    Dim s As Integer
    Dim ms As Integer

    Public Sub New()
        StartTimer()
    End Sub

    ''' <summary>
    ''' Records the current time of day; the constructor calls this, so GetTimer measures from
    ''' construction until this is called again.
    ''' </summary>
    Public Sub StartTimer()
        Try
            Dim t As Date = Now
            h = t.Hour
            m = t.Minute
            s = t.Second
            ms = t.Millisecond
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Subtracts unit by unit, borrowing from the next unit when one goes negative. Example: start
    ''' 10:59:59.900, now 11:00:00.100 gives 200 ms with a borrowed second, then 0 s and 0 min after
    ''' further borrows, then 0 h, so "00:00:00:200".
    ''' </summary>
    Public Sub GetTimer()
        Dim ehrs, emin, esec, emil As Integer
        ' Any exception is swallowed, leaving ElapsedTime at its previous value.
        Try
            Dim t As Date = Now
            emil = t.Millisecond - ms
            If emil < 0 Then
                emil = emil + 1000
                esec = esec - 1
            End If
            esec = esec + t.Second - s
            If esec < 0 Then
                esec = esec + 60
                emin = emin - 1
            End If
            emin = emin + t.Minute - m
            If emin < 0 Then
                emin = emin + 60
                ehrs = ehrs - 1
            End If
            ehrs = ehrs + t.Hour - h
            ' A negative hour count means midnight was crossed, so a day is added back.
            If ehrs < 0 Then
                ehrs = ehrs + 24
            End If
            ElapsedTime = Format(ehrs, "00") + ":" + Format(emin, "00") + ":" + Format(esec, "00") + ":" + Format(emil, "000")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ResetTime()
        ElapsedTime = "00:00:00:00"
    End Sub
End Class

Public Class CounterDisplayItem

    Private m_Counter As System.Diagnostics.PerformanceCounter
    Public Sub New(ByVal inCounter As System.Diagnostics.PerformanceCounter)
        ' TypeName of Nothing is "Nothing", so a null argument leaves m_Counter as Nothing.
        If TypeName(inCounter) = "PerformanceCounter" Then
            m_Counter = inCounter
        Else
            m_Counter = Nothing
        End If
    End Sub

    Public Property Counter() As System.Diagnostics.PerformanceCounter
        Get
            Counter = m_Counter
        End Get
        Set(ByVal Value As System.Diagnostics.PerformanceCounter)
            m_Counter = Value
        End Set
    End Property

    Public Overrides Function ToString() As String
        If (Not (m_Counter Is Nothing)) Then
            ToString = m_Counter.InstanceName & " - " & m_Counter.CounterName
        Else
            ToString = ""
        End If
    End Function

    ''' <summary>
    ''' Reports whether the counter can be read with ReadOnly switched off; any exception from that
    ''' attempt yields False.
    ''' </summary>
    ReadOnly Property IsCustom() As Boolean
        Get
            If m_Counter Is Nothing Then
                Return False
            End If
            Dim RO As Boolean = m_Counter.ReadOnly
            Try
                m_Counter.ReadOnly = False
                Call m_Counter.NextValue()
                IsCustom = True
            Catch ex As Exception
                IsCustom = False
            Finally
                ' The caller's original ReadOnly setting is restored whether the probe succeeded
                ' or not.
                m_Counter.ReadOnly = RO
            End Try
        End Get
    End Property

End Class
