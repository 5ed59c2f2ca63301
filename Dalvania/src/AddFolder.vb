' Keeps a growing list of files that the user picks through folder and file dialogs, shows it in a
' ListView, and tracks which archive or target folder the user has chosen. Two parallel arrays,
' FileReturns and FileNamess, hold each file's full path and its listed name, and FileNos counts
' the entries. Adding, removing or resetting changes the arrays first, and PopulateListView then
' rebuilds the view and recalculates FilesSize before the summary text is raised through
' UpdatingFileList. The archive dialogs set ArchiveName, XArch or ZArch for other code to read,
' and errors are passed to DisplayMesaj instead of being thrown.
Imports System.Drawing
Imports System.Windows.Forms
Public Class AddFolder
    Public Event UpdatePercent(ByVal Percent As Integer)
    Public Event EFolderSelect(ByVal B As Boolean)

    Public Event UpdatingFileList(ByVal Mesaj As String)
    Public FolderName As String
    Public ArchiveName As String


    ''' <summary>
    ''' Full paths of the listed files, indexed 0 to FileNos - 1, and kept in step with FileNamess.
    ''' </summary>
    Public FileReturns() As String
    ''' <summary>
    ''' Name shown for each entry in FileReturns at the same index: the bare file name, or a path
    ''' relative to the added folder's parent when the folder is kept.
    ''' </summary>
    Public FileNamess() As String
    ''' <summary>
    ''' Count of the entries in use; the arrays may have one more slot than this, because the
    ''' constructor and ResetAll leave slot 0 allocated while the count is 0.
    ''' </summary>
    Public FileNos As Long = 0
    ''' <summary>
    ''' Value of FileNos before the last AddFolder call, so that only the newly found files get
    ''' names.
    ''' </summary>
    Dim OldFilesNo As Long = 0
    ''' <summary>
    ''' Total byte size of the listed files, reset and summed again on every PopulateListView call.
    ''' </summary>
    Public FilesSize As Long = 0

    Public TempFolder As String
    Public FN As String
    Public ZArch As String
    Public XArch As String

    Public TempFld As String

    ''' <summary>
    ''' Returns True only if the path names an existing file; a folder path or a missing file gives
    ''' False, and on an exception the function returns its default False.
    ''' </summary>
    Function VerifyFile(ByVal InFile As String) As Boolean
        Try
            Dim FileInfo As New System.IO.FileInfo(InFile)
            If FileInfo.Exists = True Then
                VerifyFile = True
            Else
                VerifyFile = False
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Keeps the added folder's own name as the first part of the result. For "C:\Data\Docs\a.txt"
    ''' under "C:\Data\Docs", the parent "C:\Data" has length 7, Substring(7) gives "\Docs\a.txt",
    ''' and the leading separator is removed to give "Docs\a.txt".
    ''' </summary>
    Private Function StripFileName(ByVal FileName As String, ByVal FilePath As String) As String
        Try
            Dim ParentDir As System.IO.DirectoryInfo = System.IO.Directory.GetParent(FilePath)
            Dim ParentLength As Integer
            ' A root such as "C:\" has no parent, so the cut is made at the folder's own length
            ' and only the path inside it remains.
            If ParentDir Is Nothing Then
                ParentLength = FilePath.Length
            Else
                ParentLength = ParentDir.ToString.Length
            End If
            Dim NewFileName As String = FileName.Substring(ParentLength).Replace(System.IO.Path.DirectorySeparatorChar, "\"c)
            If NewFileName.StartsWith("\") Then
                NewFileName = NewFileName.Substring(1)
            End If
            StripFileName = NewFileName

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the whole view from the arrays rather than appending, so it is also what brings
    ''' FilesSize up to date.
    ''' </summary>
    Public Sub PopulateListView(ByVal LV As ListView)

        LV.Items.Clear()
        Dim lFile As Long
        Dim UpPer As Integer

        Try

            FilesSize = 0
            For lFile = 0 To FileNos - 1
                PopulateFileList(FileReturns(lFile), FileNamess(lFile), LV)
                If FileNos > 1 Then
                    ' Percent after each file: with 4 files the events are Int(100/4)=25, 50, 75
                    ' and 100.
                    UpPer = Int((lFile + 1) * 100 / FileNos)
                Else
                    UpPer = 100
                End If
                RaiseEvent UpdatePercent(UpPer)
            Next
            ' Raised even when FileNos is 0, so listeners always get a final 100.
            RaiseEvent UpdatePercent(100)

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Adds one row of name, full path, size and last write date, and adds the file's length to
    ''' FilesSize.
    ''' </summary>
    Private Sub PopulateFileList(ByVal FilePath As String, ByVal FileName As String, ByVal LV As ListView)
        Try
            Dim oFileInfo As New System.IO.FileInfo(FilePath)


            Dim FN As String = FileName
            Dim FP As String = oFileInfo.FullName
            Dim Z As String = oFileInfo.Length.ToString & " Bytes"
            Dim T As String = oFileInfo.LastWriteTime.ToShortDateString
            FilesSize = FilesSize + oFileInfo.Length
            Dim IT As ListViewItem

            ' Alternates row colours by the count before the add: rows 0, 2, 4 get WhiteSmoke and
            ' rows 1, 3, 5 get Gainsboro.
            If LV.Items.Count Mod 2 = 0 Then
                IT = New ListViewItem(New String() {FN, FP, Z, T}, 1, Color.MidnightBlue, Color.WhiteSmoke, Nothing)
                LV.Items.AddRange(New ListViewItem() {IT})
            Else
                IT = New ListViewItem(New String() {FN, FP, Z, T}, 1, Color.MidnightBlue, Color.Gainsboro, Nothing)
                LV.Items.AddRange(New ListViewItem() {IT})
            End If

        Catch ex As Exception
            DisplayMesaj(ex.Message)
            ' If the file can't be read, a row is still added with blank size and date, so the
            ' view keeps one row per array entry.
            LV.Items.Add(New ListViewItem(New String() {FileName, FilePath, "", ""}, 1))
        End Try

    End Sub

    ''' <summary>
    ''' Walks the folder depth first, listing a folder's own files before going into each subfolder,
    ''' and appends only full paths. FileNamess is filled afterwards by AddFolder.
    ''' </summary>
    Private Sub AddFolderToList(ByVal FolderPath As String)
        Try
            Dim Files() As String = System.IO.Directory.GetFiles(FolderPath)
            Dim SubFolders() As String = System.IO.Directory.GetDirectories(FolderPath)

            Dim cFile As String


            For Each cFile In Files
                ' Grows the array one slot at a time and writes at index FileNos, so any spare
                ' slot left by the constructor is filled first.
                ReDim Preserve Me.FileReturns(Me.FileNos)
                Me.FileReturns(Me.FileNos) = cFile
                Me.FileNos = Me.FileNos + 1
            Next
            Dim cFolder As String
            For Each cFolder In SubFolders

                ' Each recursive call has its own Try, so a subfolder that throws (for example on
                ' access denied) is reported and skipped, and its siblings are still scanned.
                AddFolderToList(cFolder)
            Next
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try


    End Sub


    ''' <summary>
    ''' Appends every file under the folder and names only the new entries from OldFilesNo on, so
    ''' earlier files keep their names.
    ''' </summary>
    Public Sub AddFolder(ByVal FolderName As String, ByVal KeepFolder As Boolean)
        Try

            Me.FN = FolderName
            Me.OldFilesNo = Me.FileNos

            Me.AddFolderToList(FolderName)
            ' Sizes FileNamess to match the new count; if the folder gave no files and the list
            ' was empty, FileNos - 1 is -1 and the array becomes empty.
            ReDim Preserve Me.FileNamess(FileNos - 1)

            Dim i As Long
            For i = Me.OldFilesNo To Me.FileNos - 1
                ' KeepFolder chooses between a relative name that keeps the folder structure and
                ' the bare file name.
                If KeepFolder = True Then
                    Me.FileNamess(i) = Me.StripFileName(Me.FileReturns(i), FolderName)
                Else
                    Me.FileNamess(i) = System.IO.Path.GetFileName(Me.FileReturns(i))
                End If
            Next

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Skips paths that don't exist and grows both arrays together, so each accepted file gets its
    ''' path and bare name at the same index. Duplicates are not checked, so the same file can be
    ''' listed twice.
    ''' </summary>
    Public Sub AddFiles(ByVal FileList() As String)
        Try
            Dim sFile As String
            For Each sFile In FileList
                If System.IO.File.Exists(sFile) = True Then
                    ReDim Preserve Me.FileReturns(FileNos)
                    ReDim Preserve Me.FileNamess(FileNos)
                    Me.FileReturns(Me.FileNos) = sFile
                    Me.FileNamess(Me.FileNos) = System.IO.Path.GetFileName(Me.FileReturns(Me.FileNos))
                    FileNos = FileNos + 1
                End If
            Next
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts both arrays with one slot while FileNos is 0; the adders write from index 0 over that
    ''' slot.
    ''' </summary>
    Public Sub New()
        ReDim Me.FileNamess(0)
        ReDim Me.FileReturns(0)
    End Sub
    Public Sub GetTempPath()
        Try
            ' Stores the system temporary folder for other code to read; nothing in this class
            ' uses it.
            Me.TempFolder = System.IO.Path.GetTempPath
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Shifts later entries down by one. The ReDim drops the last slot. The
    ''' view is rebuilt, which also recomputes FilesSize before it is reported.
    ''' </summary>
    Sub RemoveFile(ByVal index As Long, ByVal lv As ListView)
        Try
            Dim i As Integer
            ' With index equal to the last entry the loop does not run, and only the shrink
            ' removes it.
            For i = index To FileNos - 2
                FileReturns(i) = FileReturns(i + 1)
                FileNamess(i) = FileNamess(i + 1)
            Next
            FileNos = FileNos - 1
            ' When the last file is removed, FileNos - 1 is -1 and both arrays become empty.
            ReDim Preserve FileReturns(FileNos - 1), FileNamess(FileNos - 1)
            PopulateListView(lv)

            ' Size in MB with three decimals, truncated: 1,500,000 bytes gives Int(1,500,000,000 /
            ' 1,048,576) = 1430, shown as 1.43.
            RaiseEvent UpdatingFileList("Contains: " & FileNos & " files; size:  " & Int(FilesSize * 1000 / 1024 / 1024) / 1000 & " MB")


        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Hands the stored full path to Process.Start, which opens a document with the program
    ''' associated with it.
    ''' </summary>
    Sub OpenFile(ByVal index As Long)

        Try
            Dim pr As New Process
            pr.Start(FileReturns(index))
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try


    End Sub

    Public Sub OpenFile(ByVal FileName As String)

        Try
            Dim pr As New Process
            pr.Start(FileName)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' A cancelled dialog leaves SelectedPath empty and exits before anything changes or any event
    ''' is raised.
    ''' </summary>
    Sub BrowseFolder(ByVal LV As ListView, ByVal keep As Boolean)
        Try

            Dim fbd As New FolderBrowserDialog
            fbd.RootFolder = Environment.SpecialFolder.MyComputer
            fbd.ShowNewFolderButton = False
            fbd.Description = "Select the folder"
            fbd.ShowDialog()
            If fbd.SelectedPath.Length = 0 Then Exit Sub
            AddFolder(fbd.SelectedPath, keep)
            PopulateListView(LV)


            RaiseEvent UpdatingFileList("Contains: " & FileNos & " files; size:  " & Int(FilesSize * 1000 / 1024 / 1024) / 1000 & " MB")

            ' The selected folder is stored only after the files have been added and the view
            ' rebuilt.
            Me.TempFld = fbd.SelectedPath

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Adds any number of files from the Personal folder dialog, then rebuilds the view and reports
    ''' the new totals.
    ''' </summary>
    Sub BrowseFiles(ByVal LV As ListView)
        Try


            Dim fbd As New OpenFileDialog
            fbd.Multiselect = True
            fbd.CheckFileExists = True
            fbd.CheckPathExists = True
            fbd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            fbd.Title = "Select files to add"
            fbd.ShowDialog()
            If fbd.FileNames.Length = 0 Then Exit Sub

            AddFiles(fbd.FileNames)
            PopulateListView(LV)

            RaiseEvent UpdatingFileList("Contains: " & FileNos & " files; size:  " & Int(FilesSize * 1000 / 1024 / 1024) / 1000 & " MB")

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same as BrowseFiles but filtered to .zxc files, and b decides whether more than one can be
    ''' picked.
    ''' </summary>
    Public Sub BrowseFilesX(ByVal LV As ListView, ByVal b As Boolean)
        Try

            Dim fbd As New OpenFileDialog
            fbd.Multiselect = b
            fbd.CheckFileExists = True
            fbd.CheckPathExists = True
            fbd.Filter = "Dalvania archives|*.zxc"
            fbd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            fbd.Title = "Select files to add"
            fbd.ShowDialog()

            If fbd.FileNames.Length = 0 Then Exit Sub


            AddFiles(fbd.FileNames)
            PopulateListView(LV)
            RaiseEvent UpdatingFileList("Contains: " & FileNos & " files; size:  " & Int(FilesSize * 1000 / 1024 / 1024) / 1000 & " MB")
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same as BrowseFiles but filtered to .zip files.
    ''' </summary>
    Public Sub BrowseFilesZ(ByVal LV As ListView)
        Try

            Dim fbd As New OpenFileDialog
            fbd.Multiselect = True
            fbd.CheckFileExists = True
            fbd.CheckPathExists = True
            fbd.Filter = "Zip archives|*.zip"
            fbd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            fbd.Title = "Select files to add"
            fbd.ShowDialog()

            If fbd.FileNames.Length = 0 Then Exit Sub


            AddFiles(fbd.FileNames)
            PopulateListView(LV)
            RaiseEvent UpdatingFileList("Contains: " & FileNos & " files; size:  " & Int(FilesSize * 1000 / 1024 / 1024) / 1000 & " MB")
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the count, size and batch start back to zero and reallocates both arrays with one slot,
    ''' as the constructor does; the rebuild then clears the view and raises 100 percent.
    ''' </summary>
    Sub ResetAll(ByVal lv As ListView)
        Try
            FileNos = 0
            FilesSize = 0
            OldFilesNo = 0
            ReDim FileNamess(0)
            ReDim FileReturns(0)
            PopulateListView(lv)

            RaiseEvent UpdatingFileList("Contains: " & FileNos & " files; size:  " & Int(FilesSize * 1000 / 1024 / 1024) / 1000 & " MB")

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the entries in order and stops at the first missing one after showing its path; True
    ''' means every listed path existed when checked.
    ''' </summary>
    Public Function VerifyFileS() As Boolean
        Try
            Dim i As Long
            For i = 0 To FileNos - 1
                If VerifyFile(FileReturns(i)) = False Then
                    MsgBox(FileReturns(i) & " IS MISSED OR CORRUPTED!")
                    Return False
                End If
            Next
            Return True

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Sets both ArchiveName and XArch to the chosen .zxc file; a cancelled dialog leaves both as
    ''' they were.
    ''' </summary>
    Sub SelectArchive()
        Try
            Dim fsd As New OpenFileDialog
            fsd.Multiselect = False
            fsd.DefaultExt = "zxc"
            fsd.AddExtension = True
            fsd.CheckPathExists = True
            fsd.Filter = "Dalvania Archive (.zxc)|*.zxc"
            fsd.Title = "Select archive"
            fsd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            fsd.CheckFileExists = True
            fsd.ShowDialog()

            If fsd.FileName.Length > 0 Then
                ArchiveName = fsd.FileName
                XArch = ArchiveName
            End If

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Picks a .zxc target. A new path is taken at once, an existing one only after OK, and Cancel
    ''' reopens this dialog by recursion until the user accepts, cancels the dialog, or picks a new
    ''' name.
    ''' </summary>
    Sub SaveArchive()
        Try
            Dim fsd As New SaveFileDialog
            fsd.DefaultExt = "zxc"
            fsd.AddExtension = True
            fsd.CheckPathExists = True
            fsd.Filter = "Dalvania Archive (.zxc)|*.zxc"
            fsd.Title = "Select archive"
            fsd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            fsd.ShowDialog()
            If fsd.FileName.Length > 0 Then

                If VerifyFile(fsd.FileName) = False Then
                    ArchiveName = fsd.FileName
                    XArch = ArchiveName
                Else
                    If MsgBox("Archive: " & fsd.FileName & " already exist. Do you want to overwrite it? ", MsgBoxStyle.OKCancel Or MsgBoxStyle.Exclamation) = MsgBoxResult.OK Then
                        ArchiveName = fsd.FileName
                        XArch = ArchiveName
                    Else
                        SaveArchive()
                    End If
                End If
            End If

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' EFolderSelect tells listeners whether FolderName was just set (True) or the dialog was
    ''' cancelled (False).
    ''' </summary>
    Sub SelectFolder()
        Try


            Dim fbd As New FolderBrowserDialog
            fbd.Description = "Dalvania: Select the folder where to unpack archive. To create a new folder press New folder button."
            fbd.ShowNewFolderButton = True
            fbd.RootFolder = Environment.SpecialFolder.MyComputer

            fbd.ShowDialog()

            If fbd.SelectedPath.Length > 0 Then
                FolderName = fbd.SelectedPath
                RaiseEvent EFolderSelect(True)
            Else
                RaiseEvent EFolderSelect(False)
            End If

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as SaveArchive for .zip files, but sets ZArch instead of XArch.
    ''' </summary>
    Sub SaveArchiveZ()
        Try
            Dim fsd As New SaveFileDialog
            fsd.DefaultExt = "zip"
            fsd.AddExtension = True
            fsd.CheckPathExists = True
            fsd.Filter = "Zip archive (.zip)|*.zip"
            fsd.Title = "Save archive"
            fsd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            fsd.ShowDialog()
            If fsd.FileName.Length > 0 Then

                If VerifyFile(fsd.FileName) = False Then
                    ArchiveName = fsd.FileName
                    ZArch = ArchiveName
                Else
                    If MsgBox("Archive: " & fsd.FileName & " already exist. Do you want to overwrite it? ", MsgBoxStyle.OKCancel Or MsgBoxStyle.Exclamation) = MsgBoxResult.OK Then
                        ArchiveName = fsd.FileName
                        ZArch = ArchiveName
                    Else
                        SaveArchiveZ()
                    End If
                End If
            End If

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets ArchiveName and ZArch to the chosen .zip file; a cancelled dialog changes neither.
    ''' </summary>
    Sub SelectArchiveZ()
        Try
            Dim fsd As New OpenFileDialog
            fsd.Multiselect = False
            fsd.DefaultExt = "zip"
            fsd.AddExtension = True
            fsd.CheckPathExists = True
            fsd.Filter = "zip archive (.zip)|*.zip"
            fsd.Title = "Select Zip archive"
            fsd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            fsd.CheckFileExists = True
            fsd.ShowDialog()

            If fsd.FileName.Length > 0 Then
                ArchiveName = fsd.FileName
                ZArch = ArchiveName
            End If

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as SelectArchiveZ, with a single selection and the same fields set.
    ''' </summary>
    Sub SelectArchivesZ()
        Try
            Dim fsd As New OpenFileDialog
            fsd.Multiselect = False
            fsd.DefaultExt = "zip"
            fsd.AddExtension = True
            fsd.CheckPathExists = True
            fsd.Filter = "zip archive (.zip)|*.zip"
            fsd.Title = "Select Zip archive"
            fsd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            fsd.CheckFileExists = True
            fsd.ShowDialog()

            If fsd.FileName.Length > 0 Then
                ArchiveName = fsd.FileName
                ZArch = ArchiveName
            End If

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets only ArchiveName, leaving XArch and ZArch unchanged.
    ''' </summary>
    Sub SelectArchiveE()
        Try
            Dim fsd As New OpenFileDialog
            fsd.Multiselect = False
            fsd.DefaultExt = "zxc"
            fsd.AddExtension = True
            fsd.CheckPathExists = True
            fsd.Filter = "Dalvania encrypted archive (.exc)|*.exc"
            fsd.Title = "Select Dalvania archive"
            fsd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            fsd.CheckFileExists = True
            fsd.ShowDialog()

            If fsd.FileName.Length > 0 Then
                ArchiveName = fsd.FileName

            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same save and overwrite flow as SaveArchive for .exc files, but sets only ArchiveName.
    ''' </summary>
    Sub SaveArchiveE()
        Try
            Dim fsd As New SaveFileDialog
            fsd.DefaultExt = "exc"
            fsd.AddExtension = True
            fsd.CheckPathExists = True
            fsd.Filter = "Dalvania encrypted archive (.exc)|*.exc"
            fsd.Title = "Save Dalvania encrypted archive"
            fsd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            fsd.ShowDialog()
            If fsd.FileName.Length > 0 Then

                If VerifyFile(fsd.FileName) = False Then
                    ArchiveName = fsd.FileName
                Else
                    If MsgBox("Archive: " & fsd.FileName & " already exist. Do you want to overwrite it? ", MsgBoxStyle.OKCancel Or MsgBoxStyle.Exclamation) = MsgBoxResult.OK Then
                        ArchiveName = fsd.FileName
                    Else
                        SaveArchiveE()
                    End If
                End If
            End If

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

End Class
