' Keeps a table of entries with six text fields each (address, user, password, document type,
' description, comments), shows it in a grid and stores it as an encrypted archive. Opening runs a
' file dialog, then the options form, then the CloseMe handler, then Decrypt, which decrypts to a
' temp file and decompresses into the temp folder, and finally LoadPasswordFromXML. Edits from
' PkAdd windows come back through AddDocuments and NavigateTo and are written only to the plain
' temp XML. Encrypt compresses and encrypts that XML into the archive and shreds the temp copies.
' The ED flag decides on CloseMe whether an archive is opened or a new one is started, and dirty
' decides whether switching archives or closing writes the archive back.
Imports Dalvania.Tools
Imports System.IO
Imports Dalvania.xidiecons

Public Class PasswordKeeper

    ''' <summary>
    ''' Builds the form and an empty six-column table bound to the grid; no archive is open until
    ''' the open or new task item runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        initall()

        'Add any initialization after the InitializeComponent() call

    End Sub
    ''' <summary>
    ''' The name and password are only handed later to PkAdd(DocName, DocPass); the archive itself
    ''' still has to be chosen through the open or new task item.
    ''' </summary>
    Public Sub New(ByVal FileName As String, ByVal pass As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        initall()
        ' LoadAndAdd is reset once LoadPasswordFromXML has opened that prefilled editor, so
        ' it comes up only after the first load.
        LoadAndAdd = True
        DocName = FileName
        DocPass = pass
        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' These are declared WithEvents, so each New assigned to Fopt, cx or Pk moves the Handles
    ''' methods below onto the new instance; events from a replaced window no longer reach this
    ''' form.
    ''' </summary>
    Public WithEvents Fopt As Dalvania.FrmOptions
    Private WithEvents cx As CompressFiles
    Private WithEvents Pk As PkAdd

    ''' <summary>
    ''' Password, algorithm and hash come only from the options form's CloseMe, and every later
    ''' Encrypt reuses them.
    ''' </summary>
    Private Password As String
    Private EncryptAlg As Integer
    Private EncryptHash As Integer
    ''' <summary>
    ''' Path of the plain XML copy of the table, set by the cx AddFilesToList handler or by
    ''' AddFirstDocument; Encrypt shreds the file but leaves the path set.
    ''' </summary>
    Private TmpXmlFile As String
    ''' <summary>
    ''' Declared without a type, so it is an Object; comparisons against Nothing and String.Empty
    ''' both treat an unset value as empty.
    ''' </summary>
    Private EncFileName
    Private ED As Boolean = False   'true for saving a file, false for openning it
    Private dsMenu As DataSet
    Private styleAlreadyExists As Boolean = False
    ''' <summary>
    ''' Set True by every successful load, so once an archive has been opened or created, switching
    ''' archives, exiting or closing writes and encrypts it again.
    ''' </summary>
    Private dirty As Boolean = False
    Private LoadAndAdd As Boolean = False
    Private DocName As String
    Private DocPass As String

