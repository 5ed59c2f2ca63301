Option Explicit On
Option Strict On
Partial Public Class SymControl

    ''' <summary>
    ''' Set only by a successful validation, to the same value that ValidatePassword carries.
    ''' </summary>
    Public EncryptionKey As String

    ''' <summary>
    ''' Raised only when the password has at least 3 characters and matches its confirmation, with
    ''' the typed password as its argument.
    ''' </summary>
    Public Event ValidatePassword(ByVal Pass As String)

    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Setting PasswordChar to NullChar shows the typed text, and "*" masks it again. Both
        ' boxes switch together so they always look the same.
        If CheckBox1.Checked = True Then
            TxtPassword.PasswordChar = ControlChars.NullChar
            TxtConfirm.PasswordChar = ControlChars.NullChar
        Else
            TxtPassword.PasswordChar = "*"c
            TxtConfirm.PasswordChar = "*"c
        End If
    End Sub

    Private Sub BtnValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnValidate.Click
        Try
            ' The key generator needs at least 3 characters (CryptoDefinitions.GenerateKeys).
            If TxtPassword.Text.Length < 3 Then
                DisplayMesaj("The password must have at least 3 characters!")
            ElseIf TxtPassword.Text <> TxtConfirm.Text Then
                DisplayMesaj("The password and its confirmation are not the same!")
            Else
                ' A failed check never reaches this line, so the key from the last successful
                ' validation stays in place.
                EncryptionKey = TxtPassword.Text
                RaiseEvent ValidatePassword(EncryptionKey)
            End If
        Catch ex As Exception
            ' RaiseEvent runs its handlers synchronously, so an exception thrown by a
            ' ValidatePassword handler also ends up here.
            DisplayMesaj(ex.Message)
        End Try
    End Sub

End Class
