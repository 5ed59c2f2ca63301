' Shows the current and elapsed time in a progress bar that cycles while waiting, and asks for
' confirmation before raising CancelUser and closing.
Imports System.ComponentModel

Public Class CancelFrm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ch.StartTimer()
    End Sub

    Private Tim As Integer = 0
    Private ch As New Cronos
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Tim rises 10 per tick, so the bar fills over ten ticks (10 to 100); the eleventh tick
        ' resets it to 0 and refreshes the current time.
        If Tim < 100 Then
            Tim += 10
            ch.GetTimer()
            Label2.Text = "Elapsed time: " & ch.ElapsedTime
        Else
            Tim = 0
            Label1.Text = "Current time: " & Now.ToShortTimeString
        End If
        Try
            AXPB.Value = Tim
        Catch ex As Exception
        End Try

    End Sub
    Public Event CancelUser()
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MsgBox("Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
            ' Raised before Close so handlers run while the form still exists.
            RaiseEvent CancelUser()
            Me.Close()
        End If
    End Sub
End Class