#Region "funtions"
    ''' <summary>
    ''' Rebuilds dsMenu from scratch with one table whose six columns are in the order the rest of
    ''' the form indexes by position (0 address through 5 comments), binds the grid to it, and
    ''' discards any rows loaded before.
    ''' </summary>
    Private Sub initall()
        Try
            dsMenu = New DataSet("Dalvania")
            Dim tb As New DataTable("Dalvania")
            Dim c As DataColumn
            c = New DataColumn("Address")
            c.Caption = "Address"
            tb.Columns.Add(c)
            c = New DataColumn("User")
            c.Caption = "User name"
            tb.Columns.Add(c)
            c = New DataColumn("Password")
            c.Caption = "Password"
            tb.Columns.Add(c)
            c = New DataColumn("Document")
            c.Caption = "Document type"
            tb.Columns.Add(c)
            c = New DataColumn("Description")
            c.Caption = "Description"
            tb.Columns.Add(c)
            c = New DataColumn("Comments")
            c.Caption = "Comments"
            tb.Columns.Add(c)
            dsMenu.Tables.Clear()
            dsMenu.Tables.Add(tb)
            With GrdMenu
                .CaptionText = "Dalvania password keeper"
                .DataSource = dsMenu.Tables(0)
            End With
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Finds the next row where any of the six cells contains vs as a case-sensitive substring,
    ''' starting after the current row and wrapping to the top. Example: with five rows and row 2
    ''' current, rows 3 and 4 are scanned first, then rows 0 through 4, so the current row is
    ''' matched only on the wrapped pass. Indices are those of the underlying table rows.
    ''' </summary>
    Private Sub search(ByVal vs As String)
        Try
            Dim i, j As Integer
            Dim cellText As String
            Dim totrows As Integer = dsMenu.Tables(0).Rows.Count - 1
            i = GrdMenu.CurrentCell.RowNumber + 1
            ' Clears the highlight on the current row and the row after it before a new row is
            ' selected.
            GrdMenu.UnSelect(i - 1)
            GrdMenu.UnSelect(i)
            For i = i To totrows
                j = 0
                Do While j <= 5
                    cellText = dsMenu.Tables(0).Rows(i)(j)
                    If cellText.IndexOf(vs) > -1 Then
                        GrdMenu.CurrentRowIndex = i
                        GrdMenu.Select(i)
                        Exit Sub
                    End If
                    j = j + 1
                Loop
            Next
            For i = 0 To totrows
                j = 0
                Do While j <= 5
                    cellText = dsMenu.Tables(0).Rows(i)(j)
                    If cellText.IndexOf(vs) > -1 Then
                        GrdMenu.CurrentRowIndex = i
                        GrdMenu.Select(i)
                        Exit Sub
                    End If
                    j = j + 1
                Loop
            Next
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub Filter(ByVal vs As String)
        Try
            Dim i As Integer
            Dim tb As New DataTable
            initall()
            For i = 0 To dsMenu.Tables(0).Rows.Count - 1
                If dsMenu.Tables(0).Rows(i)(3) = vs Then
                    tb.Rows.Add(dsMenu.Tables(0).Rows(i))
                End If
            Next
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when the options form closes in open mode. It decrypts EncFileName with Password into a
    ''' fresh temp file, decompresses that into the system temp folder, then shreds the intermediate
    ''' file. Nothing happens while the archive path or the password is unset.
    ''' </summary>
    Private Sub Decrypt()
        Try
            CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.avFORMAT
            CgAnimation1.Play()
            If Not EncFileName = Nothing And Not Password = String.Empty Then
                Dim tmp As String = System.IO.Path.GetTempFileName
                Dim oDec As New CryptDecrypt
                CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.avSHOT
                oDec.Decrypt(EncFileName, tmp, Password)
                ' A wrong password leaves FileOutRet unset: nothing is loaded, so closing must not
                ' save over the archive.
                If oDec.FileOutRet Is Nothing Then dirty = False
                CgAnimation1.Play()
                ' The new CompressFiles goes into the WithEvents field, so its AddFilesToList
                ' event reaches cx_AddFilesToList, which is where TmpXmlFile gets its path after
                ' opening.
                cx = New CompressFiles
                Dim targetdir As String = System.IO.Path.GetTempPath
                cx.DeCompress(tmp, targetdir, AxZlib)
                Deletefile(tmp)
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reverse of Decrypt: compresses the single temp XML into a temp zip, encrypts the zip into
    ''' EncFileName with the chosen algorithm, hash and password, then shreds both temp files.
    ''' Without a password it shows the options form instead, and that form's CloseMe then runs the
    ''' open or new branch according to the current ED.
    ''' </summary>
    Private Sub Encrypt()
        Try
            If (Not TmpXmlFile = Nothing) And (Not EncFileName = Nothing) Then
                If Not Password = String.Empty Then
                    CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.avSHOT
                    cx = New CompressFiles
                    Dim TmpZipFile As String = System.IO.Path.GetTempFileName
                    Dim lstFile(0) As String
                    lstFile(0) = TmpXmlFile
                    ' The entry gets the bare file name, so decompressing into the temp folder
                    ' puts the XML directly there.
                    Dim lstFileName(0) As String
                    Dim fi As System.IO.FileInfo
                    fi = New System.IO.FileInfo(TmpXmlFile)
                    lstFileName(0) = fi.Name
                    cx.compress(lstFile, lstFileName, TmpZipFile, AxZlib)
                    ' Processes pending window messages so the animation can repaint between
                    ' compression and encryption.
                    Application.DoEvents()
                    Dim en As New CryptDecrypt
                    en.Encrypt(TmpZipFile, EncFileName, EncryptAlg, EncryptHash, Password)
                    Deletefile(TmpZipFile)
                    Deletefile(TmpXmlFile)
                Else
                    DisplayMesaj("Please set the security option!")
                    Fopt = New FrmOptions
                    Fopt.Show()
                    Exit Sub
                End If
            Else
                DisplayMesaj("Please set the archive name")
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
#End Region

