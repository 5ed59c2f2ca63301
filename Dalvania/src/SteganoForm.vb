' Gathers files and folders, compresses them into a temporary file, encrypts that into a second
' temporary file, and passes the encrypted file and the password to StegoHideFrm. It also runs the
' reverse path, from StegoHideUFrm back into a folder. Selections come from ExplorerDrag1 and
' build up in the AddFolder instance, and progress events from it and from CompressFiles update
' Lbltext and axp. Password, algorithm and hash are shared fields filled by FrmOptions through its
' CloseMe event, so the options must be set before an encrypt or decrypt reads them. The FileName
' constructor runs the hide path at once, without any clicks.
Imports LumiSoft.UI.Controls.WOutlookBar
Imports System.ComponentModel
Imports ICSharpCode.SharpZipLib.Zip
Imports System.IO

Partial Public Class SteganoForm
    Dim stare As Boolean = False
    ''' <summary>
    ''' Declared WithEvents so that each new FrmOptions assigned here has its CloseMe event routed
    ''' to Fopt_CloseMe.
    ''' </summary>
    Public WithEvents Fopt As FrmOptions
    ''' <summary>
    ''' Holds the selected files and folders. BarClicked replaces it with a fresh instance, and
    ''' because the field is WithEvents the progress handlers move to the new instance.
    ''' </summary>
    Public WithEvents addfold As AddFolder
    ''' <summary>
    ''' Passed as the second argument of AddFolder.AddFolder for folders taken from the explorer
    ''' selection; initall sets it to True.
    ''' </summary>
    Public Keepf As Boolean
    ''' <summary>
    ''' Password, EncryptAlg and EncryptHash are assigned in this class only by Fopt_CloseMe. The
    ''' encrypt steps read all three, and the decrypt step reads the password.
    ''' </summary>
    Public Password As String
    Public EncryptAlg As Integer
    Public EncryptHash As Integer
    Public WithEvents cx As CompressFiles
    Dim TempArchive As String
    ''' <summary>
    ''' Replaced by a new CancelFrm for each compress or decompress; its CancelUser event sets
    ''' CancelD on the current CompressFiles instance.
    ''' </summary>
    Private WithEvents rx As CancelFrm
    Private WithEvents Ustego As StegoHideUFrm
    ''' <summary>
    ''' Only the FileName constructor stores its form here, so FinishJobQuit is handled only on that
    ''' path.
    ''' </summary>
    Private WithEvents fsteganoM As StegoHideFrm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        initall()
        'Add any initialization after the InitializeComponent() call

    End Sub
    ''' <summary>
    ''' Runs the whole hide path for one file or folder path while the form stays hidden and
    ''' minimized.
    ''' </summary>
    Public Sub New(ByVal FileName As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        initall()
        Me.Visible = False
        Me.WindowState = FormWindowState.Minimized
        'files to add into the archive
        If System.IO.File.Exists(FileName) Then
            Dim files(0) As String
            files(0) = FileName
            addfold.AddFiles(files)
        ElseIf System.IO.Directory.Exists(FileName) Then
            ' Folders given this way are added with the flag True, whatever Keepf holds.
            addfold.AddFolder(FileName, True)
        End If
        ' ShowDialog blocks until the options form closes, so any values reported through CloseMe
        ' are stored before Encrypt reads them below.
        Fopt = New FrmOptions
        Fopt.ShowDialog()
        'encrypt and compress files into a temp file

        If addfold.FileNos = 0 Then
            Exit Sub
        End If
        ' Log text for the hide form. With files a.txt and b.txt it reads "Archive content: 2
        ' files: ", then a line break, then "a.txt; b.txt; ".
        Dim ResponseStr As String = "Archive content: " & CStr(addfold.FileNos) & " files: " & Chr(13) & Chr(10)
        Dim a As Integer
        For a = 0 To addfold.FileNamess.Length - 1
            ResponseStr = ResponseStr & addfold.FileNamess(a) + "; "
        Next
        'comprima
        ResponseStr = ResponseStr & vbCrLf & DateAndTime.Now.ToLongTimeString & ": Starting to compress and encrypt" & vbCrLf
        cx = New CompressFiles
        ' GetTempFileName creates a zero-byte file with a unique name for the compressed output.
        Dim TempFileName As String = IO.Path.GetTempFileName
        rx = New CancelFrm
        rx.Show()
        cx.compress(addfold.FileReturns, addfold.FileNamess, TempFileName, AxZlib)
        ' Lets pending window messages be processed before the cancel form is closed.
        System.Windows.Forms.Application.DoEvents()
        rx.Close()
        'encrypt_
        Dim C As New CryptDecrypt
        Dim TempEncryptFileName As String = IO.Path.GetTempFileName
        ' Encrypts the compressed temp file into a second temp file. The compressed one is deleted
        ' right after, so only the encrypted file, whose path goes to the hide form, stays on
        ' disk.
        C.Encrypt(TempFileName, TempEncryptFileName, EncryptAlg, EncryptHash, Password)
        'sterge
        IO.File.Delete(TempFileName)
        ResponseStr = ResponseStr & DateAndTime.Now.ToLongTimeString & ": Finished  to compress and encrypt" & vbCrLf
        ' Stored in the WithEvents field so its FinishJobQuit reaches fsteganoM_FinishJobQuit, and
        ' shown modeless so the constructor can return.
        fsteganoM = New StegoHideFrm(TempEncryptFileName, Password)
        fsteganoM.MainStegano1.UpdateMesaj(ResponseStr)
        fsteganoM.Show()

    End Sub

    ''' <summary>
    ''' Builds three outline bars. The order of Bars.Add and Items.Add fixes the bar and item
    ''' indexes that ItemClicked and BarClicked dispatch on, and the numbers are image indexes into
    ''' imageList10.
    ''' </summary>
    Private Sub initall()
        addfold = New AddFolder
        Keepf = True
        WOutlookBar1.ImageList = imageList10
        WOutlookBar1.ImageListSmall = imageList10
        WOutlookBar1.Bars.Add("Steganography: encrypt and hide files and folders into a carrier file.")
        WOutlookBar1.Bars(0).Items.Add("Select and add a folder to archive", 0)
        WOutlookBar1.Bars(0).Items.Add("Select and add files to archive", 1)
        WOutlookBar1.Bars(0).Items.Add("Reset selection list", 4)
        WOutlookBar1.Bars(0).Items.Add("Set the password and security options", 18)
        WOutlookBar1.Bars(0).Items.Add("Encrypt and hide the files ", 17)
        WOutlookBar1.Bars.Add("Steganography: unhhide and decrypt")
        WOutlookBar1.Bars(1).Items.Add("Select the carrier file, unhide and decrypt", 17)
        WOutlookBar1.Bars.Add("Help")
    End Sub
    ''' <summary>
    ''' Moves the current ExplorerDrag1 selection into addfold, files first and then each selected
    ''' folder.
    ''' </summary>
    Private Sub GetAllFiles()
        CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.aviDocRecyle
        CgAnimation1.Play()
        Dim a As Integer
        Dim NoS As Long = 0
        Try
            ExplorerDrag1.WGetFiles()
            NoS = ExplorerDrag1.WFiles.Length
            If NoS > 0 Then
                addfold.AddFiles(ExplorerDrag1.WFiles)
            End If
        Catch ex As Exception

        End Try
        ' A separate Try block, so an exception in the file step is swallowed without skipping the
        ' folder step.
        Try
            NoS = ExplorerDrag1.WFolder.Length
            If NoS > 0 Then
                For a = 0 To NoS - 1
                    addfold.AddFolder(ExplorerDrag1.WFolder(a), Keepf)
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Dispatches by bar index, then by item index. Any exception is shown through DisplayMesaj
    ''' instead of propagating.
    ''' </summary>
    Private Sub WOutlookBar1_ItemClicked(ByVal sender As Object, ByVal e As LumiSoft.UI.Controls.WOutlookBar.ItemClicked_EventArgs) Handles WOutlookBar1.ItemClicked
        Try
            Select Case e.Item.Bar.Index
                Case 0
                    Select Case e.Item.Index
                        Case 0
                            'explorer
                            ExplorerDrag1.WBrowseFolder()
                        Case 1
                            'explorer
                            ExplorerDrag1.WBrowseFiles()
                        Case 2
                            ExplorerDrag1.WClearSelectionList()
                        Case 3
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.aviDocView
                            CgAnimation1.Play()
                            Fopt = New FrmOptions
                            Fopt.ShowDialog()
                        Case 4
                            'files to add into the archive
                            'add
                            GetAllFiles()
                            If addfold.FileNos = 0 Then
                                Exit Sub
                            End If
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.aviDocView
                            Dim ResponseStr As String = "Archive content: " & CStr(addfold.FileNos) & " files: " & Chr(13) & Chr(10)
                            Dim a As Integer
                            For a = 0 To addfold.FileNamess.Length - 1
                                ResponseStr = ResponseStr & addfold.FileNamess(a) + "; "
                            Next
                            'comprima
                            ResponseStr = ResponseStr & vbCrLf & DateAndTime.Now.ToLongTimeString & ": Starting to compress and encrypt" & vbCrLf
                            cx = New CompressFiles
                            Dim TempFileName As String = IO.Path.GetTempFileName
                            rx = New CancelFrm
                            rx.Show()
                            cx.compress(addfold.FileReturns, addfold.FileNamess, TempFileName, AxZlib)
                            System.Windows.Forms.Application.DoEvents()
                            rx.Close()
                            'encrypt_
                            Dim C As New CryptDecrypt
                            Dim TempEncryptFileName As String = IO.Path.GetTempFileName
                            C.Encrypt(TempFileName, TempEncryptFileName, EncryptAlg, EncryptHash, Password)
                            'sterge
                            IO.File.Delete(TempFileName)
                            ResponseStr = ResponseStr & DateAndTime.Now.ToLongTimeString & ": Finished  to compress and encrypt" & vbCrLf
                            ' This local variable shadows the WithEvents field, so this form's
                            ' FinishJobQuit is not handled by fsteganoM_FinishJobQuit.
                            Dim fsteganoM As New StegoHideFrm(TempEncryptFileName, Password)
                            fsteganoM.MainStegano1.UpdateMesaj(ResponseStr)
                            fsteganoM.ShowDialog()
                    End Select
                Case 1
                    Select Case e.Item.Index
                        Case 0
                            Ustego = New StegoHideUFrm
                            Ustego.Show()

                    End Select
                    ' Runs after any item click in the unhide bar, not only item 0.
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.aviDocSend
                    CgAnimation1.Play()

            End Select
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub addfold_UpdatingFileList(ByVal Mesaj As String) Handles addfold.UpdatingFileList
        Try
            Lbltext.Text = Mesaj
        Catch ex As Exception
        End Try
    End Sub
    Private Sub addfold_UpdatePercent(ByVal Percent As Integer) Handles addfold.UpdatePercent
        Try
            ' Values above 100 are dropped instead of being assigned to axp.
            If Percent <= 100 Then
                axp.Value = Percent
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cx_CompressFileProgres(ByVal Mesaj As String) Handles cx.CompressFileProgres
        Try
            Lbltext.Text = Mesaj
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cx_CompressFilesProgres(ByVal Perc As Integer) Handles cx.CompressFilesProgres
        Try
            ' Assigns every value it gets, and any exception from axp ends in the empty Catch.
            axp.Value = Perc
        Catch ex As Exception

        End Try
    End Sub
    Private Sub rx_CancelUser() Handles rx.CancelUser
        Try
            ' Sets CancelD on whichever CompressFiles instance is current. If none has been
            ' created yet, the exception is swallowed.
            cx.CancelD = True
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds each path reported by CompressFiles back to the explorer selection as a one-element
    ''' array.
    ''' </summary>
    Private Sub cx_AddFilesToList(ByVal FilePath As String) Handles cx.AddFilesToList
        Try
            Dim st(0) As String
            st(0) = FilePath
            ExplorerDrag1.WAddFiles(st)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub WOutlookBar1_BarClicked(ByVal sender As Object, ByVal e As LumiSoft.UI.Controls.WOutlookBar.BarClicked_EventArgs) Handles WOutlookBar1.BarClicked
        Try
            ' Bar 2 is the Help bar from initall. A click on any other bar drops both the explorer
            ' selection and the collected AddFolder list.
            If e.Bar.Index = 2 Then
                Dim Helpfrm As New Helpfrm(3)
                Helpfrm.FormBorderStyle = FormBorderStyle.Sizable
                Helpfrm.WindowState = FormWindowState.Normal
                Helpfrm.ShowDialog()
                Exit Sub
            End If
            ExplorerDrag1.WClearSelectionList()
            addfold = Nothing
            addfold = New AddFolder

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reverse of the hide path: decrypt into a temp file with the stored password, decompress into
    ''' FolderName, then delete the temp file and FileName.
    ''' </summary>
    Private Sub Ustego_UnhideFile(ByVal FileName As String, ByVal FolderName As String) Handles Ustego.UnhideFile
        Try
            ' In VB string equality, Nothing and an empty string compare equal, so both checks
            ' reject null as well as empty values.
            If Not (FolderName = Nothing) Then
                If Not (FileName = String.Empty) Then
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.aviNone
                    CgAnimation1.Play()
                    Dim TempFileName As String = IO.Path.GetTempFileName
                    Dim C As New CryptDecrypt
                    ' Uses Me.Password, so the password must already have been stored through
                    ' Fopt_CloseMe when this event arrives.
                    C.Decrypt(FileName, TempFileName, Me.Password)
                    ' The cancel form covers only the decompress step, since it is shown after
                    ' Decrypt returns.
                    rx = New CancelFrm
                    rx.Show()
                    cx = New CompressFiles
                    cx.DeCompress(TempFileName, FolderName, AxZlib)
                    rx.Close()

                    IO.File.Delete(TempFileName)
                    ' The input file is deleted too, so a successful unhide uses it up. An
                    ' exception earlier skips both deletes.
                    IO.File.Delete(FileName)
                End If
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub Ustego_PasswordNeeded() Handles Ustego.PasswordNeeded
        ' Shown modeless, so the unhide goes on only when CloseMe fires and Fopt_CloseMe calls
        ' UnhideFileRun.
        Fopt = New FrmOptions
        Fopt.Show()
    End Sub
    Private Sub Fopt_CloseMe(ByVal Ps As String, ByVal Al As Integer, ByVal hs As Integer) Handles Fopt.CloseMe
        Try
            Me.Password = Ps
            Me.EncryptAlg = Al
            Me.EncryptHash = hs
            ' With no live unhide form, only the options are stored, as happens on the hide path.
            If Ustego Is Nothing OrElse Ustego.IsDisposed Then
                Exit Sub
            End If
            Ustego.MainSteganoUnhide1.UnhideFileRun(Ps)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Ends the application when the hide job finishes, either at once or when the next window
    ''' closes.
    ''' </summary>
    Private Sub fsteganoM_FinishJobQuit() Handles fsteganoM.FinishJobQuit
        ' A window opened after hiding (burn, mail, FTP, keeper) ends the job when it closes.
        Dim nextFrm As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f IsNot Me AndAlso f IsNot fsteganoM AndAlso f.Visible)
        ' Picks the last visible form in Application.OpenForms that is neither this form nor the
        ' hide form; if there is none, the application exits right away.
        If nextFrm Is Nothing Then Application.Exit() Else AddHandler nextFrm.FormClosed, Sub() Application.Exit()
    End Sub

End Class
