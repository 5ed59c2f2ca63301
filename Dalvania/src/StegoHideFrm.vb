' Hosts a MainStegano1 control and acts on what it reports when a job ends. The control raises a
' code and a file name, and the form opens the matching follow-up window (CD burning, mail, FTP or
' password keeper) and then closes itself. Every close raises FinishJobQuit, so whoever opened the
' form learns that the job is over. The two-argument constructor gives the file and password to
' the control before the form is shown.
Imports System.ComponentModel
Public Class StegoHideFrm
    Inherits System.Windows.Forms.Form
    Public Event FinishJobQuit()
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        initall()
    End Sub

    Public Sub New(ByVal TempFile As String, ByVal password As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' This constructor does not call initall; it only seeds the control with the temporary
        ' file and password.
        MainStegano1.FileIn = TempFile
        MainStegano1.Password = password

    End Sub

    Private Sub initall()

    End Sub

    Private Sub MainStegano1_CloseAndOther(ByVal ind As Integer, ByVal filename As String) Handles MainStegano1.CloseAndOther
        Try
            If ind = 5 Then
                Me.Close()
            Else
                ' Code 1 passes the file as a one-item array, code 2 passes it to mail, and code 3
                ' ignores it; any other code opens nothing and just closes.
                Select Case ind
                    Case 1
                        Dim arStego(0) As String
                        arStego(0) = filename
                        Dim brnfrm As New BurnCDFrm(arStego)
                        brnfrm.WindowState = FormWindowState.Maximized
                        brnfrm.FormBorderStyle = FormBorderStyle.FixedDialog
                        brnfrm.ControlBox = True
                        brnfrm.Show()
                    Case 2
                        Dim mailFrm As New FTPandMail.MailFrm(filename)
                        mailFrm.WindowState = FormWindowState.Maximized
                        mailFrm.FormBorderStyle = FormBorderStyle.FixedDialog
                        mailFrm.ControlBox = True
                        mailFrm.Show()
                    Case 3
                        Dim ftpFrm As New FTPandMail.FtpTransfer()
                        ftpFrm.WindowState = FormWindowState.Maximized
                        ftpFrm.FormBorderStyle = FormBorderStyle.FixedDialog
                        ftpFrm.ControlBox = True
                        ftpFrm.Show()
                    Case 4
                        Try
                            Dim len0 As Integer
                            len0 = filename.Length
                            Dim index0 As Integer
                            ' For code 4 the name packs the temp file and password around
                            ' Chr(&HFF): "a.tmp" & Chr(&HFF) & "pw" gives index0 5, TempFileName
                            ' "a.tmp", password "pw". With no separator, index0 is -1, Substring
                            ' throws, and the empty Catch skips the window, but the form still
                            ' closes.
                            index0 = filename.IndexOf(Chr(&HFF))
                            Dim TempFileName As String
                            TempFileName = filename.Substring(0, index0)
                            Dim password As String
                            password = filename.Substring(index0 + 1, len0 - index0 - 1)

                            Dim oPasswordKeeper As New PasswordKeeper(TempFileName, password)
                            oPasswordKeeper.WindowState = FormWindowState.Maximized
                            oPasswordKeeper.FormBorderStyle = FormBorderStyle.FixedDialog
                            oPasswordKeeper.Show()
                        Catch ex0 As Exception

                        End Try

                End Select
                Me.Close()
            End If

        Catch ex As Exception
            ' An exception raised before the Close call reports its message and leaves this form
            ' open.
            Module1.DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub MainStegano1_WActivateFrm() Handles MainStegano1.WActivateFrm
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Runs on every close, whether it comes from a code, from CloseAndStop or from the user.
    ''' </summary>
    Private Sub StegoHideFrm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        RaiseEvent FinishJobQuit()
    End Sub

    Private Sub MainStegano1_CloseAndStop() Handles MainStegano1.CloseAndStop
        Me.Close()
    End Sub
End Class
