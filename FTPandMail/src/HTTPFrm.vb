' Fetches a web address through a Builder instance and shows, saves, prints or downloads the
' result in a Windows Forms window. Option controls write their values into the builder as soon as
' they change, so the builder already holds the current settings when a toolbar or menu action
' runs. Each fetch first calls RegenerateName to reset the target path to FolderName and clear the
' output and trace boxes. It then hands the address and path to the builder, puts the path the
' builder returns into TextBox1, and records the address with AddAddress. Visited addresses live
' in AddressHistory and ComboBox1; they are read from HTTPHistory.txt beside the executable when
' the form is built and written back when it closes. Builder messages, progress and most
' exceptions go to TxtTrace and the progress bar instead of being raised.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.ComponentModel
Imports System.Drawing.Printing

Public Class HTTPFrm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Raised only by the two-argument constructor after its download, carrying the full path that
    ''' was built in TextBox1.
    ''' </summary>
    Public Event DownloadFinish(ByVal DownloadTag As String)
    ''' <summary>
    ''' Destination folder prefix copied into both path boxes by RegenerateName, so file names are
    ''' appended to it directly; Load sets it to the base directory and Button1 sets it to a chosen
    ''' folder plus a trailing backslash.
    ''' </summary>
    Dim FolderName As String
    ''' <summary>
    ''' Visited addresses kept for duplicate checks and for saving; declared with the single slot 0
    ''' so LoadHistory and AddAddress can grow it with ReDim Preserve.
    ''' </summary>
    Dim AddressHistory(0) As String

    ' Create a builder that will create the web archives.
#Region "Helper methods and global variables used for this sample"

#Region "Sample global variables and properties"

    ''' <summary>
    ''' Declared WithEvents so the Mesaje and ProgressAdv handlers below attach to it; every option
    ''' control writes into this one instance.
    ''' </summary>
    Private WithEvents _mht As New Builder
    ''' <summary>
    ''' Shared by the preview, page setup and print dialogs, so margins and orientation chosen in
    ''' page setup apply to both preview and printing.
    ''' </summary>
    Private WithEvents pdoc As New PrintDocument
    ''' <summary>
    ''' Count of RichTextBox1 characters already printed; it carries over between PrintPage calls
    ''' and returns to 0 after the last page.
    ''' </summary>
    Private MyStrCount As Integer
    Public Property Data() As String
        Get
            Return RichTextBox1.Text
        End Get
        Set(ByVal Value As String)
            RichTextBox1.Text = Value
        End Set
    End Property

#End Region

#Region "Retrieve a usable filename from the page title"

    Private Function MakeSafeFilename(ByVal strAny As String) As String
        ' Ignore case when looking for the string "http://"
        strAny = Regex.Replace(strAny, "^http://|/$", "", RegexOptions.IgnoreCase)

        ' Relace all illegal filenames characters with underscores
        strAny = Regex.Replace(strAny, "[\/\\\:\*\?\""\<\>\|]", "_")
        Return strAny
    End Function

    ''' <summary>
    ''' Points TextBox1 and FolderName at the application's base directory; TextBox1_TextChanged
    ''' then copies the same path into TextBox2.
    ''' </summary>
    Private Sub AutoGenerateFilename()
        Dim DestinationPath As String
        'Autoset destination path
        DestinationPath = AppDomain.CurrentDomain.BaseDirectory()

        'Autoset filepath
        TextBox1.Text = DestinationPath


        FolderName = DestinationPath

    End Sub

#End Region

#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Setting the index raises TextEncodingComboBox_SelectedIndexChanged, so the builder's
        ' TextEncoding matches the first list item before any fetch.
        TextEncodingComboBox.SelectedIndex = 0
        ' Copying the builder's default into the box raises BrowserIdTextBox_TextChanged, which
        ' writes the same value back; later edits then reach the builder.
        BrowserIdTextBox.Text = _mht.BrowserIdString
        ' Runs after InitializeComponent because it fills ComboBox1 and may read UrlTextBox.
        LoadHistory()
    End Sub

    ''' <summary>
    ''' When DownLoadStart is set, the download runs here, before the form is shown and before Load
    ''' runs. FolderName is not set yet, so RegenerateName leaves TextBox1 empty and the file is
    ''' saved under the address's last segment alone.
    ''' </summary>
    Public Sub New(ByVal URLString As String, ByVal DownLoadStart As Boolean)
        MyBase.New()
        InitializeComponent()
        TextEncodingComboBox.SelectedIndex = 0
        BrowserIdTextBox.Text = _mht.BrowserIdString
        ' The address is set before LoadHistory, so when the history file does not exist yet this
        ' address becomes its first line.
        UrlTextBox.Text = URLString
        LoadHistory()
        If DownLoadStart Then
            RegenerateName()

            ' Download the complete archive to the temporary file
            _mht.Url = UrlTextBox.Text

            Dim tmpfile As String
            tmpfile = UrlTextBox.Text
            tmpfile = tmpfile.Substring(tmpfile.LastIndexOf("/") + 1)

            TextBox1.Text = TextBox1.Text & tmpfile
            _mht.DownloadFileComplete(TextBox1.Text, "")
            ' Set to 100 once DownloadFileComplete returns, whatever ProgressAdv reported last.
            pbx.Value = 100

            ' Raised while the constructor is still running, so only handlers attached during
            ' construction can receive it.
            RaiseEvent DownloadFinish(TextBox1.Text)
        End If
    End Sub

    ' Here we setup any options that must be set before we begin.
    Private Sub HTTPFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setup our form defaults

        ' Setup default filename
        AutoGenerateFilename()

        ' AutoGenerateFilename has already set FolderName, which every later RegenerateName starts
        ' from until Button1 picks another folder; the third button of ToolBar1 gets ContextMenu1
        ' as its drop-down.
        ToolBar1.Buttons(2).DropDownMenu = ContextMenu1
    End Sub

