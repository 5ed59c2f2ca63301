''' <summary>
''' Collects a user name, password and mail server, prefilling the server from the address. OK
''' raises PasswordOK only when all three fields are filled; any other close raises PasswordCancel
''' from the Closed handler.
''' </summary>
Public Class MailLogin
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal Address As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        txtuser.Text = Address
        Dim l As Integer
        l = Address.LastIndexOf("@")
        TextBox1.Text = Address.Substring(l + 1)

    End Sub

    Public Event PasswordCancel()
    Private passwordAccepted As Boolean
    Public Event PasswordOK(ByVal User As String, ByVal Pass As String, ByVal server As String)

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If Not txtuser.Text = String.Empty And Not txtPass.Text = String.Empty And Not TextBox1.Text = String.Empty Then
            Me.Visible = False
            ' Set before Close so the Closed handler sees the flag and does not also raise
            ' PasswordCancel.
            passwordAccepted = True
            RaiseEvent PasswordOK(txtuser.Text, txtPass.Text, TextBox1.Text)
            Me.Close()
        Else
            If txtuser.Text = String.Empty Then
                MsgBox("Please enter your username (ex.: myname@mail.example")
            ElseIf txtPass.Text = String.Empty Then
                MsgBox("Please enter your password")
            ElseIf TextBox1.Text = String.Empty Then
                MsgBox("Please enter your mail-server name ")
            End If
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub MailLogin_ClosedCancel(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not passwordAccepted Then
            RaiseEvent PasswordCancel()
        End If
    End Sub

End Class
