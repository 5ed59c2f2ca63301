Option Explicit On
Option Strict On
Imports System.IO
''' <summary>
''' The key manager: page 0 adds a system key, page 1 adds a public key, page 2 lists, removes
''' and mails the keys. The work is done by PKI, SystemKeys and PublicKeys.
''' </summary>
Partial Public Class OptionControl

    ''' <summary>
    ''' The lists are filled once here, after InitializeComponent has created them, and filled again
    ''' by RefreshKeys on each page change and after each add, import or remove.
    ''' </summary>
    Sub New()
        MyBase.New()
        InitializeComponent()
        RefreshKeys()
    End Sub

    ''' <summary>
    ''' Fills the system key lists of pages 1 and 2. GetSysKeys returns Nothing on its first call.
    ''' </summary>
    Sub RefreshKeys()
        Try
            ' GetSysKeys returns the folder names under Public_Keys. It returns Nothing when it
            ' has just created that folder or when it shows its own error message, and an empty
            ' array when the folder has no subfolders. Both cases leave the lists empty.
            Dim Items() As String = CType(New PKI().GetSysKeys, String())
            CmbSysKey.Items.Clear()
            LstSysKeys.Items.Clear()
            ' The public key list is cleared because it is only filled when
            ' LstSysKeys_SelectedIndexChanged runs for a selected system key, and clearing
            ' LstSysKeys drops that selection.
            LstPubKeys.Items.Clear()
            If Items IsNot Nothing Then
                For Each Item As String In Items
                    CmbSysKey.Items.Add(Item)
                    LstSysKeys.Items.Add(Item)
                Next
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Reloading on every page switch makes a key added or removed on one page show up in the
        ' lists of the others.
        RefreshKeys()
    End Sub

#Region "Add system key"
    Private Sub BtnGenerateSysKey_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnGenerateSysKey.Click
        Try
            ' The trimmed name becomes both the folder and the file name of the key, so a blank
            ' name is rejected before any certificate is generated.
            If TxtSysName.Text.Trim = String.Empty Then
                DisplayMesaj("Please enter the system key name!")
                Exit Sub
            End If
            Dim SK As New SystemKeys
            SK.Name = TxtSysName.Text.Trim
            SK.Organisation = TxtSysOrg.Text
            SK.GenerateCertificate()
            Dim P As New PKI
            ' SaveSystemKey shows its own errors instead of throwing them, so success is judged by
            ' whether the file exists, for example ...\Public_Keys\Acme\Acme.mdxpb. The path from
            ' GetSysKeyPath already ends with a backslash.
            P.SaveSystemKey(SK)
            If File.Exists(CStr(P.GetSysKeyPath(SK.Name)) & SK.Name & ".mdxpb") Then
                DisplayMesaj("System key " & SK.Name & " was saved.")
            End If
            ' Runs even when nothing was saved, so the lists match the folders on disk.
            RefreshKeys()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub BtnImportSysKey_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnImportSysKey.Click
        Try
            Dim P As New PKI
            ' ImportSystemKey opens the file dialog itself, and a cancelled dialog returns without
            ' changes.
            P.ImportSystemKey()
            RefreshKeys()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
#End Region

#Region "Add public key"
    Private Sub BtnGeneratePK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnGeneratePK.Click
        Try
            ' The checks run in order and only the first failing one is reported. For example, a
            ' personal key "ab" (2 characters) fails the third check.
            If CmbSysKey.SelectedItem Is Nothing Then
                DisplayMesaj("Please select a system key!")
            ElseIf TxtFirstName.Text = String.Empty Or TxtLastName.Text = String.Empty Then
                DisplayMesaj("Please enter the first and the last name!")
            ElseIf TxtKey1.Text.Length < 3 Or TxtKey2.Text.Length < 3 Then
                DisplayMesaj("Each personal key must have at least 3 characters!")
            Else
                Dim SysKey As String = CStr(CmbSysKey.SelectedItem)
                Dim PK As New PublicKeys
                PK.FirstName = TxtFirstName.Text
                PK.LastName = TxtLastName.Text
                PK.Organisation = TxtOrganisation.Text
                PK.Email = TxtEmail.Text
                PK.Phone = TxtPhone.Text
                PK.Address = TxtAddress.Text
                PK.SystemCertificateName = SysKey
                ' The SystemKeys instance is built from the selected system key name only.
                PK.GeneratePKI(New SystemKeys(SysKey), TxtKey1.Text, TxtKey2.Text)
                ' An empty PublicKey means generation produced nothing, so nothing is saved, the
                ' personal keys stay in their boxes and no message appears.
                If PK.PublicKey <> String.Empty Then
                    Dim P As New PKI
                    P.SavePublicKey(SysKey, PK)
                    ' The personal keys are cleared once a save has been attempted, whether or not
                    ' the file was written.
                    TxtKey1.Text = ""
                    TxtKey2.Text = ""
                    If File.Exists(CStr(P.GetSysKeyPath(SysKey)) & PK.FirstName & "_" & PK.LastName & ".mpbx") Then
                        DisplayMesaj("Public key " & PK.FirstName & "_" & PK.LastName & ".mpbx was saved.")
                    End If
                End If
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub BtnImportPK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnImportPK.Click
        Try
            Dim P As New PKI
            ' ImportPublicKey saves the key under the system key name stored inside the imported
            ' file, not the one selected here.
            P.ImportPublicKey()
            RefreshKeys()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
#End Region

#Region "Key manager"
    Private Sub LstSysKeys_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LstSysKeys.SelectedIndexChanged
        Try
            ' Cleared first, so an empty selection or a failed lookup leaves no public keys from
            ' the previous system key.
            LstPubKeys.Items.Clear()
            If LstSysKeys.SelectedItem Is Nothing Then Exit Sub
            ' The items are file names with their .mpbx extension. PublicKeyAction later passes
            ' them back to PKI, which appends them to the system key folder path. The result is
            ' Nothing when the folder holds no .mpbx file.
            Dim Items() As String = CType(New PKI().GetPublicKeys(CStr(LstSysKeys.SelectedItem)), String())
            If Items IsNot Nothing Then
                For Each Item As String In Items
                    LstPubKeys.Items.Add(Item)
                Next
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub BtnRemoveSys_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRemoveSys.Click
        Try
            If LstSysKeys.SelectedItem Is Nothing Then
                DisplayMesaj("Please select a system key!")
            Else
                Dim P As New PKI
                ' RemoveSystemKey asks for confirmation and, on Yes, deletes the whole folder,
                ' including every public key in it.
                P.RemoveSystemKey(CStr(LstSysKeys.SelectedItem))
                RefreshKeys()
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The public key actions need a system key and one of its public keys selected.
    ''' </summary>
    Private Sub PublicKeyAction(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRemovePub.Click, BtnMailPub.Click, BtnMailBoth.Click
        Try
            If LstSysKeys.SelectedItem Is Nothing Or LstPubKeys.SelectedItem Is Nothing Then
                DisplayMesaj("Please select a system key and a public key!")
                Exit Sub
            End If
            Dim SysKey As String = CStr(LstSysKeys.SelectedItem)
            Dim PK As String = CStr(LstPubKeys.SelectedItem)
            Dim P As New PKI
            ' One handler serves three buttons, and the action is chosen by comparing the sender
            ' with each button.
            If sender Is BtnRemovePub Then
                P.RemovePublicKey(SysKey, PK)
                ' Running the selection handler again reloads the public key list, even if the
                ' user declined the delete prompt.
                LstSysKeys_SelectedIndexChanged(LstSysKeys, EventArgs.Empty)
            ElseIf sender Is BtnMailPub Then
                P.MailPublicKey(SysKey, PK)
            Else
                ' The third button mails the public key file together with the system key's .mdxpb
                ' file.
                P.MailPublicAndSystemKey(SysKey, PK)
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
#End Region

End Class
