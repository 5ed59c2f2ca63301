' Windows Forms dialog that gathers files and folders into a list, writes them to a recordable
' disc through an XPBurnCD instance, erases rewritable media, shows drive and media details, and
' can save the list as a batch script that runs this program again with the same files. Every
' constructor first calls InitAll, which ends imapi processes, creates the burner object and fills
' the drive list; some constructors then queue files or folders. The shared state is lstNewFiles:
' each row keeps the source path in Text and the name used on the disc in Tag, and DoTheBurn joins
' that name with txtDestDir. Burn and erase results arrive through the cd event handlers, which
' update the progress bar, timer and buttons, and then replace cd with a new instance.
' FinishThisJob is raised after a burn only when the DirectBurn constructor asked for it.
Imports XPBurn
Imports System.IO
Partial Public Class CDBurnerNew

    ''' <summary>
    ''' Opens the form with an empty file list. Any failure in InitAll is shown in a message box,
    ''' and the form is still created.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Try
            InitAll()
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the form with the given files already queued. AddFiles only runs if InitAll did not
    ''' throw, because both are in the same Try block.
    ''' </summary>
    Public Sub New(ByVal FileNames As String())
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Try
            InitAll()
            AddFiles(FileNames)
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub
    ''' <summary>
    ''' With DirectBurn set, files are added one by one and the burn starts at once. Errors while adding
    ''' are not shown, and the burn is still attempted.
    ''' </summary>
    Public Sub New(ByVal FileNames As String(), ByVal DirectBurn As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Dim i As Integer
        'Add any initialization after the InitializeComponent() call
        Try
            InitAll()
            Application.DoEvents()
            Dim tmparray As String()
            ' The one-element array is reused for each file, so AddFiles adds one file at a time
            ' and the label totals are recomputed after every file.
            ReDim tmparray(0)
            For i = 0 To FileNames.Length - 1
                tmparray(0) = FileNames(i)
                AddFiles(tmparray)

            Next
            Application.DoEvents()

        Catch exp As Exception

        End Try
        Try
            If DirectBurn Then
                ' The burn's animation is set here so that it plays through DoTheBurn.
                ' FinishOnBurnComplete is set before the burn starts, so cd_BurnComplete raises
                ' FinishThisJob once the burn ends.
                Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SHELL_VERB_COPY

                Me.CgAnimation1.Play()
                FinishOnBurnComplete = True
                DoTheBurn()
            End If
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the form with every file that AddFolderCD reports for one folder already queued.
    ''' </summary>
    Public Sub New(ByVal FolderName As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Try
            InitAll()
            AddFolders(FolderName)
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loose files are queued first and folders after them, so rows appear in that order and keep
    ''' that order on the disc. DoEvents between folders lets the window repaint during long folder
    ''' scans.
    ''' </summary>
    Public Sub New(ByVal Folders() As String, ByVal files() As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Dim i As Integer
        'Add any initialization after the InitializeComponent() call
        Try
            InitAll()
            AddFiles(files)
            Application.DoEvents()
            If Folders.Length > 0 Then

                For i = 0 To Folders.Length - 1
                    Application.DoEvents()
                    AddFolders(Folders(i))

                Next

            End If

        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Windows API declaration. Given a root path such as "D:\", it returns an integer drive-type
    ''' code.
    ''' </summary>
    Public Declare Auto Function GetDriveType Lib "KERNEL32" (ByVal lpRootPathName As String) As Integer

    ''' <summary>
    ''' Seconds counted by _Timer_Tick while cd reports that it is burning. PreparingBurn and
    ''' ClosingDisc set it back to zero.
    ''' </summary>
    Private EllapsedSecs As Integer = 0
    ''' <summary>
    ''' Drive index used to refill the directory tree after a burn or an erase. The value -1 means
    ''' no refill.
    ''' </summary>
    Private LastCDDriveIdx As Integer = -1

    ''' <summary>
    ''' WithEvents connects the cd_ handlers to whichever instance is assigned at that moment. The
    ''' completion handlers assign a new XPBurnCD, and the handlers follow it.
    ''' </summary>
    Private WithEvents cd As XPBurnCD
    ''' <summary>
    ''' Tells the form's owner that an automatic burn has finished. It is raised only from
    ''' cd_BurnComplete, and only when FinishOnBurnComplete is set.
    ''' </summary>
    Public Event FinishThisJob()
    Private FinishOnBurnComplete As Boolean = False
#Region "Caling Functions--------------------------------------------------"
    Private Sub btAutoCreateName_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btAutoCreateName.Click
        Try
            ' Replaces the destination folder name with a new one built from the current time.
            UpdateCdFolder()
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try

    End Sub
    Private Sub btChoose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChoose.Click

        Try
            Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SHELL_VERB_COPYTO
            CgAnimation1.Play()
            ' Multiselect lets the user add several files in one pass. A cancelled dialog adds
            ' nothing.
            Dim ofd As New OpenFileDialog
            ofd.Multiselect = True
            ofd.Filter = "All files (*.*)|*.*"
            ofd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            ofd.Title = "Select files to add!"
            If ofd.ShowDialog = DialogResult.OK Then
                If ofd.FileNames.Length > 0 Then
                    AddFiles(ofd.FileNames)
                End If

            End If
            CgAnimation1.Stop()
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try


    End Sub
    Private Sub btClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClearList.Click
        Try
            ' Clearing the rows also clears everything DoTheBurn would queue, because it reads
            ' lstNewFiles directly.
            lstNewFiles.Items.Clear()
            Label4.Text = "0 files, total size 0 KB"
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try
    End Sub
    Private Sub btBurn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBurn.Click
        Try
            Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SHELL_VERB_COPY

            Me.CgAnimation1.Play()
            DoTheBurn()
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try


    End Sub
    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Try
            ' Only asks the burner to cancel. The buttons are restored later, when the burner
            ' fires its completion event.
            cd.Cancel = True
            lblStage.Text = "Canceling..."

            Me.CgAnimation1.Stop()
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try

    End Sub
    Private Sub cmbDrive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDrive.SelectedIndexChanged
        Try
            ' The drive has to be assigned before MaxWriteSpeed is read, because that value
            ' belongs to the drive that is set.
            cd.BurnerDrive = cmbDrive.Text
            cmbSpeed.Items.Clear()
            Dim tmp As Double = CDbl(cd.MaxWriteSpeed.ToString)

            ' Lists speeds from the maximum down in steps of 2 and stops before dropping below 2.
            ' A maximum of 16 gives 16x, 14x, and so on down to 2x (8 entries). A maximum of 5
            ' gives 5x and 3x.
            For i As Double = tmp To 2 Step -2
                cmbSpeed.Items.Add(i.ToString & "x")
            Next i
            If (cmbSpeed.Items.Count > 0) Then
                ' After Clear, SelectedIndex is -1, so the fastest speed is selected whenever the
                ' list is not empty.
                If cmbSpeed.SelectedIndex = -1 Then
                    cmbSpeed.SelectedIndex = 0
                End If
            End If
            FillDirTree(cmbSpeed.SelectedIndex)
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try

    End Sub
    Private Sub DirTree_AfterSelect(ByVal sender As System.Object, _
                ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles DirTree.AfterSelect
        Try
            ' FullPath joins node texts with the tree's separator. A folder node under a drive
            ' root therefore becomes a path that the file system can read.
            GetFilesFromDir(DirTree.SelectedNode.FullPath)
        Catch exp As UnauthorizedAccessException
            MsgBox("No files found in the selected directory.", _
                    MsgBoxStyle.Critical, DirTree.SelectedNode.FullPath + e.Node.Text)
        Catch exp As Exception
            ' Any other failure empties the file list instead of leaving the contents of the
            ' previous folder on screen.
            FileList.Items.Clear()
        End Try
    End Sub
#End Region

#Region "Timers--------------------------------------------------"
    Private Sub _Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Timer.Tick
        Dim EllapsedSpan As TimeSpan
        Try
            ' The count only advances while a burn is running. During an erase or when idle, the
            ' label stays as it is.
            If cd.IsBurning Then
                EllapsedSecs = EllapsedSecs + 1
                ' Converts the count to hours, minutes and seconds. For example, 3725 gives
                ' 01:02:05.
                EllapsedSpan = New TimeSpan(0, 0, 0, EllapsedSecs)
                lblTime.Text = String.Format("Ellapsed time: {0}:{1}:{2}", _
                                        EllapsedSpan.Hours.ToString("00"), _
                                        EllapsedSpan.Minutes.ToString("00"), _
                                        EllapsedSpan.Seconds.ToString("00"))
                lblTime.Refresh()
            End If
        Catch exp As Exception

        End Try
    End Sub
#End Region

#Region "Buttons Clicked--------------------------------------------------"
    Private Sub mnuErase_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles MnuErase.Click
        Try
            Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SHELL_VERB_COPY

            Me.CgAnimation1.Play()
            DoTheErase()
            UpdateDriveInfo()

            Me.CgAnimation1.Stop()
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try
    End Sub
    Private Sub cd_BlockProgress(ByVal nCompletedSteps As Integer, _
            ByVal nTotalSteps As Integer) Handles cd.BlockProgress
        Try
            lblStage.Text = "Burning Disc"
            ' Maximum is set before Value so that the new value stays inside the bar's range,
            ' which a ProgressBar enforces.
            progressBar1.Maximum = nTotalSteps
            progressBar1.Value = nCompletedSteps
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Runs when the burner reports that a burn has ended. A status of 0 counts as success. Every
    ''' other value is reported as a failure.
    ''' </summary>
    Private Sub cd_BurnComplete(ByVal status As UInteger) Handles cd.BurnComplete
        Try
            lblStage.Text = "Burn completed !!!"
            lblTime.Text = ""
            _Timer.Stop()
            Me.MnuErase.Enabled = True
            Me.btBurn.Enabled = True
            Me.btCancel.Enabled = False
            Me.progressBar1.Value = 0
            Application.DoEvents()
            CgAnimation1.Stop()
            If status = 0 Then
                MessageBox.Show("Burn completed successfully.")
            Else
                MessageBox.Show("Burn did not complete successfully.")
            End If
            Application.DoEvents()
            ' The burner object is dropped and imapi processes are ended before a new XPBurnCD is
            ' created. The half-second pause gives those processes time to exit first.
            cd = Nothing
            Me.KillProcess()
            Threading.Thread.Sleep(500)
            cd = New XPBurnCD
            ' Refills the drive list for the new burner object, which also re-selects a drive and
            ' reloads the speeds.
            RefreshDrives()
            Me.btCancel.Enabled = False
            If LastCDDriveIdx <> -1 Then FillDirTree(LastCDDriveIdx)
            If FinishOnBurnComplete Then
                ' The flag is cleared before the event is raised, so a later manual burn does not
                ' raise FinishThisJob again.
                FinishOnBurnComplete = False
                RaiseEvent FinishThisJob()
            End If
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try

    End Sub
    Private Sub cd_ClosingDisc(ByVal nEstimatedSeconds As Integer) Handles cd.ClosingDisc
        Try
            lblStage.Text = "Closing Disc..."
            ' Setting the count back to zero makes the elapsed time shown afterwards cover only
            ' the disc-closing stage.
            EllapsedSecs = 0
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Works like the end of a burn: it restores the buttons, reports the status (0 is success),
    ''' and replaces the burner object after ending imapi processes.
    ''' </summary>
    Private Sub cd_EraseComplete(ByVal status As UInteger) Handles cd.EraseComplete
        Try
            lblStage.Text = "Erase Completed !!!"
            Me.MnuErase.Enabled = True
            Me.btBurn.Enabled = True
            Me.btCancel.Enabled = False
            _Timer.Stop()
            If status = 0 Then
                MessageBox.Show("CD\DVD Erase completed successfully.")
            Else
                MessageBox.Show("CD\DVD Erase did not complete successfully.")
            End If
            Application.DoEvents()
            Application.DoEvents()
            cd = Nothing
            KillProcess()
            Threading.Thread.Sleep(500)
            cd = New XPBurnCD
            If LastCDDriveIdx <> -1 Then FillDirTree(LastCDDriveIdx)
            CgAnimation1.Stop()
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try
    End Sub
    Private Sub cd_PreparingBurn(ByVal nEstimatedSeconds As Integer) Handles cd.PreparingBurn
        Try
            lblStage.Text = "Preparing..."
            ' Calling Stop and then Start restarts the timer's interval, so elapsed seconds count
            ' from the start of preparation.
            EllapsedSecs = 0
            _Timer.Stop()
            _Timer.Start()
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when the recorder or its media changes. The media text is assembled from MediaInfo:
    ''' rewritable takes priority over writable, blank media shows "Blank CD", and other media shows
    ''' the volume name and the disc space.
    ''' </summary>
    Private Sub cd_RecorderChange() Handles cd.RecorderChange
        Try
            Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SHELL_VERB_COPY

            Me.CgAnimation1.Play()
            Dim cdInfo As String = ""

            If cd.MediaInfo.isReadWrite Then
                cdInfo = "CD-RW"
            ElseIf cd.MediaInfo.isWritable Then
                cdInfo = "CD-R"
            End If
            If cd.MediaInfo.isBlank Then
                cdInfo = cdInfo & "\r\nBlank CD"
            Else
                cdInfo = cdInfo & "\r\n" & cd.VolumeName
            End If
            cdInfo = cdInfo & "\r\nFree Space: " & cd.DiscSpace

            CgAnimation1.Stop()
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try
    End Sub
#End Region


#Region "Dalvania Functions--------------------------------------------------------------------"
    Private Sub DoTheErase()
        Try
            ' Button2 is the default, so pressing Enter at this prompt cancels the erase.
            If MessageBox.Show("All contents of CD/DVD will be deleted. Are you sure you wish to continue?", "Caution", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub

            End If
            lblStage.Text = "Erasing Disc..."
            btCancel.Enabled = True
            btBurn.Enabled = False
            ' Burn and erase stay disabled until cd_EraseComplete or the Catch block below turns
            ' them back on.
            MnuErase.Enabled = False

            cd.BurnerDrive = cmbDrive.Text
            ' The format must be Erase before Erase is called. DoTheBurn sets Write before it
            ' records.
            cd.ActiveFormat = RecordType.Erase

            _Timer.Start()
            ' QuickErase is the only erase kind this form requests.
            cd.Erase(EraseKind.QuickErase)
        Catch exp As Exception
            lblStage.Text = "Erase Failed !!!"
            MnuErase.Enabled = True
            btBurn.Enabled = True
            btCancel.Enabled = False
            Module1.DisplayMesaj(exp.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Checks that a destination folder and at least one file are present, queues every row into
    ''' cd, then starts recording with the Simulate and Eject check boxes. Any exception, including
    ''' the two validation errors, restores the buttons and shows the message.
    ''' </summary>
    Private Sub DoTheBurn()



        Try
            ' The destination folder goes into every disc path, so an empty name is rejected
            ' before anything is queued.
            If txtDestDir.Text.Trim = "" Then
                Throw New Exception("Must choose destination directory !!!")
            End If
            If lstNewFiles.Items.Count = 0 Then
                Throw New Exception("Must choose some files first !!!")
            End If
            Dim i As Integer
            Dim Queued As New Collections.Generic.HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For i = 0 To lstNewFiles.Items.Count - 1
                ' The disc path is \destination\Tag. For a file added through AddFiles the Tag is
                ' only its file name, so C:\x\a.txt goes to \dest\a.txt. A disc path already taken
                ' by an earlier row gets this row's index in front of the name (\dest\3_a.txt), so
                ' neither file replaces the other.
                Dim DiscName As String = "\" & txtDestDir.Text & "\" & lstNewFiles.Items(i).Tag
                If Not Queued.Add(DiscName) Then DiscName = DiscName.Insert(DiscName.LastIndexOf("\") + 1, i & "_")
                ' Text holds the full source path. The disc path was built from the destination
                ' folder and the row's Tag.
                cd.AddFile(lstNewFiles.Items(i).Text, DiscName)
            Next
            btCancel.Enabled = True
            btBurn.Enabled = False
            MnuErase.Enabled = False

            cd.BurnerDrive = cmbDrive.Text
            lblStage.Text = cmbDrive.Text
            cd.ActiveFormat = RecordType.Write
            _Timer.Start()
            lblStage.Text = "Start recording"

            ' The first argument asks for a simulated burn and the second asks for ejection
            ' afterwards. The buttons remain disabled until cd_BurnComplete runs.
            cd.RecordDisc(cbxSimulate.Checked, cbxEject.Checked)
        Catch exp As Exception
            lblStage.Text = "Burn Failed !!!"
            MnuErase.Enabled = True
            btBurn.Enabled = True
            btCancel.Enabled = False
            Module1.DisplayMesaj(exp.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the drive combo box from the burner's recorder drives and selects the first one.
    ''' Selecting it raises cmbDrive_SelectedIndexChanged, so cd must exist before this is called.
    ''' </summary>
    Private Sub RefreshDrives()
        Try
            Dim strDrive As String
            cmbDrive.Items.Clear()
            For Each strDrive In cd.RecorderDrives
                cmbDrive.Items.Add(strDrive)
            Next
            ' After Clear, SelectedIndex is -1, so the first drive is selected whenever at least
            ' one drive exists.
            If cmbDrive.SelectedIndex = -1 AndAlso cmbDrive.Items.Count > 0 Then cmbDrive.SelectedIndex = 0
            If cmbDrive.Items.Count = 0 Then
                btBurn.Enabled = False
                ' Retry calls this method again, and keeps asking until a drive appears or the
                ' user chooses Cancel. Burn stays disabled while no drive exists.
                If MessageBox.Show(Me, "There are currently no CD Writing drives detected on your PC.", "No Drives Found", MessageBoxButtons.RetryCancel, MessageBoxIcon.Information) = DialogResult.Retry Then
                    RefreshDrives()
                End If
            Else
                btBurn.Enabled = True
            End If

        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Clears the tree and adds one root for each recorder drive, each with its top-level folders.
    ''' </summary>
    Private Sub FillDirTree(ByVal DirNo As Integer)
        Dim DirName As String
        'Lets Get all drives
        Try
            DirTree.Nodes.Clear()
            ' The burner's recorders are the CD drives (GetDriveType is Windows only).
            For Each DirName In cd.RecorderDrives
                FillTree(DirName)
            Next
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try
    End Sub

    ''' <summary>
    ''' With no drive letter it lists every logical drive. With a letter it lists only that root.
    ''' </summary>
    Private Sub FillTree(Optional ByVal DirLetter As String = "")

        Dim Drives As String()
        Dim path As String
        Dim DirectoriesArray As String()
        Dim DirectoryName As String

        Dim RootNode As TreeNode
        Dim SubNode As TreeNode

        Dim DirectoryInfos As IO.DirectoryInfo
        Try
            ' BeginUpdate stops the tree from redrawing after every node until EndUpdate runs.
            Me.DirTree.BeginUpdate()
            'If there is no valid root drive, use the drives in the file system
            If DirLetter = "" Then
                Drives = IO.Directory.GetLogicalDrives
            Else
                Dim TempDrive(0) As String
                TempDrive(0) = DirLetter
                Drives = TempDrive
            End If
            'Loop each drive in the file system
            For Each path In Drives
                'Add the drive to the root node
                RootNode = Me.DirTree.Nodes.Add(path)
                ' Image 0 is used for drive roots. Folders use image 1 normally and image 2 when
                ' selected.
                RootNode.SelectedImageIndex = 0
                RootNode.ImageIndex = 0

                'Store all directories across each drive in the file system.
                'If there is an exception getting the directories on a drive,
                '   the drive cannot be read by the .Net framework.
                Try
                    DirectoriesArray = IO.Directory.GetDirectories(path)
                Catch
                    ' A drive that cannot be read, such as an empty disc tray, keeps its root node
                    ' but gets no child folders.
                    Continue For
                End Try


                'Add all top level directories to each drive's root node
                For Each DirectoryName In DirectoriesArray
                    'Create a new directoryinfo for each toplevel directory
                    DirectoryInfos = New IO.DirectoryInfo(DirectoryName)
                    'Add the directory to the root node
                    SubNode = RootNode.Nodes.Add(DirectoryInfos.Name)
                    SubNode.ImageIndex = 1
                    SubNode.SelectedImageIndex = 2
                Next
            Next
            Me.DirTree.EndUpdate()
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try
    End Sub

#Region "Functions"
    ''' <summary>
    ''' Fills FileList with the files in Path and then its subfolders. One shared counter keeps the
    ''' row colours alternating across both groups.
    ''' </summary>
    Public Sub GetFilesFromDir(ByVal Path As String)
        Dim DirectoryInfos As IO.DirectoryInfo
        Dim FileString As String
        Dim FileInfos As IO.FileInfo
        Dim FileArray() As String
        Dim DirArray() As String
        Dim DirString As String
        Dim ItemColor1, ItemColor2 As Color
        Try
            ' Files are read before the list is cleared, so if reading fails the previous contents
            ' stay on screen.
            FileArray = IO.Directory.GetFiles(Path)
            Me.FileList.Items.Clear()
            Me.FileList.BeginUpdate()
            Dim iCont As Integer = 0
            ItemColor1 = Color.AliceBlue
            ItemColor2 = Color.WhiteSmoke
            For Each FileString In FileArray
                FileInfos = New IO.FileInfo(FileString)
                Me.FileList.Items.Add(FileInfos.Name)
                ' Files alternate between images 3 and 4. Folders below use image 2.
                Me.FileList.Items(iCont).ImageIndex = 3 + (iCont Mod 2)
                If (iCont Mod 2) = 0 Then
                    Me.FileList.Items(iCont).BackColor = ItemColor1
                Else
                    Me.FileList.Items(iCont).BackColor = ItemColor2
                End If
                ' The subitem columns for a file are size in bytes, creation time and last write
                ' time. Folders show "FOLDER", creation time and last access time.
                Me.FileList.Items(iCont).SubItems.Add(FileInfos.Length)
                Me.FileList.Items(iCont).SubItems.Add(FileInfos.CreationTime.ToString)
                Me.FileList.Items(iCont).SubItems.Add(FileInfos.LastWriteTime.ToString)
                iCont = iCont + 1
            Next
            DirArray = IO.Directory.GetDirectories(Path)
            For Each DirString In DirArray
                ' The per-folder Try lets one unreadable folder show its message and be skipped
                ' while the others are still listed.
                Try
                    DirectoryInfos = New IO.DirectoryInfo(DirString)
                    Me.FileList.Items.Add(DirectoryInfos.Name)
                    If (iCont Mod 2) = 0 Then
                        Me.FileList.Items(iCont).BackColor = ItemColor1
                    Else
                        Me.FileList.Items(iCont).BackColor = ItemColor2
                    End If

                    Me.FileList.Items(iCont).ImageIndex = 2
                    Me.FileList.Items(iCont).SubItems.Add("FOLDER")
                    Me.FileList.Items(iCont).SubItems.Add(DirectoryInfos.CreationTime.ToString)
                    Me.FileList.Items(iCont).SubItems.Add(DirectoryInfos.LastAccessTime.ToString)
                Catch exp As Exception
                    MsgBox(exp.Message)
                End Try
                ' The counter advances even when a folder fails. If that folder's row was never
                ' added, later rows are indexed by a number that has moved ahead of the list.
                iCont = iCont + 1

            Next

            Me.FileList.EndUpdate()
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try
    End Sub


#End Region
    ''' <summary>
    ''' Returns only the file-name part of a path. For example, C:\x\a.txt gives a.txt. If an
    ''' exception occurs, the message is shown and the function returns Nothing.
    ''' </summary>
    Private Function GetFilenameOnly(ByVal FullPathFilename As String) As String

        Try
            Return IO.Path.GetFileName(FullPathFilename)

        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
            Exit Function
        End Try


    End Function
    ''' <summary>
    ''' Copies the burner's drive and media properties into the info labels for the selected drive.
    ''' </summary>
    Private Sub UpdateDriveInfo()
        Dim recType As String
        Try
            lblDiscSpace.Text = "Disc Space: " & cd.DiscSpace

            lblFreeDiscSpace.Text = "Free Disc Space: " & cd.FreeDiscSpace

            lblIsBurning.Text = "Drive Is Burning: " & cd.IsBurning

            lblIsErasing.Text = "Drive Is Erasing: " & cd.IsErasing

            ' MediaInfo is read only while the drive is neither erasing nor burning. During either
            ' operation the media labels keep their previous values.
            If Not cd.IsErasing AndAlso Not cd.IsBurning Then
                lblIsUsable.Text = "Media Is Usable: " & cd.MediaInfo.isUsable
                lblMediaIsBlank.Text = "Media Is Blank: " & cd.MediaInfo.isBlank
                lblMediaIsRW.Text = "Media Is ReadWrite: " & cd.MediaInfo.isReadWrite
                lblMediaIsWritable.Text = "Media Is Writable: " & cd.MediaInfo.isWritable
            End If
            lblMaxWriteSpeed.Text = "Max Write Speed: " + cd.MaxWriteSpeed.ToString

            lblProductID.Text = "Product ID: " + cd.ProductID

            ' recType is set only for CDR and CDRW. Any other recorder type leaves it Nothing, and
            ' the label then shows an empty value.
            If cd.RecorderType = RecorderType.CDR Then
                recType = "CDR"
            End If
            If cd.RecorderType = RecorderType.CDRW Then
                recType = "CDRW"
            End If

            lblRecorderType.Text = "Recorder Type: " + recType

            lblRevision.Text = "Revision: " + cd.Revision

            lblVendor.Text = "Vendor: " + cd.Vendor

            lblVolumeName.Text = "Volume Name: " + cd.VolumeName

            lblWriteSpeed.Text = "Write Speed: " + cd.WriteSpeed.ToString

        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try


    End Sub
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Try
            Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.SHELL_VERB_COPY

            Me.CgAnimation1.Play()
            UpdateDriveInfo()
            Me.CgAnimation1.Stop()
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' Ejects the disc in the burner's current drive.
            cd.Eject()
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Me.CgAnimation1.AVIFileType = CG.Animation.CGAVIFileType.Resource150

            Me.CgAnimation1.Play()
            Dim fbd As New FolderBrowserDialog
            fbd.RootFolder = Environment.SpecialFolder.MyComputer
            fbd.ShowNewFolderButton = False
            fbd.Description = "Select the folder"
            ' A cancelled dialog leaves SelectedPath empty, and the length check below then ends
            ' the handler.
            fbd.ShowDialog()
            If fbd.SelectedPath.Length = 0 Then
                Exit Sub
            End If
            AddFolders(fbd.SelectedPath)
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Ends every process whose name, in lower case, is imapi. ProcessName has no .exe extension,
    ''' so it is compared with "imapi". The first exception, such as access being denied, ends the
    ''' loop silently.
    ''' </summary>
    Private Sub KillProcess()
        Dim i As Integer
        Dim AllProc As System.Diagnostics.Process()
        Dim name As String
        Dim tmpname As String
        Try

            name = "imapi.exe"
            AllProc = Process.GetProcesses

            For i = 0 To AllProc.Length - 1

                tmpname = AllProc(i).ProcessName.ToLower
                If tmpname = "imapi" Then
                    AllProc(i).Kill()
                    Application.DoEvents()
                End If

            Next
        Catch exp As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The name takes the form Dalvania_BackUp followed by MMddyyyy_HHmm. Format "00" pads to at
    ''' least two digits, so the year keeps all four. Two calls within the same minute give the same
    ''' name.
    ''' </summary>
    Private Sub UpdateCdFolder()
        Dim s As String
        Try
            s = "Dalvania_BackUp"
            s = s & Format(Now.Month, "00")
            s = s & Format(Now.Day, "00")
            s = s & Format(Now.Year, "00") & "_"
            s = s & Format(Now.Hour, "00")
            s = s & Format(Now.Minute, "00")

            Me.txtDestDir.Text = s
        Catch exp As Exception
            Module1.DisplayMesaj(exp.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The order matters. Stale imapi processes are ended and given a moment to exit, then the
    ''' burner object is created, and only then are the drives loaded, because loading triggers the
    ''' drive-change handler that uses cd.
    ''' </summary>
    Private Sub InitAll()
        KillProcess()
        Threading.Thread.Sleep(100)
        cd = New XPBurnCD
        RefreshDrives()
        Me.btCancel.Enabled = False
        UpdateDriveInfo()
        UpdateCdFolder()

    End Sub

    ''' <summary>
    ''' Adds a row for each path that exists on disk. Paths that do not exist are skipped without
    ''' any message. Tag receives only the file name, so the file is placed directly in the
    ''' destination folder on the disc.
    ''' </summary>
    Public Sub AddFiles(ByVal FileNames() As String)
        Dim i As Integer

        For i = 0 To FileNames.Length - 1
            If IO.File.Exists(FileNames(i)) Then
                Dim FileInfos As New IO.FileInfo(FileNames(i))
                Dim ItemSelected As New ListViewItem
                Dim tmp As String = FileNames(i)
                ItemSelected.Text = tmp
                ItemSelected.Tag = GetFilenameOnly(tmp)
                ItemSelected.ImageIndex = 3 + (i Mod 2)
                ' The first subitem is the size in bytes. The total below reads it back with Val.
                ItemSelected.SubItems.Add(FileInfos.Length)
                ItemSelected.SubItems.Add(FileInfos.CreationTime.ToShortDateString)
                ItemSelected.SubItems.Add(FileInfos.LastWriteTime.ToShortDateString)
                Me.lstNewFiles.Items.Add(ItemSelected)
            End If
        Next
        Dim size, count As Long
        'Update no of files, and filesize label
        size = 0
        count = 0
        ' The totals are recomputed over the whole list, not only the rows just added. For
        ' example, sizes of 1500 and 3000 bytes give 4500 \ 1024 = 4 Kbytes, because integer
        ' division drops the remainder.
        For i = 0 To Me.lstNewFiles.Items.Count - 1
            size = size + Val(Me.lstNewFiles.Items(i).SubItems(1).Text)
            count = count + 1
        Next
        Me.Label4.Text = count & " files, total size: " & size \ 1024 & " Kbytes"
    End Sub
    ''' <summary>
    ''' Asks AddFolderCD for the folder's files and adds one row for each. FileReturn(j) becomes the
    ''' source path, and FileNames(j) becomes the disc name stored in Tag. A folder that yields no
    ''' files returns before the list is changed.
    ''' </summary>
    Public Sub AddFolders(ByVal FolderNames As String)
        Dim j As Integer
        Dim jCounterPlus, lstCount As Integer
        Dim AddFolderObject As New AddFolderCD(FolderNames)
        Dim ItemColor1 As Color
        Dim ItemColor2 As Color
        Dim count As Integer
        Dim size As Long
        count = CType(AddFolderObject.FileNo, Integer)

        If count = 0 Then

            Exit Sub
        End If
        lstCount = Me.lstNewFiles.Items.Count
        ItemColor1 = Color.AliceBlue
        ItemColor2 = Color.WhiteSmoke
        For j = 0 To count - 1
            Dim FileInfos As New IO.FileInfo(AddFolderObject.FileReturn(j))
            Application.DoEvents()
            Dim ItemSelected As New ListViewItem
            ItemSelected.Text = AddFolderObject.FileReturn(j)
            ItemSelected.Tag = AddFolderObject.FileNames(j)
            ' The image follows the row count before the increment, and the colour follows the
            ' count after it. On an empty list, the first row therefore gets image 3 and
            ' WhiteSmoke.
            ItemSelected.ImageIndex = 3 + (lstCount Mod 2)
            lstCount = lstCount + 1
            If (lstCount Mod 2) = 0 Then
                ItemSelected.BackColor = ItemColor1
            Else
                ItemSelected.BackColor = ItemColor2
            End If

            ItemSelected.SubItems.Add(FileInfos.Length)
            ItemSelected.SubItems.Add(FileInfos.CreationTime.ToShortDateString)
            ItemSelected.SubItems.Add(FileInfos.LastWriteTime.ToShortDateString)
            Me.lstNewFiles.Items.Add(ItemSelected)
        Next

        'Update no of files, and filesize label
        size = 0
        count = 0
        For jCounterPlus = 0 To Me.lstNewFiles.Items.Count - 1

            size = size + Val(Me.lstNewFiles.Items(jCounterPlus).SubItems(1).Text)
            count = count + 1
        Next
        Me.Label4.Text = count & " files, total size: " & size \ 1024 & " Kbytes"


        Me.CgAnimation1.Stop()
    End Sub
#End Region

    Private Sub cd_AddProgress(ByVal nCompletedSteps As Integer, ByVal nTotalSteps As Integer) Handles cd.AddProgress

        ' Maximum is set before Value, so that the value reported by the burner fits the new
        ' range.
        progressBar1.Maximum = nTotalSteps
        progressBar1.Value = nCompletedSteps

    End Sub

    Private Sub cd_TrackProgress(ByVal nCompletedSteps As Integer, ByVal nTotalSteps As Integer) Handles cd.TrackProgress

        progressBar1.Maximum = nTotalSteps
        progressBar1.Value = nCompletedSteps

    End Sub

    ''' <summary>
    ''' Writes a batch file that echoes each queued file and then runs this program with the files
    ''' as quoted arguments. b chooses " CE", announced as the burn interface, or " CD", announced
    ''' as a direct burn.
    ''' </summary>
    Private Sub WriteBatchScript(ByVal b As Boolean)
        Try
            Dim s As String


            Dim SaveFiledialog As SaveFileDialog
            Dim s1 As String
            Dim i As Integer

            Dim ScriptPath As String
            Dim BurnArgs As String

            s1 = "Title Dalvania Securiy Suite" + vbCrLf
            s1 = s1 & "Color 4F" + vbCrLf
            s1 = s1 & "echo off" + vbCrLf
            s1 = s1 & "cls" + vbCrLf
            s1 = s1 & "Echo Starting Dalvania Security Suite" + vbCrLf
            s1 = s1 & "Echo Runing script..." + vbCrLf
            s1 = s1 & "Echo Press cancel to abort " & vbCrLf

            s = Chr(34) & Application.ExecutablePath & Chr(34)

            s1 = s1 & "Echo Script type: Burn CD " & vbCrLf

            If b Then
                BurnArgs = " CE"
                s1 = s1 & "Echo Using CD Burn interface " & vbCrLf
            Else
                BurnArgs = " CD"
                s1 = s1 & "Echo Burn direct to CD" + vbCrLf
            End If

            s1 = s1 & "Echo Files to burn to CD   " & vbCrLf

            For i = 0 To lstNewFiles.Items.Count - 1
                ' Each % in an argument is doubled so that cmd does not read it as a variable.
                ' Inside the quotes, & needs no escaping.
                BurnArgs = BurnArgs & " " & Chr(34) & lstNewFiles.Items(i).Text.Replace("%", "%%") & Chr(34)
                ' On the echo lines, ^ is doubled first so that the carets added before & are not
                ' doubled again. For example, a&b%.txt becomes a^&b%%.txt.
                s1 = s1 & "Echo " & lstNewFiles.Items(i).Text.Replace("^", "^^").Replace("&", "^&").Replace("%", "%%") & vbCrLf
            Next

            s = s1 & s & BurnArgs & vbCrLf
            s = s & "Echo Finish" & vbCrLf
            SaveFiledialog = New SaveFileDialog
            With SaveFiledialog
                .AddExtension = True
                .Filter = "Batch files|*.bat"

                .CheckFileExists = False
            End With

            SaveFiledialog.ShowDialog()
            ScriptPath = SaveFiledialog.FileName
            ' An empty FileName means the user cancelled the save dialog.
            If ScriptPath = String.Empty Then
                Exit Sub
            End If
            Dim FileNr As Integer
            If IO.File.Exists(ScriptPath) Then
                Dim result As MsgBoxResult = MsgBox("The file already exist. If you to add current script to selected script (combine them) then press YES, if you want to replace selected script with current script press NO, if you want to change script name press CANCEl button!", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Information)
                If result = MsgBoxResult.Cancel Then
                    ' Cancel shows the save dialog again by calling this method recursively with
                    ' the same mode.
                    WriteBatchScript(b)
                ElseIf result = MsgBoxResult.No Then
                    ' The old file is deleted first, because Binary mode overwrites from the start
                    ' without truncating, and a longer old script would leave its tail behind.
                    IO.File.Delete(ScriptPath)
                    FileNr = FreeFile()
                    FileOpen(FileNr, ScriptPath, OpenMode.Binary)
                    FilePut(FileNr, s)
                    FileClose(FileNr)
                    DisplayMesaj("Sucssesfully created " & ScriptPath)
                ElseIf result = MsgBoxResult.Yes Then
                    FileNr = FreeFile()
                    FileOpen(FileNr, ScriptPath, OpenMode.Binary)
                    s = vbCrLf + s
                    ' FilePut positions start at 1, so LOF + 1 writes just past the last byte. The
                    ' leading CRLF starts the appended script on a new line.
                    FilePut(FileNr, s, LOF(FileNr) + 1)
                    FileClose(FileNr)
                    DisplayMesaj("Sucssesfully add to: " & ScriptPath)
                End If

            Else
                FileNr = FreeFile()
                FileOpen(FileNr, ScriptPath, OpenMode.Binary)
                FilePut(FileNr, s)
                FileClose(FileNr)
                DisplayMesaj("Sucssesfully created " & ScriptPath)
            End If
        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            If lstNewFiles.Items.Count > 0 Then
                ' Yes writes a script that shows the recorder interface, No writes a direct-burn
                ' script, and Cancel writes nothing.
                Dim answer As MsgBoxResult = MsgBox("If you want to see CD recorder interface when you run this job press YES otherwise press NO button!", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
                If answer = MsgBoxResult.Yes Then
                    WriteBatchScript(True)
                ElseIf answer = MsgBoxResult.No Then
                    WriteBatchScript(False)
                ElseIf answer = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            Else
                DisplayMesaj("First add files to selection list!")
            End If
        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try

    End Sub

End Class
