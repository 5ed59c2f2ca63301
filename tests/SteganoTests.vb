Imports System.IO
Imports System.Reflection
Imports Xunit
Imports Dalvania
Imports SteganoTools

Friend Module AreaSupport
    ''' <summary>
    ''' NonPublic is included because handlers wired with Handles, and many of the fields read here,
    ''' are private.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ''' <summary>Runs a handler the program wires with Handles (private to its class).</summary>
    Public Function CallHandler(ByVal target As Object, ByVal name As String, ByVal ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, Flags).Invoke(target, args)
    End Function

    Public Function MemberValue(ByVal target As Object, ByVal name As String) As Object
        Dim f = target.GetType().GetField(name, Flags)
        If f IsNot Nothing Then Return f.GetValue(target)
        Return target.GetType().GetProperty(name, Flags).GetValue(target)
    End Function

    Public Function WriteFile(ByVal folder As String, ByVal name As String, Optional ByVal size As Integer = 3000) As String
        Dim p = Path.Combine(folder, name)
        Directory.CreateDirectory(Path.GetDirectoryName(p))
        Dim data(size - 1) As Byte
        ' The seed comes from the name length and the size, so a given name and size always
        ' produce the same bytes. For example "a.txt" with 3000 bytes seeds 5*31+3000 = 3155.
        Dim rnd As New System.Random(name.Length * 31 + size)
        rnd.NextBytes(data)
        File.WriteAllBytes(p, data)
        Return p
    End Function

    Public Function NewPicture(ByVal folder As String) As String
        Dim p = Path.Combine(folder, "carrier.png")
        ' The carrier is a plain 40x30 PNG. AssertOpensAsPicture checks that the output still
        ' opens with that same size.
        Using b As New Bitmap(40, 30)
            Using g = Graphics.FromImage(b)
                g.Clear(Color.SteelBlue)
            End Using
            b.Save(p, Imaging.ImageFormat.Png)
        End Using
        Return p
    End Function

    Public Sub AssertOpensAsPicture(ByVal picture As String)
        Using img = Image.FromFile(picture)
            Assert.Equal(New Size(40, 30), img.Size)
        End Using
    End Sub

    Public Sub AssertSameFile(ByVal expected As String, ByVal actual As String)
        Assert.True(File.Exists(actual), actual)
        Assert.Equal(File.ReadAllBytes(expected), File.ReadAllBytes(actual))
    End Sub

    ''' <summary>Picks the carrier and the output file and presses Hide.</summary>
    Public Sub HideInto(ByVal c As MainStegano, ByVal carrier As String, ByVal output As String)
        ' FileSel is set directly instead of going through a file dialog.
        c.FileSel = carrier
        c.txtOutput.Text = output
        c.btnHide.PerformClick()
    End Sub

    ''' <summary>The unhide wizard: carrier and folder, Validate, password, Next.</summary>
    Public Function UnhideWithWizard(ByVal carrier As String, ByVal folder As String, ByVal password As String) As WizardUnHideFrm
        Dim w As New WizardUnHideFrm
        w.Show()
        ' The wizard's first page control is the unhide panel. Validate must run before Next, then
        ' the password is handed to the private handler and a second Next extracts.
        Dim x = CType(w.PnlHide.Controls(0), MainSteganoUnhide)
        x.txtCarrier.Text = carrier
        x.txtFolder.Text = folder
        x.btnValidate.PerformClick()
        w.Button2.PerformClick()
        CallHandler(w, "SymControl1_ValidatePassword", password)
        w.Button2.PerformClick()
        Return w
    End Function
End Module

