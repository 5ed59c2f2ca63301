' Lets the user pick an archive and a destination folder through an AddFolder instance, then
' decompresses the archive into that folder with a CompressFiles instance. Each extracted file is
' added to LVFS as it is reported. Toolbar buttons tagged 0, 2 and 4 drive selection and
' extraction. Events from cx and addfold update LBSize and AXP, and CancelFrm's CancelUser event
' sets cx.CancelD. A right-click menu on the list deletes, opens or shows the selected file using
' the full path in column 1.
Option Strict Off
Option Explicit On 

Public Class BaseDecompress1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Call initall()
    End Sub

    Public WithEvents addfold As AddFolder

    Private Sub initall()
        addfold = New AddFolder()
        addfold = New AddFolder()
        ' Column order is Name, Address, Extension, Attribute. The items built in
        ' cx_AddFilesToList and the menu handlers reading SubItems(1) as the full path rely on
        ' this order.
        LVFS.Columns.Add("Name", 75, HorizontalAlignment.Left) ' Name
        LVFS.Columns.Add("Address", 425, HorizontalAlignment.Left)
        LVFS.Columns.Add("Extension", 50, HorizontalAlignment.Left)
        LVFS.Columns.Add("Attribute", 90, HorizontalAlignment.Left)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Try
            ' Tag is an Object; with Option Strict Off it is compared to the integer cases at run
            ' time. Only tags 0, 2 and 4 do anything.
            Select Case e.Button.Tag
                Case 0
                    addfold.SelectArchive()
                    LBSize.Text = addfold.ArchiveName
                    ' A missing archive disables buttons 2 and 4, so extraction cannot be started
                    ' from it.
                    If IO.File.Exists(addfold.ArchiveName) Then
                        ToolBar1.Buttons(2).Enabled = True

                    Else
                        ToolBar1.Buttons(2).Enabled = False
                        ToolBar1.Buttons(4).Enabled = False
                    End If
                Case 1

                Case 2
                    ' select folder
                    addfold.SelectFolder()
                    LBSize.Text = addfold.FolderName
                    ' Button 4 is enabled only when the chosen folder exists.
                    If IO.Directory.Exists(addfold.FolderName) Then
                        ToolBar1.Buttons(2).Enabled = True
                        ToolBar1.Buttons(4).Enabled = True
                    Else
                        ToolBar1.Buttons(2).Enabled = True
                        ToolBar1.Buttons(4).Enabled = False
                    End If
                Case 3
                Case 4

                    ' And evaluates both Length calls. A Nothing name raises an exception, which
                    ' the Catch passes to DisplayMesaj.
                    If addfold.FolderName.Length > 0 And addfold.ArchiveName.Length > 0 Then
                        CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165

                        ' The CancelFrm is shown before decompression so its CancelUser event can
                        ' set cx.CancelD while DeCompress runs.
                        rx = New CancelFrm
                        rx.Show()
                        cx = New CompressFiles()

                        ' DeCompress is called synchronously. The cancel form is closed, "Done" is
                        ' shown and button 6 is enabled only after it returns.
                        cx.DeCompress(addfold.ArchiveName, addfold.FolderName, AxZl)
                        rx.Close()
                        DisplayMesaj("Done")
                        ToolBar1.Buttons(6).Enabled = True

                    End If

                Case 5

                Case 6

            End Select
        Catch f As Exception
            DisplayMesaj(f.Message)
        End Try
    End Sub

    Public WithEvents cx As CompressFiles
    Private Sub cx_AddFilesToList(ByVal FilePath As String) Handles cx.AddFilesToList
        Try
            Dim index As Integer
            Dim color1 As Color

            index = LVFS.Items.Count

            ' Rows alternate colours by their position: the first row (count 0) is AliceBlue, the
            ' second WhiteSmoke, the third AliceBlue again.
            If index Mod 2 = 0 Then
                color1 = Color.AliceBlue
            Else
                color1 = Color.WhiteSmoke
            End If

            Dim FI As New IO.FileInfo(FilePath)
            ' Subitems follow the column order, with the full path second. 3 is the item's image
            ' index.
            Dim LVI As New ListViewItem(New String() {FI.Name, FI.FullName, FI.Extension, FI.Attributes.ToString}, 3)

            LVI.BackColor = color1
            LVFS.Items.Add(LVI)
        Catch f As Exception
            DisplayMesaj(f.Message)
        End Try
    End Sub

    Private Sub cx_CompressFileProgres(ByVal Mesaj As String) Handles cx.CompressFileProgres
        LBSize.Text = Mesaj
    End Sub

    Private Sub cx_CompressFilesProgres(ByVal Perc As Integer) Handles cx.CompressFilesProgres
        AXP.Value = Perc
    End Sub
    Private Sub addfold_UpdatePercent(ByVal Percent As Integer) Handles addfold.UpdatePercent
        Try
            ' Values above 100 are not assigned, and any exception from the assignment is
            ' discarded.
            If Percent <= 100 Then
                AXP.Value = Percent
            End If
        Catch f As Exception
        End Try
    End Sub
    Private WithEvents rx As CancelFrm

    Private Sub rx_CancelUser() Handles rx.CancelUser
        cx.CancelD = True
    End Sub

    Private Sub LVFS_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVFS.MouseDown

        Try
            If e.Button = MouseButtons.Right Then
                ' The menu is shown only when an item is selected, because every menu handler
                ' reads SelectedItems(0).
                If LVFS.SelectedItems.Count > 0 Then
                    ContextMenu1.Show(LVFS, New Point(e.X, e.Y))
                Else
                    DisplayMesaj("Select an item for more options!")
                End If
            End If
        Catch f As Exception
            DisplayMesaj(f.Message)
        End Try
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Try
            ' The file is deleted before the row is removed, so if the delete throws, the row
            ' stays in the list.
            Dim st As String = LVFS.SelectedItems(0).SubItems(1).Text
            IO.File.Delete(st)
            LVFS.SelectedItems(0).Remove()
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)

        End Try
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try
            Dim st As String = LVFS.SelectedItems(0).SubItems(1).Text
            ' Starting the path alone opens the file with the program associated with its type.
            Process.Start(st)
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Try
            Dim st As String = LVFS.SelectedItems(0).SubItems(1).Text
            ' The path is wrapped in quotes so that paths containing spaces reach WordPad as one
            ' argument.
            Dim s As String = Chr(34) & st & Chr(34)
            Process.Start("wordpad.exe", s)
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Try
            Dim st As String = LVFS.SelectedItems(0).SubItems(1).Text
            Dim FI As New System.IO.FileInfo(st)
            ' Explorer is given the quoted folder that contains the file, not the file itself.
            Dim s As String = Chr(34) & FI.DirectoryName & Chr(34)
            Process.Start("explorer.exe", s)
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try
    End Sub


End Class
