Public Class WindowWatchCtrl

    ''' <summary>
    ''' Errors of the listing are passed to the host as the exception message.
    ''' </summary>
    Public Event Eroare(ByVal ms As String)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub WindowWatchCtrl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EnumWindows()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        EnumWindows()
    End Sub

    ''' <summary>
    ''' Lists the main window of every process that has one: title, handle, process name and PID.
    ''' </summary>
    Private Sub EnumWindows()
        Dim p As Process
        Dim lvi As ListViewItem
        Dim WindowHandle As IntPtr
        Try
            ListView1.Items.Clear()
            ListView1.BeginUpdate()
            For Each p In Process.GetProcesses()
                Try
                    WindowHandle = p.MainWindowHandle
                Catch ex As InvalidOperationException
                    ' The process ended while the list was built.
                    WindowHandle = IntPtr.Zero
                End Try
                If WindowHandle <> IntPtr.Zero Then
                    lvi = ListView1.Items.Add(p.MainWindowTitle)
                    lvi.SubItems.Add("0x" & WindowHandle.ToString("X8"))
                    lvi.SubItems.Add(p.ProcessName)
                    lvi.SubItems.Add(p.Id.ToString)
                    If ListView1.Items.Count Mod 2 = 0 Then
                        lvi.BackColor = Color.Gainsboro
                    End If
                End If
            Next
            Label1.Text = ListView1.Items.Count & " window(s), listed at " & DateTime.Now.ToLongTimeString
        Catch ex As Exception
            RaiseEvent Eroare(ex.Message)
        Finally
            ListView1.EndUpdate()
        End Try
    End Sub

End Class
