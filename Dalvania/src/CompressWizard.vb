' A three-step wizard form. The first tab builds a selection of files and folders held by an
' AddFolder object, the second takes an archive name, and the third runs CompressFiles on that
' selection and then closes the form. Navigation works by emptying the tab control and re-adding
' one saved tab page, so steps change only through Button2 (forward) and Button1 (back). addfold
' is created in initpanels and is used by every later handler, while cx is created only when
' compression starts. Exceptions in the handlers are caught and shown through DisplayMesaj.
Imports System.IO
Imports Tools
Imports Project1
Public Class CompressWizard

#Region "declaring the variables"

    'define the tabs  
    Public tb(2) As TabPage
    Public WithEvents addfold As AddFolder

    ''' <summary>
    ''' A new CompressFiles is assigned for each run in Button2_Click, and WithEvents routes its
    ''' progress events to the cx_ handlers below.
    ''' </summary>
    Public WithEvents cx As CompressFiles

#End Region

#Region "initializing the form"

    'the normal new
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        initpanels()
    End Sub

    Private Sub initpanels()
        Try
            'initialize the tabs
            For i As Integer = 0 To 2
                ' The pages must be captured before the first afiseaza call, since clearing the
                ' collection takes them out of TabControl1.TabPages.
                tb(i) = TabControl1.TabPages(i)
            Next
            'display the first panel
            afiseaza(0)

            addfold = New AddFolder

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub


#End Region

#Region "displaying the panels"

    Private Sub afiseaza(ByVal ind As Integer)
        Try
            ' The collection wraps TabControl1's own pages, so Clear then Add leaves exactly one
            ' visible page, tb(ind).
            Dim g As New TabControl.TabPageCollection(TabControl1)
            g.Clear()
            g.Add(tb(ind))
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

#End Region


#Region "diplaying the tabs"

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' Only one page is ever present, so the step is read from that page's TabIndex
            ' property; this relies on each page's TabIndex matching its slot in tb.
            If TabControl1.SelectedTab.TabIndex = 0 Then
                If addfold.FileNos > 0 Then
                    afiseaza(1)
                    Button1.Visible = True
                    Button2.Text = "Next"

                Else
                    MsgBox("Your selection list is empty! First add files or folders to selection list and then press the next button!")
                End If
            ElseIf TabControl1.SelectedTab.TabIndex = 1 Then
                ' Step 1 moves on only when the selection holds at least one file and an archive
                ' name has been set.
                If addfold.FileNos > 0 And addfold.ArchiveName.Length > 0 Then
                    afiseaza(2)

                    cx = New CompressFiles

                    Button2.Text = "Finish"
                    ' Every button is hidden before compress is called, so the user cannot
                    ' navigate or close the wizard during compression. The "Done" message and
                    ' Close follow as soon as compress returns.
                    Button2.Visible = False
                    Button1.Visible = False
                    Button3.Visible = False

                    ' The selected file list, their names, the archive name and the AxZL control
                    ' are all handed to compress.
                    cx.compress(addfold.FileReturns, addfold.FileNamess, addfold.ArchiveName, AxZL)
                    MsgBox("Done")

                    Close()

                Else
                    DisplayMesaj("Please set the archive name!")
                End If
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' From step 2 Back returns to step 1. From any other step it goes to step 0 and hides
            ' Back, because step 0 has nothing before it.
            If TabControl1.SelectedTab.TabIndex = 2 Then
                afiseaza(1)
            Else
                afiseaza(0)
                Button1.Visible = False
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

#End Region

#Region "directory and file procesing"


    Private Sub LVFS_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LVFS.MouseDown
        Try
            If e.Button = MouseButtons.Right Then

                ' The menu opens only when a row is selected, which is what the menu handlers rely
                ' on when they read SelectedItems(0).
                If LVFS.SelectedItems.Count > 0 Then
                    ContextMenu1.Show(LVFS, New Point(e.X, e.Y))
                Else
                    DisplayMesaj("Select an item for more options!")
                End If

            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Try
            ' The list view itself is passed, so updating the visible rows is left to RemoveFile.
            addfold.RemoveFile(LVFS.SelectedItems(0).Index, LVFS)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try
            addfold.OpenFile(LVFS.SelectedItems(0).Index)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub


    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            ' The animation clip is swapped while the operation runs and set back to Resource166
            ' afterwards. If the call throws, that reset is skipped.
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource150
            ' BeginUpdate and EndUpdate hold off repainting while BrowseFolder fills the list.
            ' CheckBox1's state is passed through as a flag.
            LVFS.BeginUpdate()
            addfold.BrowseFolder(LVFS, CheckBox1.Checked)
            LVFS.EndUpdate()
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource166
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource151
            addfold.BrowseFiles(LVFS)
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource166
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource163
            addfold.ResetAll(LVFS)
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource166
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource0
            ' A message appears only when VerifyFileS returns True.
            If addfold.VerifyFileS Then
                DisplayMesaj("All files are OK!")
            End If
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource166
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub

    Private Sub addfold_UpdatingFileList(ByVal Mesaj As String) Handles addfold.UpdatingFileList
        LBSize.Text = Mesaj
    End Sub

    Private Sub addfold_UpdatePercent(ByVal Percent As Integer) Handles addfold.UpdatePercent
        Try
            ' Percent values above 100 are ignored rather than assigned to the progress bar.
            If Percent <= 100 Then
                AXPB.Value = Percent
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try
            addfold.SaveArchive()
            ' The text box is updated only when SaveArchive left a non-empty name. Setting it
            ' fires TextChanged, which writes the same value back into addfold.
            If addfold.ArchiveName.Length > 0 Then
                TextBox1.Text = addfold.ArchiveName
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub


#End Region

#Region "compress files"

    Private Sub cx_CompressFileProgres(ByVal Mesaj As String) Handles cx.CompressFileProgres
        LBText.Text = Mesaj
    End Sub

    Private Sub cx_CompressFilesProgres(ByVal Perc As Integer) Handles cx.CompressFilesProgres
        AXp.Value = Perc
    End Sub

#End Region

#Region "archive name"
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Try
            ' Each edit copies the text into addfold.ArchiveName, which is the value step 1 checks
            ' before compressing.
            addfold.ArchiveName = TextBox1.Text
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
#End Region

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Try
            ' The second column's text is wrapped in quotes so that a path containing spaces
            ' reaches wordpad as a single argument.
            Dim psi As String = """" & LVFS.SelectedItems(0).SubItems(1).Text & """"
            Process.Start("wordpad.exe", psi)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
End Class
