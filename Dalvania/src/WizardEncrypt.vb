' A Windows Forms wizard that builds a selection of files and folders, lets the user choose an
' archive path and a password, then compresses the selection into a temporary file and encrypts
' that file into the archive. The four tab pages are captured once into tb, and afiseaza swaps
' which single page is shown, so Button1 (back) and Button2 (next) decide their action from the
' current page's TabIndex. The AddFolder instance addfold holds the selection list and ArchiveName
' that every step reads. A fresh CompressFiles cx is created for each run, and its events drive
' the progress label and bar. Encryption starts either from Button2 or as soon as SymControl1
' raises ValidatePassword.
Option Strict Off
Option Explicit On
Imports Tools.FileInformations
Imports Tools.StringOper
Imports Tools.CryptDecrypt
Imports System.IO
Imports System.Management
Public Class WizardEncrypt
    ''' <summary>
    ''' Holds the wizard's pages taken from TabControl1 at startup; because afiseaza clears the
    ''' control's page collection, this array is where hidden pages stay reachable.
    ''' </summary>
    Public tb(3) As TabPage
    Public WithEvents addfold As AddFolder
    Public WithEvents cx As CompressFiles
    ''' <summary>
    ''' Set only by SymControl1_ValidatePassword; Button2 will not start encryption while it is
    ''' still empty.
    ''' </summary>
    Public Password As String
    ''' <summary>
    ''' Passed unchanged to CryptDecrypt.Encrypt as its algorithm and hash selectors, together with
    ''' EncryptHash.
    ''' </summary>
    Private Const EncryptAlg As Integer = 3
    Private Const EncryptHash As Integer = 2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        initpanels()
    End Sub

    Private Sub initpanels()
        Try

            Dim i As Integer

            ' Copies pages 0 to 3 before afiseaza(0) removes all but the first from the control.
            For i = 0 To 3
                tb(i) = TabControl1.TabPages(i)
            Next
            afiseaza(0)

            addfold = New AddFolder()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Shows only page ind by clearing TabControl1's own page collection and re-adding tb(ind), so
    ''' SelectedTab afterwards is tb(ind).
    ''' </summary>
    Private Sub afiseaza(ByVal ind As Integer)
        Try

            Dim a As New TabControl.TabPageCollection(TabControl1)

            a.Clear()   'sterge tab-urile

            a.Add(tb(ind))      'adauga tab-ul cu index-ul specificat
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' Page with TabIndex 0 moves on to page 1 only if the selection has at least one file;
            ' otherwise the user is told to add files.
            If TabControl1.SelectedTab.TabIndex = 0 Then
                If addfold.FileNos > 0 Then
                    afiseaza(1)
                    Button1.Visible = True
                    Button2.Text = "Next"
                Else
                    DisplayMesaj("Your selection list is empty! First add files or folders to selection list and then press the next button!")
                End If
            ElseIf TabControl1.SelectedTab.TabIndex = 1 Then
                ' Advancing to page 2 needs both a non-empty selection and an ArchiveName, set
                ' from Button8 or typed into TextBox1; And evaluates both sides.
                If addfold.FileNos > 0 And addfold.ArchiveName <> Nothing Then
                    afiseaza(2)

                Else
                    DisplayMesaj("Please save Dalvania secure archive!")
                End If
            ElseIf TabControl1.SelectedTab.TabIndex = 3 Then
                ' Same compress-then-encrypt sequence as SymControl1_ValidatePassword, run here
                ' only when a password has already been stored.
                If Password = String.Empty Then
                    DisplayMesaj("Please set and validate the password!")
                Else
                    afiseaza(3)
                    cx = New CompressFiles()
                    Button2.Text = "Finish"
                    Button2.Visible = False
                    Button1.Visible = False
                    Button3.Visible = False
                    ' GetTempFileName creates an empty temporary file that receives the compressed
                    ' output before encryption.
                    Dim tempDecr As String = System.IO.Path.GetTempFileName()
                    Dim CD As CryptDecrypt
                    cx.compress(addfold.FileReturns, addfold.FileNamess, tempDecr, AxZL)
                    ' DoEvents lets queued UI messages, such as progress updates raised by cx, be
                    ' processed before the encryption step.
                    System.Windows.Forms.Application.DoEvents()
                    CD = New CryptDecrypt

                    CD.Encrypt(tempDecr, addfold.ArchiveName, EncryptAlg, EncryptHash, Password)
                    ' Removes the intermediate compressed file so only the encrypted archive
                    ' remains; an exception in compress or Encrypt jumps to the Catch before this
                    ' line.
                    File.Delete(tempDecr)
                    DisplayMesaj("Done")
                End If
            ElseIf TabControl1.SelectedTab.TabIndex = 2 Then
                Me.Close()
            End If

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Back navigation: TabIndex 3 returns to page 1, TabIndex 2 shows page 2, and any other page
    ''' returns to page 0 and hides the Back button.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If TabControl1.SelectedTab.TabIndex = 3 Then
                afiseaza(1)
            ElseIf TabControl1.SelectedTab.TabIndex = 2 Then
                afiseaza(2)
            Else
                afiseaza(0)
                Button1.Visible = False
            End If

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub LVFS_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVFS.MouseDown
        Try

            ' The context menu opens only when an item is selected, because MenuItem1, MenuItem3
            ' and MenuItem5 all read SelectedItems(0).
            If e.Button = MouseButtons.Right Then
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
            ' CgAnimation1 shows a task-specific resource while addfold works and is set back to
            ' Resource166 once the call returns.
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource150

            ' BeginUpdate and EndUpdate suspend list redrawing while the folder contents are
            ' added.
            LVFS.BeginUpdate()
            addfold.BrowseFolder(LVFS, CheckBox1.Checked)
            LVFS.EndUpdate()
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource166

        Catch ex As Exception

        End Try

    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource151

            addfold.BrowseFiles(LVFS)
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource166
        Catch ex As Exception

        End Try

    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click


        Try
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource163
            addfold.ResetAll(LVFS)
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource166
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try

            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource0
            If addfold.VerifyFileS = True Then
                DisplayMesaj("All files are OK!")
            End If
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource166

        Catch ex As Exception

        End Try
    End Sub

    Private Sub addfold_UpdatingFileList(ByVal Mesaj As String) Handles addfold.UpdatingFileList
        LBSize.Text = Mesaj
    End Sub
    Private Sub addfold_UpdatePercent(ByVal Percent As Integer) Handles addfold.UpdatePercent
        Try


            ' Values above 100 are skipped so the bar is never given a percentage past 100.
            If Percent <= 100 Then
                AXPB.Value = Percent
            End If


        Catch ex As Exception

        End Try

    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try

            addfold.SaveArchiveE()
            ' TextBox1 is filled only when a name was chosen; setting it raises TextChanged, which
            ' writes the same name back into addfold.ArchiveName.
            If addfold.ArchiveName <> Nothing Then
                TextBox1.Text = addfold.ArchiveName
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub cx_CompressFileProgres(ByVal Mesaj As String) Handles cx.CompressFileProgres
        LBText.Text = Mesaj
    End Sub
    Private Sub cx_CompressFilesProgres(ByVal Perc As Integer) Handles cx.CompressFilesProgres
        Try
            AXp.Value = Perc
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Try
            ' Keeps ArchiveName in step with names typed by hand, which the page 1 check in
            ' Button2_Click relies on.
            addfold.ArchiveName = TextBox1.Text
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Try
            ' Wraps the selected item's second-column text in double quotes (Chr(34)) so a value
            ' with spaces reaches wordpad as one argument.
            Dim argm As String = Chr(34) & LVFS.SelectedItems(0).SubItems(1).Text & Chr(34)
            Process.Start("wordpad.exe", argm)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the validated password and immediately runs the compress-then-encrypt sequence,
    ''' leaving Button2 visible with the text Finish while Back and Cancel are hidden.
    ''' </summary>
    Private Sub SymControl1_ValidatePassword(ByVal Pass As String) Handles SymControl1.ValidatePassword
        Try

            Password = Pass

            afiseaza(3)
            cx = New CompressFiles()
            Button2.Text = "Finish"
            Button2.Visible = True
            Button1.Visible = False
            Button3.Visible = False
            Dim tempDecr As String = System.IO.Path.GetTempFileName()
            Dim CD As CryptDecrypt
            cx.compress(addfold.FileReturns, addfold.FileNamess, tempDecr, AxZL)
            System.Windows.Forms.Application.DoEvents()
            CD = New CryptDecrypt

            CD.Encrypt(tempDecr, addfold.ArchiveName, EncryptAlg, EncryptHash, Password)
            File.Delete(tempDecr)
            DisplayMesaj("Done")


        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub
End Class
