Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' FTP client window over FtpFunctions: connect, list the remote folder, upload, download, make and remove
''' folders, rename, delete; the commands and the server's replies go to the log.
''' </summary>
Public Class FtpTransfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning this WithEvents field hooks the handlers below for server calls, replies, errors
    ''' and progress. Nothing means no session, and btnConnect_Click assigns it only after the
    ''' connection is up.
    ''' </summary>
    Private WithEvents Ftp As FtpFunctions
    ''' <summary>
    ''' Set to False before each call that can fail, and set to True by Ftp_ErrorOccured. It is read
    ''' right after the call returns, so it counts only errors raised while that call ran.
    ''' </summary>
    Private Failed As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The form starts disconnected, so every action button except Connect and Browse is off
        ' until a login succeeds. The other handlers can then use Ftp without checking for
        ' Nothing.
        SetConnected(False)
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        Try
            ' Any old session is closed and the form reset first, so a failed attempt leaves the
            ' form disconnected and never half-connected.
            If Not Ftp Is Nothing Then Ftp.Close()
            Ftp = Nothing
            SetConnected(False)
            Log("Connecting to " & txtHost.Text.Trim & ":" & txtPort.Text.Trim)
            ' CInt throws on a port that is not a number, and the Catch below logs the message.
            Dim f As New FtpFunctions(txtHost.Text.Trim, CInt(txtPort.Text))
            If Not f.Connected Then
                Log("Could not connect to " & txtHost.Text.Trim & ":" & txtPort.Text.Trim)
                Exit Sub
            End If
            Ftp = f
            ' The greeting came before the events were attached
            Log(Ftp.FTPResponse.TrimEnd)
            Failed = False
            ' If the login raises ErrorOccured, Failed is set; the session is then closed and the
            ' buttons stay disabled.
            Ftp.IdVerify(txtUser.Text.Trim, txtPassword.Text)
            If Failed Then
                Ftp.Close()
                Ftp = Nothing
                Exit Sub
            End If
            SetConnected(True)
            RefreshList()
        Catch ex As Exception
            Log(ex.Message)
        End Try
    End Sub

    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click
        If Not Ftp Is Nothing Then Ftp.Close()
        Ftp = Nothing
        SetConnected(False)
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshList()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim dlg As New OpenFileDialog
        dlg.CheckFileExists = False
        dlg.Title = "Local file to upload, or to download to"
        If dlg.ShowDialog = DialogResult.OK Then txtLocal.Text = dlg.FileName
    End Sub

    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        ' An empty path opens the Browse dialog first. If that is cancelled, the path stays empty
        ' and fails the File.Exists check below.
        If txtLocal.Text.Trim = String.Empty Then btnBrowse.PerformClick()
        Dim local As String = txtLocal.Text.Trim
        If Not File.Exists(local) Then
            Log("Choose an existing local file to upload")
            Exit Sub
        End If
        Failed = False
        ' Only the file name is used remotely, so C:\data\a.txt uploads into the current remote
        ' folder as a.txt.
        Ftp.FtpPutFile(local, Path.GetFileName(local), FileLen(local))
        If Not Failed Then Log("Uploaded " & local)
        RefreshList()
    End Sub

    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        Dim item As ListViewItem = SelectedItem(False)
        If item Is Nothing Then Exit Sub
        Dim dest As String = txtLocal.Text.Trim
        ' An empty path asks where to save, with the remote name filled in. An existing folder
        ' gets the name appended, so C:\in with a.txt gives C:\in\a.txt. Any other text is used as
        ' the full target file path.
        If dest = String.Empty Then
            Dim dlg As New SaveFileDialog
            dlg.FileName = item.Text
            If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
            dest = dlg.FileName
        ElseIf Directory.Exists(dest) Then
            dest = Path.Combine(dest, item.Text)
        End If
        Failed = False
        pbTransfer.Value = 0
        ' The expected size comes from the Size column, which RefreshList fills with digits for
        ' file rows.
        Ftp.FtpGetFile(item.Text, dest, CLng(item.SubItems(1).Text))
        If Not Failed Then Log("Downloaded " & item.Text & " to " & dest)
    End Sub

    Private Sub btnMakeFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMakeFolder.Click
        If txtName.Text.Trim = String.Empty Then
            Log("Type the new folder's name in Name")
            Exit Sub
        End If
        Report(Ftp.FolderOp(txtName.Text.Trim, True), "Make folder " & txtName.Text.Trim)
    End Sub

    Private Sub btnRemoveFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveFolder.Click
        Dim item As ListViewItem = SelectedItem(True)
        If Not item Is Nothing Then Report(Ftp.FolderOp(item.Text, False), "Remove folder " & item.Text)
    End Sub

    Private Sub btnRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRename.Click
        ' Unlike Delete and Remove folder, Rename accepts a file or a folder row.
        If lvRemote.SelectedItems.Count = 0 Or txtName.Text.Trim = String.Empty Then
            Log("Select an item and type its new name in Name")
            Exit Sub
        End If
        Dim item As ListViewItem = lvRemote.SelectedItems(0)
        Report(Ftp.RenameFile(item.Text, txtName.Text.Trim), "Rename " & item.Text & " to " & txtName.Text.Trim)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim item As ListViewItem = SelectedItem(False)
        If Not item Is Nothing Then Report(Ftp.DeleteFile(item.Text), "Delete " & item.Text)
    End Sub

    Private Sub lvRemote_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvRemote.DoubleClick
        If lvRemote.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = lvRemote.SelectedItems(0)
        ' Only folder rows navigate. The ".." row that RefreshList adds is typed Folder and is
        ' sent as CDUP.
        If item.SubItems(2).Text <> "Folder" Then Exit Sub
        If item.Text = ".." Then
            Ftp.FtpCommand("CDUP")
        Else
            Ftp.FtpCommand("CWD " & item.Text)
        End If
        RefreshList()
    End Sub

    Private Sub FtpTransfer_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not Ftp Is Nothing Then Ftp.Close()
    End Sub

    Private Sub Ftp_ServerCalled(ByVal CallMsg As String) Handles Ftp.ServerCalled
        ' The password is masked before logging, so "PASS secret" appears as "> PASS ****".
        If CallMsg.StartsWith("PASS ") Then CallMsg = "PASS ****"
        Log("> " & CallMsg.TrimEnd)
    End Sub

    Private Sub Ftp_ServerReplied(ByVal ServerReply As String) Handles Ftp.ServerReplied
        Log(ServerReply.TrimEnd)
    End Sub

    Private Sub Ftp_ErrorOccured(ByVal ErrorCode As Integer, ByVal ErrMessage As String) Handles Ftp.ErrorOccured
        Failed = True
        Log("Error " & ErrorCode & ": " & ErrMessage)
    End Sub

    Private Sub Ftp_Transferring(ByVal intTransferred As Integer, ByVal intTotalFile As Integer) Handles Ftp.Transferring
        ' The product is taken in Long, because 30,000,000 transferred bytes times 100 would
        ' overflow Integer. For example, 300 of 1,200 gives 25. A zero total is skipped to avoid
        ' dividing by zero, and the value is capped at 100.
        If intTotalFile > 0 Then pbTransfer.Value = Math.Min(100, CInt(intTransferred * 100L \ intTotalFile))
    End Sub

    ' The selected remote item, if it is a folder (Folder = True) or a file (Folder = False)
    Private Function SelectedItem(ByVal Folder As Boolean) As ListViewItem
        If lvRemote.SelectedItems.Count > 0 Then
            Dim item As ListViewItem = lvRemote.SelectedItems(0)
            ' The row's Folder flag must equal the request, and ".." is never accepted, so a file
            ' row fails SelectedItem(True).
            If (item.SubItems(2).Text = "Folder") = Folder And item.Text <> ".." Then Return item
        End If
        If Folder Then Log("Select a remote folder") Else Log("Select a remote file")
        Return Nothing
    End Function

    Private Sub Report(ByVal Done As Boolean, ByVal What As String)
        ' Every folder, rename and delete action refreshes the list, whether it succeeded or not.
        If Done Then Log(What & ": done") Else Log(What & ": failed")
        RefreshList()
    End Sub

    ' Fills the list from the server's LIST reply (Unix or DOS style lines)
    Private Sub RefreshList()
        ' The list is cleared even with no session, which leaves it empty after a disconnect.
        lvRemote.Items.Clear()
        If Ftp Is Nothing Then Exit Sub
        ' Reading FTPResponse empties the replies kept since the last listing
        Dim kept As String = Ftp.FTPResponse
        Dim reply As String = Ftp.FtpCommand("PWD")
        ' A reply such as 257 "/pub" is current directory splits on the quote mark into three
        ' parts, and part 1 is /pub.
        If Not reply Is Nothing AndAlso reply.StartsWith("257") AndAlso reply.IndexOf("""") > 0 Then
            lblRemote.Text = "Remote folder: " & reply.Split(""""c)(1)
        End If
        ' The ".." row is always added first, even at the server root.
        lvRemote.Items.Add(New ListViewItem(New String() {"..", "", "Folder", ""}))
        Dim listing As String = Ftp.DirList()
        If listing Is Nothing Then Exit Sub
        ' Groups: 1 is the type letter, 2 the size, 3 the date, 4 the name. For example,
        ' "drwxr-xr-x 2 ftp ftp 4096 Jan 5 12:30 docs" gives a Folder named docs with size 4096.
        Dim unix As New Regex("^([-dl])\S+\s+\d+\s+\S+\s+\S+\s+(\d+)\s+(\w{3}\s+\d{1,2}\s+[\d:]{4,5})\s+(.+)$")
        ' For example, "01-05-24 12:30PM <DIR> docs" gives a Folder, and "01-05-24 12:30PM 512
        ' a.txt" gives a 512 byte File.
        Dim dos As New Regex("^(\d{2}-\d{2}-\d{2,4}\s+\d{1,2}:\d{2}[AP]M)\s+(<DIR>|\d+)\s+(.+)$")
        Dim line As String
        ' Splitting on LF and trimming CR handles both line endings. Lines matching neither
        ' pattern, such as a "total 12" header, are skipped.
        For Each line In listing.Split(Chr(10))
            line = line.TrimEnd(Chr(13))
            Dim m As Match = unix.Match(line)
            If m.Success Then
                Dim name As String = m.Groups(4).Value
                ' A link shown as "cur -> v2" keeps only "cur". It is listed as a File, because
                ' only "d" gives Folder.
                If m.Groups(1).Value = "l" And name.IndexOf(" -> ") > 0 Then name = name.Substring(0, name.IndexOf(" -> "))
                If name <> "." And name <> ".." Then
                    lvRemote.Items.Add(New ListViewItem(New String() {name, m.Groups(2).Value, IIf(m.Groups(1).Value = "d", "Folder", "File"), m.Groups(3).Value}))
                End If
            Else
                m = dos.Match(line)
                If m.Success Then
                    If m.Groups(2).Value = "<DIR>" Then
                        ' Folder rows get size "0", so the Size column always holds digits.
                        lvRemote.Items.Add(New ListViewItem(New String() {m.Groups(3).Value, "0", "Folder", m.Groups(1).Value}))
                    Else
                        lvRemote.Items.Add(New ListViewItem(New String() {m.Groups(3).Value, m.Groups(2).Value, "File", m.Groups(1).Value}))
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Connect and Browse are not switched here and stay enabled in both states.
    ''' </summary>
    Private Sub SetConnected(ByVal Connected As Boolean)
        btnDisconnect.Enabled = Connected
        btnRefresh.Enabled = Connected
        btnUpload.Enabled = Connected
        btnDownload.Enabled = Connected
        btnMakeFolder.Enabled = Connected
        btnRemoveFolder.Enabled = Connected
        btnRename.Enabled = Connected
        btnDelete.Enabled = Connected
        If Not Connected Then
            lvRemote.Items.Clear()
            lblRemote.Text = "Remote folder:"
        End If
    End Sub

    Private Sub Log(ByVal Text As String)
        ' CRLF is first turned into LF, then every LF into CRLF, so "a CRLF b LF c" becomes three
        ' CRLF-separated lines without doubled breaks. The text box needs CRLF to show line
        ' breaks.
        txtLog.AppendText(Text.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf) & vbCrLf)
    End Sub

