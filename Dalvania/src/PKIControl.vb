' A user control where the user picks a system key and then two public keys under it, sees details
' for each pick, and turns two typed key strings into an encryption key. The constructor fills the
' system-key list. Choosing a system key refills both public-key lists and shows that key's
' details. Choosing either public key shows its own details. The public-key handlers and both
' buttons read the selected system key, so it has to be chosen first. Generation checks the typed
' keys against the "my" key, then builds the result with the "your" key.
Option Explicit On
Option Strict On
Partial Public Class PKIControl

    ''' <summary>
    ''' Holds the last accepted generated key and stays Nothing until a generation returns exactly
    ''' 768 characters.
    ''' </summary>
    Public EncryptionKey As String

    Sub New()
        MyBase.New()
        InitializeComponent()
        PopulateSysKeys(CmbSysKey)
    End Sub

    Sub PopulateSysKeys(ByVal Cmb As ComboBox)
        Dim SysK As PKI
        Dim Items() As String
        Dim Nr As Integer
        Cmb.Items.Clear()
        ' Any exception from PKI is swallowed, including a Nothing result that fails at
        ' Items.Length, so the combo is left empty or partly filled.
        Try
            SysK = New PKI
            Items = CType(SysK.GetSysKeys, String())
            If Items.Length > 0 Then
                For Nr = 0 To Items.Length - 1
                    Cmb.Items.Add(Items(Nr))
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CmbSysKey_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbSysKey.SelectedIndexChanged

        Try
            Dim InfoSysK As SystemKeys
            Dim TSK As String

            ' Public keys are refreshed before the details are built, so the dependent lists
            ' already match the new system key even if the SystemKeys lookup throws.
            PopulatePublicKeys(CStr(CmbSysKey.SelectedItem))

            'Surpringe information details
            InfoSysK = New SystemKeys(CStr(CmbSysKey.SelectedItem))
            TSK = "System key details: " & vbNewLine
            TSK = TSK & "Name: " & InfoSysK.Name & vbNewLine
            TSK = TSK & "Organisation: " & InfoSysK.Organisation & vbNewLine

            LblSysK.Text = TSK
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Sub PopulatePublicKeys(ByVal Key As String)
        Dim SK As PKI
        Dim Items() As String
        Dim Nr As Integer
        Try
            ' Both lists and their typed text are reset so that no pick left over from the
            ' previous system key survives. The same array then fills both lists, so "my" and
            ' "your" can name the same entry.
            CmbMyKey.Items.Clear()
            CmbYourKey.Items.Clear()
            CmbMyKey.Text = ""
            CmbYourKey.Text = ""
            SK = New PKI
            Items = CType(SK.GetPublicKeys(Key), String())
            If Items.Length > 0 Then
                For Nr = 0 To Items.Length - 1
                    CmbMyKey.Items.Add(Items(Nr))
                    CmbYourKey.Items.Add(Items(Nr))

                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CmbMyKey_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbMyKey.SelectedIndexChanged
        Try
            Dim InfoPublicK As PublicKeys
            Dim TMK As String
            ' The public key is looked up together with the currently selected system key, and
            ' details for the chosen entry go to LblMyK.
            InfoPublicK = New PublicKeys(CStr(CmbMyKey.SelectedItem), CStr(CmbSysKey.SelectedItem))


            TMK = "Public key details:" & vbNewLine
            TMK = TMK & "First name " & InfoPublicK.FirstName & vbNewLine
            TMK = TMK & "Last name " & InfoPublicK.LastName & vbNewLine
            TMK = TMK & "Organisation: " & InfoPublicK.Organisation & vbNewLine
            TMK = TMK & "Address: " & InfoPublicK.Address & vbNewLine
            TMK = TMK & "Email: " & InfoPublicK.Email & vbNewLine
            TMK = TMK & "Phone: " & InfoPublicK.Phone & vbNewLine
            TMK = TMK & "System key: " & InfoPublicK.SystemCertificateName

            LblMyK.Text = TMK
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub CmbYourKey_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbYourKey.SelectedIndexChanged
        Try
            Dim InfoPublicK As PublicKeys
            Dim TMK As String
            ' Same as the "my" handler, but for the other party's key; its details go to LblYK.
            InfoPublicK = New PublicKeys(CStr(CmbYourKey.SelectedItem), CStr(CmbSysKey.SelectedItem))


            TMK = "Public key details:" & vbNewLine
            TMK = TMK & "First name " & InfoPublicK.FirstName & vbNewLine
            TMK = TMK & "Last name " & InfoPublicK.LastName & vbNewLine
            TMK = TMK & "Organisation: " & InfoPublicK.Organisation & vbNewLine
            TMK = TMK & "Address: " & InfoPublicK.Address & vbNewLine
            TMK = TMK & "Email: " & InfoPublicK.Email & vbNewLine
            TMK = TMK & "Phone: " & InfoPublicK.Phone & vbNewLine
            TMK = TMK & "System key: " & InfoPublicK.SystemCertificateName

            LblYK.Text = TMK
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Try
            ' When checked, both key boxes are masked with asterisks. NullChar in the other branch
            ' turns masking off and shows plain text.
            If CheckBox1.Checked = True Then
                Txt1Key.PasswordChar = "*"c
                Txt2Key.PasswordChar = "*"c
            Else
                Txt1Key.PasswordChar = ControlChars.NullChar
                Txt2Key.PasswordChar = ControlChars.NullChar
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#Region "Control events"
    Private Sub BtnVerKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVerKey.Click

        Dim Key1 As String
        Dim Key2 As String


        Try
            Key1 = Txt1Key.Text
            Key2 = Txt2Key.Text
            Dim MyP As PKI
            Dim MyK As String
            Dim SK As String

            SK = CStr(CmbSysKey.SelectedItem)
            MyK = CStr(CmbMyKey.SelectedItem)


            MyP = New PKI


            ' Verification pairs the typed keys with the "my" key and the system key only; the
            ' "your" selection plays no part here.
            If MyP.VerifyPublicKey(Key1, Key2, MyK, SK) = True Then
                MsgBox("Your personal keys are OK")

            Else
                MsgBox("Your personal keys are Not Good")
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try


    End Sub

