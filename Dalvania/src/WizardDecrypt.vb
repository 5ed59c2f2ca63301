Option Strict Off
Option Explicit On
Imports System.IO
''' <summary>
''' The decrypt twin of WizardEncrypt: choose a secure archive, choose a folder, set the password,
''' then the archive is decrypted and unpacked into the folder.
''' </summary>
Public Class WizardDecrypt
    ''' <summary>
    ''' The four pages in order: archive, folder, password, decrypt. Pagina is the one shown.
    ''' </summary>
    Public tb(3) As TabPage
    ''' <summary>
    ''' Index into tb of the page currently shown, from 0 to 3.
    ''' </summary>
    Private Pagina As Integer
    ''' <summary>
    ''' Holds ArchiveName and FolderName, which the two text boxes keep in sync in both directions.
    ''' </summary>
    Public WithEvents addfold As AddFolder
    Public WithEvents cx As CompressFiles
    ''' <summary>
    ''' Empty until a password is validated, and cleared again when decryption fails.
    ''' </summary>
    Public Password As String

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
            ' All four pages must be copied into tb before afiseaza clears the TabControl, or
            ' pages 1 to 3 would be lost.
            For i = 0 To 3
                tb(i) = TabControl1.TabPages(i)
            Next
            afiseaza(0)
            addfold = New AddFolder()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub afiseaza(ByVal ind As Integer)
        Try
            ' Only one page is attached at a time. The others stay alive in tb and can be shown
            ' again.
            TabControl1.TabPages.Clear()
            TabControl1.TabPages.Add(tb(ind))
            Pagina = ind
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Select Case Pagina
                Case 0
                    ' In VB an empty string equals Nothing, so an empty path is rejected just like
                    ' one that does not exist.
                    If addfold.ArchiveName <> Nothing AndAlso File.Exists(addfold.ArchiveName) Then
                        afiseaza(1)
                        ' Back becomes available once the user is past the first page.
                        Button1.Visible = True
                    Else
                        DisplayMesaj("Please select a Dalvania secure archive!")
                    End If
                Case 1
                    If addfold.FolderName <> Nothing AndAlso Directory.Exists(addfold.FolderName) Then
                        afiseaza(2)
                    Else
                        DisplayMesaj("Please select the folder where to unpack the archive!")
                    End If
                Case 2
                    ' An unset (Nothing) password also compares equal to String.Empty here.
                    If Password = String.Empty Then
                        DisplayMesaj("Please set and validate the password!")
                    Else
                        ' Next on the password page decrypts with the password that was already
                        ' validated.
                        DecryptArchive()
                    End If
                Case 3
                    Me.Close()
            End Select
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Back steps one page and hides itself when it reaches the first page.
            If Pagina > 0 Then afiseaza(Pagina - 1)
            If Pagina = 0 Then Button1.Visible = False
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            ' Writing TextBox1 fires TextChanged, which stores the same path back into
            ' addfold.ArchiveName.
            addfold.SelectArchiveE()
            If addfold.ArchiveName <> Nothing Then TextBox1.Text = addfold.ArchiveName
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            addfold.SelectFolder()
            If addfold.FolderName <> Nothing Then TextBox2.Text = addfold.FolderName
        Catch ex As Exception
        End Try
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' A typed path replaces the selected one, so the checks on Next see what is in the box.
        addfold.ArchiveName = TextBox1.Text
    End Sub
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        addfold.FolderName = TextBox2.Text
    End Sub

    Private Sub SymControl1_ValidatePassword(ByVal Pass As String) Handles SymControl1.ValidatePassword
        ' A validated password starts decryption at once, without the user pressing Next.
        Password = Pass
        DecryptArchive()
    End Sub

    ''' <summary>
    ''' Decrypt writes FileOutRet only when the hash matches. Otherwise it has already told the user,
    ''' and the wizard goes back to the password page.
    ''' </summary>
    Private Sub DecryptArchive()
        Try
            afiseaza(3)
            ' The navigation buttons are hidden while working. DoEvents lets the page and label
            ' paint before the blocking decrypt.
            Button1.Visible = False
            Button2.Visible = False
            Button3.Visible = False
            LVFS.Items.Clear()
            ProgressBar1.Value = 0
            LBText.Text = "Decrypting " & addfold.ArchiveName
            Application.DoEvents()
            ' GetTempFileName creates an empty file on disk, which is why it is deleted on both
            ' paths.
            Dim tmpFile As String = Path.GetTempFileName
            Dim cry As New CryptDecrypt
            cry.Decrypt(addfold.ArchiveName, tmpFile, Password)
            If cry.FileOutRet Is Nothing Then
                File.Delete(tmpFile)
                ' Clearing the password means Next on the password page asks for validation again
                ' instead of retrying the wrong one.
                Password = Nothing
                afiseaza(2)
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Exit Sub
            End If
            ' Assigning the WithEvents field connects the progress handlers for DeCompress.
            ' Setting it to Nothing afterwards detaches them.
            cx = New CompressFiles
            cx.DeCompress(tmpFile, addfold.FolderName, AxZL)
            File.Delete(tmpFile)
            cx = Nothing
            ' On the last page this button closes the wizard.
            Button2.Text = "Finish"
            Button2.Visible = True
            DisplayMesaj("Done")
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub cx_CompressFileProgres(ByVal Mesaj As String) Handles cx.CompressFileProgres
        LBText.Text = Mesaj
    End Sub
    Private Sub cx_CompressFilesProgres(ByVal Perc As Integer) Handles cx.CompressFilesProgres
        ' Values outside 0 to 100 are ignored rather than set.
        If Perc >= 0 And Perc <= 100 Then ProgressBar1.Value = Perc
    End Sub
    Private Sub cx_AddFilesToList(ByVal FilePath As String) Handles cx.AddFilesToList
        Try
            Dim fi As New FileInfo(FilePath)
            ' Each unpacked file is listed with its name, its full path and its size in bytes.
            LVFS.Items.Add(New ListViewItem(New String() {fi.Name, fi.FullName, fi.Length.ToString & " Bytes"}))
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
End Class
