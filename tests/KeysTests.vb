Imports System.IO
Imports Dalvania
Imports Xunit

Public Class KeysTests

    ''' <summary>
    ''' Root folder beside the executable that holds one subfolder per system key, named after the
    ''' key, which the tests build paths into and delete afterwards.
    ''' </summary>
    Private Shared ReadOnly KeysRoot As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "Public_Keys")

    ''' <summary>Fills page 1 of the key manager for one person and generates the public key.</summary>
    Private Shared Sub AddPublicKey(ByVal oc As OptionControl, ByVal sysKey As String, ByVal first As String, ByVal organisation As String, ByVal key1 As String, ByVal key2 As String)
        ' The system key must already exist in the combo, so MakeKeys generates it before calling
        ' this; the fixed last name is why later asserts expect files named First_Tester.mpbx.
        oc.CmbSysKey.SelectedItem = sysKey
        oc.TxtFirstName.Text = first
        oc.TxtLastName.Text = "Tester"
        oc.TxtOrganisation.Text = organisation
        oc.TxtEmail.Text = first & "@example.org"
        ' These two secrets are what PKI.VerifyPublicKey later checks against the saved key file.
        oc.TxtKey1.Text = key1
        oc.TxtKey2.Text = key2
        oc.BtnGeneratePK.PerformClick()
    End Sub

    ''' <summary>A system key with Alice's and Bob's public keys, made through the key manager.</summary>
    Private Shared Function MakeKeys(ByVal dialogs As SecureDialogs) As String
        ' Eight hex digits from a hyphen-free GUID, for example "Sys3f9a0c1d", give each run its
        ' own folder under KeysRoot, so leftovers from other runs cannot collide.
        Dim sysKey = "Sys" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using frm As New EncryptionOptions
            frm.Show()
            ' TaskItem3 shows the page where system keys are generated or imported and TaskItem4
            ' the public-key page, matching how the import steps below use them.
            frm.TaskItem3.PerformClick()
            Dim oc = frm.OptionControl1
            oc.TxtSysName.Text = sysKey
            oc.TxtSysOrg.Text = "Acme"
            ' The system key is generated before any public key, since AddPublicKey selects it by
            ' name.
            oc.BtnGenerateSysKey.PerformClick()
            frm.TaskItem4.PerformClick()
            AddPublicKey(oc, sysKey, "Alice", "Acme", "alice-one", "alice-two")
            AddPublicKey(oc, sysKey, "Bob", "Acme", "bob-one", "bob-two")
        End Using
        ' Disposing the form leaves the generated key files on disk, and callers delete the folder
        ' themselves.
        Return sysKey
    End Function

    <Fact>
    Public Sub KeyManagerAddsListsImportsMailsAndRemovesKeys()
        ' Answer Yes accepts every yes/no prompt raised below, and AllText collects the message
        ' text the helper records.
        Using dialogs As New SecureDialogs() With {.Answer = DialogResult.Yes}
            Dim sysKey = MakeKeys(dialogs), dir = Path.Combine(KeysRoot, sysKey)
            Assert.Contains("System key " & sysKey & " was saved.", dialogs.AllText)
            ' The system key file size is fixed by the name length: for an 11-character name such
            ' as "Sys3f9a0c1d" it is 11 + 6 + 1536 = 1553 bytes.
            Assert.Equal(sysKey.Length + 6 + 2 * 768, New FileInfo(Path.Combine(dir, sysKey & ".mdxpb")).Length)
            Assert.True(New PKI().VerifyPublicKey("alice-one", "alice-two", "Alice_Tester.mpbx", sysKey))
            ' Copies are kept outside the key folder because BtnRemoveSys deletes that folder, and
            ' the import steps later restore from these copies.
            Dim spare = NewFolder()
            File.Copy(Path.Combine(dir, "Bob_Tester.mpbx"), Path.Combine(spare, "Bob_Tester.mpbx"))
            File.Copy(Path.Combine(dir, sysKey & ".mdxpb"), Path.Combine(spare, sysKey & ".mdxpb"))

            Using frm As New EncryptionOptions
                frm.Show()
                Dim oc = frm.OptionControl1
                ' A newly opened form is expected to start on tab index 2 without any task item
                ' being clicked.
                Assert.Equal(2, oc.TabControl1.SelectedIndex)
                oc.LstSysKeys.SelectedItem = sysKey
                ' Sorting before comparing makes the check independent of the order the list fills
                ' in.
                Assert.Equal({"Alice_Tester.mpbx", "Bob_Tester.mpbx"}, oc.LstPubKeys.Items.Cast(Of String)().OrderBy(Function(x) x))
                oc.LstPubKeys.SelectedItem = "Bob_Tester.mpbx"
                ' With Bob's key selected, the mail button should open a MailFrm, and the test
                ' only checks that it appeared before disposing it.
                oc.BtnMailBoth.PerformClick()
                Dim mail = OpenForm(Of FTPandMail.MailFrm)()
                Assert.NotNull(mail)
                mail.Dispose()
                oc.BtnRemovePub.PerformClick()
                Assert.False(File.Exists(Path.Combine(dir, "Bob_Tester.mpbx")))
                ' Removing the system key takes its whole folder, including Alice's key file, with
                ' it.
                oc.BtnRemoveSys.PerformClick()
                Assert.False(Directory.Exists(dir))

                frm.TaskItem3.PerformClick()
                ' The path is queued before the click because the import reads its file path from
                ' the Paths queue.
                dialogs.Paths.Enqueue(Path.Combine(spare, sysKey & ".mdxpb"))
                oc.BtnImportSysKey.PerformClick()
                frm.TaskItem4.PerformClick()
                dialogs.Paths.Enqueue(Path.Combine(spare, "Bob_Tester.mpbx"))
                oc.BtnImportPK.PerformClick()
            End Using
            ' Bob's key verifying with his secrets shows that both imports put the files back
            ' under KeysRoot\sysKey.
            Assert.True(New PKI().VerifyPublicKey("bob-one", "bob-two", "Bob_Tester.mpbx", sysKey))
            Directory.Delete(dir, True)
        End Using
    End Sub

    <Fact>
    Public Sub TwoUsersDeriveTheSameSessionKeyAndShareAnArchive()
        Using dialogs As New SecureDialogs()
            Dim sysKey = MakeKeys(dialogs)
            Dim keys As New List(Of String)
            ' Each side lists its own key file, the other person's key file and its own two
            ' secrets, so the loop derives the key once as Alice and once as Bob.
            For Each side In {({"Alice_Tester.mpbx", "Bob_Tester.mpbx", "alice-one", "alice-two"}), ({"Bob_Tester.mpbx", "Alice_Tester.mpbx", "bob-one", "bob-two"})}
                ' SecureDialogs runs this callback with the options form: it opens the PKI page,
                ' verifies the personal keys and generates the session key from the chosen pair.
                dialogs.Options = Sub(f)
                                      f.EncDecControl1.TaskItem2.PerformClick()
                                      Dim pki = f.EncDecControl1.PkiControl1
                                      pki.CmbSysKey.SelectedItem = sysKey
                                      pki.CmbMyKey.SelectedItem = side(0)
                                      pki.CmbYourKey.SelectedItem = side(1)
                                      pki.Txt1Key.Text = side(2)
                                      pki.Txt2Key.Text = side(3)
                                      pki.BtnVerKey.PerformClick()
                                      pki.BtnKeyGenerator.PerformClick()
                                  End Sub
                Using frm As New EncryptFrm
                    frm.Show()
                    ' This click reaches the options form, and the key the callback generated ends
                    ' up as the control's Password.
                    ClickItem(frm.EncryptCompress1, 0, 2)
                    keys.Add(frm.EncryptCompress1.Password)
                End Using
            Next
            ' The verification message comes from BtnVerKey in the callback.
            Assert.Contains("Your personal keys are OK", dialogs.AllText)
            Assert.Equal(768, keys(0).Length)
            ' Alice's key pair and Bob's must derive the same 768-character key, or the archive
            ' below could not be shared.
            Assert.Equal(keys(0), keys(1))

            Dim root = NewFolder(), plain = Path.Combine(root, "plain.txt")
            File.WriteAllText(plain, "for Bob only")
            ' Encrypting with Alice's key and decrypting with Bob's proves that the two derived
            ' keys work together, not just that they compare equal.
            Call New CryptDecrypt().Encrypt(plain, Path.Combine(root, "s.exc"), 0, 4, keys(0))
            Call New CryptDecrypt().Decrypt(Path.Combine(root, "s.exc"), Path.Combine(root, "back.txt"), keys(1))
            Assert.Equal("for Bob only", File.ReadAllText(Path.Combine(root, "back.txt")))
            Directory.Delete(Path.Combine(KeysRoot, sysKey), True)
        End Using
    End Sub

    <Fact>
    Public Sub SavingAPublicKeyOverALongerOneKeepsItValid()
        Using dialogs As New SecureDialogs() With {.Answer = DialogResult.Yes}
            Dim sysKey = MakeKeys(dialogs)
            Using frm As New EncryptionOptions
                frm.Show()
                frm.TaskItem4.PerformClick()
                ' Saving Alice a second time with a much shorter organisation overwrites a longer
                ' file; verification must still pass, so nothing left over from the longer save
                ' may affect it.
                AddPublicKey(frm.OptionControl1, sysKey, "Alice", "A much longer organisation name", "alice-one", "alice-two")
                AddPublicKey(frm.OptionControl1, sysKey, "Alice", "A", "alice-one", "alice-two")
            End Using
            Assert.True(New PKI().VerifyPublicKey("alice-one", "alice-two", "Alice_Tester.mpbx", sysKey))
            Directory.Delete(Path.Combine(KeysRoot, sysKey), True)
        End Using
    End Sub

    <Fact>
    Public Sub PasswordKeeperKeepsRecordsEncryptedAndReloadsThem()
        Dim root = NewFolder(), archive = Path.Combine(root, "keeper.exc")
        Using dialogs As New SecureDialogs("KeeperPass", 3, 2) With {.Answer = DialogResult.Yes}, pk As New PasswordKeeper
            pk.Show()
            ' The queued path becomes the new archive's location when TaskItem2 creates the
            ' keeper.
            dialogs.Paths.Enqueue(archive)
            pk.TaskItem2.PerformClick()
            ' The condition is polled rather than checked once, and a new keeper starts with one
            ' row, the archive's own record (see the first expected row below).
            Assert.True(WaitFor(Function() pk.GrdMenu.DataSource IsNot Nothing AndAlso Table(pk).Rows.Count = 1))
            For Each site In {"mail.example.org", "bank.example.org", "shop.example.org"}
                pk.TaskItem5.PerformClick()
                Dim rec = OpenForm(Of PkAdd)()
                rec.TxtAddress.Text = site
                rec.TxtUser.Text = "me"
                ' The first four characters give the passwords "mail-pw", "bank-pw" and "shop-pw".
                rec.TxtPassword.Text = site.Substring(0, 4) & "-pw"
                rec.BtnOK.PerformClick()
            Next
            ' The archive row plus the three sites gives 4 rows, in the order archive, mail, bank,
            ' shop.
            Assert.Equal(4, Table(pk).Rows.Count)

            ' Toolbar buttons are driven by index: 6 moves to the last row (3), 2 steps back one
            ' (to 2), and 0 jumps to the first (0).
            ClickButton(pk, "ToolBar1_ButtonClick", pk.ToolBar1, 6)
            Assert.Equal(3, pk.GrdMenu.CurrentRowIndex)
            ClickButton(pk, "ToolBar1_ButtonClick", pk.ToolBar1, 2)
            Assert.Equal(2, pk.GrdMenu.CurrentRowIndex)
            ClickButton(pk, "ToolBar1_ButtonClick", pk.ToolBar1, 0)
            Assert.Equal(0, pk.GrdMenu.CurrentRowIndex)
            pk.XpTextBox1.Text = "bank"
            ' Searching for "bank" selects row 2, where the bank record was added.
            pk.TaskItem9.PerformClick()
            Assert.Equal(2, pk.GrdMenu.CurrentRowIndex)
            pk.TaskItem4.PerformClick()
            Dim edit = OpenForm(Of PkAdd)()
            Assert.Equal("bank.example.org", edit.TxtAddress.Text)
            ' BtnNext moves on to the next record in a new PkAdd form, so the form is looked up
            ' again.
            edit.BtnNext.PerformClick()
            edit = OpenForm(Of PkAdd)()
            Assert.Equal("shop.example.org", edit.TxtAddress.Text)
            edit.TxtPassword.Text = "changed-pw"
            edit.BtnOK.PerformClick()
            ' Stepping back one from shop selects bank, which TaskItem6 then deletes; Select()
            ' skips deleted rows, so 3 remain.
            ClickButton(pk, "ToolBar1_ButtonClick", pk.ToolBar1, 2)
            pk.TaskItem6.PerformClick()
            Assert.Equal(3, Table(pk).Select().Length)
            ' TaskItem8 changes the keeper password to this value and adds a fourth row holding
            ' it.
            dialogs.Password = "NewKeeperPass"
            pk.TaskItem8.PerformClick()
            Assert.True(WaitFor(Function() Table(pk).Select().Length = 4))
            pk.TaskItem7.PerformClick()
        End Using
        Assert.True(File.Exists(archive))

        ' Reloading with the new password must give back exactly the saved rows, including the
        ' edited shop password and without bank.
        Using dialogs As New SecureDialogs("NewKeeperPass") With {.Answer = DialogResult.Yes}, pk As New PasswordKeeper
            pk.Show()
            dialogs.Paths.Enqueue(archive)
            pk.TaskItem1.PerformClick()
            Assert.True(WaitFor(Function() pk.GrdMenu.DataSource IsNot Nothing AndAlso Table(pk).Rows.Count = 4))
            ' Column 0 holds the address and column 2 the password.
            Dim rows = Table(pk).Rows.Cast(Of DataRow)().Select(Function(r) r(0) & "|" & r(2)).ToList()
            Assert.Equal({archive & "|KeeperPass", "mail.example.org|mail-pw", "shop.example.org|changed-pw", archive & "|NewKeeperPass"}, rows)
            ' TaskItem3 followed by closing must remove both the archive and the temporary
            ' keeper.xml.
            pk.TaskItem3.PerformClick()
            pk.TaskItem7.PerformClick()
            Assert.False(File.Exists(archive))
            Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), "keeper.xml")))
        End Using
    End Sub

    <Fact>
    Public Sub KeeperLoadWithAWrongPasswordLeavesTheArchiveAsItWas()
        Dim root = NewFolder(), archive = Path.Combine(root, "kept.exc")
        Using dialogs As New SecureDialogs("KeeperPass", 3, 2) With {.Answer = DialogResult.Yes}, pk As New PasswordKeeper
            pk.Show()
            dialogs.Paths.Enqueue(archive)
            pk.TaskItem2.PerformClick()
            Assert.True(WaitFor(Function() pk.GrdMenu.DataSource IsNot Nothing AndAlso Table(pk).Rows.Count = 1))
            ' The wrong password and the same path are queued for the load below.
            dialogs.Password = "WrongPass"
            dialogs.Paths.Enqueue(archive)
            pk.TaskItem1.PerformClick()
            ' The bytes are taken before closing, so the final assert shows that closing after a
            ' failed load does not rewrite the archive.
            Dim saved = File.ReadAllBytes(archive)
            ' Waiting for FrmOptions to go away lets the failed load finish before its messages
            ' are checked.
            Assert.True(WaitFor(Function() OpenForm(Of FrmOptions)() Is Nothing))
            Assert.NotEmpty(dialogs.Texts)
            pk.TaskItem7.PerformClick()
            Assert.Equal(saved, File.ReadAllBytes(archive))
        End Using
    End Sub

    <Fact>
    Public Sub KeeperEditsAndDeletesTheRowTheSortedGridShows()
        Dim root = NewFolder(), archive = Path.Combine(root, "rows.exc")
        Using dialogs As New SecureDialogs("KeeperPass", 3, 2) With {.Answer = DialogResult.Yes}, pk As New PasswordKeeper
            pk.Show()
            dialogs.Paths.Enqueue(archive)
            pk.TaskItem2.PerformClick()
            Assert.True(WaitFor(Function() pk.GrdMenu.DataSource IsNot Nothing AndAlso Table(pk).Rows.Count = 1))
            For Each site In {"mail.example.org", "bank.example.org"}
                pk.TaskItem5.PerformClick()
                Dim rec = OpenForm(Of PkAdd)()
                rec.TxtAddress.Text = site
                rec.TxtPassword.Text = site.Substring(0, 4) & "-pw"
                rec.BtnOK.PerformClick()
            Next
            ' as a click on the Address header does: the grid shows mail, bank, archive
            Table(pk).DefaultView.Sort = "Address DESC"
            ' Under the descending sort, view index 0 is mail, although mail is table row 1, so
            ' the edit must follow the sorted view and not the raw table order.
            pk.GrdMenu.CurrentRowIndex = 0
            pk.TaskItem4.PerformClick()
            Dim edit = OpenForm(Of PkAdd)()
            Assert.Equal("mail.example.org", edit.TxtAddress.Text)
            edit.TxtPassword.Text = "changed-pw"
            edit.BtnOK.PerformClick()
            ' View index 1 is bank (table row 2); deleting it should leave the archive row and the
            ' edited mail row.
            pk.GrdMenu.CurrentRowIndex = 1
            pk.TaskItem6.PerformClick()
            Assert.Equal({archive & "|KeeperPass", "mail.example.org|changed-pw"}, Table(pk).Select().Select(Function(r) r(0) & "|" & r(2)))
        End Using
    End Sub

    ''' <summary>
    ''' The grid is bound to a DataTable; the WaitFor checks test DataSource for Nothing first,
    ''' because DirectCast of Nothing returns Nothing and .Rows would then throw.
    ''' </summary>
    Private Shared Function Table(ByVal pk As PasswordKeeper) As DataTable
        Return DirectCast(pk.GrdMenu.DataSource, DataTable)
    End Function

End Class