#Region " Windows Form Designer generated code "

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtLocal As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnDisconnect As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnUpload As System.Windows.Forms.Button
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents btnMakeFolder As System.Windows.Forms.Button
    Friend WithEvents btnRemoveFolder As System.Windows.Forms.Button
    Friend WithEvents btnRename As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lblRemote As System.Windows.Forms.Label
    ''' <summary>
    ''' Its columns are Name, Size, Type and Modified in that order. The SubItems(1) and SubItems(2)
    ''' lookups above depend on this order.
    ''' </summary>
    Friend WithEvents lvRemote As System.Windows.Forms.ListView
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents pbTransfer As System.Windows.Forms.ProgressBar

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtHost = New System.Windows.Forms.TextBox
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtLocal = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.btnConnect = New System.Windows.Forms.Button
        Me.btnDisconnect = New System.Windows.Forms.Button
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.btnUpload = New System.Windows.Forms.Button
        Me.btnDownload = New System.Windows.Forms.Button
        Me.btnMakeFolder = New System.Windows.Forms.Button
        Me.btnRemoveFolder = New System.Windows.Forms.Button
        Me.btnRename = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.lblRemote = New System.Windows.Forms.Label
        Me.lvRemote = New System.Windows.Forms.ListView
        Me.txtLog = New System.Windows.Forms.TextBox
        Me.pbTransfer = New System.Windows.Forms.ProgressBar
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txtHost, Me.Label2, Me.txtPort, Me.Label3, Me.txtUser, Me.Label4, Me.txtPassword, Me.btnConnect, Me.btnDisconnect, Me.Label5, Me.txtLocal, Me.btnBrowse, Me.Label6, Me.txtName, Me.btnUpload, Me.btnDownload, Me.btnMakeFolder, Me.btnRemoveFolder, Me.btnRename, Me.btnDelete, Me.btnRefresh})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(760, 100)
        Me.Label1.Text = "Host"
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Size = New System.Drawing.Size(36, 16)
        Me.txtHost.Location = New System.Drawing.Point(46, 8)
        Me.txtHost.Size = New System.Drawing.Size(150, 20)
        Me.Label2.Text = "Port"
        Me.Label2.Location = New System.Drawing.Point(204, 11)
        Me.Label2.Size = New System.Drawing.Size(30, 16)
        Me.txtPort.Text = "21"
        Me.txtPort.Location = New System.Drawing.Point(236, 8)
        Me.txtPort.Size = New System.Drawing.Size(50, 20)
        Me.Label3.Text = "User"
        Me.Label3.Location = New System.Drawing.Point(294, 11)
        Me.Label3.Size = New System.Drawing.Size(32, 16)
        Me.txtUser.Location = New System.Drawing.Point(328, 8)
        Me.txtUser.Size = New System.Drawing.Size(100, 20)
        Me.Label4.Text = "Password"
        Me.Label4.Location = New System.Drawing.Point(436, 11)
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.txtPassword.PasswordChar = "*"c
        Me.txtPassword.Location = New System.Drawing.Point(494, 8)
        Me.txtPassword.Size = New System.Drawing.Size(100, 20)
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.Location = New System.Drawing.Point(602, 6)
        Me.btnConnect.Size = New System.Drawing.Size(75, 24)
        Me.btnDisconnect.Text = "Disconnect"
        Me.btnDisconnect.Location = New System.Drawing.Point(680, 6)
        Me.btnDisconnect.Size = New System.Drawing.Size(75, 24)
        Me.Label5.Text = "Local file"
        Me.Label5.Location = New System.Drawing.Point(8, 41)
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.txtLocal.Location = New System.Drawing.Point(66, 38)
        Me.txtLocal.Size = New System.Drawing.Size(340, 20)
        Me.btnBrowse.Text = "Browse..."
        Me.btnBrowse.Location = New System.Drawing.Point(410, 36)
        Me.btnBrowse.Size = New System.Drawing.Size(75, 24)
        Me.Label6.Text = "Name"
        Me.Label6.Location = New System.Drawing.Point(494, 41)
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.txtName.Location = New System.Drawing.Point(536, 38)
        Me.txtName.Size = New System.Drawing.Size(219, 20)
        Me.btnUpload.Text = "Upload"
        Me.btnUpload.Location = New System.Drawing.Point(8, 68)
        Me.btnDownload.Text = "Download"
        Me.btnDownload.Location = New System.Drawing.Point(112, 68)
        Me.btnMakeFolder.Text = "Make folder"
        Me.btnMakeFolder.Location = New System.Drawing.Point(216, 68)
        Me.btnRemoveFolder.Text = "Remove folder"
        Me.btnRemoveFolder.Location = New System.Drawing.Point(320, 68)
        Me.btnRename.Text = "Rename"
        Me.btnRename.Location = New System.Drawing.Point(424, 68)
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.Location = New System.Drawing.Point(528, 68)
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.Location = New System.Drawing.Point(632, 68)
        For Each b As Button In New Button() {Me.btnUpload, Me.btnDownload, Me.btnMakeFolder, Me.btnRemoveFolder, Me.btnRename, Me.btnDelete, Me.btnRefresh}
            b.Size = New System.Drawing.Size(100, 24)
        Next
        '
        'lblRemote
        '
        Me.lblRemote.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblRemote.Size = New System.Drawing.Size(760, 18)
        Me.lblRemote.Text = "Remote folder:"
        '
        'lvRemote
        '
        Me.lvRemote.Columns.Add("Name", 300, HorizontalAlignment.Left)
        Me.lvRemote.Columns.Add("Size", 100, HorizontalAlignment.Right)
        Me.lvRemote.Columns.Add("Type", 80, HorizontalAlignment.Left)
        Me.lvRemote.Columns.Add("Modified", 140, HorizontalAlignment.Left)
        Me.lvRemote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvRemote.FullRowSelect = True
        Me.lvRemote.HideSelection = False
        Me.lvRemote.MultiSelect = False
        Me.lvRemote.View = System.Windows.Forms.View.Details
        '
        'txtLog
        '
        Me.txtLog.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtLog.Multiline = True
        Me.txtLog.ReadOnly = True
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(760, 150)
        '
        'pbTransfer
        '
        Me.pbTransfer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pbTransfer.Size = New System.Drawing.Size(760, 16)
        '
        'FtpTransfer
        '
        Me.ClientSize = New System.Drawing.Size(760, 520)
        Me.Controls.Add(Me.lvRemote)
        Me.Controls.Add(Me.lblRemote)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pbTransfer)
        Me.Controls.Add(Me.txtLog)
        Me.Name = "FtpTransfer"
        Me.Text = "Dalvania FTP transfer"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

#End Region

End Class
