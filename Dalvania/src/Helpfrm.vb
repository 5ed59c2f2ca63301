' Shows RTF help topics in a rich text box and lets the user search, set up pages, preview and
' print the text on screen. Each topic menu item calls LoadTextFile with a fixed number from 0 to
' 7. LoadTextFile loads the matching file from the executable's folder and records the number in
' IndPage. Page setup fills storedPageSettings, which preview and print then reuse, and both print
' paths pass the box's text and font to a TextPrintDocument. IndPage is later handed to the
' HTMLHelp window, while About and License open as fixed-border modal dialogs.
Imports System.IO
Imports System.Drawing.Printing
Imports MyNotepad
Public Class Helpfrm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Stays Nothing until page setup is first opened, and preview and print copy it into their
    ''' document only when it is set, so before that they keep the document's own defaults.
    ''' </summary>
    Private storedPageSettings As System.Drawing.Printing.PageSettings = Nothing
    ''' <summary>
    ''' Holds the number of the last topic requested, even when its file was missing, and is handed
    ''' to HTMLHelp.
    ''' </summary>
    Private IndPage As Integer = 0
    ''' <summary>
    ''' Opens the form on the topic numbered itmnr, and since LoadTextFile catches its own errors,
    ''' the outer Try is a second guard around the load.
    ''' </summary>
    Public Sub New(ByVal itmnr As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call


        Try
            LoadTextFile(itmnr)

        Catch ex As Exception


        End Try
    End Sub
    ''' <summary>
    ''' Defaults to topic 0, the same file that the TaskItem10 item reloads.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call


        Try
            LoadTextFile(0)

        Catch ex As Exception


        End Try
    End Sub
#End Region
    Public Sub LoadTextFile(ByVal ItemNr As Integer)
        Try
            ' The help files are looked up beside the running executable, not in the current
            ' working directory.
            Dim infoF As FileInfo = New FileInfo(Application.ExecutablePath)
            Dim fisier As String
            ' Path here and path below are the same local, because Visual Basic names ignore case.
            Dim Path = infoF.DirectoryName + "\"

            ' A number outside 0 to 7 matches no case, so fisier stays Nothing and only the folder
            ' path is tested, File.Exists is false for a folder, and the box keeps its current
            ' text.
            Select Case ItemNr
                Case 0
                    fisier = "Overview.rtf"
                Case 1
                    fisier = "CompressArchives.rtf"
                Case 2
                    fisier = "EncryptDecrypt.rtf"
                Case 3
                    fisier = "Steganography.rtf"
                Case 4
                    fisier = "Shredder.rtf"
                Case 5
                    fisier = "BackupTools.rtf"
                Case 6
                    fisier = "SystemUtilities.rtf"
                Case 7
                    fisier = "PasswordKeeper.rtf"
            End Select
            path += fisier
            ' A missing file leaves the previous topic on screen with no message.
            If File.Exists(path) Then
                RTF1.LoadFile(path, RichTextBoxStreamType.RichText)
            End If
            ' Set after the load attempt, so it changes even when nothing was loaded.
            IndPage = ItemNr
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub

    Private Sub TaskItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem10.Click
        LoadTextFile(0)
    End Sub

    Private Sub TaskItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem4.Click
        LoadTextFile(1)
    End Sub

    Private Sub TaskItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem5.Click
        LoadTextFile(2)
    End Sub

    Private Sub TaskItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem6.Click
        LoadTextFile(3)
    End Sub

    Private Sub TaskItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem7.Click
        LoadTextFile(4)
    End Sub

    Private Sub TaskItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem8.Click
        LoadTextFile(5)
    End Sub

    Private Sub TaskItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem9.Click
        LoadTextFile(6)
    End Sub

    Private Sub TaskItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem14.Click
        LoadTextFile(7)
    End Sub

    Private Sub TaskItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem1.Click
        Try

            Dim pageSetupDialog1 As System.Windows.Forms.PageSetupDialog = _
                  New System.Windows.Forms.PageSetupDialog()
            ' Created once and then kept, and because the same object is passed to the dialog each
            ' time, changes made there persist into later setup, preview and print calls.
            If storedPageSettings Is Nothing Then
                storedPageSettings = New System.Drawing.Printing.PageSettings()
            End If
            ' Assign the PageSettings to the PageSetupDialog.
            pageSetupDialog1.PageSettings = storedPageSettings

            ' Show the page setup dialog to the user.
            pageSetupDialog1.ShowDialog()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub

    Private Sub TaskItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem2.Click
        Try
            ' Text returns the box's content as plain text, so preview and print drop the RTF
            ' formatting and use the single font passed alongside it.
            Dim stringReader As StringReader = New StringReader(Me.RTF1.Text)
            Dim prtdoc As TextPrintDocument = New TextPrintDocument(stringReader, Me.RTF1.Font)

            ' Assign the same page settings to the TextPrintDocument
            ' object.
            If Me.storedPageSettings IsNot Nothing Then
                prtdoc.DefaultPageSettings = Me.storedPageSettings
            End If

            ' Create a new PrintPreviewDialog.
            Dim prtPreviewDlg As PrintPreviewDialog = New PrintPreviewDialog()

            ' Assign the TextPrintDocument object containing the
            ' RichTextBox contents to the Document property of the
            ' PrintPreviewDialog.
            prtPreviewDlg.Document = prtdoc

            ' Show the PrintPreviewDialog.
            prtPreviewDlg.ShowDialog()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub

    Private Sub TaskItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem3.Click
        Try
            Dim stringReader As StringReader = New StringReader(Me.RTF1.Text)
            Dim prtdoc As TextPrintDocument = New TextPrintDocument(stringReader, Me.RTF1.Font)
            ' Assign the same page settings to the TextPrintDocument
            ' object.
            If Me.storedPageSettings IsNot Nothing Then
                prtdoc.DefaultPageSettings = Me.storedPageSettings
            End If

            ' Create a new PrintDialog.
            Dim dialog1 As PrintDialog = New PrintDialog()

            ' Assign the TextPrintDocument object containing the contents
            ' of the RichTextBox to the Document property of the PrintDialog.
            dialog1.Document = prtdoc

            ' Displays the dialog. If OK is clicked, printing will occur.
            Dim result As DialogResult = dialog1.ShowDialog()
            ' Cancelling or closing the dialog skips printing entirely.
            If result = DialogResult.OK Then
                prtdoc.Print()
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub

    Private Sub TaskItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem11.Click
        Try
            Dim frm As New About
            frm.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            frm.ShowDialog()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub

    Private Sub TaskItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem12.Click
        Try
            Dim frm As New License
            frm.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            frm.ShowDialog()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub

    Private Sub XpTextBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles XpTextBox1.DoubleClick
        ' Double-clicking the search box clears it for a new term.
        Me.XpTextBox1.Text = String.Empty
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim CharNr As Integer

            ' An empty term is refused before searching, since IndexOf with an empty string would
            ' match at the start position.
            If Me.XpTextBox1.Text = String.Empty Then
                MsgBox("Enter a topic to search")
            Else
                If Me.RTF1.SelectionStart >= 0 And Me.RTF1.SelectionLength > 0 Then
                    ' Resume at the end of the current selection so the next click
                    ' finds the next match. For example, a selection starting at 10 with length 4
                    ' resumes the search at 14.
                    CharNr = Me.RTF1.SelectionStart + Me.RTF1.SelectionLength
                Else
                    CharNr = 0
                End If
                Dim pos As Integer
                ' Both strings are upper-cased so the match ignores case, and the positions found
                ' in txt are applied directly to the box's selection.
                Dim txt As String = Me.RTF1.Text.ToUpper
                Dim lookfor As String = Me.XpTextBox1.Text.ToUpper
                pos = txt.IndexOf(lookfor, CharNr)
                ' DoEvents lets pending window messages run before the selection is changed.
                System.Windows.Forms.Application.DoEvents()
                If pos >= 0 Then
                    Me.RTF1.SelectionStart = pos
                    Me.RTF1.SelectionLength = lookfor.Length
                Else
                    ' Wraps to the start when nothing follows the selection. For example, in "abc
                    ' abc" with the second "abc" selected at 4, the search resumes at 7, finds
                    ' nothing, and restarts from 0 to select the first "abc". With a single match,
                    ' the same text is selected again.
                    pos = txt.IndexOf(lookfor, 0)
                    System.Windows.Forms.Application.DoEvents()
                    If pos >= 0 Then
                        Me.RTF1.SelectionStart = pos
                        Me.RTF1.SelectionLength = lookfor.Length
                    Else
                        MsgBox("Text not found!")
                    End If
                End If
            End If
            ' Focus goes back to the rich text box, including after the not-found and empty-term
            ' messages, so the selection is shown there.
            Me.RTF1.Focus()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub

    Private Sub TaskItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem13.Click
        Me.Close()
    End Sub

    Private Sub TaskItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem15.Click

        Dim infoF As FileInfo = New FileInfo(Application.ExecutablePath)
        Dim pathtoDir As String = infoF.DirectoryName + "\xidietechnical\"
        ' When the folder beside the executable is missing but a .zxc file of that name exists
        ' there, an Archive is constructed over that file with True before the HTML help opens. If
        ' neither exists, the window still opens.
        If Not Directory.Exists(pathtoDir) Then
            'daca nu are director,
            pathtoDir = infoF.DirectoryName + "\xidietechnical.zxc"
            'on check daca are arhiva .zxc
            If File.Exists(pathtoDir) Then
                Dim nuArh As New Archive(pathtoDir, True)
            End If
        End If

        ' HTMLHelp receives the number of the topic last requested in this form, defaulting to 0.
        Dim frm1 As New HTMLHelp(IndPage)
        frm1.FormBorderStyle = FormBorderStyle.FixedDialog
        frm1.WindowState = FormWindowState.Normal
        frm1.Text = "Dalvania Security Suite Help"
        frm1.ShowDialog()
    End Sub


End Class
