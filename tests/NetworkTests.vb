Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>A Python server on 127.0.0.1 and a free port, started for one test and stopped with it.</summary>
Public NotInheritable Class LoopbackServer
    Implements IDisposable
    ''' <summary>
    ''' The loopback port that the probe listener found free. It is put into the arguments in place
    ''' of {port}, and tests connect to it.
    ''' </summary>
    Public ReadOnly Port As Integer
    ''' <summary>
    ''' The python3 child process. This object starts it and alone ends it in Dispose.
    ''' </summary>
    Private ReadOnly Server As Process

    ''' <summary>Arguments after /usr/bin/python3; {port} is replaced by the free port, {servers} by tests/servers.</summary>
    Public Sub New(ByVal arguments As String, <CallerFilePath> Optional ByVal source As String = "")
        ' Binding to port 0 lets the operating system pick a free loopback port. The listener is
        ' stopped right away so the Python server can bind that same number.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        ' CallerFilePath is filled at compile time with the caller's source path. {servers}
        ' therefore becomes the servers folder beside the test file, e.g. tests/NetworkTests.vb
        ' gives tests/servers.
        Dim servers = Path.Combine(Path.GetDirectoryName(source), "servers")
        Dim info As New ProcessStartInfo("/usr/bin/python3", arguments.Replace("{port}", Port.ToString()).Replace("{servers}", servers))
        ' Redirection needs UseShellExecute set to False. Redirecting all three streams keeps the
        ' server from sharing the test host's console.
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        Server = Process.Start(info)
        ' The server counts as ready once a TCP connect to the port succeeds. A refused connect
        ' raises SocketException, which reads as "not yet", so WaitFor keeps polling.
        Dim ready = WaitFor(Function()
                                Try
                                    Using c As New TcpClient("127.0.0.1", Port)
                                        Return True
                                    End Using
                                Catch ex As SocketException
                                    Return False
                                End Try
                            End Function)
        ' The message carries the full command line, so a server that never accepted shows exactly
        ' what was run.
        If Not ready Then Throw New InvalidOperationException("server did not start: " & info.Arguments)
    End Sub

    ''' <summary>
    ''' Kill is skipped when the server has already exited. WaitForExit comes before Dispose so the
    ''' port and the served folder are released before the next test starts.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Server.HasExited Then Server.Kill()
        Server.WaitForExit()
        Server.Dispose()
    End Sub
End Class

Public Class NetworkTests
    Implements IDisposable
    ''' <summary>
    ''' One generator feeds every payload. Each test compares against the bytes it wrote itself, so
    ''' the values never need to repeat between runs.
    ''' </summary>
    Private Shared ReadOnly Random As New Random()

    ''' <summary>The forms keep their histories beside the test host: remove them after each test.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit builds a new instance for each test and disposes it afterwards, so these history
        ' files are cleared after every test. A missing file is no error, because File.Delete
        ' ignores absent paths.
        For Each name In {"HTTPHistory.txt", "MailHistoryFrom.txt", "MailHistoryTo.txt"}
            File.Delete(Path.Combine(Application.StartupPath, name))
        Next
    End Sub

    ''' <summary>
    ''' A VB array bound is the last index, so `count - 1` gives exactly count bytes. RandomBytes(0)
    ''' declares b(-1), an empty array.
    ''' </summary>
    Private Shared Function RandomBytes(ByVal count As Integer) As Byte()
        Dim b(count - 1) As Byte
        Random.NextBytes(b)
        Return b
    End Function

    ''' <summary>The bytes of the MIME part found after the text key (a file name or a Content-Location).</summary>
    Private Shared Function Base64Part(ByVal mime As String, ByVal key As String) As Byte()
        ' The search begins at the first match of key, and the data is the first
        ' blank-line-separated body after it. The body is a lazy run of base64 characters and line
        ' breaks ending at a line break, an optional blank line, and the "--" of the boundary. If
        ' key is absent, IndexOf gives -1 and Substring throws.
        Dim m = Regex.Match(mime.Substring(mime.IndexOf(key)), "\r?\n\r?\n(?<data>[A-Za-z0-9+/=\r\n]+?)\r?\n(\r?\n)?--")
        ' FromBase64String skips whitespace, so the CR/LF pairs captured inside the body do not
        ' have to be removed first.
        Return Convert.FromBase64String(m.Groups("data").Value)
    End Function

    Private Shared Sub Click(ByVal bar As ToolBar, ByVal button As ToolBarButton)
        ' ToolBar has no PerformClick. Invoking the protected OnButtonClick by reflection raises
        ' ButtonClick with these arguments, as a real click on that button would.
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, New Object() {New ToolBarButtonClickEventArgs(button)})
    End Sub

    ''' <summary>
    ''' The form is shown before its fields are filled, so its controls exist. Connect then runs
    ''' synchronously, and the caller receives a form whose log already holds the login exchange.
    ''' The caller owns the form and disposes it.
    ''' </summary>
    Private Shared Function Connect(ByVal port As Integer, ByVal user As String, ByVal password As String) As FTPandMail.FtpTransfer
        Dim f As New FTPandMail.FtpTransfer()
        f.Show()
        f.txtHost.Text = "127.0.0.1"
        f.txtPort.Text = port.ToString()
        f.txtUser.Text = user
        f.txtPassword.Text = password
        f.btnConnect.PerformClick()
        Return f
    End Function

    Private Shared Sub SelectRemote(ByVal f As FTPandMail.FtpTransfer, ByVal name As String)
        f.lvRemote.SelectedItems.Clear()
        ' Clearing first leaves the named entry as the only selection. First throws if the remote
        ' list lacks that name, which fails the test at once.
        f.lvRemote.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = name).Selected = True
    End Sub

    <Fact>
    Public Sub FtpTransferListsUploadsAndDownloadsWithAUser()
        Dim root = NewFolder(), local = NewFolder()
        Dim remoteBytes = RandomBytes(300000), uploadBytes = RandomBytes(70000)
        File.WriteAllBytes(Path.Combine(root, "remote.bin"), remoteBytes)
        File.WriteAllBytes(Path.Combine(local, "up.bin"), uploadBytes)
        ' A longer file already at the destination must not keep its tail
        File.WriteAllBytes(Path.Combine(local, "remote.bin"), RandomBytes(400000))
        ' `-w` gives the account write access and `-d` roots it at the folder. `-u`/`-P` define
        ' the only login, so "bob"/"secret" is the one pair the server accepts.
        Using srv As New LoopbackServer("-m pyftpdlib -i 127.0.0.1 -p {port} -w -d " & root & " -u bob -P secret")
            Using f = Connect(srv.Port, "bob", "secret")
                ' The log is passed as the failure message, so a failed login shows the whole
                ' conversation.
                Assert.True(f.btnUpload.Enabled, f.txtLog.Text)
                ' 230 is the FTP reply to a successful login.
                Assert.Contains("230", f.txtLog.Text)
                Dim listed = f.lvRemote.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "remote.bin")
                ' The second column holds the remote size as text. It must equal the 300000 bytes
                ' written to the server folder.
                Assert.Equal("300000", listed.SubItems(1).Text)
                Assert.False(f.txtLog.Text.Contains("denied"), f.txtLog.Text)

                ' Upload takes a full file path in txtLocal. Download, further on, takes a folder
                ' there instead.
                f.txtLocal.Text = Path.Combine(local, "up.bin")
                f.btnUpload.PerformClick()
                Assert.Equal(uploadBytes, File.ReadAllBytes(Path.Combine(root, "up.bin")))

                ' Back onto the file just uploaded, then over the longer file
                f.txtLocal.Text = local
                SelectRemote(f, "up.bin")
                f.btnDownload.PerformClick()
                Assert.Equal(uploadBytes, File.ReadAllBytes(Path.Combine(local, "up.bin")))
                SelectRemote(f, "remote.bin")
                f.btnDownload.PerformClick()
                ' Whole-content equality fails if any of the earlier 400000-byte file survives
                ' past byte 300000.
                Assert.Equal(remoteBytes, File.ReadAllBytes(Path.Combine(local, "remote.bin")))
                Assert.Contains("Downloaded remote.bin", f.txtLog.Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub FtpTransferMakesRenamesRemovesFoldersAndDeletesAnonymously()
        Dim root = NewFolder()
        File.WriteAllText(Path.Combine(root, "old.txt"), "x")
        ' With no `-u`, pyftpdlib serves only anonymous logins, and `-w` lets them create, rename
        ' and delete.
        Using srv As New LoopbackServer("-m pyftpdlib -i 127.0.0.1 -p {port} -w -d " & root)
            Using f = Connect(srv.Port, "", "")
                ' An empty user name must go out as "anonymous".
                Assert.Contains("USER anonymous", f.txtLog.Text)
                f.txtName.Text = "made"
                f.btnMakeFolder.PerformClick()
                Assert.True(Directory.Exists(Path.Combine(root, "made")), f.txtLog.Text)

                SelectRemote(f, "made")
                f.txtName.Text = "renamed"
                f.btnRename.PerformClick()
                Assert.True(Directory.Exists(Path.Combine(root, "renamed")), f.txtLog.Text)

                SelectRemote(f, "renamed")
                f.btnRemoveFolder.PerformClick()
                Assert.False(Directory.Exists(Path.Combine(root, "renamed")), f.txtLog.Text)

                SelectRemote(f, "old.txt")
                f.btnDelete.PerformClick()
                Assert.False(File.Exists(Path.Combine(root, "old.txt")), f.txtLog.Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub FtpTransferRefusedLoginOrNoServerStaysDisconnected()
        Using srv As New LoopbackServer("-m pyftpdlib -i 127.0.0.1 -p {port} -w -d " & NewFolder() & " -u bob -P secret")
            Using f = Connect(srv.Port, "bob", "wrong")
                ' Upload stays disabled while the form is not logged in.
                Assert.False(f.btnUpload.Enabled)
                Assert.Contains("Server rejected password", f.txtLog.Text)
            End Using
        End Using
        ' The port is freed again at once, so nothing listens there and the connect below is
        ' refused.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim closedPort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Using f = Connect(closedPort, "", "")
            Assert.False(f.btnUpload.Enabled)
            Assert.Contains("Could not connect", f.txtLog.Text)
        End Using
    End Sub

    ''' <summary>
    ''' A server that sends the LIST replies 125 and 226 in one packet, then waits 3 s and hangs up: the listing
    ''' must come back without errors (it used to wait for a third reply and fail when the server hung up).
    ''' A second listing that arrives in two pieces with a pause between them must come back whole, and so must a
    ''' download of unknown size (0).
    ''' </summary>
    <Fact>
    Public Sub FtpDirListTakesTwoRepliesThatArriveTogether()
        ' Two listeners stand in for an FTP server. The control one answers commands; the data one
        ' is where PASV sends the client for LIST and RETR.
        Dim control As New TcpListener(IPAddress.Loopback, 0), data As New TcpListener(IPAddress.Loopback, 0)
        control.Start()
        data.Start()
        Dim dataPort = CType(data.LocalEndpoint, IPEndPoint).Port
        Dim server As New Threading.Thread(
            Sub()
                Using c = control.AcceptTcpClient(), reader As New StreamReader(c.GetStream()), writer As New StreamWriter(c.GetStream())
                    writer.AutoFlush = True
                    writer.Write("220 ready" & vbCrLf)
                    ' Once the client stops sending, ReadLine fails after 3000 ms with an
                    ' IOException. The empty Catch below turns that into the hang-up.
                    c.ReceiveTimeout = 3000
                    Dim lists = 0
                    Try
                        Do
                            Dim command = reader.ReadLine()
                            ' ReadLine returns Nothing when the client closes the control
                            ' connection, which ends the loop too.
                            If command Is Nothing Then Exit Do
                            If command.StartsWith("USER") Then writer.Write("331 ok" & vbCrLf)
                            If command.StartsWith("PASS") Then writer.Write("230 ok" & vbCrLf)
                            ' PASV gives the port as high byte then low byte. Port 50000, for
                            ' example, becomes 195,80, since 195*256+80 = 50000.
                            If command.StartsWith("PASV") Then writer.Write("227 Passive (127,0,0,1," & (dataPort \ 256) & "," & (dataPort Mod 256) & ")" & vbCrLf)
                            If command.StartsWith("TYPE") Then writer.Write("200 ok" & vbCrLf)
                            ' The download is sent as 3 bytes, a 500 ms pause, then 2 bytes. Only
                            ' the closing of the data connection marks its end; 226 follows
                            ' afterwards.
                            If command.StartsWith("RETR") Then
                                writer.Write("150 start" & vbCrLf)
                                Using d = data.AcceptTcpClient()
                                    d.GetStream().Write({1, 2, 3}, 0, 3)
                                    Threading.Thread.Sleep(500)
                                    d.GetStream().Write({4, 5}, 0, 2)
                                End Using
                                writer.Write("226 done" & vbCrLf)
                            End If
                            ' The first LIST sends no reply before the data, then "125" and "226"
                            ' in one Write. The second sends "150" first, two lines split by a
                            ' pause, and "226" alone.
                            If command.StartsWith("LIST") Then
                                lists += 1
                                If lists = 2 Then writer.Write("150 start" & vbCrLf)
                                Using d = data.AcceptTcpClient()
                                    ' 39 is the byte length of the line: 37 characters plus CR LF.
                                    d.GetStream().Write(Text.Encoding.ASCII.GetBytes("-rw-r--r-- 1 u g 5 Jan 01 10:00 a.bin" & vbCrLf), 0, 39)
                                    If lists = 2 Then
                                        Threading.Thread.Sleep(500)
                                        d.GetStream().Write(Text.Encoding.ASCII.GetBytes("-rw-r--r-- 1 u g 5 Jan 01 10:00 b.bin" & vbCrLf), 0, 39)
                                    End If
                                End Using
                                writer.Write(If(lists = 2, "", "125 start" & vbCrLf) & "226 done" & vbCrLf)
                            End If
                        Loop
                    Catch ex As IOException
                    End Try
                End Using
            End Sub)
        server.Start()
        ' The protocol class is driven directly, without a form, so every reply it reads comes
        ' from the thread above.
        Dim ftp As New FTPandMail.FtpFunctions("127.0.0.1", CType(control.LocalEndpoint, IPEndPoint).Port)
        Dim errors As New List(Of String)
        ' Any ErrorOccured event is recorded, and the test ends by requiring none.
        AddHandler ftp.ErrorOccured, Sub(code, message) errors.Add(message)
        ftp.IdVerify("", "")
        Dim listing = ftp.DirList()
        Dim pieces = ftp.DirList()
        Dim download = Path.Combine(NewFolder(), "a.bin")
        ' A size of 0 means the length is unknown. The file must then be read until the server
        ' closes the data connection.
        ftp.FtpGetFile("a.bin", download, 0)
        ' Join waits for the server loop to end, either when the client closes or after the 3 s
        ' timeout. The listeners are stopped and the assertions run only after that.
        server.Join()
        control.Stop()
        data.Stop()
        Assert.Contains("a.bin", listing)
        Assert.Contains("b.bin", pieces)
        Assert.Equal(New Byte() {1, 2, 3, 4, 5}, File.ReadAllBytes(download))
        Assert.Empty(errors)
    End Sub

    Private Shared Function StartMail(ByVal folder As String) As LoopbackServer
        ' The script receives the port, the folder where it stores each message, and one account
        ' with its password. The tests read 1.eml and 1.rcpt from that folder.
        Return New LoopbackServer("{servers}/smtp_server.py {port} " & folder & " me@127.0.0.1 secret")
    End Function

    Private Shared Sub SendFromMailFrm(ByVal m As FTPandMail.MailFrm, ByVal port As Integer, ByVal password As String)
        m.txtFrom.Text = "me@127.0.0.1"
        m.txtTo.Text = "you@127.0.0.1"
        m.txtCC.Text = "cc@127.0.0.1"
        m.txtBCC.Text = "hidden@127.0.0.1"
        m.txtSubject.Text = "Archive"
        ' The second body line starts with a dot. SMTP doubles such a dot in transit, and the
        ' stored message must still show the line with its single leading dot.
        m.txtBody.Text = "Here it is." & vbCrLf & ".a line with a dot"
        ' ToolBarButton2 starts the send, which opens the login form that OpenForm then finds.
        Click(m.ToolBar1, m.ToolBarButton2)
        Dim login = OpenForm(Of FTPandMail.MailLogin)()
        ' The login form starts with the bare host. The test appends `:port` so the send reaches
        ' the script on its free port.
        Assert.Equal("127.0.0.1", login.TextBox1.Text)
        login.TextBox1.Text = "127.0.0.1:" & port
        login.txtPass.Text = password
        login.Button1.PerformClick()
    End Sub

    <Fact>
    Public Sub MailFrmSendsTheMessageWithItsAttachmentAndKeepsTheHistory()
        Dim received = NewFolder(), attachment = Path.Combine(NewFolder(), "archive.zxc")
        Dim bytes = RandomBytes(50000)
        File.WriteAllBytes(attachment, bytes)
        Using srv = StartMail(received)
            Using m As New FTPandMail.MailFrm(attachment)
                SendFromMailFrm(m, srv.Port, "secret")
                ' 235 is the SMTP reply to a successful authentication, and it must show in the
                ' form's log box.
                Assert.Contains("235", m.TextBox1.Text)
                Assert.Contains("you@127.0.0.1", m.ComboBox2.Items.Cast(Of String)())
            End Using
        End Using
        ' The envelope must list the sender and then every recipient, including the blind copy,
        ' each exactly once.
        Assert.Equal({"me@127.0.0.1", "you@127.0.0.1", "cc@127.0.0.1", "hidden@127.0.0.1"}, File.ReadAllLines(Path.Combine(received, "1.rcpt")))
        Dim eml = File.ReadAllText(Path.Combine(received, "1.eml"))
        Assert.Contains("X-Mailer: Dalvania 1.1", eml)
        Assert.Contains("Subject: Archive", eml)
        Assert.Contains("multipart/mixed", eml)
        ' The blind-copy address goes into the envelope only, never into the stored headers.
        Assert.DoesNotContain("hidden@", eml)
        Assert.Contains(vbCrLf & ".a line with a dot", eml)
        Assert.Equal(bytes, Base64Part(eml, "filename=archive.zxc"))
        ' The recipient is also kept in the history file beside the test host, which Dispose
        ' removes afterwards.
        Assert.Contains("you@127.0.0.1", File.ReadAllLines(Path.Combine(Application.StartupPath, "MailHistoryTo.txt")))
    End Sub

    <Fact>
    Public Sub MailFrmShowsTheServersRefusalOfAWrongPassword()
        Dim received = NewFolder()
        Using srv = StartMail(received), watch As New ModalWatcher(), m As New FTPandMail.MailFrm()
            SendFromMailFrm(m, srv.Port, "wrong")
            ' The refusal arrives as a modal message, so the test polls until the watcher has
            ' caught at least one.
            Assert.True(WaitFor(Function() watch.Texts.Count > 0))
            ' 535 is the SMTP reply to failed authentication.
            Assert.Contains("535", watch.AllText)
            ' A refused login must leave the server folder without any stored message.
            Assert.Empty(Directory.GetFiles(received))
            ' Sent again from the same window, the message names each recipient once.
            SendFromMailFrm(m, srv.Port, "secret")
        End Using
        ' After the failed attempt and a good one, message 1 must still name each address once,
        ' not twice.
        Assert.Equal({"me@127.0.0.1", "you@127.0.0.1", "cc@127.0.0.1", "hidden@127.0.0.1"}, File.ReadAllLines(Path.Combine(received, "1.rcpt")))
    End Sub

    ''' <summary>
    ''' The page links a stylesheet, a script and an image in a subfolder. These are the resources
    ''' that the web archive and the complete-page save have to fetch.
    ''' </summary>
    Private Shared Function Site() As String
        Dim www = NewFolder()
        Directory.CreateDirectory(Path.Combine(www, "img"))
        File.WriteAllText(Path.Combine(www, "page.htm"), "<html><head><title>Test page</title><link rel=""stylesheet"" href=""s.css""></head>" &
                          "<body><h1>Hello</h1><p>Some <b>bold</b> text.</p><img src=""img/pic.png""><script src=""a.js""></script></body></html>")
        File.WriteAllText(Path.Combine(www, "s.css"), "body { color: red; }")
        File.WriteAllText(Path.Combine(www, "a.js"), "var a = 1;")
        File.WriteAllBytes(Path.Combine(www, "img", "pic.png"), RandomBytes(4000))
        Return www
    End Function

    Private Shared Function OpenHttp(ByVal url As String) As FTPandMail.HTTPFrm
        Dim h As New FTPandMail.HTTPFrm()
        h.Show()
        h.UrlTextBox.Text = url
        Return h
    End Function

    <Fact>
    Public Sub HttpFrmDownloadsAFileAndKeepsTheUrlHistory()
        ' A GUID in the name keeps this download from meeting any other file in the host
        ' directory, where the form saves it.
        Dim www = NewFolder(), name = "dl-" & Guid.NewGuid().ToString("N") & ".bin"
        Dim bytes = RandomBytes(200000)
        File.WriteAllBytes(Path.Combine(www, name), bytes)
        Dim saved = AppDomain.CurrentDomain.BaseDirectory & name
        Dim history = Path.Combine(Application.StartupPath, "HTTPHistory.txt")
        ' The history is deleted first, so the later assertion proves this run wrote the URL.
        File.Delete(history)
        Using srv As New LoopbackServer("-m http.server {port} --bind 127.0.0.1 -d " & www)
            Dim url = "http://127.0.0.1:" & srv.Port & "/" & name
            Using h = OpenHttp(url)
                ' ToolBarButton6 starts the download.
                Click(h.ToolBar1, h.ToolBarButton6)
                Assert.Equal(bytes, File.ReadAllBytes(saved))
                ' The progress control must end at 100 once the transfer completes.
                Assert.Equal(100, h.AxUserControl11.Value)
                Assert.Contains(url, h.ComboBox1.Items.Cast(Of String)())
                h.Close()
            End Using
            File.Delete(saved)
            ' The history is read after Close, since by then the form has written it.
            Assert.Contains(url, File.ReadAllLines(history))
            ' The form opened on an address keeps the earlier history, and the next form lists it.
            Using h As New FTPandMail.HTTPFrm("http://127.0.0.1/other", False)
                h.Show()
                h.Close()
            End Using
            Using h As New FTPandMail.HTTPFrm()
                Assert.Contains(url, h.ComboBox1.Items.Cast(Of String)())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub HttpFrmViewsThePageAsTextRemovesTagsSavesAsTextAndPreviews()
        Using srv As New LoopbackServer("-m http.server {port} --bind 127.0.0.1 -d " & Site())
            Using h = OpenHttp("http://127.0.0.1:" & srv.Port & "/page.htm")
                ' ToolBarButton4 shows the page as plain text, so no "<" may remain.
                Click(h.ToolBar1, h.ToolBarButton4)
                Assert.Contains("Some bold text.", h.RichTextBox1.Text)
                Assert.DoesNotContain("<", h.RichTextBox1.Text)
                ' TextBox1 holds the path of a file the form wrote; it is deleted so nothing is
                ' left behind.
                File.Delete(h.TextBox1.Text)

                ' MenuItem5 shows the source with its tags, and ToolBarButton14 then strips them
                ' again.
                h.MenuItem5.PerformClick()
                Assert.Contains("<b>bold</b>", h.RichTextBox1.Text)
                File.Delete(h.TextBox1.Text)
                Click(h.ToolBar2, h.ToolBarButton14)
                Assert.Contains("Some bold text.", h.RichTextBox1.Text)
                Assert.DoesNotContain("<", h.RichTextBox1.Text)

                Dim saved = Path.Combine(NewFolder(), "page.txt")
                Dim previewed As Boolean
                ' The preview dialog is closed from the handler, and the flag records that it
                ' appeared at all.
                Using driver = New JobDriver(saved).On(Of PrintPreviewDialog)(Sub(f)
                                                                                 previewed = True
                                                                                 f.Close()
                                                                             End Sub)
                    ' ToolBarButton12 saves the text to the chosen file, and ToolBarButton8 opens
                    ' the print preview.
                    Click(h.ToolBar2, h.ToolBarButton12)
                    Click(h.ToolBar2, h.ToolBarButton8)
                    Assert.True(previewed)
                    Assert.DoesNotContain("error occurred", driver.AllText)
                End Using
                ' The saved file is normalised to LF line ends with trailing whitespace trimmed,
                ' so it can be compared with the RichTextBox text, which uses LF.
                Assert.Equal(h.RichTextBox1.Text, File.ReadAllText(saved).Replace(vbCrLf, vbLf).TrimEnd())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub HttpFrmSavesTheWebArchiveAndTheCompletePage()
        Dim www = Site()
        Using srv As New LoopbackServer("-m http.server {port} --bind 127.0.0.1 -d " & www)
            Dim root = "http://127.0.0.1:" & srv.Port & "/"
            Using h = OpenHttp(root & "page.htm")
                h.MenuItem9.PerformClick()
                Dim mht = File.ReadAllText(h.TextBox1.Text)
                Assert.Contains("multipart/related", mht)
                ' The image part is found by its Content-Location and base64-decoded, and must
                ' match the served PNG byte for byte.
                Assert.Equal(File.ReadAllBytes(Path.Combine(www, "img", "pic.png")), Base64Part(mht, "Content-Location: " & root & "img/pic.png"))
                Assert.Contains("Content-Location: " & root & "s.css", mht)
                Assert.Contains("multipart/related", h.RichTextBox1.Text)
                File.Delete(h.TextBox1.Text)
                ' The archive save also leaves a "<name>_files" folder. ChangeExtension with
                ' Nothing strips the extension to build that folder's path.
                Directory.Delete(Path.ChangeExtension(h.TextBox1.Text, Nothing) & "_files", True)

                ' MenuItem3 saves the complete page. Its image reference is rewritten to the copy
                ' in page_files, and that copy must match the original bytes.
                h.MenuItem3.PerformClick()
                Dim page = h.TextBox1.Text
                Assert.Contains("src=""page_files/pic.png""", File.ReadAllText(page))
                Assert.Equal(File.ReadAllBytes(Path.Combine(www, "img", "pic.png")), File.ReadAllBytes(Path.Combine(Path.GetDirectoryName(page), "page_files", "pic.png")))
                File.Delete(page)
                Directory.Delete(Path.Combine(Path.GetDirectoryName(page), "page_files"), True)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub HttpFrmPassesTheAuthenticationAndProxyOptions()
        Dim www = NewFolder(), name = "auth-" & Guid.NewGuid().ToString("N") & ".bin"
        Dim bytes = RandomBytes(1000)
        File.WriteAllBytes(Path.Combine(www, name), bytes)
        Dim saved = AppDomain.CurrentDomain.BaseDirectory & name
        ' One script runs twice: as a site that wants "web"/"pass" and as a proxy that wants
        ' "px"/"pxpass".
        Using site As New LoopbackServer("{servers}/http_auth_server.py auth {port} " & www & " web pass"),
              proxy As New LoopbackServer("{servers}/http_auth_server.py proxy {port} " & www & " px pxpass"),
              h = OpenHttp("http://127.0.0.1:" & site.Port & "/" & name)
            Click(h.ToolBar1, h.ToolBarButton6)
            ' Without credentials the site answers 401, and the form's trace has to show it.
            Assert.Contains("401", h.TxtTrace.Text)

            h.AuthCheckBox.Checked = True
            h.AuthUserTextBox.Text = "web"
            h.AuthPasswordTextBox.Text = "pass"
            h.ProxyUrlTextBox.Text = "http://127.0.0.1:" & proxy.Port
            h.ProxyUserTextBox.Text = "px"
            h.ProxyPasswordTextBox.Text = "pxpass"
            ' The download only succeeds if the site login and the proxy address and login are all
            ' passed on.
            Click(h.ToolBar1, h.ToolBarButton6)
            Assert.Equal(bytes, File.ReadAllBytes(saved))
            File.Delete(saved)
        End Using
    End Sub
End Class
