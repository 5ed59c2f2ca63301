''' <summary>
''' A form that hands files and folders, picked in the ExplorerDrag1 control, one at a time to a
''' Shredder along with a cycle count chosen in ComboBox1. A click on Button4 runs RunShredder,
''' which plays an animation, times the run with Cronos, and walks the files first and then the
''' folders. AxF shows how many items are done, and AxC and Label1 are driven by the Shredder's
''' RaiseCicle and RaiseFile events. An error on one item is shown and the loop goes on, and at the
''' end the control is reset.
''' </summary>
Public Class ShredderFrm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Starts at 1 to match the default SelectedIndex of 1 and is changed only by the combo box
    ''' handler.
    ''' </summary>
    Private CyclesNo As Integer
#Region " Windows Form Designer generated code "

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ComboBox1.Items.Clear()
        ' Item order must match the Case indexes in ComboBox1_SelectedIndexChanged, because the
        ' cycle count is chosen by position.
        ComboBox1.Items.Add("Just delete (0 overwritten cycles)")
        ComboBox1.Items.Add("Simple (1 overwritten cycles)")
        ComboBox1.Items.Add("Dod standard (3 overwritten cycles)")
        ComboBox1.Items.Add("Very secure (10 overwritten cycles)")
        ComboBox1.Items.Add("SFS standard (35 overwritten cycles)")
        ComboBox1.SelectedIndex = 1
        CyclesNo = 1
    End Sub

    ''' <summary>
    ''' WithEvents routes RaiseCicle and RaiseFile to the handlers below, and each run assigns a new
    ''' Shredder.
    ''' </summary>
    Public WithEvents ShR As Shredder

#End Region

    ''' <summary>
    ''' RunShredder already catches its own errors, and anything left is swallowed here.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            RunShredder()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RunShredder()
        Try
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Shredding
            CgAnimation1.Play()

            ' Called before WFiles and WFolder are read below.
            ExplorerDrag1.WGetFiles()
            ShR = New Shredder
            Dim count As Long
            ' Nothing means no files were dropped, so count stays 0 and the loop is skipped.
            If ExplorerDrag1.WFiles Is Nothing Then
                count = 0
            Else
                count = ExplorerDrag1.WFiles.Length
            End If
            Dim f As Integer

            Dim Ch As New Cronos
            Ch.StartTimer()

            If count > 0 Then
                With AxF
                    .Max = count
                    .Value = 0
                End With
                For f = 0 To count - 1
                    ' The per-item Try lets one failing file report its message without stopping
                    ' the rest.
                    Try
                        Label1.Text = ExplorerDrag1.WFiles(f)
                        ShR.DeleteFile(ExplorerDrag1.WFiles(f), CyclesNo)
                        AxF.Value = f
                    Catch ex As Exception
                        DisplayMesaj(ex.Message)
                    End Try
                Next f
            End If

            ' Folders come after files and reuse AxF, which is rescaled to the folder count.
            If ExplorerDrag1.WFolder Is Nothing Then
                count = 0
            Else
                count = ExplorerDrag1.WFolder.Length
            End If
            If count > 0 Then
                With AxF
                    .Max = count
                    .Value = 0
                End With
                For f = 0 To count - 1
                    Try
                        Label1.Text = ExplorerDrag1.WFolder(f)
                        ShR.DeleteFolder(ExplorerDrag1.WFolder(f), CyclesNo)
                        AxF.Value = f
                    Catch ex As Exception
                        DisplayMesaj(ex.Message)
                    End Try
                Next f
            End If

            Ch.GetTimer()
            Label1.Text = "Finished in: " & Ch.ElapsedTime
            ' The loops leave Value at count - 1, for example 3 of 4, so the bar is filled here.
            AxF.Value = AxF.Max
            AxC.Value = AxC.Max
            Ch = Nothing

            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Empty
            ' Resetting and clearing the selection means the next run starts with no items.
            ExplorerDrag1.WSetToDesktop()

            ExplorerDrag1.WClearSelectionList()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Maps list position to cycle count, for example index 2 gives 3 cycles, and any other index
    ''' leaves CyclesNo unchanged.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Select Case ComboBox1.SelectedIndex
            Case 0
                CyclesNo = 0
            Case 1
                CyclesNo = 1
            Case 2
                CyclesNo = 3
            Case 3
                CyclesNo = 10
            Case 4
                CyclesNo = 35
        End Select
    End Sub

    Private Sub ExplorerDrag1_ValidateEnabled(ByVal Da As Boolean) Handles ExplorerDrag1.ValidateEnabled
        Button4.Enabled = Da
    End Sub

    Private Sub ShR_RaiseCicle(ByVal cc As Integer, ByVal tc As Integer) Handles ShR.RaiseCicle
        Try
            ' Max is set before Value, and any out-of-range error is ignored.
            Me.AxC.Max = tc
            Me.AxC.Value = cc
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ShR_RaiseFile(ByVal FileN As String) Handles ShR.RaiseFile
        Label1.Text = FileN
    End Sub

End Class