#Region "TaskItems events"
    ''' <summary>
    ''' Open: first writes back the current archive if one is loaded, ignoring any failure in that
    ''' step, then asks for an existing .exc file. Only the path and ED = False are set here; the
    ''' decrypt and load wait for the options form's CloseMe.
    ''' </summary>
    Private Sub TaskItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem1.Click
        Try
            Try
                If dirty Then
                    SaveToXml()
                    Encrypt()
                End If
            Catch ex As Exception
            End Try
            Dim oDlg As New OpenFileDialog
            With oDlg
                .CheckFileExists = True
                .Multiselect = False
                .Filter = "Dalvania secure archives|*.exc"
                .ShowDialog()

                ' A cancelled dialog leaves FileName empty, so the method ends here with a message
                ' and keeps the previous archive path.
                If Not .FileName = String.Empty And System.IO.File.Exists(.FileName) Then
                    EncFileName = .FileName
                Else
                    DisplayMesaj("Please select a valid Dalvania archive")
                    Exit Sub
                End If
            End With
            ED = False
            Fopt = New FrmOptions
            Fopt.Show()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' New: saves the current archive as Open does and asks for a target name. It then clears the
    ''' table with initall and sets ED = True, so the options form's CloseMe creates the first entry
    ''' through AddFirstDocument instead of decrypting.
    ''' </summary>
    Private Sub TaskItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem2.Click
        Try
            Try
                If dirty Then
                    SaveToXml()
                    Encrypt()
                End If
            Catch ex As Exception
            End Try
            Dim sDlg As New SaveFileDialog
            With sDlg
                .Filter = "Dalvania secure archives|*.exc"
                .ShowDialog()
                If Not .FileName = String.Empty Then
                    EncFileName = .FileName
                Else
                    DisplayMesaj("Please save as a valid Dalvania archive!")
                    Exit Sub
                End If
            End With
            initall()
            ED = True
            Fopt = New FrmOptions
            Fopt.Show()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' After confirmation, shreds the temp XML and the archive file, then unbinds and clears the
    ''' grid and forgets both paths.
    ''' </summary>
    Private Sub TaskItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem3.Click
        If MsgBox("Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Try
                If Not TmpXmlFile = Nothing Then
                    If System.IO.File.Exists(TmpXmlFile) Then
                        Deletefile(TmpXmlFile)
                    End If
                End If
                If Not EncFileName = Nothing Then
                    If System.IO.File.Exists(EncFileName) Then
                        Deletefile(EncFileName)
                    End If

                End If
                GrdMenu.DataSource = Nothing
                GrdMenu.Refresh()
                dsMenu.Clear()
                ' Nothing is left to save: exit and close must not write the removed files again.
                dirty = False
                TmpXmlFile = Nothing
                EncFileName = Nothing

            Catch ex As Exception
                DisplayMesaj(ex.Message)
            End Try
        End If
    End Sub
#End Region

#Region "OptionsEvent"
    ''' <summary>
    ''' Takes a file path reported by cx, the CompressFiles created in Decrypt or Encrypt. That path
    ''' becomes the XML that LoadPasswordFromXML reads and SaveToXml rewrites.
    ''' </summary>
    Private Sub cx_AddFilesToList(ByVal FilePath As String) Handles cx.AddFilesToList
        Try
            TmpXmlFile = FilePath
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Called when the options form closes, carrying the password and the algorithm and hash
    ''' numbers. Only ED chooses the branch: False decrypts and loads EncFileName, and True records
    ''' a new first entry.
    ''' </summary>
    Private Sub Fopt_CloseMe(ByVal Ps As String, ByVal Al As Integer, ByVal hs As Integer) Handles Fopt.CloseMe
        Try
            Password = Ps
            EncryptAlg = Al
            EncryptHash = hs
            If Not ED Then
                Decrypt()
                LoadPasswordFromXML()
                UpdateRecord()
            ElseIf ED Then
                AddFirstDocument()
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' docum holds the six fields in column order. A new record is appended; otherwise the fields
    ''' overwrite the row that is current in the grid, looked up through DefaultView so a sorted
    ''' grid maps to the right row. Either way only the temp XML is rewritten, and the archive
    ''' changes on exit, close or switch.
    ''' </summary>
    Private Sub Pk_AddDocuments(ByVal docum() As String, ByVal newrec As Boolean) Handles Pk.AddDocuments
        Try
            Dim i As Integer
            Dim Currentrow As Integer
            If newrec Then
                Pk.Close()
                dsMenu.Tables(0).Rows.Add(docum)
                SaveToXml()
                GrdMenu.Refresh()
            Else
                Pk.Close()
                Currentrow = GrdMenu.CurrentCell.RowNumber
                For i = 0 To 5
                    dsMenu.Tables(0).DefaultView(Currentrow).Row(i) = docum(i)
                Next
                SaveToXml()
                GrdMenu.Refresh()
            End If
            UpdateRecord()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces dsMenu with a DataSet read from TmpXmlFile, so the columns come from the file
    ''' rather than from initall. The grid is rebound to the new first table and dirty is set.
    ''' </summary>
    Private Sub LoadPasswordFromXML()
        Try
            dsMenu = New DataSet
            dsMenu.ReadXml(TmpXmlFile)
            GrdMenu.DataSource = dsMenu.Tables(0)
            UpdateRecord()
            dirty = True
            If LoadAndAdd Then
                LoadAndAdd = False
                Pk = New PkAdd(DocName, DocPass)
                Pk.Show()
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the whole DataSet as plain XML to TmpXmlFile; an unset path or a failed write is only
    ''' reported.
    ''' </summary>
    Private Sub SaveToXml()
        Try
            dsMenu.WriteXml(TmpXmlFile)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub ADdPasswordToList()
        Try
            Pk = New PkAdd
            Pk.Show()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Appends a row, writes it, and reloads, so the grid ends up bound to a freshly read copy of
    ''' the file.
    ''' </summary>
    Private Sub AddRecordsToXML(ByVal vs() As String)
        Try

            dsMenu.Tables(0).Rows.Add(vs)
            SaveToXml()
            LoadPasswordFromXML()

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Creates the first entry of a new archive. Example: EncFileName C:\data\vault.exc gives
    ''' TmpXmlFile &lt;temp folder&gt;\vault.xml and the row (C:\data\vault.exc, vault, chosen
    ''' password, .exc, description text, comment text). The row is added to the current table,
    ''' written, and read back, so the grid shows what the file holds.
    ''' </summary>
    Private Sub AddFirstDocument()
        Try
            TmpXmlFile = System.IO.Path.GetTempPath
            TmpXmlFile = TmpXmlFile & System.IO.Path.GetFileNameWithoutExtension(EncFileName) & ".xml"
            Dim xml As New FileStream(TmpXmlFile, FileMode.Create)
            ' FileMode.Create makes or empties the file, and the stream is closed at once;
            ' SaveToXml fills the file afterwards.
            xml.Close()
            ' The indices follow column order, so vs(3) lands in the document-type column and
            ' vs(4) in the description column.
            Dim vs(5) As String
            vs(0) = EncFileName
            vs(1) = System.IO.Path.GetFileNameWithoutExtension(vs(0))
            vs(2) = Password
            vs(4) = "User informations for Password Keeper"
            vs(3) = ".exc"
            vs(5) = "Thats all"
            ' Mono's grid stops moving its current row once a row is added to the empty table it shows.
            GrdMenu.DataSource = Nothing
            dsMenu.Tables(0).Rows.Add(vs)
            SaveToXml()
            LoadPasswordFromXML()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens an editor prefilled with the current row's six fields, read through DefaultView so the
    ''' grid's displayed order is used.
    ''' </summary>
    Private Sub GrdMenu_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrdMenu.DoubleClick
        Try
            Dim i, j As Integer
            Dim temps(5) As String
            i = GrdMenu.CurrentCell.RowNumber
            If i > -1 Then
                For j = 0 To 5
                    temps(j) = dsMenu.Tables(0).DefaultView(i)(j)
                Next
                Pk = New PkAdd(temps)
                Pk.Show()
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the selection highlight on every row; errors are ignored.
    ''' </summary>
    Private Sub unselectAll()
        Dim i As Integer
        Try
            For i = 0 To dsMenu.Tables(0).Rows.Count - 1
                GrdMenu.UnSelect(i)
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Maps a move code to a row index: 0 first, 1 previous, 2 next, 3 last, where previous and
    ''' next stop at the ends. Example: with five rows and row 4 current, code 2 gives totrec 4 and
    ''' stays on 4. Any other code leaves realrec at 0. Returns the selected row, or 0 after a
    ''' reported exception.
    ''' </summary>
    Private Function NavigateToRec(ByVal rec As Integer) As Integer
        Try
            Dim nrec, totrec, realrec As Integer
            nrec = GrdMenu.CurrentRowIndex
            totrec = dsMenu.Tables(0).Rows.Count - 1
            unselectAll()
            Select Case rec
                Case 0
                    realrec = 0
                Case 1
                    If nrec > 0 Then
                        realrec = nrec - 1
                    Else
                        realrec = 0
                    End If
                Case 2
                    If nrec < totrec Then
                        realrec = nrec + 1
                    Else
                        realrec = totrec
                    End If
                Case 3
                    realrec = totrec
            End Select
            GrdMenu.Select(realrec)
            GrdMenu.CurrentRowIndex = realrec
            UpdateRecord()
            Return realrec
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Handles move requests from the editor: moves the grid, then puts a new editor in Pk that
    ''' shows the row now current; exceptions are dropped silently.
    ''' </summary>
    Private Sub Pk_NavigateTo(ByVal rec As Integer) Handles Pk.NavigateTo
        Try
            Dim nrec As Integer = NavigateToRec(rec)
            Dim i As Integer
            Dim temps(5) As String
            For i = 0 To 5
                temps(i) = dsMenu.Tables(0).DefaultView(nrec)(i)
            Next
            Pk = New PkAdd(temps)
            Pk.Show()
            UpdateRecord()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the 1-based current position and the row count. Example: current index 2 with five
    ''' rows gives "Record 3 from 5 records."
    ''' </summary>
    Private Sub UpdateRecord()
        Try
            Dim rec, tot As Integer
            rec = GrdMenu.CurrentRowIndex
            tot = dsMenu.Tables(0).Rows.Count - 1
            Label1.Text = "Record " & CStr(rec + 1) & " from " & CStr(tot + 1) & " records."

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Toolbar buttons are identified by their Tag. Tags 0 to 3 go unchanged to NavigateToRec as
    ''' move codes, 4 edits the current row, 5 opens a blank editor, 6 deletes the current row after
    ''' confirmation, and 7 saves and closes.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Try
            Select Case e.Button.Tag
                Case 0
                    NavigateToRec(CInt(e.Button.Tag))
                Case 1
                    NavigateToRec(CInt(e.Button.Tag))
                Case 2
                    NavigateToRec(CInt(e.Button.Tag))
                Case 3
                    NavigateToRec(CInt(e.Button.Tag))
                Case 4
                    Dim temps(5) As String
                    Dim j, i As Integer
                    With GrdMenu.CurrentCell
                        i = .RowNumber
                        If i > -1 Then
                            For j = 0 To 5
                                temps(j) = dsMenu.Tables(0).DefaultView(i)(j)
                            Next
                            Pk = New PkAdd(temps)
                            Pk.Show()
                        End If
                        UpdateRecord()
                    End With
                Case 5
                    Pk = New PkAdd
                    Pk.Show()
                    UpdateRecord()
                Case 6
                    If MsgBox("Are you sure", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        Dim i As Integer
                        With GrdMenu.CurrentCell
                            i = .RowNumber
                            If i > -1 Then
                                ' Row.Delete only marks the row; the change reaches the temp XML
                                ' on the next SaveToXml and the archive on the next Encrypt.
                                dsMenu.Tables(0).DefaultView(i).Row.Delete()
                            End If
                            GrdMenu.Refresh()
                            NavigateToRec(0)
                            UpdateRecord()
                        End With

                    End If
                Case 7
                    If dirty Then
                        SaveToXml()
                        Encrypt()
                        ' Me.Close raises Closing, whose handler runs the save and encryption
                        ' again while dirty is still True.
                        Me.Close()
                    Else
                        Me.Close()
                    End If
            End Select
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Every temp and archive removal goes through Shredder with this argument instead of
    ''' File.Delete. Failures are reported, not rethrown, so callers carry on.
    ''' </summary>
    Private Sub Deletefile(ByVal filename As String)
        Try
            Dim shredd As New Shredder
            shredd.DeleteFile(filename, 35)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' While dirty, the table is written and encrypted into EncFileName before the form goes away.
    ''' A failure is only reported and the close still proceeds, because e.Cancel is never set.
    ''' </summary>
    Private Sub PasswordKeeper_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            If dirty Then
                SaveToXml()
                Encrypt()
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same as toolbar Tag 4: opens an editor on the current grid row, read through DefaultView.
    ''' </summary>
    Private Sub TaskItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem4.Click
        Try
            Dim temps() As String
            Dim j, i As Integer
            With GrdMenu.CurrentCell
                i = .RowNumber
                If i > -1 Then
                    ReDim temps(5)
                    For j = 0 To 5
                        temps(j) = dsMenu.Tables(0).DefaultView(i)(j)
                    Next
                    Pk = New PkAdd(temps)
                    Pk.Show()
                End If
            End With
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as toolbar Tag 5: a blank editor, whose result arrives through Pk_AddDocuments.
    ''' </summary>
    Private Sub TaskItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem5.Click
        Try
            Pk = New PkAdd
            Pk.Show()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as toolbar Tag 6 without the grid refresh; the selection then returns to the first row.
    ''' </summary>
    Private Sub TaskItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem6.Click
        Try
            If MsgBox("Are you sure", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Dim i As Integer
                With GrdMenu.CurrentCell
                    i = .RowNumber
                    If i > -1 Then
                        dsMenu.Tables(0).DefaultView(i).Row.Delete()
                    End If
                    NavigateToRec(0)
                    UpdateRecord()
                End With
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as toolbar Tag 7; Close raises Closing, which repeats the save while dirty.
    ''' </summary>
    Private Sub TaskItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem7.Click
        Try
            If dirty Then
                SaveToXml()
                Encrypt()
                Me.Close()
            Else
                Me.Close()
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the wrapping search from the text box; empty text only shows a message.
    ''' </summary>
    Private Sub TaskItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem9.Click
        Try
            If Not XpTextBox1.Text = String.Empty Then
                search(XpTextBox1.Text)
            Else
                DisplayMesaj("Please enter the text to search!")
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the options form in new-archive mode for the archive already named. On CloseMe,
    ''' AddFirstDocument appends another first-entry row with the newly chosen password and rewrites
    ''' the temp XML with the whole table. With no archive path set, nothing happens.
    ''' </summary>
    Private Sub TaskItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem8.Click
        Try
            If EncFileName <> String.Empty Then
                ED = True
                Fopt = New FrmOptions
                Fopt.Show()
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the help form modally; ShowDialog blocks until the help form closes.
    ''' </summary>
    Private Sub TaskItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem10.Click
        Try
            Dim h As New Helpfrm(7)
            With h
                .FormBorderStyle = FormBorderStyle.Sizable
                .WindowState = FormWindowState.Normal
                .ShowDialog()
            End With
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

End Class