#End Region

#Region "PKI"
    ''' <summary>
    ''' Listeners receive the generated key string itself, passed only after it has been stored in
    ''' EncryptionKey.
    ''' </summary>
    Public Event ValidatePassword(ByVal Pass As String)

    Private Sub BtnKeyGenerator_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnKeyGenerator.Click
        Try
            Dim Key1 As String
            Dim Key2 As String
            Key1 = Txt1Key.Text
            Key2 = Txt2Key.Text
            Dim MyP As PKI
            Dim MyK As String
            Dim YK As String
            Dim SK As String

            SK = CStr(CmbSysKey.SelectedItem)
            YK = CStr(CmbYourKey.SelectedItem)
            MyK = CStr(CmbMyKey.SelectedItem)


            MyP = New PKI

            ' Generation runs only if the typed keys pass the same check as BtnVerKey. It then
            ' combines them with the "your" key rather than the "my" key.
            If MyP.VerifyPublicKey(Key1, Key2, MyK, SK) = True Then
                Dim Result As String
                Result = MyP.GenerateEncryptionKey(Key1, Key2, YK, SK)

                ' Only a result of exactly 768 characters is accepted. Any other length leaves
                ' EncryptionKey unchanged and shows no message at all.
                If Result.Length = 768 Then
                    EncryptionKey = Result
                    DisplayMesaj("Succsesfully generate encryption key!")
                    ' Raised after the field is set, so a handler can read either the argument or
                    ' EncryptionKey and get the same value.
                    RaiseEvent ValidatePassword(Result)
                End If
            Else
                DisplayMesaj("Invalid key pair! Please verify your keys!")
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

#End Region

End Class
