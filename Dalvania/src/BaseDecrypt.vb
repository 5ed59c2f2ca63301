' Restores a password-protected archive into a chosen folder. The archive is decrypted into a
' temporary file, which CompressFiles then decompresses into the folder. Its events fill the file
' list, status label and progress bar. The toolbar drives the steps: pick the archive, pick the
' folder, and the password arrives from SymControl1. Buttons(4), which starts the restore, is
' enabled once archive, folder and password are all set. Password, addfold, cx and rx are shared
' by the handlers, and the right-click menu acts on the full path kept in each list row.
Option Strict Off
Option Explicit On 
Imports CG.Animation
Imports System.io
Public Class BaseDecrypt

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        initall()
    End Sub

    Public Password As String
    ''' <summary>
    ''' Holds ArchiveName and FolderName between toolbar clicks; WithEvents lets UpdatePercent drive
    ''' the progress bar.
    ''' </summary>
    Public WithEvents addfold As AddFolder
    Public WithEvents cx As CompressFiles
    ''' <summary>
    ''' Cancel dialog shown only during a restore; its CancelUser event reaches the active
    ''' decompressor through cx.
    ''' </summary>
    Dim WithEvents rx As CancelFrm

#Region "Variabile"

#End Region
#Region "ListView"

#End Region
    ''' <summary>
    ''' Column order here must match the subitem order built in cx_AddFilesToList.
    ''' </summary>
    Private Sub initall()
        addfold = New AddFolder
        LVFS.Columns.Add("Name", 75, HorizontalAlignment.Left)
        LVFS.Columns.Add("Address", 425, HorizontalAlignment.Left)
        LVFS.Columns.Add("Extension", 50, HorizontalAlignment.Left)
        LVFS.Columns.Add("Attribute", 90, HorizontalAlignment.Left)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Try

            ' Option Strict Off lets the Object Tag be compared with integer cases; tags 1, 3, 5
            ' and 6 do nothing.
            Select Case e.Button.Tag
                Case 0
                    addfold.SelectArchiveE()
                    LBSize.Text = addfold.ArchiveName
                    ' A missing archive disables folder selection and the restore button, so a
                    ' later restore cannot start from a bad path.
                    If File.Exists(addfold.ArchiveName) = True Then
                        ToolBar1.Buttons(2).Enabled = True
                    Else
                        ToolBar1.Buttons(2).Enabled = False
                        ToolBar1.Buttons(4).Enabled = False
                    End If
                Case 1
                Case 2
                    addfold.SelectFolder()
                    ' Comparing a String to Nothing with = is also True for an empty string, so
                    ' blank names count as unset; And evaluates every condition.
                    If Not addfold.ArchiveName = Nothing And Not Password = String.Empty And Not addfold.FolderName = Nothing Then
                        ToolBar1.Buttons(4).Enabled = True
                        LBSize.Text = addfold.FolderName
                        If Directory.Exists(addfold.FolderName) = True Then
                            ToolBar1.Buttons(2).Enabled = True
                            ToolBar1.Buttons(4).Enabled = True
                        Else
                            ToolBar1.Buttons(2).Enabled = False
                            ToolBar1.Buttons(4).Enabled = False
                        End If
                    End If
                Case 3

                Case 4

                    ' If FolderName is Nothing, .Length raises and the Catch reports it through
                    ' DisplayMesaj.
                    If addfold.FolderName.Length > 0 And Not addfold.ArchiveName = Nothing And Not Password = String.Empty Then
                        CgAnimation1.AVIFileType = CGAVIFileType.cgAVINTSndRec2
                        Dim tmpFile As String
                        Dim cry As CryptDecrypt
                        ' The temp file holds the decrypted but still compressed data between the
                        ' two stages and is deleted once decompression returns.
                        tmpFile = System.IO.Path.GetTempFileName
                        cry = New CryptDecrypt
                        rx = New CancelFrm
                        rx.Show()
                        cry.Decrypt(addfold.ArchiveName, tmpFile, Password)
                        cry = Nothing
                        ' Assigning the WithEvents field attaches the handlers below, so file-list
                        ' and progress events raised during DeCompress update the form.
                        cx = New CompressFiles
                        cx.DeCompress(tmpFile, addfold.FolderName, AxZl)
                        File.Delete(tmpFile)

                        rx.Close()
                        MsgBox("Done")
                        ToolBar1.Buttons(6).Enabled = True
                        cx = Nothing
                    End If
                Case 5
                Case 6


            End Select
            ' Runs after any button that did not throw, stopping the animation started for a
            ' restore.
            CgAnimation1.AVIFileType = CGAVIFileType.cgAVINTSndRecStop
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub SymControl1_ValidatePassword(ByVal Pass As String) Handles SymControl1.ValidatePassword
        Try

            Password = Pass
            If Not addfold.ArchiveName = Nothing And Not Password = String.Empty And Not addfold.FolderName = Nothing Then
                ToolBar1.Buttons(4).Enabled = True
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rows alternate colours by the count before adding: the first file sees 0 and gets Gainsboro,
    ''' the second sees 1 and gets WhiteSmoke.
    ''' </summary>
    Private Sub cx_AddFilesToList(ByVal FilePath As String) Handles cx.AddFilesToList
        Try

            Dim culoare As Color
            Dim value As Integer = LVFS.Items.Count
            Dim newItem As ListViewItem
            If value Mod 2 = 0 Then
                culoare = Color.Gainsboro
            Else
                culoare = Color.WhiteSmoke

            End If
            Dim fi As FileInfo
            fi = New FileInfo(FilePath) 'sau fisierul trecut care este numele complet cu tot cu cale
            ' SubItems(1) holds the full path, which every context-menu action reads; 3 is the
            ' image index.
            newItem = New ListViewItem(New String() {fi.Name, fi.FullName, fi.Extension, fi.Attributes.ToString}, 3)
            newItem.BackColor = culoare
            LVFS.Items.Add(newItem)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub cx_CompressFileProgres(ByVal Mesaj As String) Handles cx.CompressFileProgres
        LBSize.Text = Mesaj
    End Sub

    Private Sub cx_CompressFilesProgres(ByVal Perc As Integer) Handles cx.CompressFilesProgres
        Try
            ' Any exception while setting the bar is swallowed, so a bad value leaves the bar
            ' unchanged without a message.
            AXP.Value = Perc

        Catch ex As Exception

        End Try
    End Sub

    Private Sub addfold_UpdatePercent(ByVal Percent As Integer) Handles addfold.UpdatePercent
        Try

            ' Values above 100 are skipped rather than assigned.
            If Percent <= 100 Then
                AXP.Value = Percent
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub rx_CancelUser() Handles rx.CancelUser
        Try

            ' cx is Nothing outside a restore, so a cancel then raises and is reported by the
            ' Catch.
            cx.CancelD = True
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub LVFS_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVFS.MouseDown
        Try

            ' The menu opens only for a right click with a selection, so the menu handlers can use
            ' SelectedItems(0).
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

            Dim filep As String
            filep = LVFS.SelectedItems(0).SubItems(1).Text
            ' The file is deleted before its row is removed, so if the delete throws the row stays
            ' listed.
            File.Delete(filep)
            LVFS.SelectedItems(0).Remove()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try

            Dim filep As String
            filep = LVFS.SelectedItems(0).SubItems(1).Text
            Process.Start(filep)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Try

            Dim filep As String
            ' The path is wrapped in quotes so a path with spaces reaches WordPad as one argument.
            filep = """" & LVFS.SelectedItems(0).SubItems(1).Text & """"
            Process.Start("wordpad.exe", filep)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Try

            Dim filep As String
            filep = LVFS.SelectedItems(0).SubItems(1).Text
            Dim fif As New FileInfo(filep)
            ' Opens the folder containing the selected file rather than the file itself.
            filep = """" & fif.DirectoryName & """"
            Process.Start("explorer.exe", filep)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
End Class
