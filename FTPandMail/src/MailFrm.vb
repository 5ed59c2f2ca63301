' Composes an e-mail with file attachments, sends it over SMTP through DotNetOpenMail, and keeps a
' history of used addresses in two text files next to the executable. The constructors fill the
' attachment list and load both histories into the combo boxes. The Send button validates From and
' To, rebuilds EmMessage, reads every listed file into memory and opens a MailLogin dialog. That
' dialog's PasswordOK event supplies the user, password and server, and the mail is sent from
' there. After a successful send, the addresses are merged into the FromHistory and ToHistory
' arrays, which mirror the combos and are rewritten to disk.
Imports System.IO
Partial Public Class MailFrm

    ''' <summary>
    ''' Hooks the context menu to the first toolbar button's drop-down, so the attachment commands
    ''' can be reached from the toolbar as well as by right-clicking the list.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        EmMessage = New DotNetOpenMail.EmailMessage
        Me.ToolBar1.Buttons(0).DropDownMenu = Me.ContextMenu1
        LoadHistoryFrom()
        LoadHistoryTo()
    End Sub

    ''' <summary>
    ''' The path is only listed here; the file is not opened until Send reads it, so a missing file
    ''' is reported at that point.
    ''' </summary>
    Public Sub New(ByVal FileNames As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        EmMessage = New DotNetOpenMail.EmailMessage
        lstAttachments.Items.Add(FileNames)
        Me.ToolBar1.Buttons(0).DropDownMenu = Me.ContextMenu1
        LoadHistoryFrom()
        LoadHistoryTo()
    End Sub
    ''' <summary>
    ''' Paths are added in array order with no duplicate check; a Nothing array throws on its
    ''' Length.
    ''' </summary>
    Public Sub New(ByVal FileNames() As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        EmMessage = New DotNetOpenMail.EmailMessage
        Dim i As Integer
        For i = 0 To FileNames.Length - 1
            lstAttachments.Items.Add(FileNames(i))
        Next
        Me.ToolBar1.Buttons(0).DropDownMenu = Me.ContextMenu1
        LoadHistoryFrom()
        LoadHistoryTo()
    End Sub

    ''' <summary>
    ''' Rebuilt at every Send, so the instance made by a constructor is replaced before anything is
    ''' sent.
    ''' </summary>
    Private EmMessage As DotNetOpenMail.EmailMessage
    ''' <summary>
    ''' Starts with one Nothing slot; VB treats Nothing as equal to String.Empty, so the save step
    ''' drops that placeholder if the file never filled it.
    ''' </summary>
    Private FromHistory(0) As String
    Private ToHistory(0) As String

    ''' <summary>
    ''' WithEvents rebinds the log handlers each time PasswordOK assigns a new server object.
    ''' </summary>
    Private WithEvents SMTPSrv As DotNetOpenMail.SmtpServer
    ''' <summary>
    ''' A new dialog is created per Send; WithEvents moves the PasswordOK binding to the newest one.
    ''' </summary>
    Private WithEvents SmtpLog As MailLogin


    ''' <summary>
    ''' Checks only that a dot and an at sign appear somewhere: "a.b@c" passes, while "user@host"
    ''' fails for lacking a dot. It signals failure by throwing, which the caller catches.
    ''' </summary>
    Private Sub ValidateEmailAddress(ByVal txt As TextBox)
        If txt.TextLength = 0 Then
            Throw New System.Exception("Email address is a required field")
        Else
            If txt.Text.IndexOf(".") = -1 Or txt.Text.IndexOf("@") = -1 Then
                Throw New System.Exception("E-mail address must be valid e-mail address format." & Chr(13) & "For example 'someone@microsoft.com'")
            End If
        End If
    End Sub

    Private Sub AddFileAttach(ByVal FileName As String)

        Dim File As New System.IO.FileInfo(FileName)
        Dim fileAttachment As New DotNetOpenMail.FileAttachment(File)
        fileAttachment.Encoding = DotNetOpenMail.Encoding.EncodingType.Base64
        fileAttachment.ContentType = "Application/octet-stream"
        EmMessage.AddRelatedAttachment(fileAttachment)

    End Sub

    Private Sub SmtpLog_PasswordCancel() Handles SmtpLog.PasswordCancel

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case e.Button.Tag
            Case 1 'Send
                Try
                    ' The exception text is discarded; the user sees only the invalid field
                    ' highlighted, and nothing is sent.
                    ValidateEmailAddress(txtFrom)
                Catch ex As System.Exception
                    txtFrom.Select(0, txtFrom.Text.Length)
                    Exit Sub
                End Try
                Try
                    ValidateEmailAddress(txtTo)
                Catch ex As System.Exception
                    txtTo.Select(0, txtTo.Text.Length)
                    Exit Sub
                End Try

                ' Each send builds its message afresh, so a resend doesn't repeat recipients or files.
                EmMessage = New DotNetOpenMail.EmailMessage
                ' Each of To, CC and BCC is passed as one trimmed string, so the box's whole
                ' content becomes a single address entry.
                EmMessage.FromAddress = New DotNetOpenMail.EmailAddress(txtFrom.Text.Trim)
                EmMessage.AddToAddress(txtTo.Text.Trim)

                If txtCC.Text.Trim.Length > 0 Then EmMessage.AddCcAddress(txtCC.Text.Trim)
                If txtBCC.Text.Trim.Length > 0 Then EmMessage.AddBccAddress(txtBCC.Text.Trim)

                EmMessage.Subject = txtSubject.Text.Trim
                EmMessage.ContentType = "multipart/mixed"
                EmMessage.XMailer = "Dalvania 1.1"

                EmMessage.TextPart = New DotNetOpenMail.TextAttachment(txtBody.Text)
                Dim i As Long
                Try
                ' Each file is read whole into a byte array sized from its length, for example a
                ' 10-byte file gives Attach(9), which is ten bytes. Any failure, such as a missing
                ' or locked file, shows the message and abandons the send before the login dialog
                ' opens.
                For i = 0 To lstAttachments.Items.Count - 1
                    Dim Files As New System.IO.FileStream(lstAttachments.Items(i), System.IO.FileMode.Open)
                    Dim Attach(Files.Length - 1) As Byte
                    Files.Read(Attach, 0, Files.Length)
                    Files.Close()
                    Dim fileAttachment As New DotNetOpenMail.FileAttachment(Attach)
                    fileAttachment.Encoding = DotNetOpenMail.Encoding.EncodingType.Base64
                    ' Only the name part is kept, so the recipient sees "report.doc" rather than
                    ' the sender's full path.
                    fileAttachment.FileName = System.IO.Path.GetFileName(lstAttachments.Items(i))
                    EmMessage.AddMixedAttachment(fileAttachment)
                Next i
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try

                ' The From address is handed to the dialog; sending happens only when it raises
                ' PasswordOK. A cancel does nothing, and the built message waits until the next
                ' Send replaces it.
                SmtpLog = New MailLogin(txtFrom.Text.Trim)
                SmtpLog.Show()
            Case 2
                Me.Close()
        End Select

    End Sub

    ''' <summary>
    ''' The server comes from the dialog, not the form. History is updated only if Send returns
    ''' without throwing; any error shows its message and leaves both history arrays and files
    ''' unchanged.
    ''' </summary>
    Private Sub SmtpLog_PasswordOK(ByVal User As String, ByVal Pass As String, ByVal server As String) Handles SmtpLog.PasswordOK
        Try
            Application.DoEvents()
            Me.SMTPSrv = New DotNetOpenMail.SmtpServer(server)

            Application.DoEvents()
            Me.SMTPSrv.SmtpAuthToken = New DotNetOpenMail.SmtpAuth.SmtpAuthToken(User, Pass)
            EmMessage.Send(Me.SMTPSrv)
            AddAddress(txtFrom.Text)
            AddAddressTo(txtTo.Text)
            AddAddressTo(txtCC.Text)
            AddAddressTo(txtBCC.Text)
            SaveAdress()
            SaveAdresTo()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Both SMTP log events append their message to TextBox1 as a CR LF terminated line, giving a
    ''' running transcript of the session.
    ''' </summary>
    Private Sub SMTPSrv_LogSmtpCompleted(ByVal logMessage As DotNetOpenMail.Logging.LogMessage) Handles SMTPSrv.LogSmtpCompleted
        TextBox1.AppendText(logMessage.Message + Chr(13) + Chr(10))
    End Sub

    Private Sub SMTPSrv_LogSmtpReceive(ByVal logMessage As DotNetOpenMail.Logging.LogMessage) Handles SMTPSrv.LogSmtpReceive
        TextBox1.AppendText(logMessage.Message + Chr(13) + Chr(10))
    End Sub

    ''' <summary>
    ''' Shows the same context menu as the toolbar drop-down, at the pointer position relative to
    ''' the list.
    ''' </summary>
    Private Sub lstAttachments_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstAttachments.MouseUp
        If e.Button = MouseButtons.Right Then
            Me.ContextMenu1.Show(lstAttachments, New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Items.Remove removes the first item equal to the selection, so with duplicate paths it
        ' can remove an earlier copy rather than the highlighted one.
        If Me.lstAttachments.SelectedIndex > -1 Then Me.lstAttachments.Items.Remove(Me.lstAttachments.SelectedItem)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.lstAttachments.Items.Clear()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try
            ' Opens the selected file with whatever program the shell associates with it; errors
            ' such as a deleted file are shown in a message box.
            If Me.lstAttachments.SelectedIndex > -1 Then System.Diagnostics.Process.Start(Me.lstAttachments.SelectedItem)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Double-clicking the list opens a multi-select file dialog starting in the user's documents
    ''' folder; each chosen path is appended, duplicates included.
    ''' </summary>
    Private Sub lstAttachments_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAttachments.DoubleClick
        Dim OpenFDlg As New OpenFileDialog
        With OpenFDlg
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            .Filter = "All Files (*.*)|*.*|HTML Files (*.htm;*.html)|*.htm|Microsoft Mail Documents (*.msg)|*.msg|Word Documents (*.doc)|*.doc|Excel Files(*.xl*)|*.xl*|Excel Worksheets (*.xls)|*.xls|Excel Charts (*.xlc)|*.xlc|PowerPoint Presentations (*.ppt)|*.ppt|Text Files (*.txt)|*.txt"
            .FilterIndex = 0
            .Multiselect = True
            If .ShowDialog = DialogResult.OK Then
                Dim i As Integer
                For i = 0 To .FileNames.Length - 1
                    Me.lstAttachments.Items.Add(.FileNames(i))
                Next i
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same behaviour as double-clicking the list, reached from the menu.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim OpenFDlg As New OpenFileDialog
        With OpenFDlg
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            .Filter = "All Files (*.*)|*.*|HTML Files (*.htm;*.html)|*.htm|Microsoft Mail Documents (*.msg)|*.msg|Word Documents (*.doc)|*.doc|Excel Files(*.xl*)|*.xl*|Excel Worksheets (*.xls)|*.xls|Excel Charts (*.xlc)|*.xlc|PowerPoint Presentations (*.ppt)|*.ppt|Text Files (*.txt)|*.txt"
            .FilterIndex = 0
            .Multiselect = True
            If .ShowDialog = DialogResult.OK Then
                Dim i As Integer
                For i = 0 To .FileNames.Length - 1
                    Me.lstAttachments.Items.Add(.FileNames(i))
                Next i
            End If
        End With
    End Sub

    Private Sub LoadHistoryFrom()
        Dim FileName As String

        Try
            FileName = Application.StartupPath & "\MailHistoryFrom.txt"
            If (System.IO.File.Exists(FileName) = True) Then


                Dim sr As System.IO.StreamReader = New System.IO.StreamReader(FileName)
                Dim Line As String = sr.ReadLine()

                Dim count As Long = 0
                ' Index 0 is written from the first line, replacing the Nothing placeholder from
                ' the field declaration.
                ReDim Preserve FromHistory(count)
                FromHistory(count) = Line
                ComboBox1.Items.Add(Line)

                Do While Line <> String.Empty
                    Line = sr.ReadLine()
                    If Line <> String.Empty Then
                        count += 1
                        ReDim Preserve FromHistory(count)
                        FromHistory(count) = Line
                        ComboBox1.Items.Add(Line)
                    End If
                Loop
                sr.Close()
            End If

        Catch ex As Exception
        End Try




    End Sub


    ''' <summary>
    ''' Same reading rules as LoadHistoryFrom, but one list feeds the To, CC and BCC combos alike.
    ''' </summary>
    Private Sub LoadHistoryTo()
        Dim FileName As String

        Try
            FileName = Application.StartupPath & "\MailHistoryTo.txt"
            If (System.IO.File.Exists(FileName) = True) Then


                Dim sr As System.IO.StreamReader = New System.IO.StreamReader(FileName)
                Dim Line As String = sr.ReadLine()

                Dim count As Long = 0
                ReDim Preserve ToHistory(count)
                ToHistory(count) = Line
                ComboBox2.Items.Add(Line)
                ComboBox3.Items.Add(Line)
                ComboBox4.Items.Add(Line)

                Do While Line <> String.Empty
                    Line = sr.ReadLine()
                    If Line <> String.Empty Then
                        count += 1
                        ReDim Preserve ToHistory(count)
                        ToHistory(count) = Line
                        ComboBox2.Items.Add(Line)
                        ComboBox3.Items.Add(Line)
                        ComboBox4.Items.Add(Line)
                    End If
                Loop
                sr.Close()
            End If

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Linear search for an exact match; when absent, the array grows by one and the address is
    ''' appended to it and to ComboBox1. For example, length 2 gives count 1 and a ReDim to index 2.
    ''' </summary>
    Private Sub AddAddress(ByVal Adresa As String)
        Dim i As Integer
        Dim Found As Boolean
        Dim count As Long
        Try
            count = FromHistory.Length - 1
            Found = False
            For i = 0 To count
                If FromHistory(i) = Adresa Then
                    Found = True
                    Exit For
                End If
            Next
            If Found = False Then
                ReDim Preserve FromHistory(count + 1)
                FromHistory(count + 1) = Adresa
                ComboBox1.Items.Add(Adresa)
            End If
        Catch ex As Exception
            TextBox1.AppendText(ex.Message + Chr(13) + Chr(10))
        End Try
    End Sub
    ''' <summary>
    ''' Same merge as AddAddress, but one address list serves the To, CC and BCC combos together.
    ''' </summary>
    Private Sub AddAddressTo(ByVal Adresa As String)
        Dim i As Integer
        Dim Found As Boolean
        Dim count As Long
        Try
            count = ToHistory.Length - 1
            Found = False
            For i = 0 To count
                If ToHistory(i) = Adresa Then
                    Found = True
                    Exit For
                End If
            Next
            If Found = False Then
                ReDim Preserve ToHistory(count + 1)
                ToHistory(count + 1) = Adresa
                ComboBox2.Items.Add(Adresa)
                ComboBox3.Items.Add(Adresa)
                ComboBox4.Items.Add(Adresa)
            End If
        Catch ex As Exception
            TextBox1.AppendText(ex.Message + Chr(13) + Chr(10))
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites the file from the array: it deletes the old file, then writes each non-empty entry,
    ''' so entries keep insertion order. File.Delete does not throw on a missing file, and append
    ''' mode on a just-deleted file simply creates it. Any error is ignored, and the history on disk
    ''' may then be partial.
    ''' </summary>
    Private Sub SaveAdress()
        Dim FileName As String
        Dim loop1 As Long
        Dim sw As System.IO.StreamWriter
        Try
            FileName = Application.StartupPath & "\MailHistoryFrom.txt"
            File.Delete(FileName)
            sw = New System.IO.StreamWriter(FileName, True)
            For loop1 = 0 To FromHistory.Length - 1
                If FromHistory(loop1) <> String.Empty Then
                    sw.WriteLine(FromHistory(loop1))
                End If
            Next
            sw.Flush()
            sw.Close()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same rewrite as SaveAdress for the shared To, CC and BCC history file.
    ''' </summary>
    Private Sub SaveAdresTo()
        Dim FileName As String
        Dim loop1 As Long
        Dim sw As System.IO.StreamWriter
        Try
            FileName = Application.StartupPath & "\MailHistoryTo.txt"
            File.Delete(FileName)
            sw = New System.IO.StreamWriter(FileName, True)
            For loop1 = 0 To ToHistory.Length - 1
                If ToHistory(loop1) <> String.Empty Then
                    sw.WriteLine(ToHistory(loop1))
                End If
            Next
            sw.Flush()
            sw.Close()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Picking a history entry copies it into the matching address field; the next three handlers
    ''' do the same for To, CC and BCC.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        txtFrom.Text = ComboBox1.SelectedItem
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        txtTo.Text = ComboBox2.SelectedItem
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        txtCC.Text = ComboBox3.SelectedItem
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        txtBCC.Text = ComboBox4.SelectedItem
    End Sub
End Class
