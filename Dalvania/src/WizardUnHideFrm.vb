' A three-page wizard that pulls a hidden payload out of a carrier through an embedded
' SteganoTools unhide control, then decrypts it, decompresses it and lists the resulting files.
' Pagina holds the current page, and both navigation buttons branch on it to swap which of
' PnlHide, PnlFiles and PnlPass is shown and docked. Password must be set through SymControl1
' before Next is pressed on page 1, because that press calls UnhideFileRun with it. The control's
' UnhideFile event then drives decryption into a temporary file and decompression into the chosen
' folder. Each file the decompressor reports becomes a list view row with a context menu.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Resources
Public Class WizardUnHideFrm

    ''' <summary>
    ''' Filled by SymControl1_ValidatePassword and read twice, by UnhideFileRun and by Decrypt in
    ''' the UnhideFile handler, so both steps use the same value.
    ''' </summary>
    Public Password As String
    Private Const EncryptAlg As Integer = 3
    Private Const EncryptHash As Integer = 2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        initall()
    End Sub

    Public WithEvents addfold As AddFolder
    Public WithEvents cx As CompressFiles
    Private WithEvents MainSteganoUnhide1 As SteganoTools.MainSteganoUnhide
    Private TempArchive As String

    ''' <summary>
    ''' Runs after InitializeComponent because it uses the designer-created panels and buttons. It
    ''' opens on the carrier page with Next disabled and Back hidden, so the user cannot advance
    ''' until an event enables Next.
    ''' </summary>
    Private Sub initall()
        Try
            addfold = New AddFolder

            'setting Visible and dock properties of the pnl
            PnlHide.Visible = True
            PnlHide.Dock = DockStyle.Fill

            PnlFiles.Visible = False
            PnlFiles.Dock = DockStyle.None

            PnlPass.Visible = False
            PnlPass.Dock = DockStyle.None

            Button2.Text = "Next"
            Button2.Enabled = False
            Button1.Visible = False

            MainSteganoUnhide1 = New SteganoTools.MainSteganoUnhide
            MainSteganoUnhide1.Dock = DockStyle.Fill
            PnlHide.Controls.Add(MainSteganoUnhide1)

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Current wizard page: 0 is carrier selection, 1 is password entry and 2 is the results list.
    ''' Both buttons and the UnhideFile handler change it.
    ''' </summary>
    Dim Pagina As Integer = 0
    'handles distinct actions betwen pages
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Select Case Pagina
                Case 0
                    'we move to the next page , setting visible and Docked properties for controls
                    PnlFiles.Visible = False
                    PnlFiles.Dock = DockStyle.None

                    PnlPass.Visible = True
                    PnlPass.Dock = DockStyle.Fill

                    PnlHide.Visible = False
                    PnlHide.Dock = DockStyle.None
                    Pagina = 1
                    'Setting enable properties of the Buttons
                    Button1.Visible = True
                    Button2.Enabled = False
                ' Pagina is set to 2 before the run so that a later press takes the Case 2 branch
                ' and closes the form. The panels are not swapped here; the UnhideFile handler
                ' shows the results panel.
                Case 1

                    'starting unhide process, also the animation is shown
                    Pagina = 2
                    MainSteganoUnhide1.UnhideFileRun(Password)

                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.BeforeYouVote
                    CgAnimation1.Play()
                Case 2
                    Me.Close()
            End Select

            LoadDescription(Pagina)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    'handles navigation in pages
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Select Case Pagina
                Case 1
                    Pagina = 0
                    PnlHide.Visible = True
                    PnlHide.Dock = DockStyle.Fill

                    PnlFiles.Visible = False
                    PnlFiles.Dock = DockStyle.None

                    PnlPass.Visible = False
                    PnlPass.Dock = DockStyle.None
                    Button2.Text = "Next"
                    Button1.Visible = False
                Case 2
                    Pagina = 1
                    PnlFiles.Visible = False
                    PnlFiles.Dock = DockStyle.None

                    PnlPass.Visible = True
                    PnlPass.Dock = DockStyle.Fill

                    PnlHide.Visible = False
                    PnlHide.Dock = DockStyle.None
                    Button1.Visible = True
                    Button2.Enabled = False
            End Select
            LoadDescription(Pagina)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Next is enabled only while the folder helper reports at least one returned file.
    ''' </summary>
    Private Sub addfold_UpdatingFileList(ByVal Mesaj As String) Handles addfold.UpdatingFileList
        Try
            Lbltext.Text = Mesaj
            If addfold.FileReturns.Length > 0 Then
                Button2.Enabled = True
            Else
                Button2.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Values above 100 are dropped instead of being assigned to the progress bar.
    ''' </summary>
    Private Sub addfold_UpdatePercent(ByVal Percent As Integer) Handles addfold.UpdatePercent
        Try
            If Percent <= 100 Then axp.Value = Percent
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cx_CompressFileProgres(ByVal Mesaj As String) Handles cx.CompressFileProgres
        Lbltext.Text = Mesaj
    End Sub
    Private Sub cx_CompressFilesProgres(ByVal Perc As Integer) Handles cx.CompressFilesProgres
        Try
            axp.Value = Perc
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The unhide control signals that it has a payload needing a password, and enabling Next lets
    ''' the user reach the password page.
    ''' </summary>
    Private Sub MainSteganoUnhide1_NeedPassword() Handles MainSteganoUnhide1.NeedPassword
        Button2.Enabled = True
    End Sub
    ''' <summary>
    ''' Password is assigned even when Pass is empty, and Next is enabled in either case.
    ''' </summary>
    Private Sub SymControl1_ValidatePassword(ByVal Pass As String) Handles SymControl1.ValidatePassword
        Try
            Password = Pass
            If Not Pass = String.Empty Then Password = Pass
            Button2.Enabled = True
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Moves the wizard to its final page: Back is hidden and Next becomes Exit.
    ''' </summary>
    Private Sub MainSteganoUnhide1_UnhideFile(ByVal FileName As String, ByVal FolderName As String) Handles MainSteganoUnhide1.UnhideFile
        Try
            Pagina = 2
            Button1.Visible = False
            Button2.Text = "Exit"
            Button2.Enabled = True
            PnlFiles.Visible = True
            PnlFiles.Dock = DockStyle.Fill
            PnlPass.Visible = False
            PnlPass.Dock = DockStyle.None
            PnlHide.Visible = False
            PnlHide.Dock = DockStyle.None
            ' In Visual Basic string comparison Nothing equals an empty string, so a missing
            ' folder or file name skips extraction and leaves only the results page showing.
            If FolderName <> vbNullString Then
                If Not FileName = String.Empty Then
                    'starting unhide process also showing the animation
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Cooperate
                    CgAnimation1.Play()
                    Dim decr As CryptDecrypt
                    ' GetTempFileName creates an empty file on disk and returns its path. Decrypt
                    ' writes the plain archive there, and DeCompress then reads it.
                    Dim Tempo As String = System.IO.Path.GetTempFileName
                    decr = New CryptDecrypt
                    decr.Decrypt(FileName, Tempo, Password)
                    cx = New CompressFiles
                    cx.DeCompress(Tempo, FolderName, AxZlib)
                    ' Both the temporary archive and the extracted file are removed only after
                    ' decompression succeeds. If either step throws, the deletes are skipped and
                    ' the message is displayed.
                    File.Delete(Tempo)
                    File.Delete(FileName)
                End If
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Row colours alternate on the current row count. The first row (count 0) gets WhiteSmoke, the
    ''' second Gainsboro, and so on.
    ''' </summary>
    Private Sub cx_AddFilesToList(ByVal FilePath As String) Handles cx.AddFilesToList
        Try
            Dim clC As Color
            Dim nm As Integer = LVFS.Items.Count
            If nm Mod 2 = 0 Then
                clC = Color.WhiteSmoke
            Else
                clC = Color.Gainsboro
            End If

            'Preparing data to populate the listview
            Dim y1 As FileInfo
            y1 = New FileInfo(FilePath)

            ' Columns are name, full path, size in bytes and last write time. The context menu
            ' handlers read the full path from sub-item 1.
            Dim C(3) As String
            C(0) = y1.Name
            C(1) = y1.FullName
            C(2) = CStr(y1.Length)
            C(3) = y1.LastWriteTime.ToString

            Dim lvi1 As ListViewItem
            ' The constructor's image index of 3 is replaced by 0 two lines later.
            lvi1 = New ListViewItem(C, 3)
            lvi1.BackColor = clC
            lvi1.ImageIndex = 0
            'adding entry to the listview
            LVFS.Items.Add(lvi1)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub LoadDescription(ByVal pag As Integer)
        'handles loading of the description text according to the page which is active
        Dim Desc As String
        Select Case pag
            Case 0
                Desc = "Select the carrier file"
                Desc = Desc & "After you finish the selection press Validate selection button"
            Case 1
                Desc = "Set the password or generate a new one or import one from disk. Press Validate password to confirm selection."
                Desc = Desc & "After you finish the selection press Next button."
            Case 2
                Desc = "Select the image carrier and the output file."
                Desc = Desc & "After you finish the selection press Hide button."
        End Select
        Label1.Text = Desc
    End Sub

    ''' <summary>
    ''' The full path is passed to Process.Start, which opens the file with its associated program.
    ''' Nothing happens unless exactly one row is selected.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'handles loading of the Open file option from Context Menu
        Try
            If LVFS.SelectedItems.Count = 1 Then
                Dim item As String = LVFS.SelectedItems(0).SubItems(1).Text
                Process.Start(item)
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        'handles loading of the View file using Wordpad option from Context Menu
        Try
            Dim aka As String
            ' The path is wrapped in quotes so that a path containing spaces reaches Wordpad as a
            ' single argument.
            aka = """" & LVFS.SelectedItems(0).SubItems(1).Text & """"
            Process.Start("wordpad.exe", aka)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        'handles loading of the Find target option from Context Menu
        Try
            Dim item As String
            Dim FInfo As FileInfo
            ' FileInfo is used only to get the containing directory, which Explorer then opens.
            ' The file itself is not selected.
            FInfo = New FileInfo(LVFS.SelectedItems(0).SubItems(1).Text)
            item = """" & FInfo.DirectoryName & """"
            Process.Start("explorer.exe", item)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        'handles loading of the  Remove file from list option from Context Menu
        Try
            Dim Index As Integer
            ' The rows come from the unpacked archive, not from addfold.
            Index = LVFS.SelectedItems(0).Index
            'Removing entry from the listview
            LVFS.Items(Index).Remove()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub LVFS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVFS.MouseUp
        Try
            'handles the show of the Context menu
            If e.Button = MouseButtons.Right Then
                ' The menu appears only on a right click with exactly one row selected, which
                ' every menu handler relies on when it reads SelectedItems(0).
                If LVFS.SelectedItems.Count = 1 Then ContextMenu1.Show(LVFS, New Point(e.X, e.Y))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        Try
            Dim count As Integer
            ' When the selection is not exactly one row, the entries at indexes 0 through 6 are
            ' disabled. Nothing in this handler enables them again.
            If Not LVFS.SelectedItems.Count = 1 Then
                For count = 0 To 6
                    ContextMenu1.MenuItems(count).Enabled = False
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