Public Class SteganoTests
    Private Shared Sub ClickItem(ByVal frm As SteganoForm, ByVal bar As Integer, ByVal item As Integer)
        ' The private ItemClicked handler is called with the bar and item at the given indexes, as
        ' if the user had clicked them.
        CallHandler(frm, "WOutlookBar1_ItemClicked", frm.WOutlookBar1,
                    New LumiSoft.UI.Controls.WOutlookBar.ItemClicked_EventArgs(frm.WOutlookBar1.Bars(bar).Items(item)))
    End Sub

    <Fact>
    Public Sub AdvancedInterfaceHidesAndUnhidesFilesAndFolders()
        Dim work = NewFolder()
        Dim a = WriteFile(work, "src/a.txt")
        Dim b = WriteFile(work, "src/docs/b.bin", 70000)
        Dim carrier = NewPicture(work)
        Dim output = Path.Combine(work, "holiday.png")
        Dim dest = Directory.CreateDirectory(Path.Combine(work, "out")).FullName
        ' When the hide form opens, the handler hides into output and presses Close, so the menu
        ' click returns.
        Using driver = New JobDriver().On(Of StegoHideFrm)(Sub(f)
                                                               HideInto(f.MainStegano1, carrier, output)
                                                               f.MainStegano1.btnClose.PerformClick()
                                                           End Sub)
            Dim frm As New SteganoForm
            frm.Show()
            frm.ExplorerDrag1.WAddFiles(New String() {a, Path.Combine(work, "src/docs")})
            ' These same numbers, 3 and 2, are passed to the options handler when unhiding, so
            ' both sides use one setting.
            frm.Password = "s3cret" : frm.EncryptAlg = 3 : frm.EncryptHash = 2
            ' Bar 0, item 4 starts hiding, and bar 1, item 0 opens the unhide form.
            ClickItem(frm, 0, 4)
            AssertOpensAsPicture(output)

            ClickItem(frm, 1, 0)
            Dim u = OpenForm(Of StegoHideUFrm)()
            u.MainSteganoUnhide1.txtCarrier.Text = output
            u.MainSteganoUnhide1.txtFolder.Text = dest
            u.MainSteganoUnhide1.btnValidate.PerformClick()
            Dim options = OpenForm(Of FrmOptions)()
            CallHandler(options, "OptCtrl_ChangePassword", "s3cret", 3, 2)
            ' The extraction is not finished when the handler returns, so the test polls for the
            ' last file. The driver's messages are shown on a timeout.
            Assert.True(WaitFor(Function() File.Exists(Path.Combine(dest, "docs/b.bin"))), driver.AllText)
            AssertSameFile(a, Path.Combine(dest, "a.txt"))
            AssertSameFile(b, Path.Combine(dest, "docs/b.bin"))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub WizardsHideAndUnhideWithTheirListMenus()
        Dim work = NewFolder()
        Dim a = WriteFile(work, "a.txt")
        Dim extra = WriteFile(work, "extra.txt")
        Dim b = WriteFile(work, "docs/b.bin")
        Dim carrier = NewPicture(work)
        Dim output = Path.Combine(work, "hidden.png")
        Dim dest = Directory.CreateDirectory(Path.Combine(work, "out")).FullName
        Using driver As New JobDriver(a, extra, Path.Combine(work, "docs"))
            Dim w As New WizardHideFrm
            w.Show()
            ' Toolbar tags "0", "0", "1" add two files and then a folder, which the driver
            ' supplies in order: a, extra, docs.
            For Each tag In {"0", "0", "1"}
                CallHandler(w, "ToolBar1_ButtonClick", w.ToolBar1,
                            New ToolBarButtonClickEventArgs(w.ToolBar1.Buttons.Cast(Of ToolBarButton).First(Function(t) CStr(t.Tag) = tag)))
            Next
            Assert.Equal(3, w.LVFS.Items.Count)
            w.LVFS.Items(1).Selected = True
            ' Item 1 is extra. Removing it here is why extra.txt must be missing after unhiding.
            w.MenuItem7.PerformClick()
            Assert.Equal(2, w.LVFS.Items.Count)
            w.Button2.PerformClick()
            ' Back from the password step and from the hiding step leaves Next usable.
            w.Button1.PerformClick()
            Assert.True(w.Button2.Enabled)
            w.Button2.PerformClick()
            CallHandler(w, "SymControl1_ValidatePassword", "hide-pass")
            w.Button2.PerformClick()
            w.Button1.PerformClick()
            Assert.True(w.Button2.Visible)
            w.Button2.PerformClick()
            Dim x = CType(w.PnlHide.Controls(0), MainStegano)
            HideInto(x, carrier, output)
            x.btnClose.PerformClick()
            Assert.False(w.Visible)
            AssertOpensAsPicture(output)

            Dim u = UnhideWithWizard(output, dest, "hide-pass")
            AssertSameFile(a, Path.Combine(dest, "a.txt"))
            AssertSameFile(b, Path.Combine(dest, "docs/b.bin"))
            Assert.False(File.Exists(Path.Combine(dest, "extra.txt")))
            ' The unhide wizard lists the two extracted entries, a.txt and docs, and MenuItem7
            ' removes one from that list.
            Assert.Equal(2, u.LVFS.Items.Count)
            u.LVFS.Items(0).Selected = True
            u.MenuItem7.PerformClick()
            Assert.Equal(1, u.LVFS.Items.Count)
            Assert.True(u.Button2.Enabled)
            u.Close()
        End Using
    End Sub

    <Fact>
    Public Sub UnhidingWithAWrongPasswordIsRefused()
        Dim work = NewFolder()
        Dim payload = Path.Combine(work, "payload")
        Dim plain = WriteFile(work, "plain.bin")
        ' The payload is encrypted beforehand with "right" and the same 3 and 2 settings, then
        ' hidden as it is.
        Call New CryptDecrypt().Encrypt(plain, payload, 3, 2, "right")
        Dim output = Path.Combine(work, "x.png")
        Dim dest = Directory.CreateDirectory(Path.Combine(work, "out")).FullName
        Using driver As New JobDriver()
            Dim hide As New StegoHideFrm(payload, "right")
            hide.Show()
            HideInto(hide.MainStegano1, NewPicture(work), output)
            hide.Close()
            UnhideWithWizard(output, dest, "wrong").Close()
            ' A wrong password must bring a message mentioning the password and extract nothing.
            Assert.Contains("password", driver.AllText)
            Assert.Empty(Directory.GetFileSystemEntries(dest))
        End Using
    End Sub

    <Fact>
    Public Sub VerbVHidesAFolderAndOffersTheBurner()
        Dim work = NewFolder()
        Dim a = WriteFile(work, "docs/a.txt")
        Dim carrier = NewPicture(work)
        Dim output = Path.Combine(work, "v.png")
        Dim listed As New List(Of String)
        Using driver = New JobDriver().On(Of FrmOptions)(Sub(f) CallHandler(f, "OptCtrl_ChangePassword", "hide-pass", 3, 2)) _
                                      .On(Of StegoHideFrm)(Sub(f)
                                                               HideInto(f.MainStegano1, carrier, output)
                                                               f.MainStegano1.btnBurn.PerformClick()
                                                           End Sub) _
                                      .On(Of BurnCDFrm)(Sub(f)
                                                            ' Records each file name the burner's list offers,
                                                            ' then closes it.
                                                            listed.AddRange(f.Controls.OfType(Of CDBurnerNew).First().lstNewFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                                                            f.Close()
                                                        End Sub)
            Module1.Main(New String() {" V " & Path.Combine(work, "docs")})
            ' After the V verb, the hidden picture must be the only file offered for burning.
            Assert.Equal({output}, listed)
            AssertOpensAsPicture(output)
            Dim dest = Directory.CreateDirectory(Path.Combine(work, "out")).FullName
            UnhideWithWizard(output, dest, "hide-pass").Close()
            AssertSameFile(a, Path.Combine(dest, "docs/a.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub FollowUpsOpenMailFtpAndKeeperWithTheFile()
        Dim work = NewFolder()
        Using driver As New JobDriver()
            ' ind 2, 3 and 4 press the buttons at index ind - 2: mail, FTP and keeper. Each must
            ' hide the form and open the matching window.
            For Each ind In {2, 3, 4}
                Dim output = Path.Combine(work, ind & ".png")
                Dim hide As New StegoHideFrm(WriteFile(work, "payload" & ind), "pw" & ind)
                hide.Show()
                HideInto(hide.MainStegano1, NewPicture(work), output)
                ' The hidden payload file is removed once hiding succeeds.
                Assert.False(File.Exists(Path.Combine(work, "payload" & ind)))
                Dim m = hide.MainStegano1
                Dim buttons = {m.btnMail, m.btnFtp, m.btnKeeper}
                buttons(ind - 2).PerformClick()
                Assert.False(hide.Visible)
                Select Case ind
                    Case 2
                        Dim mail = OpenForm(Of FTPandMail.MailFrm)()
                        Assert.Contains(output, mail.lstAttachments.Items.Cast(Of Object).Select(Function(o) CStr(o)))
                        mail.Close()
                    Case 3
                        OpenForm(Of FTPandMail.FtpTransfer)().Close()
                    Case 4
                        Dim keeper = OpenForm(Of PasswordKeeper)()
                        ' The keeper receives the output path and the password through private
                        ' members, read here by reflection.
                        Assert.Equal(output, MemberValue(keeper, "DocName"))
                        Assert.Equal("pw4", MemberValue(keeper, "DocPass"))
                        keeper.Close()
                End Select
            Next
        End Using
    End Sub

    <Fact>
    Public Sub CarriersThatCannotWorkAreRefused()
        Dim work = NewFolder()
        Dim notPicture = WriteFile(work, "notes.txt")
        Dim payload = WriteFile(work, "payload")
        Using driver As New JobDriver()
            Dim hide As New StegoHideFrm(payload, "pw")
            hide.Show()
            ' A text file is refused as a carrier. No output appears and the next-step group stays
            ' disabled.
            HideInto(hide.MainStegano1, notPicture, Path.Combine(work, "out.png"))
            Assert.False(File.Exists(Path.Combine(work, "out.png")))
            Assert.False(hide.MainStegano1.grpNext.Enabled)
            hide.Close()

            Dim asked As Boolean
            Dim u As New StegoHideUFrm
            AddHandler u.PasswordNeeded, Sub() asked = True
            u.Show()
            ' A picture with nothing hidden must not ask for a password. Across both refusals the
            ' driver catches exactly two messages.
            u.MainSteganoUnhide1.txtCarrier.Text = NewPicture(work)
            u.MainSteganoUnhide1.txtFolder.Text = work
            u.MainSteganoUnhide1.btnValidate.PerformClick()
            Assert.False(asked)
            Assert.Equal(2, driver.Texts.Count)
            u.Close()
        End Using
    End Sub
End Class
