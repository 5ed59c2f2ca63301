' Packs selected files or a folder into a compressed temporary file, encrypts that file into the
' chosen archive, and reverses the steps to unpack; the result can also be passed to CD burning,
' mail, upload or password keeper forms, or saved as a script or batch file. Bar clicks choose the
' operation. The AddFolder instance in addfold holds the shared selection: the file lists, the
' folder FN, ArchiveName and the unpack FolderName. A modal FrmOptions dialog is shown before
' packing or unpacking, because its CloseMe event is the only place in this class that assigns
' Password, EncryptAlg and EncryptHash. Each compress or decompress run puts a new CompressFiles
' in cx and a new CancelFrm in rx, so progress, file-list and cancel events reach this control.
' UnpackDirect, PackDirect and the RunScript methods run the same pipelines without bar clicks and
' report through FinishScript1, while ErrorMesaj carries both failures and status text.
Imports System.IO
Imports System.Windows.Forms
Imports WinZipCompat
Imports System.threading
Imports System.ComponentModel
Imports FTPandMail
Imports Tools
Imports ICSharpCode.SharpZipLib
Imports CG.Animation

Imports System.Web.Mail
Imports WOutlook = LumiSoft.UI.Controls.WOutlookBar
Imports Microsoft.Win32
Imports System.security.cryptography

Public Class EncryptCompress
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Filled by Fopt_CloseMe when the options dialog closes. Every pack, unpack and script path
    ''' compares it with String.Empty right after showing that dialog and stops if it is empty.
    ''' Nothing in this class clears it, so a later operation reuses the last value unless the
    ''' dialog supplies a new one.
    ''' </summary>
    Public Password As String
    ''' <summary>
    ''' Algorithm selector from the options dialog, passed unchanged to every CryptDecrypt.Encrypt
    ''' call and to RunScriptC; the decrypt calls here receive only Password.
    ''' </summary>
    Public EncryptAlg As Integer
    ''' <summary>
    ''' Hash selector from the options dialog, passed alongside EncryptAlg to every Encrypt call and
    ''' to RunScriptC.
    ''' </summary>
    Public EncryptHash As Integer
   
#Region " Windows Form Designer generated code "


    ''' <summary>
    ''' InitializeComponent must run before initbar, because initbar fills WOutlookBar1, the toolbar
    ''' buttons and the context menus that the designer creates. initbar also constructs addfold,
    ''' which every bar action dereferences. The zlib control then starts at maximum level until
    ''' NumericUpDown1 changes it.
    ''' </summary>
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        initbar()
        'Add any initialization after the InitializeComponent() call

        AxZlib.Level = ZLIBTOOLLib.enumCompressionLevel.Maximum

    End Sub


#End Region
    ''' <summary>
    ''' Raised for failures and validation prompts, and also for success notices such as "Finish!"
    ''' and the script-saved messages, so a host handler should display the text rather than treat
    ''' every message as an error.
    ''' </summary>
    Public Event ErrorMesaj(ByVal ms As String)
    ''' <summary>
    ''' Starts False and becomes True after an unpack or a decrypt-script run completes; nothing
    ''' here resets it. LVFOP_MouseUp uses it to choose between ContextMenu2 and ContextMenu3, and
    ''' ContextMenu3_Popup disables that menu's first seven items while it is False.
    ''' </summary>
    Private stare As Boolean = False
    ''' <summary>
    ''' Carries summary lines to the host: two after packing (status, archive) and three after
    ''' unpacking (status, archive, destination folder).
    ''' </summary>
    Public Event FinishScript1(ByVal vs() As String)
    Public Event FinishScript()