#Region "Event handlers"

    ' When checkbox is toggled, set options in builder class
    Private Sub ScriptCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScriptCheckBox.CheckedChanged
        ' Each option handler in this region copies one control into the builder on every change,
        ' so there is no separate apply step before a fetch.
        _mht.StripScripts = ScriptCheckBox.Checked
    End Sub

    Private Sub IFrameCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IFrameCheckBox.CheckedChanged
        _mht.StripIframes = IFrameCheckBox.Checked
    End Sub

    Private Sub TextEncodingComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextEncodingComboBox.SelectedIndexChanged
        ' Chooses by item text: "Autodetect" clears TextEncoding to Nothing, "Unicode" selects
        ' UTF-16 (Encoding.Unicode), and any other item text falls through to UTF-8.
        Select Case TextEncodingComboBox.SelectedItem.ToString()
            Case "Autodetect"
                _mht.TextEncoding = Nothing
            Case "Unicode"
                _mht.TextEncoding = Encoding.Unicode
            Case Else
                _mht.TextEncoding = Encoding.UTF8
        End Select
    End Sub

    Private Sub AuthCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuthCheckBox.CheckedChanged
        _mht.AuthenticationRequired = AuthCheckBox.Checked
    End Sub

    Private Sub ProxyAuthCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProxyAuthCheckBox.CheckedChanged
        _mht.ProxyAuthenticationRequired = ProxyAuthCheckBox.Checked
    End Sub

    Private Sub ProxyUrlTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProxyUrlTextBox.TextChanged
        ' Typing a proxy address ticks the proxy authentication box and emptying it unticks it; a
        ' change of Checked raises ProxyAuthCheckBox_CheckedChanged, which updates
        ' ProxyAuthenticationRequired.
        ProxyAuthCheckBox.Checked = (ProxyUrlTextBox.Text <> "")
        _mht.ProxyUrl = ProxyUrlTextBox.Text
    End Sub

    Private Sub ProxyUserTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProxyUserTextBox.TextChanged
        _mht.ProxyUser = ProxyUserTextBox.Text
    End Sub

    Private Sub ProxyPasswordTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProxyPasswordTextBox.TextChanged
        _mht.ProxyPassword = ProxyPasswordTextBox.Text
    End Sub

    Private Sub AuthPasswordTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuthPasswordTextBox.TextChanged
        _mht.AuthenticationPassword = AuthPasswordTextBox.Text
    End Sub

    Private Sub AuthUserTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuthUserTextBox.TextChanged
        _mht.AuthenticationUser = AuthUserTextBox.Text
    End Sub

    Private Sub RecursionCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecursionCheckBox.CheckedChanged
        _mht.AllowRecursiveFileRetrieval = RecursionCheckBox.Checked
    End Sub

    Private Sub BrowserIdTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowserIdTextBox.TextChanged
        _mht.BrowserIdString = BrowserIdTextBox.Text
    End Sub

    Private Sub UrlTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Sets the default ouput filename
        AutoGenerateFilename()
    End Sub


