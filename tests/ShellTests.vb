Imports Xunit

Public Class ShellTests
    <Fact>
    Public Sub MainWithNoArgumentsShowsTheLauncher()
        Dim shown As Boolean
        ' The timer ticks on this thread while Main runs its message loop. Once the launcher is
        ' visible, the tick records it, disposes it and calls ExitThread, so Main returns and the
        ' assertion runs.
        Dim watch As New Timer With {.Interval = 50}
        AddHandler watch.Tick, Sub()
                                   Dim launcher = OpenForm(Of Dalvania.SwitchInterface)()
                                   If launcher IsNot Nothing AndAlso launcher.Visible Then
                                       shown = True
                                       watch.Stop()
                                       launcher.Dispose()
                                       Application.ExitThread()
                                   End If
                               End Sub
        watch.Start()
        Dalvania.Module1.Main(New String() {})
        Assert.True(shown)
    End Sub
End Class
