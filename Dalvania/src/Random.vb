''' <summary>
''' Produces pseudo-random Longs, passwords and Long arrays from a multiplicative generator modulo
''' MM with multiplier AA, sometimes combined with a second one modulo MMM with multiplier AAA by
''' taking their difference. Each step uses Schrage's decomposition, where QQ and RR are MM \ AA and
''' MM Mod AA, and QQQ and RRR are the same for MMM. The update therefore equals the multiplier
''' times X modulo the modulus, for values in range. No state is kept between calls: every function
''' starts from a seed given by its caller, or from the clock tick count in the parameterless
''' Rand_Nr.
''' </summary>
Public Class Random
    ''' <summary>
    ''' Check: 48271 * 44488 + 3399 = 2147483647.
    ''' </summary>
    Const MM As Long = 2147483647
    Const AA As Long = 48271
    Const QQ As Long = 44488
    Const RR As Long = 3399


    ''' <summary>
    ''' Check: 40692 * 52774 + 3791 = 2147483399.
    ''' </summary>
    Const MMM As Long = 2147483399
    Const AAA As Long = 40692
    Const QQQ As Long = 52774
    Const RRR As Long = 3791


    Public Shared Function Rand_Nr() As Long
        Try

            Dim n As Long
            ' Runs 10000 steps from the tick count, so two calls that read the same tick value
            ' return the same number.
            Dim X As Long = DateTime.Now.Ticks
            For n = 1 To 10000
                X = (AA * (X Mod QQ)) - (RR * (X \ QQ))
                If X < 0 Then X = X + MM
            Next
            Return X
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Same 10000-step walk from the caller's seed, so equal seeds give equal results. A seed of 0
    ''' stays 0 on every step.
    ''' </summary>
    Public Shared Function Rand_Nr(ByVal x As Long) As Long
        Try

            Dim n As Long
            For n = 1 To 10000
                x = (AA * (x Mod QQ)) - (RR * (x \ QQ))
                If x < 0 Then x = x + MM
            Next
            Return x
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Takes one step of each generator after reducing each seed to its modulus, then folds the
    ''' difference into 1..MM for non-negative seeds. Example: steps giving X = 5 and Y = 9 give Z =
    ''' -4 + 2147483647 = 2147483643.
    ''' </summary>
    Public Shared Function Rand_Nr(ByVal Y As Long, ByVal X As Long) As Long
        Try

            X = X Mod MM
            Y = Y Mod MMM

            X = (AA * (X Mod QQ)) - (RR * (X \ QQ))
            If X < 0 Then X = X + MM

            Y = (AAA * (Y Mod QQQ)) - (RRR * (Y \ QQQ))
            If Y < 0 Then Y = Y + MMM

            Dim Z As Long = X - Y
            If Z <= 0 Then Z = Z + MM
            Return Z
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' For Model 0 to 3, each character takes 100 generator steps and then maps X onto a range. For
    ''' Model 4, Length raw bytes are Base64-encoded, so the result is 4 * ceiling(Length / 3)
    ''' characters long rather than Length.
    ''' </summary>
    Public Shared Function Rand_Password(ByVal Length As Integer, ByVal Model As Integer, ByVal number As Long) As String
        Try

            Dim I As Integer
            Dim V As Char
            Dim S As String
            Dim j As Integer
            Dim X As Long = Rand_Nr(number)
            Dim Q As Long
            Application.DoEvents()
            If Not Model = 4 Then
                For I = 1 To Length
                    For j = 1 To 100
                        X = (AA * (X Mod QQ)) - (RR * (X \ QQ))
                        If X < 0 Then X = X + MM
                    Next
                    Select Case Model
                        Case 0
                            ' Model 0 covers character codes 33 to 126: remainder 0 gives "!", and
                            ' 93 gives "~".
                            Q = X Mod 94
                            V = Chr(Q + 33)
                        Case 1
                            Q = X Mod 10
                            V = Chr(Q + 48)
                        Case 2
                            Q = X Mod 26
                            V = Chr(Q + 97)
                        Case 3
                            Q = X Mod 26
                            V = Chr(Q + 65)
                    End Select
                    Application.DoEvents()
                    S = S + V
                Next
            Else
                ' Each byte is the low 8 bits of one generator step (X Mod 256).
                Dim A(0 To Length - 1) As Byte
                For I = 1 To Length
                    X = (AA * (X Mod QQ)) - (RR * (X \ QQ))
                    If X < 0 Then X = X + MM
                    A(I - 1) = X Mod 256
                Next
                S = Convert.ToBase64String(A)

            End If
            Application.DoEvents()
            Return S
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Advances both generators 1000 times, keeping none of those values, then fills l slots with
    ''' combined values, each in 1..MM. When l is 0 the array is empty.
    ''' </summary>
    Public Shared Function RandomArray(ByVal X As Long, ByVal Y As Long, ByVal l As Long) As Array

        X = X Mod MM
        Y = Y Mod MMM
        Try

            Dim i, Z As Long
            For i = 1 To 1000
                X = (AA * (X Mod QQ)) - (RR * (X \ QQ))
                If X < 0 Then X = X + MM

                Y = (AAA * (Y Mod QQQ)) - (RRR * (Y \ QQQ))
                If Y < 0 Then Y = Y + MMM

                Z = X - Y
                If Z <= 0 Then Z = Z + MM
            Next
            Dim A(0 To l - 1) As Long
            For i = 0 To l - 1
                X = (AA * (X Mod QQ)) - (RR * (X \ QQ))
                If X < 0 Then X = X + MM

                Y = (AAA * (Y Mod QQQ)) - (RRR * (Y \ QQQ))
                If Y < 0 Then Y = Y + MMM

                Z = X - Y
                If Z <= 0 Then Z = Z + MM
                A(i) = Z
            Next
            RandomArray = A
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function
End Class