#End Region

    Private Sub _mht_Mesaje(ByVal ms As String) Handles _mht.Mesaje
        Try
            ' Each builder message becomes one line in TxtTrace; a failure while appending is
            ' reported in the same box.
            TxtTrace.AppendText(ms + vbCrLf)
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub
    Private Sub _mht_ProgressAdv(ByVal PBValue As Integer) Handles _mht.ProgressAdv
        Try
            ' ProgressBar.Value throws ArgumentOutOfRangeException for values outside
            ' Minimum..Maximum; the exception is traced so a stray value cannot end the builder's
            ' work.
            pbx.Value = PBValue
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub
#Region "Toolbar"

    ' Handles clicks of toolbar
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Try
            ' Interpret the clicked button
            Dim tmpfile As String
            ' Compares the button's Tag against the designer's values 0 to 3; a button whose Tag
            ' matches none of them does nothing.
            Select Case e.Button.Tag
                Case 0 'Open in browser
                    ' Process.Start with an address hands it to the shell, which opens it in the
                    ' default handler for that scheme.
                    Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start(UrlTextBox.Text)

                Case 1 'View page
                    ' RegenerateName resets TextBox1 to the folder; SavePageText gets that folder
                    ' and returns a file path, which replaces TextBox1 and is then read back as
                    ' plain text.
                    RegenerateName()
                    ' Generate the complete archive to the temporary file
                    _mht.Url = UrlTextBox.Text
                    Cursor.Current = Cursors.WaitCursor
                    TextBox1.Text = _mht.SavePageText(TextBox1.Text, "")
                    Cursor.Current = Cursors.Default

                    RichTextBox1.LoadFile(TextBox1.Text, RichTextBoxStreamType.PlainText)
                    pbx.Value = 100

                    ' Reached only when every earlier step succeeded, because an exception jumps
                    ' to the Catch and skips both the progress update and the history entry.
                    AddAddress(UrlTextBox.Text)

                Case 2 'Download file
                    RegenerateName()

                    ' Download the complete archive to the temporary file
                    _mht.Url = UrlTextBox.Text


                    tmpfile = UrlTextBox.Text
                    tmpfile = tmpfile.Substring(tmpfile.LastIndexOf("/") + 1)

                    ' Same naming as the two-argument constructor: the folder from RegenerateName
                    ' plus the last address segment, e.g. "C:\Out\" + "file.zip".
                    TextBox1.Text = TextBox1.Text & tmpfile
                    _mht.DownloadFileComplete(TextBox1.Text, "")
                    pbx.Value = 100

                    AddAddress(UrlTextBox.Text)

                Case 3 'Exit

                    ' Close raises the Closing event, and HTTPFrm_Closing saves the address
                    ' history there.
                    Me.Close()

                Case Else

            End Select
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub

    ' Handles toolbar
    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        ' Interpret the clicked button
        Select Case e.Button.Tag

            Case 0 'Print preview
                ' Print a preview of the page to the screen
                Dim dlgPreview As New PrintPreviewDialog
                Try
                    ' Showing the preview runs pdoc_PrintPage for each page, which moves
                    ' MyStrCount forward and resets it after the last page.
                    dlgPreview.Document = pdoc

                    dlgPreview.ShowDialog()

                Catch ex As Exception
                    MessageBox.Show("An error occurred while trying to load the document for Print Preview. Make sure you currently have access to a printer. A printer must be connected and accessible for Print Preview to work.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 1 'Page setup
                Dim dlgSetup As New PageSetupDialog
                With dlgSetup
                    .Document = pdoc
                    ' The dialog opens on the current defaults and they are copied back only on
                    ' OK, so Cancel leaves the page settings unchanged.
                    .PageSettings = pdoc.DefaultPageSettings
                End With
                If dlgSetup.ShowDialog() = DialogResult.OK Then
                    pdoc.DefaultPageSettings = dlgSetup.PageSettings
                End If


            Case 2 'Print
                Dim dlgPrint As New PrintDialog
                dlgPrint.Document = pdoc
                If dlgPrint.ShowDialog() = DialogResult.OK Then
                    ' Print raises PrintPage again for each page while the handler sets
                    ' HasMorePages to True.
                    pdoc.Print()
                End If

            Case 3 'Save as text
                Dim dlg As New SaveFileDialog
                dlg.Filter = "Text files|*.txt"
                dlg.AddExtension = True
                dlg.Title = "Save as text file"
                ' A new dialog is made each time, so FileName stays empty when no file is chosen;
                ' the check below takes the place of testing the dialog result.
                dlg.ShowDialog()
                If dlg.FileName <> String.Empty Then

                    ' Save the file as plain text
                    RichTextBox1.SaveFile(dlg.FileName, RichTextBoxStreamType.PlainText)
                End If

            Case 4 'remove tags
                ' Replaces the shown text with its tag-free version; the change is not written
                ' back to any saved file.
                RichTextBox1.Text = StripTags(RichTextBox1.Text)

        End Select

    End Sub

#End Region

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Try
            RegenerateName()
            Cursor.Current = Cursors.WaitCursor
            ' MenuItem7, MenuItem8 and MenuItem9 differ only in the FileStorage value they pass;
            ' the path returned by SavePageArchive goes into TextBox1 and the GetPageArchive
            ' string is shown through Data.
            TextBox1.Text = _mht.SavePageArchive(TextBox1.Text, Builder.FileStorage.Memory, UrlTextBox.Text)
            Cursor.Current = Cursors.Default
            Cursor.Current = Cursors.WaitCursor
            Data = _mht.GetPageArchive(UrlTextBox.Text)
            Cursor.Current = Cursors.Default
            pbx.Value = 100
            AddAddress(UrlTextBox.Text)
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Try
            RegenerateName()
            Cursor.Current = Cursors.WaitCursor
            ' DiskTemporary variant of MenuItem7_Click.
            TextBox1.Text = _mht.SavePageArchive(TextBox1.Text, Builder.FileStorage.DiskTemporary, UrlTextBox.Text)
            Cursor.Current = Cursors.Default
            Cursor.Current = Cursors.WaitCursor
            Data = _mht.GetPageArchive(UrlTextBox.Text)
            Cursor.Current = Cursors.Default
            pbx.Value = 100
            AddAddress(UrlTextBox.Text)
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Try
            RegenerateName()
            Cursor.Current = Cursors.WaitCursor
            ' DiskPermanent variant of MenuItem7_Click.
            TextBox1.Text = _mht.SavePageArchive(TextBox1.Text, Builder.FileStorage.DiskPermanent, UrlTextBox.Text)
            Cursor.Current = Cursors.Default
            Cursor.Current = Cursors.WaitCursor
            Data = _mht.GetPageArchive(UrlTextBox.Text)
            Cursor.Current = Cursors.Default
            pbx.Value = 100
            AddAddress(UrlTextBox.Text)
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Try
            RegenerateName()
            Cursor.Current = Cursors.WaitCursor
            ' SavePage returns the path it wrote, which is then shown as plain text in
            ' RichTextBox1.
            TextBox1.Text = _mht.SavePage(TextBox1.Text, UrlTextBox.Text)
            Cursor.Current = Cursors.Default
            Cursor.Current = Cursors.WaitCursor
            RichTextBox1.LoadFile(TextBox1.Text, RichTextBoxStreamType.PlainText)
            Cursor.Current = Cursors.Default
            pbx.Value = 100
            AddAddress(UrlTextBox.Text)
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try
            RegenerateName()
            Cursor.Current = Cursors.WaitCursor
            ' Same flow as MenuItem5_Click, but through SavePageComplete.
            TextBox1.Text = _mht.SavePageComplete(TextBox1.Text, UrlTextBox.Text)
            Cursor.Current = Cursors.Default
            Cursor.Current = Cursors.WaitCursor
            RichTextBox1.LoadFile(TextBox1.Text, RichTextBoxStreamType.PlainText)
            Cursor.Current = Cursors.Default
            pbx.Value = 100
            AddAddress(UrlTextBox.Text)
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim dlgFolder As New FolderBrowserDialog
            dlgFolder.RootFolder = Environment.SpecialFolder.MyComputer
            dlgFolder.ShowDialog()
            ' Cancelling a fresh dialog leaves SelectedPath empty, so the current folder is kept.
            ' The backslash lets file names be appended directly, e.g. "C:\Out" becomes "C:\Out\"
            ' + "file.zip".
            If dlgFolder.SelectedPath <> String.Empty Then
                TextBox1.Text = dlgFolder.SelectedPath & "\"
                TextBox2.Text = dlgFolder.SelectedPath & "\"
                FolderName = dlgFolder.SelectedPath & "\"
            End If
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Called at the start of every fetch, so a file name is appended to a clean folder path once,
    ''' and each run's output and trace begin empty.
    ''' </summary>
    Private Sub RegenerateName()
        Try
            TextBox1.Text = FolderName
            TextBox2.Text = FolderName
            RichTextBox1.Text = String.Empty
            TxtTrace.Text = String.Empty
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Try
            ' TextBox1 and TextBox2 mirror each other; the copy back sets identical text, so
            ' TextChanged stops after one round.
            TextBox1.Text = TextBox2.Text
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Try
            TextBox2.Text = TextBox1.Text
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Page sizes and margins are in hundredths of an inch, the same unit the print Graphics uses
    ''' by default, so PrintHeight and PrintWidth hold the printable height and width, not
    ''' counts. Letter paper (850 x 1100) with margins of 100 gives 650 wide by 900 high.
    ''' </summary>
    Private Sub pdoc_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdoc.PrintPage
        Try
            Dim _font As New Font("Microsoft Sans Serif", 10)

            Dim CharsFitted As Integer, LineCount As Integer, LinesFilled As Integer
            Dim PrintHeight As Integer, PrintWidth As Integer
            Dim MarginLeft As Integer, MarginTop As Integer
            Dim PrintRect As RectangleF

            With pdoc.DefaultPageSettings
                ' Printable size is paper size minus the two opposite margins.
                PrintHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                PrintWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
                MarginLeft = .Margins.Left
                MarginTop = .Margins.Top
            End With

            ' Swaps height and width so the print rectangle follows the turned page in landscape.
            If pdoc.DefaultPageSettings.Landscape Then
                Dim temp As Integer
                temp = PrintHeight
                PrintHeight = PrintWidth
                PrintWidth = temp
            End If
            LineCount = PrintHeight / _font.Height

            PrintRect = New RectangleF(MarginLeft, MarginTop, PrintWidth, PrintHeight)
            Dim SF As New StringFormat(StringFormatFlags.LineLimit)
            ' Mid is 1-based, so MyStrCount + 1 skips the characters already printed. With
            ' LineLimit, CharsFitted counts only whole lines that fit: for 5000 characters with
            ' 3200 fitting on page one, page two starts at character 3201.
            e.Graphics.MeasureString(Mid(RichTextBox1.Text, MyStrCount + 1), _font, New SizeF(PrintWidth, PrintHeight), SF, CharsFitted, LinesFilled)
            e.Graphics.DrawString(Mid(RichTextBox1.Text, MyStrCount + 1), _font, Brushes.Black, PrintRect, SF)

            MyStrCount = MyStrCount + CharsFitted

            ' More pages are requested until every character is counted; the reset lets the next
            ' preview or print start again from the first character.
            If MyStrCount < RichTextBox1.Text.Length Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                MyStrCount = 0
            End If
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub

    Private Function StripTags(ByVal strContent As String) As String
        Try
            Dim lngTemp1, lngTemp2 As Long

            ' Search for the first occurrence of "<"
            lngTemp1 = InStr(strContent, "<")

            ' Search for the first occurrence of ">"
            lngTemp2 = InStr(strContent, ">")

            ' Cuts from the first "<" to the first ">" after it, and Replace removes every
            ' identical copy of that tag: "<b>x</b><b>y" loses both "<b>" and then "</b>", giving
            ' "xy". The loop stops when the first ">" comes before the first "<".
            Do While (lngTemp1 <> 0) And (lngTemp2 <> 0) And (lngTemp2 > lngTemp1)
                strContent = Replace(strContent, Mid(strContent, lngTemp1, lngTemp2 - lngTemp1 + 1), "")

                ' Search for the next occurrence of "<"
                lngTemp1 = InStr(strContent, "<")

                ' Search for the next occurrence of ">"
                lngTemp2 = InStr(strContent, ">")
            Loop

            ' Correct common errors
            strContent = Replace(strContent, "&nbsp;", " ")  ' Replace every &nbsp; with a space
            ' "&amp;" is decoded before "&lt;" and "&gt;", so "&amp;lt;" first becomes "&lt;" and
            ' then "<". "&quot;" becomes an apostrophe, not a double quote.
            strContent = Replace(strContent, "&amp;", "&")  ' Replace every &amp; with & escape code
            strContent = Replace(strContent, "&quot;", "'")  ' Replace every &quot; with ' escape code
            ' Numeric references keep their digits: "&#169;" becomes "#169;".
            strContent = Replace(strContent, "&#", "#")  ' Replace every &# with # escape code
            strContent = Replace(strContent, "&lt;", "<")  ' Replace every &lt; with < escape code
            strContent = Replace(strContent, "&gt;", ">")   ' Replace every &gt; with > escape code
            strContent = Replace(strContent, "%20", " ")    ' Replace every %20 with a space
            ' VB Trim removes only spaces, so leading carriage returns and line feeds are stripped
            ' one character at a time by the loop below.
            strContent = LTrim(Trim(strContent))

            While (strContent.Substring(0, 1) = Chr(13)) Or (strContent.Substring(0, 1) = Chr(10))
                strContent = Mid(strContent, 2)
            End While

            Return strContent
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Function

    ''' <summary>
    ''' Fills AddressHistory and ComboBox1 in file order. Reading stops at the first empty line, so
    ''' entries after a blank line are not loaded; the first line is stored before the loop tests
    ''' it.
    ''' </summary>
    Private Sub LoadHistory()
        Try

            Dim PathFile As String
            ' The history file sits in the application's startup folder, next to the executable.
            PathFile = Application.StartupPath + "\HTTPHistory.txt"
            If System.IO.File.Exists(PathFile) Then
                Dim SirCitit As System.IO.StreamReader
                SirCitit = New System.IO.StreamReader(PathFile)

                Dim LinieSir As String
                Dim Contor As Long

                LinieSir = SirCitit.ReadLine()
                Contor = 0
                ' ReDim Preserve to index 0 keeps only the first slot, which the first line read
                ' from the file then overwrites.
                ReDim Preserve AddressHistory(Contor)
                AddressHistory(Contor) = LinieSir
                ComboBox1.Items.Add(LinieSir)
                ' ReadLine returns Nothing at the end of the file, and Nothing equals String.Empty
                ' in VB, so the loop ends there as well as at a blank line.
                While Not (LinieSir = String.Empty)
                    LinieSir = SirCitit.ReadLine()
                    If Not (LinieSir = String.Empty) Then


                        Contor = Contor + 1
                        ReDim Preserve AddressHistory(Contor)
                        AddressHistory(Contor) = LinieSir
                        ComboBox1.Items.Add(LinieSir)
                    End If
                End While

                SirCitit.Close()
            Else
                ' When no history file exists, one is created holding the current UrlTextBox text,
                ' and slot 0 is set to it; ComboBox1 is not given this entry.
                Dim SirScriere As New System.IO.StreamWriter(PathFile, False)
                SirScriere.WriteLine(UrlTextBox.Text)
                ReDim Preserve AddressHistory(0)
                AddressHistory(0) = UrlTextBox.Text
                SirScriere.Flush()
                SirScriere.Close()
            End If
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub

    Private Sub AddAddress(ByVal Adresa As String)
        Try

            Dim LastIndex As Long
            LastIndex = AddressHistory.Length - 1

            Dim Cont, ii As Integer
            Dim AdresaExistenta As Boolean
            AdresaExistenta = False
            ' Linear search with the = operator; an address that is already stored is not added a
            ' second time.
            For ii = 0 To LastIndex
                If AddressHistory(ii) = Adresa Then
                    AdresaExistenta = True
                    Exit For
                End If
            Next

            If Not (AdresaExistenta) Then
                ' Grows the array by one slot: with three entries LastIndex is 2 and the new
                ' address goes to index 3. ComboBox1 gets the same entry so the drop-down matches
                ' the array.
                ReDim Preserve AddressHistory(LastIndex + 1)
                AddressHistory(LastIndex + 1) = Adresa
                ComboBox1.Items.Add(Adresa)
            End If
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub

    Private Sub SaveAdress()
        Try


            Dim PathFile As String
            PathFile = Application.StartupPath + "\HTTPHistory.txt"

            ' File.Delete does not throw when the file is absent, and the writer below opens with
            ' append False, so the file is always written fresh.
            System.IO.File.Delete(PathFile)
            Dim SirScriere As New System.IO.StreamWriter(PathFile, False)

            Dim Contor As Long
            ' Every entry is written one per line. An empty or Nothing entry is skipped, because the
            ' next LoadHistory stops reading at a blank line.
            For Contor = 0 To AddressHistory.Length - 1
                If AddressHistory(Contor) <> "" Then SirScriere.WriteLine(AddressHistory(Contor))
            Next

            SirScriere.Flush()
            SirScriere.Close()
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub

    Private Sub HTTPFrm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        Try
            ' History is written each time the form closes, including the close started by the
            ' Exit toolbar button.
            SaveAdress()

        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            ' Choosing a history entry only fills the address box; no fetch starts until a toolbar
            ' or menu action runs.
            UrlTextBox.Text = ComboBox1.SelectedItem
        Catch ex As Exception
            TxtTrace.AppendText(ex.Message + vbCrLf)
        End Try
    End Sub

    Private Sub AxUserControl11_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxUserControl11.Enter

    End Sub
End Class
