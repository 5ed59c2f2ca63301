' Two forms that drive other controls. EncryptionOptions hosts OptionControl1 and uses task items
' to switch its tab, open help page 2 or close the form. EncryptFrm picks an EncryptCompress1
' operation by which constructor overload is called, and starts it right after
' InitializeComponent, so the control already exists. Its handlers show the control's result lines
' or error text in a MsgBoxFrm, and FinishScript ends the whole application.
Imports System.IO

Public Class EncryptionOptions
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        OptionControl1.TabControl1.SelectedIndex = 2
    End Sub

    Private Sub TaskItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem3.Click
        OptionControl1.TabControl1.SelectedIndex = 0
    End Sub

    Private Sub TaskItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem4.Click
        OptionControl1.TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TaskItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem5.Click
        OptionControl1.TabControl1.SelectedIndex = 2
    End Sub

    Private Sub TaskItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem6.Click
        Dim hlf As Helpfrm = New Helpfrm(2)
        hlf.FormBorderStyle = FormBorderStyle.Sizable
        hlf.WindowState = FormWindowState.Normal
        hlf.ShowDialog()
        ' ShowDialog does not dispose the form when it closes, so it is disposed here once the
        ' modal dialog returns.
        hlf.Dispose()
    End Sub

    Private Sub TaskItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem7.Click
        Me.Close()

    End Sub
End Class

Public Class EncryptFrm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Public Sub New(ByVal FileName As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        MsgBox("Select destination folder, set the password then press decrypt!")
        EncryptCompress1.UnpackDirect(FileName)
    End Sub
    Public Sub New(ByVal FileName As String, ByVal b As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        EncryptCompress1.UnpackDirect(FileName, True)
    End Sub
    Public Sub New(ByVal ArchiveName As String, ByVal DestFolder As String, ByVal comp As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' When comp is True, any existing archive is deleted and RunScriptC4 runs. When it is
        ' False, the file is left in place and RunScriptD2 runs.
        If comp Then
            If File.Exists(ArchiveName) Then File.Delete(ArchiveName)
            EncryptCompress1.RunScriptC4(DestFolder, ArchiveName)
        Else
            EncryptCompress1.RunScriptD2(DestFolder, ArchiveName)
        End If
    End Sub
    Public Sub New(ByVal ArchiveName As String, ByVal FilesList() As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        If File.Exists(ArchiveName) Then File.Delete(ArchiveName)
        EncryptCompress1.RunScriptC3(FilesList, ArchiveName)

    End Sub
    Public Sub New(ByVal FileName As String())
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        EncryptCompress1.PackDirect(FileName)

    End Sub

    Private Sub EncryptCompress1_FinishScript() Handles EncryptCompress1.FinishScript
        ' Closing the form alone is not enough, because the application also exits once the script
        ' finishes.
        Me.Close()
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub EncryptCompress1_FinishScript1(ByVal vs() As String) Handles EncryptCompress1.FinishScript1
        Try
            Dim s As String
            Dim i As Int32
            ' When vs is empty, s stays Nothing and an empty message is shown. When vs is Nothing,
            ' vs.Length throws and the Catch ignores it, so no dialog appears.
            For i = 0 To vs.Length - 1
                s += vs(i) + vbCrLf
            Next
            Dim msf As MsgBoxFrm = New MsgBoxFrm(s)
            msf.ShowDialog()
            msf.Dispose()
        Catch e As Exception
        End Try
    End Sub

    Private Sub EncryptCompress1_ErrorMesaj(ByVal ms As String) Handles EncryptCompress1.ErrorMesaj
        ' Any failure while showing the message is swallowed, so the error event never raises a
        ' further exception.
        Try
            Dim msf As MsgBoxFrm = New MsgBoxFrm(ms)
            msf.ShowDialog()
            msf.Dispose()
        Catch e As Exception
        End Try

    End Sub
End Class