#Region "Shared Variables"

    ''' <summary>
    ''' A new dialog is created before each use, and because the field is WithEvents its CloseMe is
    ''' routed to Fopt_CloseMe. Code after each ShowDialog relies on CloseMe having been raised
    ''' before the modal dialog returns.
    ''' </summary>
    Public WithEvents Fopt As FrmOptions
    ''' <summary>
    ''' Created in initbar and reset by every bar-header click except Help.
    ''' </summary>
    Public WithEvents addfold As AddFolder
    ''' <summary>
    ''' Cancel window shown during each compress or decompress run; its CancelUser event sets
    ''' CancelD on the current cx.
    ''' </summary>
    Private WithEvents rx As CancelFrm
    ''' <summary>
    ''' Because the field is WithEvents, assigning a new CompressFiles moves the progress and
    ''' file-list handlers to that instance. Setting the field to Nothing after a script run
    ''' detaches them.
    ''' </summary>
    Public WithEvents cx As CompressFiles

#End Region

#Region "Bar events"

    ''' <summary>
    ''' Switching bars clears the shared selection and both list views, so a selection made in one
    ''' bar is not carried into another. For the three script bars, it then refills the bar's items
    ''' from the *.xsc files in the Scripts folder under the application directory.
    ''' </summary>
    Private Sub WOutlookBar1_BarClicked(ByVal sender As Object, ByVal e As WOutlook.BarClicked_EventArgs) Handles WOutlookBar1.BarClicked
        Try
            ' Help (index 6) opens the help form and returns before the reset below, so the
            ' current selection survives a visit to Help.
            If e.Bar.Index = 6 Then
                Dim hlp As New Helpfrm(2)
                hlp.FormBorderStyle = FormBorderStyle.Sizable
                hlp.WindowState = FormWindowState.Normal
                hlp.ShowDialog()
                Exit Sub
            End If


            addfold.ResetAll(LVFS)
            LVFS.Items.Clear()
            LVFOP.Items.Clear()


            ' The first letter of each .xsc file name chooses its bar. "Abackup.xsc" is listed
            ' under bar 3 (run encrypt script), a name starting with "B" under bar 4 and one
            ' starting with "E" under bar 5; other names appear in none. The item caption is the
            ' file name, which ItemClicked later passes to the script runner.
            If e.Bar.Index = 3 Then

                Dim di As New IO.DirectoryInfo(Application.StartupPath & "\Scripts\")
                Dim aryFi As IO.FileInfo() = Nothing
                Dim fi As IO.FileInfo

                ' A missing Scripts folder is created, so the GetFiles call below has a directory
                ' to read; a newly created folder yields an empty array and an empty bar.
                If di.Exists Then
                    aryFi = di.GetFiles("*.xsc")
                Else
                    di.Create()
                End If


                ' Re-read after the branch, so aryFi is filled on both paths; the assignment
                ' inside the If is overwritten here.
                aryFi = di.GetFiles("*.xsc")


                ' Cleared first so repeated clicks on the header do not duplicate entries.
                WOutlookBar1.Bars(3).Items.Clear()

                Dim m As Integer = 0
                Dim f As String
                For m = 0 To aryFi.Length - 1

                    f = aryFi(m).Name
                    If f.Substring(0, 1) = "A" Then
                        WOutlookBar1.Bars(3).Items.Add(f, 9)
                    End If

                Next

            End If
            ' Same refresh for the decrypt-script bar, keeping names that begin with "B".
            If e.Bar.Index = 4 Then

                Dim di As New IO.DirectoryInfo(Application.StartupPath & "\Scripts\")
                Dim aryFi As IO.FileInfo() = Nothing
                Dim fi As IO.FileInfo

                If di.Exists Then
                    aryFi = di.GetFiles("*.xsc")
                Else
                    di.Create()
                End If


                aryFi = di.GetFiles("*.xsc")


                WOutlookBar1.Bars(4).Items.Clear()

                Dim m As Integer = 0
                Dim f As String
                For m = 0 To aryFi.Length - 1

                    f = aryFi(m).Name
                    If f.Substring(0, 1) = "B" Then
                        Dim ff As New TreeNode(f, 9, 9)
                        WOutlookBar1.Bars(4).Items.Add(f, 9)
                    End If

                Next

            End If

            ' Same refresh for the folder-encryption-script bar, keeping names that begin with
            ' "E".
            If e.Bar.Index = 5 Then

                Dim di As New IO.DirectoryInfo(Application.StartupPath & "\Scripts\")
                Dim aryFi As IO.FileInfo() = Nothing
                Dim fi As IO.FileInfo

                If di.Exists Then
                    aryFi = di.GetFiles("*.xsc")
                Else
                    di.Create()
                End If


                aryFi = di.GetFiles("*.xsc")


                WOutlookBar1.Bars(5).Items.Clear()

                Dim m As Integer = 0
                Dim f As String
                For m = 0 To aryFi.Length - 1

                    f = aryFi(m).Name
                    If f.Substring(0, 1) = "E" Then
                        Dim ff As New TreeNode(f, 9, 9)

                        WOutlookBar1.Bars(5).Items.Add(f, 9)
                    End If

                Next

            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Dispatches by bar index, then item index. Both numbers must match the order in which initbar
    ''' adds bars and items, so inserting or reordering an item there shifts every case below it.
    ''' Pack actions share one pipeline: check the selection, require a non-empty Password, compress
    ''' to a temp file, encrypt it into the archive, and delete the temp file. Unpack reverses it:
    ''' decrypt to a temp file, decompress, delete.
    ''' </summary>
    Private Sub WOutlookBar1_ItemClicked(ByVal sender As Object, ByVal e As WOutlook.ItemClicked_EventArgs) Handles WOutlookBar1.ItemClicked

        Try
            Select Case e.Item.Bar.Index

                Case 0 'compression
                    Select Case e.Item.Index
                        Case 0
                            'select Archive
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource151
                            CgAnimation1.Play()
                            addfold.SelectArchiveE()
                        Case 1
                            'select destination folder
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource150
                            CgAnimation1.Play()
                            addfold.SelectFolder()
                        Case 2
                            'Set pasword 
                            CgAnimation1.AVIFileType = CType(160, CGAVIFileType)
                            CgAnimation1.Play()
                            ' A fresh dialog each time, wired through the WithEvents field to
                            ' Fopt_CloseMe, which stores the password and selectors.
                            Fopt = New FrmOptions()
                            Fopt.ShowDialog()
                        Case 3
                            ' Unpack to 
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource0
                            CgAnimation1.Play()

                            ' In Visual Basic, a String compared with = Nothing is also equal to
                            ' "", so each check rejects both an unset and an empty value. If any
                            ' of the three is missing, the click ends after the animation and no
                            ' message is raised.
                            If Not addfold.FolderName = Nothing And Not addfold.ArchiveName = Nothing And Not Password = String.Empty Then

                                ' GetTempFileName creates an empty, uniquely named file. The
                                ' archive is decrypted into it, DeCompress reads it, and it is
                                ' deleted afterwards.
                                Dim fi1 As String = Path.GetTempFileName
                                Dim c As New CryptDecrypt
                                c.Decrypt(addfold.ArchiveName, fi1, Password)


                                ' Columns are rebuilt before DeCompress because cx_AddFilesToList
                                ' adds one four-cell row (name, full path, extension, attributes)
                                ' per reported file. The LVFOP menu items read the path from the
                                ' second cell.
                                LVFOP.Items.Clear()
                                LVFOP.Columns.Clear()
                                LVFOP.Columns.Add("Name", 75, HorizontalAlignment.Left)
                                LVFOP.Columns.Add("Address", 425, HorizontalAlignment.Left)
                                LVFOP.Columns.Add("Extension", 50, HorizontalAlignment.Right)
                                LVFOP.Columns.Add("Attribute", 90, HorizontalAlignment.Left)

                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                                CgAnimation1.Play()
                                rx = New CancelFrm
                                rx.Show()

                                cx = New CompressFiles
                                ' Runs on the UI thread, so this handler continues only after
                                ' unpacking; the cancel window is closed once DeCompress returns.
                                cx.DeCompress(fi1, addfold.FolderName, AxZlib)
                                rx.Close()
                                File.Delete(fi1)
                                ' Later right-clicks on LVFOP now show ContextMenu3.
                                stare = True
                            End If

                        Case 4
                            ' Save  as script
                            If Not addfold.FolderName = Nothing And Not addfold.ArchiveName = Nothing Then
                                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                                cx = New CompressFiles
                                cx.WriteScriptB(addfold.ArchiveName, addfold.FolderName)
                                cx = Nothing
                                MsgBox("Succsesfully save the script!", MsgBoxStyle.OkOnly, Nothing)
                            Else
                                ' Only the first missing value is reported: a missing folder hides
                                ' a missing archive name.
                                If addfold.FolderName = Nothing Then
                                    RaiseEvent ErrorMesaj("Select destination folder")
                                ElseIf addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Please select an Dalvania archive!")
                                End If
                            End If

                        Case 5
                            ' Save  as batch script
                            If Not addfold.FolderName = Nothing And Not addfold.ArchiveName = Nothing Then
                                ' Mode 1 writes a D2 command line carrying the archive and
                                ' destination folder; see WriteBatchScript.
                                WriteBatchScript(1)
                            Else
                                If addfold.FolderName = Nothing Then
                                    RaiseEvent ErrorMesaj("Select destination folder")
                                ElseIf addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Please select an Dalvania archive!")
                                End If
                            End If

                    End Select

                Case 1 'CD archive
                    Select Case e.Item.Index
                        Case 0
                            'add folder
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource150
                            LVFS.BeginUpdate()
                            ' CheckBox1's state is passed to BrowseFolder. BeginUpdate/EndUpdate
                            ' stop LVFS from repainting while the folder's entries are added.
                            addfold.BrowseFolder(LVFS, CheckBox1.Checked)
                            LVFS.EndUpdate()
                        Case 1
                            'add files
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource151
                            addfold.BrowseFiles(LVFS)
                        Case 2
                            'reset
                            addfold.ResetAll(LVFS)
                        Case 3
                            ' archive name 
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource151
                            addfold.SaveArchiveE()
                        Case 4
                            'set pasword 
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                            CgAnimation1.Play()
                            Fopt = New FrmOptions()
                            Fopt.ShowDialog()
                        Case 5
                            'encript files

                            If addfold.FileNos > 0 And Not addfold.ArchiveName = Nothing Then

                                ' Without a password, the options dialog is opened for the user to
                                ' set one, but the action is not retried; the item must be clicked
                                ' again.
                                If Not Password = String.Empty Then
                                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                                    cx = New CompressFiles
                                    Dim ft As String = Path.GetTempFileName

                                    rx = New CancelFrm
                                    rx.Show()
                                    ' compress receives both selection lists and the temp path ft.
                                    ' The level used is whatever AxZlib holds: maximum from the
                                    ' constructor, or the NumericUpDown1 choice.
                                    cx.compress(addfold.FileReturns, addfold.FileNamess, ft, AxZlib)
                                    ' Compression blocked the UI thread, so DoEvents lets queued
                                    ' paint and progress messages run before the cancel window
                                    ' closes.
                                    Application.DoEvents()
                                    rx.Close()

                                    Dim cry As CryptDecrypt
                                    cry = New CryptDecrypt
                                    ' Encrypt reads the compressed temp file and writes the final
                                    ' archive under ArchiveName with the chosen algorithm, hash
                                    ' and password. Deleting ft afterwards leaves only the
                                    ' encrypted archive.
                                    cry.Encrypt(ft, addfold.ArchiveName, EncryptAlg, EncryptHash, Password)
                                    File.Delete(ft)
                                Else
                                    RaiseEvent ErrorMesaj("Please set the security option!")
                                    Fopt = New FrmOptions()
                                    Fopt.ShowDialog()
                                    Exit Sub
                                End If
                            Else
                                RaiseEvent ErrorMesaj("Please set the archive name and/or add files/folders to archive!")
                                Exit Sub

                            End If
                        Case 6
                            'save script
                            If addfold.FileNos > 0 And Not addfold.ArchiveName = Nothing Then
                                cx = New CompressFiles
                                cx.WriteScriptA(addfold.ArchiveName, addfold.FileReturns, addfold.FileNamess)
                                ' Releasing cx detaches its WithEvents handlers until the next run
                                ' assigns a new instance.
                                cx = Nothing
                                ' Success is reported through ErrorMesaj here, while the decrypt
                                ' bar's script save uses a MsgBox.
                                RaiseEvent ErrorMesaj("Succsesfully save the script!")
                            Else
                                If addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Please set the archive name!")
                                ElseIf addfold.FileNos = 0 Then
                                    RaiseEvent ErrorMesaj("Please select and add files and/or folders to archive")
                                End If
                            End If

                        Case 7
                            ' burn encrypted archive
                            If addfold.FileNos > 0 And Not addfold.ArchiveName = Nothing Then
                                If Not Password = String.Empty Then
                                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                                    cx = New CompressFiles
                                    Dim fm As String = Path.GetTempFileName
                                    rx = New CancelFrm
                                    rx.Show()
                                    cx.compress(addfold.FileReturns, addfold.FileNamess, fm, AxZlib)
                                    Application.DoEvents()
                                   
                                    rx.Close()
                                    Dim ff As New CryptDecrypt
                                    ff.Encrypt(fm, addfold.ArchiveName, EncryptAlg, EncryptHash, Password)
                                    File.Delete(fm)
                                    ' BurnCDFrm takes an array of paths; this one-element array
                                    ' holds just the new archive. The form is shown modelessly, so
                                    ' this handler returns while it stays open.
                                    Dim aryHolder(0) As String      ' Ordinary array 
                                    aryHolder(0) = addfold.ArchiveName

                                    Dim bc As New BurnCDFrm(aryHolder)
                                    bc.WindowState = FormWindowState.Maximized
                                    bc.FormBorderStyle = FormBorderStyle.Fixed3D
                                    bc.ControlBox = True
                                    bc.Show()



                                Else
                                    RaiseEvent ErrorMesaj("Please set the security option!")
                                    Fopt = New FrmOptions()
                                    Fopt.ShowDialog()
                                    Exit Sub
                                End If
                            Else
                                RaiseEvent ErrorMesaj("Please set the archive name and/or add files/folders to archive!")
                                Exit Sub

                            End If


                        Case 8
                            ' send encrypted archive
                            If addfold.FileNos > 0 And Not addfold.ArchiveName = Nothing Then
                                If Not Password = String.Empty Then
                                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                                    cx = New CompressFiles
                                    Dim fm As String = Path.GetTempFileName
                                    rx = New CancelFrm
                                    rx.Show()
                                    cx.compress(addfold.FileReturns, addfold.FileNamess, fm, AxZlib)
                                    Application.DoEvents()
                                    rx.Close()
                                    Dim ff As New CryptDecrypt
                                    ff.Encrypt(fm, addfold.ArchiveName, EncryptAlg, EncryptHash, Password)
                                    File.Delete(fm)

                                    ' The finished archive path is passed to the mail form, which
                                    ' opens maximized and modeless.
                                    Dim t As New FTPandMail.MailFrm(addfold.ArchiveName)

                                    t.WindowState = FormWindowState.Maximized
                                    t.FormBorderStyle = FormBorderStyle.Fixed3D
                                    t.ControlBox = True
                                    t.Show()

                                Else
                                    RaiseEvent ErrorMesaj("Please set the security option!")
                                    Fopt = New FrmOptions()
                                    Fopt.ShowDialog()
                                    Exit Sub
                                End If
                            Else
                                RaiseEvent ErrorMesaj("Please set the archive name and/or add files/folders to archive!")
                                Exit Sub

                            End If

                        Case 9
                            ' upload encrypted archive
                            If addfold.FileNos > 0 And Not addfold.ArchiveName = Nothing Then
                                If Not Password = String.Empty Then
                                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                                    cx = New CompressFiles
                                    Dim fm As String = Path.GetTempFileName
                                    rx = New CancelFrm
                                    rx.Show()
                                    cx.compress(addfold.FileReturns, addfold.FileNamess, fm, AxZlib)
                                    Application.DoEvents()
                                    rx.Close()
                                    Dim ff As New CryptDecrypt
                                    ff.Encrypt(fm, addfold.ArchiveName, EncryptAlg, EncryptHash, Password)
                                    File.Delete(fm)

                                    ' The upload form is created with no argument, so the archive
                                    ' path is not passed to it.
                                    Dim t As New FTPandMail.FtpTransfer

                                    t.WindowState = FormWindowState.Maximized
                                    t.FormBorderStyle = FormBorderStyle.Fixed3D
                                    t.ControlBox = True
                                    t.Show()

                                Else
                                    RaiseEvent ErrorMesaj("Please set the security option!")
                                    Fopt = New FrmOptions()
                                    Fopt.ShowDialog()
                                    Exit Sub
                                End If
                            Else
                                RaiseEvent ErrorMesaj("Please set the archive name and/or add files/folders to archive!")
                                Exit Sub

                            End If

                        Case 10
                            If addfold.FileNos > 0 And Not addfold.ArchiveName = Nothing Then
                                If Not Password = String.Empty Then
                                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                                    cx = New CompressFiles
                                    Dim fm As String = Path.GetTempFileName
                                    rx = New CancelFrm
                                    rx.Show()
                                    cx.compress(addfold.FileReturns, addfold.FileNamess, fm, AxZlib)
                                    Application.DoEvents()
                                    rx.Close()
                                    Dim ff As New CryptDecrypt
                                    ff.Encrypt(fm, addfold.ArchiveName, EncryptAlg, EncryptHash, Password)
                                    File.Delete(fm)

                                    ' PasswordKeeper receives both the archive path and the
                                    ' password that encrypted it.
                                    Dim t As New PasswordKeeper(addfold.ArchiveName, Password)

                                    t.WindowState = FormWindowState.Maximized
                                    t.FormBorderStyle = FormBorderStyle.Fixed3D
                                    t.Show()

                                Else
                                    RaiseEvent ErrorMesaj("Please set the security option!")
                                    Fopt = New FrmOptions()
                                    Fopt.ShowDialog()
                                    Exit Sub
                                End If
                            Else
                                RaiseEvent ErrorMesaj("Please set the archive name and/or add files/folders to archive!")
                                Exit Sub

                            End If
                        Case 11
                            ' save batch script  
                            If addfold.FileNos > 0 And Not addfold.ArchiveName = Nothing Then
                                ' Mode 0 writes a C3 command with the archive name followed by
                                ' every selected path; see WriteBatchScript.
                                WriteBatchScript(0)
                            Else
                                If addfold.ArchiveName = Nothing Then
                                    RaiseEvent ErrorMesaj("Please set the archive name!")

                                    Exit Sub
                                ElseIf addfold.FileNos = 0 Then
                                    RaiseEvent ErrorMesaj("Please select and add files and/or folders to archive")

                                    Exit Sub
                                End If

                            End If
                    End Select

                Case 2
                    Select Case e.Item.Index
                        Case 0
                            'add folder
                            addfold.ResetAll(LVFS)
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource150
                            CgAnimation1.Play()
                            LVFS.BeginUpdate()
                            addfold.BrowseFolder(LVFS, CheckBox1.Checked)
                            LVFS.EndUpdate()
                        Case 1
                            ' archive name 
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource151
                            addfold.SaveArchiveE()
                        Case 2
                            'set pasword 
                            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                            CgAnimation1.Play()
                            Fopt = New FrmOptions()
                            Fopt.ShowDialog()
                        Case 3
                            'encript files
                            If addfold.FileNos > 0 And Not addfold.ArchiveName = Nothing Then
                                If Not Password = String.Empty Then
                                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                                    cx = New CompressFiles
                                    Dim ft As String = Path.GetTempFileName
                                    rx = New CancelFrm
                                    rx.Show()
                                    cx.compress(addfold.FileReturns, addfold.FileNamess, ft, AxZlib)
                                    ' Here the cancel window closes before DoEvents, the reverse
                                    ' of bar 1's order; both pump pending messages before
                                    ' encryption starts.
                                    rx.Close()
                                    Application.DoEvents()
                                    Dim fm As New CryptDecrypt
                                    fm.Encrypt(ft, addfold.ArchiveName, EncryptAlg, EncryptHash, Password)
                                    File.Delete(ft)
                                    ' Completion is announced here, while bar 1's encrypt item
                                    ' finishes without a message.
                                    RaiseEvent ErrorMesaj("Finish!")

                                Else
                                    RaiseEvent ErrorMesaj("Please set the security option!")
                                    Fopt = New FrmOptions()
                                    Fopt.ShowDialog()
                                    Exit Sub
                                End If
                            Else
                                RaiseEvent ErrorMesaj("Please set the archive name and/or add folder to archive!")
                                Exit Sub

                            End If

                        Case 4
                            'save as a new script

                            If Not addfold.FN = Nothing And Not addfold.ArchiveName = Nothing Then
                                cx = New CompressFiles
                                cx.WriteScriptE(addfold.ArchiveName, addfold.FN)
                                cx = Nothing
                                RaiseEvent ErrorMesaj("Succsesfully save the script")
                            End If

                        Case 5
                            'encript burn on Cd
                            If addfold.FileNos > 0 And Not addfold.ArchiveName = Nothing Then
                                If Not Password = String.Empty Then
                                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                                    cx = New CompressFiles
                                    Dim fm As String = Path.GetTempFileName
                                    rx = New CancelFrm
                                    rx.Show()
                                    cx.compress(addfold.FileReturns, addfold.FileNamess, fm, AxZlib)
                                    rx.Close()
                                    Application.DoEvents()

                                    Dim ff As New CryptDecrypt
                                    ff.Encrypt(fm, addfold.ArchiveName, EncryptAlg, EncryptHash, Password)
                                    File.Delete(fm)
                                    Dim aryHolder(0) As String      ' Ordinary array 
                                    aryHolder(0) = addfold.ArchiveName

                                    Dim bc As New BurnCDFrm(aryHolder)
                                    bc.WindowState = FormWindowState.Maximized
                                    bc.FormBorderStyle = FormBorderStyle.Fixed3D
                                    bc.ControlBox = True
                                    bc.Show()
                                Else
                                    RaiseEvent ErrorMesaj("Please set the security option!")
                                    Fopt = New FrmOptions()
                                    Fopt.ShowDialog()
                                    Exit Sub
                                End If
                            Else
                                RaiseEvent ErrorMesaj("Please set the archive name and/or add folder to archive!")
                                Exit Sub

                            End If

                        Case 6
                            'encript send mail
                            If addfold.FileNos > 0 And Not addfold.ArchiveName = Nothing Then
                                If Not Password = String.Empty Then
                                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                                    cx = New CompressFiles
                                    Dim fm As String = Path.GetTempFileName
                                    rx = New CancelFrm
                                    rx.Show()
                                    cx.compress(addfold.FileReturns, addfold.FileNamess, fm, AxZlib)
                                    rx.Close()
                                    Application.DoEvents()

                                    Dim ff As New CryptDecrypt
                                    ff.Encrypt(fm, addfold.ArchiveName, EncryptAlg, EncryptHash, Password)
                                    File.Delete(fm)

                                    Dim t As New FTPandMail.MailFrm(addfold.ArchiveName)

                                    t.WindowState = FormWindowState.Maximized
                                    t.FormBorderStyle = FormBorderStyle.Fixed3D
                                    t.ControlBox = True
                                    t.Show()

                                Else
                                    RaiseEvent ErrorMesaj("Please set the security option!")
                                    Fopt = New FrmOptions()
                                    Fopt.ShowDialog()
                                    Exit Sub
                                End If
                            Else
                                RaiseEvent ErrorMesaj("Please set the archive name and/or add folder to archive!")
                                Exit Sub

                            End If

                        Case 7
                            'encript send upload
                            If addfold.FileNos > 0 And Not addfold.ArchiveName = Nothing Then
                                If Not Password = String.Empty Then

                                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                                    cx = New CompressFiles
                                    Dim fm As String = Path.GetTempFileName
                                    rx = New CancelFrm
                                    rx.Show()
                                    cx.compress(addfold.FileReturns, addfold.FileNamess, fm, AxZlib)
                                    rx.Close()
                                    Application.DoEvents()

                                    Dim ff As New CryptDecrypt
                                    ff.Encrypt(fm, addfold.ArchiveName, EncryptAlg, EncryptHash, Password)
                                    File.Delete(fm)

                                    Dim t As New FTPandMail.FtpTransfer

                                    t.WindowState = FormWindowState.Maximized
                                    t.FormBorderStyle = FormBorderStyle.Fixed3D
                                    t.ControlBox = True
                                    t.Show()

                                Else
                                    RaiseEvent ErrorMesaj("Please set the security option!")
                                    Fopt = New FrmOptions()
                                    Fopt.ShowDialog()
                                    Exit Sub
                                End If
                            Else
                                RaiseEvent ErrorMesaj("Please set the archive name and/or add folder to archive!")
                                Exit Sub

                            End If
                        Case 8
                            ' save batch script 
                            
                            If Not addfold.FN = Nothing And Not addfold.ArchiveName = Nothing Then
                                WriteBatchScript(2)

                            Else
                                If addfold.FN.Length = 0 Then
                                    RaiseEvent ErrorMesaj("Please select the folder to compress!")
                                ElseIf addfold.ArchiveName.Length = 0 Then
                                    RaiseEvent ErrorMesaj("Please set the archive name!")
                                End If

                            End If
                    End Select
                ' The item caption is the script's file name from the Scripts folder. The options
                ' dialog is shown on every run, and the run stops with a message if Password is
                ' still empty. RunScriptC also receives EncryptAlg and EncryptHash.
                Case 3
                    Fopt = New FrmOptions()
                    Fopt.ShowDialog()
                    If Password = String.Empty Then
                        RaiseEvent ErrorMesaj("Please enter or select the encryption key!")
                        Exit Sub
                    End If
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                    CgAnimation1.Play()
                    Dim ms As String
                    ms = e.Item.Caption
                    cx = New CompressFiles
                    rx = New CancelFrm
                    rx.Show()
                    ' cx is released after the run, which detaches its progress handlers.
                    cx.RunScriptC(ms, AxZlib, Password, EncryptAlg, EncryptHash)
                    rx.Close()
                    cx = Nothing
                    Application.DoEvents()
                      

                Case 4
                    Fopt = New FrmOptions()
                    Fopt.ShowDialog()
                    If Password = String.Empty Then
                        RaiseEvent ErrorMesaj("Please enter or select the encryption key!")
                        Exit Sub
                    Else
                        CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                        CgAnimation1.Play()
                        Dim ms As String
                        ms = e.Item.Caption
                        cx = New CompressFiles
                        rx = New CancelFrm
                        rx.Show()
                        ' Decrypt scripts receive only the password; unlike RunScriptC, no
                        ' algorithm or hash value is passed.
                        cx.RunScriptD(ms, AxZlib, Password)
                        rx.Close()
                        cx = Nothing

                    End If
                    ' Reached only when the script ran, because the empty-password branch exits
                    ' first; it switches LVFOP to ContextMenu3.
                    stare = True

                Case 5
                    ' runscriptf
                    Fopt = New FrmOptions()
                    Fopt.ShowDialog()

                    If Password = String.Empty Then
                        RaiseEvent ErrorMesaj("Please enter or select the encryption key!")

                        Exit Sub
                    Else

                        CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                        CgAnimation1.Play()

                        Dim ms As String
                        ms = e.Item.Caption
                        cx = New CompressFiles
                        rx = New CancelFrm
                        rx.Show()
                        ' Folder-encryption scripts go through the same RunScriptC as bar 3, then
                        ' report "Finish!".
                        cx.RunScriptC(ms, AxZlib, Password, EncryptAlg, EncryptHash)
                        rx.Close()
                        cx = Nothing
                        Application.DoEvents()
                        RaiseEvent ErrorMesaj("Finish!")
                    End If

            End Select
            ' Resets the animation after a completed action; paths that leave through Exit Sub or
            ' an exception skip this line and keep their last animation.
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource166
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

#End Region

#Region "local function"

    'init new compress & bar

    Private Sub initbar()

        ' Builds the seven bars in the index order that BarClicked and ItemClicked switch on: 0
        ' decrypt, 1 encrypt files, 2 folder, 3 to 5 script runners, 6 help. It fills the first
        ' three bars with items whose positions are ItemClicked's case numbers. The second
        ' argument of each item Add is an imageList10 index. Bars 3 to 5 stay empty until their
        ' header is clicked.
        Try

            CgAnimation1.Stop()

            WOutlookBar1.ImageList = imageList10
            WOutlookBar1.ImageListSmall = imageList10
            WOutlookBar1.Bars.Add("Decrypt existing archive")
            WOutlookBar1.Bars.Add("Encrypt files and folders")
            WOutlookBar1.Bars.Add("Folder encryption")
            WOutlookBar1.Bars.Add("Run encrypt script")
            WOutlookBar1.Bars.Add("Run decrypt script")
            WOutlookBar1.Bars.Add("Run folder encryption script")
            WOutlookBar1.Bars.Add("Help")

            '///////////////////////////////////////////////
            '         Decrypt archive
            '///////////////////////////////////////////////
            WOutlookBar1.Bars(0).Items.Add("Select encrypted archive", 5)
            WOutlookBar1.Bars(0).Items.Add("Select destination folder", 6)
            WOutlookBar1.Bars(0).Items.Add("Set the password and security options", 17)
            WOutlookBar1.Bars(0).Items.Add("Decrypt selected archive", 3)
            WOutlookBar1.Bars(0).Items.Add("Save as a new script", 12)
            WOutlookBar1.Bars(0).Items.Add("Save as batch script (.bat)", 22)

            '///////////////////////////////////////////////
            '     Encrypt files & folders
            '///////////////////////////////////////////////
            WOutlookBar1.Bars(1).Items.Add("Select and add a folder to archive", 0)
            WOutlookBar1.Bars(1).Items.Add("Select and add files to archive", 1)
            WOutlookBar1.Bars(1).Items.Add("Reset selection list", 4)
            WOutlookBar1.Bars(1).Items.Add("Set the archive name and address", 2)
            WOutlookBar1.Bars(1).Items.Add("Set the password and security options", 17)
            WOutlookBar1.Bars(1).Items.Add("Encrypt files", 3)
            WOutlookBar1.Bars(1).Items.Add("Save as a new script", 12)
            WOutlookBar1.Bars(1).Items.Add("Encrypt and burn to CD", 18)
            WOutlookBar1.Bars(1).Items.Add("Encrypt and mail", 19)
            WOutlookBar1.Bars(1).Items.Add("Encrypt and upload", 20)
            WOutlookBar1.Bars(1).Items.Add("Encrypt and add to Password keeper", 21)
            WOutlookBar1.Bars(1).Items.Add("Save as batch script (.bat)", 22)


            '///////////////////////////////////////////////////////////
            '      Encrypt  folder
            '///////////////////////////////////////////////////////////
            WOutlookBar1.Bars(2).Items.Add("Select and add folder to archive", 0)
            WOutlookBar1.Bars(2).Items.Add("Set the archive name and address", 2)
            WOutlookBar1.Bars(2).Items.Add("Set the password and security options", 17)
            WOutlookBar1.Bars(2).Items.Add("Create encrypted archive", 3)
            WOutlookBar1.Bars(2).Items.Add("Save as a new script", 12)

            WOutlookBar1.Bars(2).Items.Add("Encrypt and burn to CD", 18)
            WOutlookBar1.Bars(2).Items.Add("Encrypt and mail", 19)
            WOutlookBar1.Bars(2).Items.Add("Encrypt and upload", 20)

            WOutlookBar1.Bars(2).Items.Add("Save as batch script (.bat)", 22)


            ' The encrypt files and folders bar is the one shown at start.
            WOutlookBar1.ActiveBar = WOutlookBar1.Bars(1)

            ' addfold is created here, outside the designer code; because the field is WithEvents,
            ' its list and progress events are handled from this point on.
            addfold = New AddFolder 'creaza clasa copiere
            ' Toolbar buttons 0 and 1 reuse ContextMenu1 and ContextMenu2, the menus shown on
            ' right-click over LVFS and LVFOP, so the same MenuItem click handlers serve both.
            ToolBar1.Buttons(0).DropDownMenu = Me.ContextMenu1
            ToolBar1.Buttons(1).DropDownMenu = Me.ContextMenu2

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Copies the dialog's results: Ps becomes Password, Al becomes EncryptAlg and hs becomes
    ''' EncryptHash. An empty Ps leaves Password empty, which the checks after each ShowDialog treat
    ''' as not set.
    ''' </summary>
    Private Sub Fopt_CloseMe(ByVal Ps As String, ByVal Al As Integer, ByVal hs As Integer) Handles Fopt.CloseMe
        Try
            Password = Ps

            EncryptAlg = Al
            EncryptHash = hs

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
#End Region

#Region "Event AddFolder"
    Private Sub addfold_UpdatingFileList(ByVal Mesaj As String) Handles addfold.UpdatingFileList
        Lbltext.Text = Mesaj
    End Sub
    Private Sub addfold_UpdatePercent(ByVal Percent As Integer) Handles addfold.UpdatePercent

        ' Values above 100 are dropped rather than assigned to axp.
        If Percent <= 100 Then
            axp.Value = Percent
        End If

    End Sub

#End Region

#Region "Event Calass"
    Private Sub cx_CompressFileProgres(ByVal Mesaj As String) Handles cx.CompressFileProgres
        Lbltext.Text = Mesaj
    End Sub

    Private Sub cx_CompressFilesProgres(ByVal Perc As Integer) Handles cx.CompressFilesProgres
        axp.Value = Perc
    End Sub

    ''' <summary>
    ''' The cancel request is passed on as a flag on the current CompressFiles; this handler only
    ''' sets CancelD and does not stop the work itself.
    ''' </summary>
    Private Sub rx_CancelUser() Handles rx.CancelUser

        cx.CancelD = True

    End Sub

    ''' <summary>
    ''' Handles each file path that CompressFiles reports, building a four-cell row that matches the
    ''' columns set before DeCompress.
    ''' </summary>
    Private Sub cx_AddFilesToList(ByVal FilePath As String) Handles cx.AddFilesToList
        Dim cl As Color
        Try
            Dim fi As FileInfo
            Dim li As ListViewItem
            Dim n As Integer = LVFOP.Items.Count
            ' Row colours alternate by the count before insertion: count 0 gives Gainsboro, count
            ' 1 WhiteSmoke, count 2 Gainsboro again.
            If n Mod 2 = 0 Then
                cl = Color.Gainsboro
            Else
                cl = Color.WhiteSmoke
            End If
            fi = New FileInfo(FilePath)
            Dim str(3) As String
            str(0) = fi.Name
            str(1) = fi.FullName
            str(2) = fi.Extension
            ' FileAttributes is a flags enum, so ToString yields names such as "Archive" or
            ' "ReadOnly, Archive".
            str(3) = fi.Attributes.ToString
            li = New ListViewItem(str, 0)
            li.BackColor = cl
            li.ImageIndex = 0
            LVFOP.Items.Add(li)
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
#End Region

    '////////////////////////////////////////////////////////////////////////////////
    Public Sub UnpackDirect(ByVal filename As String)

        Try
            ' Only preselects: it shows the decrypt bar and stores the archive path, leaving the
            ' destination folder and password to that bar's items.
            WOutlookBar1.ActiveBar = WOutlookBar1.Bars(0)
            addfold.ArchiveName = filename
           

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub
    '******************************
    Public Sub UnpackDirect(ByVal filename As String, ByVal b As Boolean)

        Try

            addfold.ArchiveName = filename
            ' The destination defaults to the archive's own folder: for C:\Backups\work.exc,
            ' FolderName becomes C:\Backups.
            addfold.FolderName = Path.GetDirectoryName(addfold.ArchiveName)

            '/////////////////////////////////////////////////////////////////////////
            '   Check if ArchiveName and ChoosenFolder variable are equal with an 
            '   empty string. If not it will continiu to decrypt and unpack
            '/////////////////////////////////////////////////////////////////////////

            'set password dialog
            Fopt = New FrmOptions()
            Fopt.ShowDialog()

            ' The dialog runs first so the password can be entered. If it is still empty, nothing
            ' is unpacked and no message is raised.
            If Not addfold.FolderName = Nothing And Not addfold.ArchiveName = Nothing And Not Password = String.Empty Then


                Dim b1 As CryptDecrypt
                Dim fi1 As String = Path.GetTempFileName
                b1 = New CryptDecrypt
                b1.Decrypt(addfold.ArchiveName, fi1, Password)


                LVFOP.Items.Clear()
                LVFOP.Columns.Clear()
                LVFOP.Columns.Add("Name", 75, HorizontalAlignment.Left)
                LVFOP.Columns.Add("Address", 425, HorizontalAlignment.Left)
                LVFOP.Columns.Add("Extension", 50, HorizontalAlignment.Right)
                LVFOP.Columns.Add("Attribute", 90, HorizontalAlignment.Left)

                rx = New CancelFrm
                rx.Show()

                cx = New CompressFiles
                cx.DeCompress(fi1, addfold.FolderName, AxZlib)
                rx.Close()
                File.Delete(fi1)
                stare = True

                ' Three summary lines for FinishScript1: status, archive path and destination
                ' folder.
                Dim ret(2) As String
                ret(0) = "Successfully unpack archive"
                ret(1) = "Archive: " & addfold.ArchiveName

                ret(2) = "Unpacked to " & addfold.FolderName
                RaiseEvent FinishScript1(ret)
            End If

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub


    '//////////////////////////// Pack Direct ////////////////////////////
    '
    ' Pack files/folders dragged on icon or Dalvania executable file or 
    ' directly from context menu from active directory
    '
    ' The archive takes the name of the selected file with the extension
    ' .exc, or the name of the selected folder + .exc. After the password
    ' and security options are set, the selected files are compressed and
    ' the result is encrypted into the archive.
    '/////////////////////////////////////////////////////////////////////////////
    Public Sub PackDirect(ByVal files() As String)
        Try

            '/////////////////////////////////////////////////////////////////////////
            '    Step 1: Set archive name and path from the selected files and folders
            '/////////////////////////////////////////////////////////////////////////

            Dim na As String
            Dim fc As Integer
            Dim fnr As String
            Dim fnar(0) As String
            ' Each dropped path is checked in turn: files are added through a one-element array,
            ' folders through AddFolder with True, and paths that are neither are skipped. na is
            ' overwritten on every hit, so the archive name comes from the last existing path:
            ' dropping C:\d\a.txt and then C:\d\pics gives C:\d\pics.exc.
            For fc = 0 To files.Length - 1

                fnr = files(fc)
                If File.Exists(fnr) Then
                    fnar(0) = fnr
                    'add files to selected list
                    addfold.AddFiles(fnar)
                    ' ChangeExtension replaces the file's extension: C:\d\report.txt becomes
                    ' C:\d\report.exc.
                    na = Path.ChangeExtension(fnr, "exc")

                ElseIf Directory.Exists(fnr) Then

                    addfold.AddFolder(fnr, True)
                    ' A folder gets the extension appended, so the archive sits next to it:
                    ' C:\d\pics becomes C:\d\pics.exc.
                    na = fnr & ".exc"
                End If

            Next

            ' The dialog is shown before the file-count check, so it appears even when none of the
            ' dropped paths existed.
            Fopt = New FrmOptions()
            Fopt.ShowDialog()

            'no files added - raise error
            If addfold.FileNos > 0 Then

                'check if security options were set if not prompt error and set security 
                If Not Password = String.Empty Then

                    '///////////////////////////////////////////////////////////////////
                    '               Compression Section
                    '///////////////////////////////////////////////////////////////////

                    Dim fi As String

                    cx = New CompressFiles
                    fi = Path.GetTempFileName
                    rx = New CancelFrm
                    rx.Show()
                    cx.compress(addfold.FileReturns, addfold.FileNamess, fi, AxZlib)

                    Application.DoEvents()
                    rx.Close()

                    Dim cry As New CryptDecrypt
                    ' The archive is written to na, derived above, not to addfold.ArchiveName.
                    cry.Encrypt(fi, na, EncryptAlg, EncryptHash, Password)
                    File.Delete(fi)


                    Dim str(1) As String
                    str(0) = "Successfully create secure archive"
                    str(1) = "Archive: " & na


                    RaiseEvent FinishScript1(str)


                Else


                    ' An empty password reopens the dialog here, but nothing is packed afterwards;
                    ' the drop has to be repeated.
                    RaiseEvent ErrorMesaj("Please set the security option!")
                    Fopt = New FrmOptions()
                    Fopt.ShowDialog()

                End If

            Else

                RaiseEvent ErrorMesaj("Please set the archive name and/or add files/folders to archive!")
            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)

        End Try

    End Sub

    '******************************************************************************
#Region "Event , Locals"

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        Try
            Dim Level As Integer
            Level = Convert.ToInt32(NumericUpDown1.Value)
            Dim sx As String
            sx = "Compression Level: " & Level

            ' Only levels 0, 1, 3, 6 and 9 get a descriptive suffix; any other value, such as 5,
            ' shows plain "Compression Level: 5".
            If Level = 0 Then
                sx = sx & " (none)"
            End If
            If Level = 1 Then
                sx = sx & " (fastest)"
            End If
            If Level = 3 Then

                sx = sx & " (fast)"
            End If
            If Level = 6 Then
                sx = sx & " (standard)"

            End If
            If Level = 9 Then
                sx = sx & " (maximum)"

            End If

            Label4.Text = sx
            Axlc.Value = Level

            ' AxZlib.Level is the value later passed into compress and DeCompress. Label3 reads it
            ' back from the control, and Axlc mirrors the level. Exceptions in this handler are
            ' swallowed and leave the labels as they were.
            AxZlib.Level = Level

            Label3.Text = "Compression level: " & AxZlib.Level
        Catch ex As Exception

        End Try
    End Sub
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Try
            If Me.LVFS.SelectedItems.Count = 1 Then

                Dim f As String
                f = LVFS.SelectedItems(0).SubItems(1).Text
                ' Process.Start with a bare path opens the file in its associated program; the
                ' path is the second cell of the selected LVFS row.
                Process.Start(f)
            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try
            Dim f As String
            ' Quoting keeps a path with spaces as one WordPad argument. With no selected row,
            ' SelectedItems(0) throws and the Catch reports the message.
            f = """" & Me.LVFS.SelectedItems(0).SubItems(1).Text & """"
            Process.Start("wordpad.exe", f)
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Try
            Dim fm As New FileInfo(Me.LVFS.SelectedItems(0).SubItems(1).Text)

            Dim q As String
            ' Explorer opens on the file's containing folder, quoted for spaces.
            q = """" & fm.DirectoryName & """"

            Process.Start("explorer.exe", q)
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Try
            Dim m As Integer
            ' addfold drops the entry and rebuilds LVFS from what is left.
            m = Me.LVFS.SelectedItems(0).Index
            ' The selected row's index is the position passed to RemoveFile.
            addfold.RemoveFile(m, LVFS)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Try
            ' Opens the archive file in WordPad once an archive name has been chosen.
            If addfold.ArchiveName.Length > 0 Then
                Dim q As String
                q = """" & addfold.ArchiveName & """"
                Process.Start("wordpad.exe", q)
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Try
            ' Opens Explorer on the folder that holds the archive.
            If addfold.ArchiveName.Length > 0 Then
                Dim fm As New FileInfo(addfold.ArchiveName)

                Dim q As String
                q = """" & fm.DirectoryName & """"


                Process.Start("explorer.exe", q)
            End If
        Catch ex As Exception
        End Try

    End Sub


    Private Sub LVFS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVFS.MouseUp
        Try
            ' The row menu appears only on a right-click with exactly one selected row, since its
            ' items act on SelectedItems(0).
            If e.Button = MouseButtons.Right Then

                If Me.LVFS.SelectedItems.Count = 1 Then
                    Me.ContextMenu1.Show(Me.LVFS, New Point(e.X, e.Y))
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub LVFOP_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVFOP.MouseUp
        Try
            If e.Button = MouseButtons.Right Then

                If Me.LVFOP.SelectedItems.Count = 1 Then
                    ' Before any unpack, the output list gets ContextMenu2; after one,
                    ' ContextMenu3.
                    If stare = False Then
                        Me.ContextMenu2.Show(Me.LVFOP, New Point(e.X, e.Y))
                    Else
                        Me.ContextMenu3.Show(Me.LVFOP, New Point(e.X, e.Y))

                    End If

                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        Try
           
            ' Enables the first seven items when exactly one LVFS row is selected and disables
            ' them otherwise; the loop needs ContextMenu1 to have at least seven items.
            If Me.LVFS.SelectedItems.Count <> 1 Then
                Dim m As Integer
                For m = 0 To 6
                    Me.ContextMenu1.MenuItems(m).Enabled = False

                Next
            Else
                Dim m As Integer
                For m = 0 To 6
                    Me.ContextMenu1.MenuItems(m).Enabled = True
                Next
            End If
        Catch ex As Exception
        End Try

    End Sub


    Private Sub ContextMenu2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu2.Popup
        Try
            ' With no archive name, the first three items are disabled; this handler does not
            ' re-enable them.
            If addfold.ArchiveName.Length = 0 Then
                Dim m As Integer
                For m = 0 To 2
                    Me.ContextMenu2.MenuItems(m).Enabled = False

                Next
            End If
        Catch ex As Exception
        End Try


    End Sub
    Private Sub ContextMenu3_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu3.Popup
        Try
            ' The first seven items are disabled until an unpack has set stare.
            If stare = False Then
                Dim m As Integer
                For m = 0 To 6
                    Me.ContextMenu3.MenuItems(m).Enabled = False

                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Try
            If Me.LVFOP.SelectedItems.Count = 1 Then

                Dim f As String
                f = LVFOP.SelectedItems(0).SubItems(1).Text
                ' Opens an extracted file in its associated program, using the full path in the
                ' second cell.
                Process.Start(f)
            End If

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Try
            If Me.LVFOP.SelectedItems.Count = 1 Then

                Dim f As String
                f = LVFOP.SelectedItems(0).SubItems(1).Text
                Dim fm As New FileInfo(f)

                Dim q As String
                q = """" & fm.DirectoryName & """"


                ' Opens Explorer on the extracted file's folder.
                Process.Start("explorer.exe", q)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Try
            If Me.LVFOP.SelectedItems.Count = 1 Then

                Dim f As String
                f = LVFOP.SelectedItems(0).SubItems(1).Text
                Dim q As String
                q = """" & f & """"
                ' Opens the extracted file in WordPad, quoted so spaces survive.
                Process.Start("wordpad.exe", q)

            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Try
            If Me.LVFOP.SelectedItems.Count = 1 Then

                Dim f As String
                f = LVFOP.SelectedItems(0).SubItems(1).Text
                ' The file is deleted only after a Yes answer; its row stays in LVFOP afterwards.
                If MsgBox("Are you sure you want to delete: " & f & " ? Press yes to delete!", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    File.Delete(f)

                End If
            End If
        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)
        End Try
    End Sub


#End Region
    ''' <summary>
    ''' Escapes text for an Echo line in a batch file. The caret is handled first, because doing it
    ''' later would double the carets just added before &amp;, |, &lt; and &gt;. Percent signs are
    ''' doubled because a batch file expands %...%. Example: "A&amp;B 50%" becomes "A^&amp;B 50%%".
    ''' </summary>
    Private Function BatchEcho(ByVal s As String) As String
        s = Replace(s, "^", "^^")
        s = Replace(s, "&", "^&")
        s = Replace(s, "|", "^|")
        s = Replace(s, "<", "^<")
        s = Replace(s, ">", "^>")
        Return Replace(s, "%", "%%")
    End Function

    Private Function BatchArg(ByVal s As String) As String
        ' For quoted arguments, only % needs doubling: cmd treats & | < > as literal inside double
        ' quotes but still expands percent signs in a batch file, so "C:\100% done" becomes
        ' "C:\100%% done".
        Return Replace(s, "%", "%%")
    End Function

    ''' <summary>
    ''' Builds the batch text in memory, asks for a .bat path and writes it. u chooses the command:
    ''' 0 packs the selected files (C3, archive then files), 1 unpacks (D2, archive then destination
    ''' folder), 2 packs a folder (C4, archive then folder). The command starts the running
    ''' executable by its full path, so the .bat depends on the program staying at that location.
    ''' </summary>
    Private Sub WriteBatchScript(ByVal u As Integer)
        Try
            'batch script file
            'c3 c:\d1\d2
            'd2 xie
            'c4 xce c:\d1\d2

            Dim str As String
            ' Lines end with CR LF (Chr(13) & Chr(10)), the line ending of batch files. The header
            ' sets the window title and console colours, turns echo off and clears the screen
            ' before the informational Echo lines.
            str = "Title Dalvania Securiy Suite" & Chr(13) & Chr(10)
            str = str & "Color 4F" & Chr(13) & Chr(10)
            str = str & "echo off" & Chr(13) & Chr(10)
            str = str & "cls" & Chr(13) & Chr(10)
            str = str & "Echo Starting Dalvania Security Suite" & Chr(13) & Chr(10)
            str = str & "Echo Runing script..." & Chr(13) & Chr(10)
            str = str & "Echo Press cancel to abort " & Chr(13) & Chr(10)

            Dim q As String
            Dim runsc As String
            ' The executable path is quoted as a whole so spaces in its folder do not split the
            ' command.
            q = """" & Application.ExecutablePath & """"
            Select Case u
                Case 0
                    runsc = " C3"
                    runsc = runsc & " " & """" & BatchArg(addfold.ArchiveName) & """"   'arhive name
                    str = str & "Echo Script type: Create secure archive " & Chr(13) & Chr(10)
                    str = str & "Echo Archive name:  " & BatchEcho(addfold.ArchiveName) & Chr(13) & Chr(10)
                    str = str & "Echo Archive content:  " & Chr(13) & Chr(10)

                    Dim i As Integer
                    ' Each selected path is written twice: escaped on an Echo line for display and
                    ' quoted as an argument. Only FileReturns is written; FileNamess is not part
                    ' of the command.
                    For i = 0 To addfold.FileReturns.Length - 1
                        str = str & "Echo " & BatchEcho(addfold.FileReturns(i)) & Chr(13) & Chr(10)
                        runsc = runsc & " " & """" & BatchArg(addfold.FileReturns(i)) & """"
                    Next


                Case 1
                    runsc = " D2"
                    runsc = runsc & " " & """" & BatchArg(addfold.ArchiveName) & """"   'arhive name
                    runsc = runsc & " " & """" & BatchArg(addfold.FolderName) & """"   'unpack folder
                    str = str & "Echo Script type: Unpack secure archive " & Chr(13) & Chr(10)
                    str = str & "Echo Archive name:  " & BatchEcho(addfold.ArchiveName) & Chr(13) & Chr(10)
                    str = str & "Echo Unpack to:  " & BatchEcho(addfold.FolderName) & Chr(13) & Chr(10)

                Case 2
                    runsc = " C4"
                    runsc = runsc & " " & """" & BatchArg(addfold.ArchiveName) & """"   'arhive name
                    runsc = runsc & " " & """" & BatchArg(addfold.FN) & """"             'Folder to be compresed
                    str = str & "Echo Script type: Folder Secure archive " & Chr(13) & Chr(10)
                    str = str & "Echo Archive name:  " & BatchEcho(addfold.ArchiveName) & Chr(13) & Chr(10)
                    str = str & "Echo Folder archived:  " & BatchEcho(addfold.FN) & Chr(13) & Chr(10)

            End Select
            ' The final command is the quoted executable, a switch, then the quoted arguments,
            ' e.g. "C:\App\prog.exe" D2 "C:\x.exc" "C:\out".
            runsc = q & runsc & Chr(13) & Chr(10)
            str = str & runsc
            str = str & "Echo Finish" & Chr(13) & Chr(10)
            Dim s As New SaveFileDialog
            s.AddExtension = True
            s.Filter = "Batch files|*.bat"
            s.CheckFileExists = False
            ' Cancelling the dialog leaves FileName empty, and the check below then returns
            ' without writing.
            s.ShowDialog()
            Dim ScriptPath As String
            ScriptPath = s.FileName
            If ScriptPath = String.Empty Then
                Exit Sub
            End If
            'dacăfişierul există
            If System.IO.File.Exists(ScriptPath) Then

                Dim v As MsgBoxResult
                ' For an existing file, Yes appends, No replaces, and Cancel reopens the whole
                ' save step.
                v = MsgBox("The file already exist. If you to add current script to selected script (combine them) then press YES, if you want to replace selected script with current script press NO, if you want to change script name press CANCEl button!", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Information, Nothing)
                ' Cancel calls this method again with the same mode, which rebuilds the script and
                ' shows the dialog again; each further Cancel adds one nesting level.
                If v = MsgBoxResult.Cancel Then

                    'choose another script name
                    WriteBatchScript(u)

                ElseIf v = MsgBoxResult.No Then
                    'If user want to replace then delete file and create new one
                    System.IO.File.Delete(ScriptPath)
                    Dim intFree As Integer
                    ' The old file is deleted first because a Binary-mode FilePut writes from the
                    ' start without truncating, so a shorter script would leave the tail of the
                    ' old one.
                    intFree = FreeFile()
                    FileOpen(intFree, ScriptPath, OpenMode.Binary, OpenAccess.ReadWrite)
                    FilePut(intFree, str)
                    FileClose(intFree)
                    RaiseEvent ErrorMesaj("Sucssesfully created " & ScriptPath)

                ElseIf v = MsgBoxResult.Yes Then

                    Dim intFree As Integer
                    intFree = FreeFile()
                    FileOpen(intFree, ScriptPath, OpenMode.Binary, OpenAccess.ReadWrite)

                    ' The leading CR LF keeps the appended block off the last line of an existing
                    ' file that does not end with a line break.
                    str = Chr(13) & Chr(10) & str
                    ' FilePut positions are 1-based, so LOF + 1 is the byte after the end: a
                    ' 120-byte file is extended from byte 121.
                    FilePut(intFree, str, LOF(intFree) + 1)
                    FileClose(intFree)
                    RaiseEvent ErrorMesaj("Sucssesfully add to: " & ScriptPath)
                End If
            Else
                'if file does not exist create new script
                Dim intFree As Integer
                intFree = FreeFile()

                ' FileOpen in Binary mode creates the missing file, and the script is written from
                ' its first byte.
                FileOpen(intFree, ScriptPath, OpenMode.Binary, OpenAccess.ReadWrite)
                FilePut(intFree, str)

                FileClose(intFree)
                RaiseEvent ErrorMesaj("Sucssesfully created " & ScriptPath)
            End If

        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Handles a C3 command: shows the options dialog, then adds FNames through AddFiles, sets the
    ''' archive name and runs the same compress, encrypt and temp-delete sequence as the bar items,
    ''' then raises FinishScript1.
    ''' </summary>
    Public Sub RunScriptC3(ByVal FNames() As String, ByVal ArchName As String)
        Try

            CgAnimation1.AVIFileType = CType(160, CGAVIFileType)
            CgAnimation1.Play()
            'set password dialog
            Fopt = New FrmOptions()
            Fopt.ShowDialog()

            ' With an empty password, the method returns without a message and nothing is added to
            ' the selection.
            If Not Password = String.Empty Then

                addfold.AddFiles(FNames)
                addfold.ArchiveName = ArchName
                '///////////////////////////////////////////////////////////////////
                '               Compression Section
                '///////////////////////////////////////////////////////////////////

                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165

                cx = New CompressFiles
                Dim fm As String = Path.GetTempFileName
                rx = New CancelFrm
                rx.Show()
                cx.compress(addfold.FileReturns, addfold.FileNamess, fm, AxZlib)
                Application.DoEvents()
                rx.Close()
                Dim ff As New CryptDecrypt
                ff.Encrypt(fm, addfold.ArchiveName, EncryptAlg, EncryptHash, Password)
                File.Delete(fm)


                Dim re(1) As String
                re(0) = "Successfully create archive"
                re(1) = "Archive: " & addfold.ArchiveName

                RaiseEvent FinishScript1(re)

            End If


        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Folder counterpart for C4: FdName is added with AddFolder and packed into ArchName, after
    ''' the same password gate as RunScriptC3.
    ''' </summary>
    Public Sub RunScriptC4(ByVal FdName As String, ByVal ArchName As String)
        Try

            CgAnimation1.AVIFileType = CType(160, CGAVIFileType)
            CgAnimation1.Play()
            'set password dialog
            Fopt = New FrmOptions()
            Fopt.ShowDialog()

            If Not Password = String.Empty Then

                ' The folder is added only after the password check, so a cancelled dialog leaves
                ' the selection untouched.
                addfold.AddFolder(FdName, True)
                addfold.ArchiveName = ArchName
                '///////////////////////////////////////////////////////////////////
                '               Compression Section
                '///////////////////////////////////////////////////////////////////

                cx = New CompressFiles
                Dim fm As String = Path.GetTempFileName
                rx = New CancelFrm
                rx.Show()
                cx.compress(addfold.FileReturns, addfold.FileNamess, fm, AxZlib)
                rx.Close()
                Application.DoEvents()
                Dim ff As New CryptDecrypt
                ff.Encrypt(fm, addfold.ArchiveName, EncryptAlg, EncryptHash, Password)
                File.Delete(fm)


                Dim re(1) As String
                re(0) = "Successfully create archive"
                re(1) = "Archive: " & addfold.ArchiveName

                RaiseEvent FinishScript1(re)

            End If


        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' D2 counterpart of the decrypt bar's unpack. The names are stored after the dialog closes,
    ''' and all three values must be non-empty before the archive is decrypted to a temp file and
    ''' unpacked into FdName.
    ''' </summary>
    Public Sub RunScriptD2(ByVal FdName As String, ByVal ArchName As String)
        Try

            CgAnimation1.AVIFileType = CType(160, CGAVIFileType)
            CgAnimation1.Play()

            'set password dialog
            Fopt = New FrmOptions()
            Fopt.ShowDialog()

            addfold.ArchiveName = ArchName
            addfold.FolderName = FdName

            ' An empty FdName, ArchName or Password ends the method silently, with no
            ' FinishScript1 and no message.
            If Not addfold.FolderName = Nothing And Not addfold.ArchiveName = Nothing And Not Password = String.Empty Then


                Dim fi1 As String = Path.GetTempFileName
                Dim c As New CryptDecrypt
                c.Decrypt(addfold.ArchiveName, fi1, Password)


                LVFOP.Items.Clear()
                LVFOP.Columns.Clear()
                LVFOP.Columns.Add("Name", 75, HorizontalAlignment.Left)
                LVFOP.Columns.Add("Address", 425, HorizontalAlignment.Left)
                LVFOP.Columns.Add("Extension", 50, HorizontalAlignment.Right)
                LVFOP.Columns.Add("Attribute", 90, HorizontalAlignment.Left)

                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource165
                CgAnimation1.Play()
                rx = New CancelFrm
                rx.Show()

                cx = New CompressFiles
                cx.DeCompress(fi1, addfold.FolderName, AxZlib)
                rx.Close()
                File.Delete(fi1)
                ' Switches the output list's menu to ContextMenu3, as the bar unpack does.
                stare = True

                Dim ret(2) As String
                ret(0) = "Successfully unpack archive"
                ret(1) = "Archive: " & addfold.ArchiveName

                ret(2) = "Unpacked to " & addfold.FolderName


                RaiseEvent FinishScript1(ret)

            End If


        Catch ex As Exception
            RaiseEvent ErrorMesaj(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' The checkbox state is read directly where folders are browsed, so this handler has nothing
    ''' to do.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub
End Class
