' Provides a user control for editing, saving and running a folder synchronisation job. A job
' holds source and target paths, an exclusion string, a log file and a set of checkboxes that each
' map to one SyncOptions flag. Settings come in from command-line arguments through SetOptions or
' from a five-line .syn file through OpenTheFile. They go out through Savefile or btnStart_Click,
' and both combine the checkboxes with CalculateOptions. While Synchro1 runs, a 500 ms timer calls
' RefreshDisplay to append newly copied entries, and the SynchroDone event stops the timer and
' does a final refresh.
Option Strict Off
Option Explicit On 

Imports System.IO

Public Class Folder
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' SomethingChanged sets this True on every text or checkbox edit, and SetOptions, Savefile and
    ''' a successful OpenTheFile clear it, so it reflects only edits made since the last load or
    ''' save.
    ''' </summary>
    Friend IsDirty As Boolean = False
    ''' <summary>
    ''' Path of the current .syn file; Savefile writes to this path, so ChooseFileNameAndSave
    ''' assigns it before calling Savefile.
    ''' </summary>
    Friend strDocName As String = ""

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Reset after InitializeComponent because applying designer values can raise the change
        ' events that set IsDirty.
        IsDirty = False
    End Sub

    ''' <summary>
    ''' Each switch present in Arguments ticks its checkbox, and Source, Target, l and x also carry
    ''' a value that is copied into a text box. Absent switches leave their controls untouched, so
    ''' earlier values survive.
    ''' </summary>
    Public Sub SetOptions(ByRef Arguments As CommandLine.Utility.Arguments)
        If Arguments.Item("Source") IsNot Nothing Then txtSource.Text = Arguments.Item("Source")
        If Arguments.Item("Target") IsNot Nothing Then txtTarget.Text = Arguments.Item("Target")
        If Arguments.Item("s") IsNot Nothing Then chkS.Checked = True
        If Arguments.Item("e") IsNot Nothing Then chkE.Checked = True
        If Arguments.Item("r") IsNot Nothing Then chkR.Checked = True
        If Arguments.Item("d") IsNot Nothing Then chkD.Checked = True
        If Arguments.Item("u") IsNot Nothing Then chkU.Checked = True
        If Arguments.Item("z") IsNot Nothing Then chkZ.Checked = True
        If Arguments.Item("n") IsNot Nothing Then chkN.Checked = True
        If Arguments.Item("y") IsNot Nothing Then chkY.Checked = True
        ' The l switch both enables logging and supplies the log path, so one switch sets two
        ' controls.
        If Arguments.Item("l") IsNot Nothing Then chkL.Checked = True : txtLogFile.Text = Arguments.Item("l")
        If Arguments.Item("x") IsNot Nothing Then txtExclude.Text = Arguments.Item("x")
        If Arguments.Item("g") IsNot Nothing Then chkG.Checked = True
        If Arguments.Item("w") IsNot Nothing Then chkW.Checked = True
        ' Cleared last because the assignments above raise SomethingChanged.
        IsDirty = False
    End Sub
    ''' <summary>
    ''' Starts from SyncDefault and ORs in one flag per ticked box; for example, with only chkS and
    ''' chkL ticked the result is SyncDefault Or SyncCopySubDirectories Or SyncLog. OpenTheFile
    ''' decodes the same flags back into checkboxes, so both lists must stay in step.
    ''' </summary>
    Private Function CalculateOptions() As SyncOptions
        CalculateOptions = SyncOptions.SyncDefault
        If chkS.Checked Then CalculateOptions = CalculateOptions Or SyncOptions.SyncCopySubDirectories
        If chkE.Checked Then CalculateOptions = CalculateOptions Or SyncOptions.SyncCopyEmptySubDirectories
        If chkR.Checked Then CalculateOptions = CalculateOptions Or SyncOptions.SyncOverWriteReadOnly
        If chkD.Checked Then CalculateOptions = CalculateOptions Or SyncOptions.SyncPreserveNewerFiles
        If chkU.Checked Then CalculateOptions = CalculateOptions Or SyncOptions.SyncCopyOnlyExistingFiles
        If chkZ.Checked Then CalculateOptions = CalculateOptions Or SyncOptions.SyncSynchronize
        If chkN.Checked Then CalculateOptions = CalculateOptions Or SyncOptions.SyncDontPromptBeforeCreatingFiles
        If chkY.Checked Then CalculateOptions = CalculateOptions Or SyncOptions.SyncDontPromptBeforeDeletingFiles
        If chkW.Checked Then CalculateOptions = CalculateOptions Or SyncOptions.SyncPromptBeforeClosingWindow
        If chkG.Checked Then CalculateOptions = CalculateOptions Or SyncOptions.SyncDontStopOnErrors
        If chkL.Checked Then CalculateOptions = CalculateOptions Or SyncOptions.SyncLog
    End Function
    ''' <summary>
    ''' Appends only entries past the current list length, so repeated timer calls add each entry
    ''' once; for example, with 3 items listed and strCopied of length 5, indices 3 and 4 are added.
    ''' Nothing entries are skipped.
    ''' </summary>
    Private Sub RefreshDisplay(ByVal sender As Object, ByVal e As System.EventArgs)
        txtFileOn.Text = Synchro1.strWhatsOn
        If Not Synchro1.strCopied Is Nothing Then
            Dim i As Integer
            For i = lstCopied.Items.Count To Synchro1.strCopied.GetLength(0) - 1
                If Not Synchro1.strCopied(i) Is Nothing Then lstCopied.Items.Add(Synchro1.strCopied(i))
            Next i
            ' Selecting the last item keeps the newest entry visible; with an empty list the index
            ' is -1, meaning no selection.
            lstCopied.SelectedIndex = lstCopied.Items.Count - 1
        End If
    End Sub
    Private Sub SynchroDone(ByVal sender As Object, ByVal e As SynchroResults) Handles Synchro1.SynchroDone
        Try
            ' Stopping the timer first prevents further ticks after completion, and the refresh
            ' then picks up entries added since the last tick.
            Timer1.Stop()
            RefreshDisplay(Me, System.EventArgs.Empty)
            ' The status message and the resetting of Start and Stop happen only when the run's
            ' options include SyncPromptBeforeClosingWindow (chkW).
            If ((e.Options And SyncOptions.SyncPromptBeforeClosingWindow) = SyncOptions.SyncPromptBeforeClosingWindow) Then
                txtFileOn.Text = ""
                Select Case e.Status
                    Case SyncStatus.SyncStopping : MsgBox("Finish!", MsgBoxStyle.Information, Text)
                    Case SyncStatus.SyncCancelled : MsgBox("Copy cancelled!", MsgBoxStyle.Information, Text)
                    Case SyncStatus.SyncFailed : MsgBox("Copy failed", MsgBoxStyle.Information, Text)
                    Case SyncStatus.SyncNothingToDo : MsgBox("Nothing To Do!", MsgBoxStyle.Information, Text)
                End Select
                btnStart.Enabled = True
                btnStop.Enabled = False
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        RefreshDisplay(Me, System.EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Opens the selected list entry after dropping its first two characters; with no selection or
    ''' a shorter entry, Substring throws and the message is shown.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Dim strFileName As String = lstCopied.SelectedItem
            strFileName = strFileName.Substring(2)
            OpenFile(strFileName)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the log file named in txtLogFile through OpenFile, which checks first that the file
    ''' exists.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Dim strFileName As String = txtLogFile.Text
            OpenFile(strFileName)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A fresh dialog is created on each click, and the path is copied only when SelectedPath is
    ''' non-empty, so a dialog closed without a choice leaves txtSource unchanged.
    ''' </summary>
    Private Sub btnSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSource.Click
        Try
            Dim myFolder As New FolderBrowserDialog
            myFolder.RootFolder = Environment.SpecialFolder.MyComputer
            myFolder.ShowDialog()
            If myFolder.SelectedPath <> "" Then txtSource.Text = myFolder.SelectedPath
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same as btnSource_Click but fills txtTarget.
    ''' </summary>
    Private Sub btnTarget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTarget.Click
        Try
            Dim myFolder As New FolderBrowserDialog
            myFolder.RootFolder = Environment.SpecialFolder.MyComputer
            myFolder.ShowDialog()
            If myFolder.SelectedPath <> "" Then txtTarget.Text = myFolder.SelectedPath
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub btnLogFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogFile.Click
        Try

            Dim T As New SaveFileDialog
            T.Filter = "Text files|*.txt"
            T.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            ' With AddExtension on, a name typed without an extension gets .txt from the filter.
            T.AddExtension = True
            If T.ShowDialog() = DialogResult.OK Then txtLogFile.Text = T.FileName

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The buttons are swapped and the list cleared before starting so that RefreshDisplay indexes
    ''' strCopied from zero. All settings are pushed to Synchro1 before SyncStart, and the timer
    ''' then polls every 500 ms until SynchroDone stops it.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Try
            btnStart.Enabled = False
            btnStop.Enabled = True
            lstCopied.Items.Clear()
            Me.ActiveControl = lstCopied
            With Synchro1
                .strSource = txtSource.Text
                .strTarget = txtTarget.Text
                .strExcludedStrings = txtExclude.Text
                .synOptions = CalculateOptions()
                .strLogFile = txtLogFile.Text
                .SyncStart()
            End With
            Timer1.Interval = 500
            Timer1.Start()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a .syn job file chosen by the user; cancelling does nothing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim ofDialogBox As New System.Windows.Forms.OpenFileDialog()
            ofDialogBox.Filter = "Synchro files|*.syn"
            ofDialogBox.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            Dim dlgResult As DialogResult = ofDialogBox.ShowDialog()
            If (dlgResult = DialogResult.OK) Then OpenTheFile(ofDialogBox.FileName)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ChooseFileNameAndSave()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        Try
            Synchro1.SyncStop()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Asks for a .syn path, stores it in strDocName, shows its file name as the control text and
    ''' saves. Returns the dialog result; on an exception the message is shown and no value is
    ''' returned.
    ''' </summary>
    Public Function ChooseFileNameAndSave()
        Try
            Dim dlgResult As DialogResult
            Dim svDialogBox As New System.Windows.Forms.SaveFileDialog()
            svDialogBox.Filter = "Synchro files|*.syn"
            svDialogBox.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            svDialogBox.AddExtension = True
            dlgResult = svDialogBox.ShowDialog()
            If (dlgResult = DialogResult.OK) Then
                strDocName = svDialogBox.FileName
                ' Keeps the text after the last backslash; for example, C:\jobs\a.syn gives a.syn,
                ' and with no backslash LastIndexOf returns -1 so the whole name is kept.
                Me.Text = strDocName.Substring(strDocName.LastIndexOf("\") + 1)
                Savefile(svDialogBox.FileName)
            End If
            Return dlgResult
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Writes five lines in the exact order OpenTheFile reads them: source, target, options as a
    ''' number, log file, exclusions. The output path comes from strDocName.
    ''' </summary>
    Public Sub Savefile(ByVal FileName)
        Dim strFileWriter As StreamWriter
        Try
            strFileWriter = File.CreateText(strDocName)
            With strFileWriter
                .WriteLine(txtSource.Text)
                .WriteLine(txtTarget.Text)
                ' The flags are stored as their numeric value through CShort and parsed back with
                ' CInt on load.
                .WriteLine(CShort(CalculateOptions()).ToString)
                .WriteLine(txtLogFile.Text)
                .WriteLine(txtExclude.Text)
                .Close()
            End With
            IsDirty = False
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' One handler for all editable controls marks the job as changed.
    ''' </summary>
    Private Sub SomethingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSource.TextChanged, txtTarget.TextChanged, txtLogFile.TextChanged, txtExclude.TextChanged, chkS.CheckedChanged, chkE.CheckedChanged, chkR.CheckedChanged, chkD.CheckedChanged, chkU.CheckedChanged, chkZ.CheckedChanged, chkN.CheckedChanged, chkY.CheckedChanged, chkW.CheckedChanged, chkG.CheckedChanged, chkL.CheckedChanged
        IsDirty = True
    End Sub
    ''' <summary>
    ''' Reads the five lines written by Savefile. The first Try only reads and parses, so any I/O or
    ''' number error sets IsOK to False before any control is changed. The second Try fills the
    ''' controls only on success.
    ''' </summary>
    Private Function OpenTheFile(ByRef strFileName As String) As Boolean
        ' Use a StreamReader to read the file.
        ' The file is opened, read, and closed.

        Dim IsOK As Boolean = True
        Dim reader As StreamReader = Nothing
        Dim strSource As String
        Dim strTarget As String
        Dim strSynOptions As String
        Dim LogFile As String
        Dim Exclude As String
        Dim synOpts As SyncOptions
        Try
            reader = File.OpenText(strFileName)
            With reader
                strSource = .ReadLine()
                strTarget = .ReadLine()
                strSynOptions = .ReadLine()
                LogFile = .ReadLine()
                Exclude = .ReadLine()
                ' The reader is closed here and again in Finally; closing a StreamReader twice is
                ' harmless.
                .Close()
                ' Parsing the options line inside the read Try means a non-numeric line fails the
                ' whole load.
                synOpts = CInt(strSynOptions)
            End With
        Catch ex As Exception
            ' If anything went wrong, report that the file
            ' was not successfully opened.
            IsOK = False
            DisplayMesaj(ex.Message)
        Finally
            ' Close the StreamReader if it was opened.
            If Not reader Is Nothing Then reader.Close()
        End Try
        Try
            ' Set the textboxes to the lines from the file.
            If IsOK Then
                With Me
                    ' Mid is 1-based, so LastIndexOf plus 2 starts just after the last backslash;
                    ' for example, C:\a\b.syn has its last backslash at index 4, so Mid starts at
                    ' 6 and gives b.syn.
                    .Text = Mid(strFileName, strFileName.LastIndexOf("\") + 2)
                    .strDocName = strFileName
                    .txtSource.Text = strSource
                    .txtTarget.Text = strTarget
                    .txtLogFile.Text = LogFile
                    .txtExclude.Text = Exclude
                    ' Each checkbox is ticked when its flag bit is set in the parsed value, the
                    ' inverse of CalculateOptions.
                    .chkS.Checked = (synOpts And SyncOptions.SyncCopySubDirectories) = SyncOptions.SyncCopySubDirectories
                    .chkE.Checked = (synOpts And SyncOptions.SyncCopyEmptySubDirectories) = SyncOptions.SyncCopyEmptySubDirectories
                    .chkR.Checked = (synOpts And SyncOptions.SyncOverWriteReadOnly) = SyncOptions.SyncOverWriteReadOnly
                    .chkD.Checked = (synOpts And SyncOptions.SyncPreserveNewerFiles) = SyncOptions.SyncPreserveNewerFiles
                    .chkU.Checked = (synOpts And SyncOptions.SyncCopyOnlyExistingFiles) = SyncOptions.SyncCopyOnlyExistingFiles
                    .chkZ.Checked = (synOpts And SyncOptions.SyncSynchronize) = SyncOptions.SyncSynchronize
                    .chkN.Checked = (synOpts And SyncOptions.SyncDontPromptBeforeCreatingFiles) = SyncOptions.SyncDontPromptBeforeCreatingFiles
                    .chkY.Checked = (synOpts And SyncOptions.SyncDontPromptBeforeDeletingFiles) = SyncOptions.SyncDontPromptBeforeDeletingFiles
                    .chkW.Checked = (synOpts And SyncOptions.SyncPromptBeforeClosingWindow) = SyncOptions.SyncPromptBeforeClosingWindow
                    .chkG.Checked = (synOpts And SyncOptions.SyncDontStopOnErrors) = SyncOptions.SyncDontStopOnErrors
                    .chkL.Checked = (synOpts And SyncOptions.SyncLog) = SyncOptions.SyncLog
                    ' Cleared after filling the controls because those assignments raise
                    ' SomethingChanged.
                    .IsDirty = False
                    .Refresh()
                End With

            End If
            Return IsOK
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

        ' Reached only when filling the controls threw.
        Return False

    End Function
    ''' <summary>
    ''' Opens the file with its associated program through Process.Start, but only when VerifyFile
    ''' finds that it exists.
    ''' </summary>
    Public Sub OpenFile(ByVal FileName As String)
        Try
            If VerifyFile(FileName) Then System.Diagnostics.Process.Start(FileName)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the file exists. When FileInfo throws, for example on an invalid
    ''' path, the message is shown and the function falls through, returning False.
    ''' </summary>
    Private Function VerifyFile(ByVal InFile As String) As Boolean
        Try
            Dim NewFileObject As New FileInfo(InFile)
            If NewFileObject.Exists Then Return True Else Return False
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function
End Class
