Imports System.IO
''' <summary>
''' Takes the hidden file back out of a carrier picture: the user picks the picture and the
''' destination folder and validates (NeedPassword); UnhideFileRun then writes the hidden bytes to a
''' new temporary file and raises UnhideFile with that file and the folder.
''' </summary>
Public Class MainSteganoUnhide
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised only after the selection passes SelectionIsValid.
    ''' </summary>
    Public Event NeedPassword()
    ''' <summary>
    ''' FileName is a temporary file holding the extracted bytes. This control does not delete it.
    ''' </summary>
    Public Event UnhideFile(ByVal FileName As String, ByVal FolderName As String)
    Public Event Closefrm()

    Friend WithEvents txtCarrier As New TextBox
    Friend WithEvents txtFolder As New TextBox
    Friend WithEvents btnCarrier As New Button
    Friend WithEvents btnFolder As New Button
    Friend WithEvents btnValidate As New Button
    Friend WithEvents btnClose As New Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Dim lbl As New Label
        lbl.Text = "Select the picture that carries the hidden files and the folder to unhide them into, then press Validate selection."
        lbl.SetBounds(8, 8, 480, 36)
        lbl.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Me.Controls.Add(lbl)
        AddRow("Carrier picture:", txtCarrier, btnCarrier, 52)
        AddRow("Destination folder:", txtFolder, btnFolder, 84)
        btnValidate.Text = "Validate selection"
        btnValidate.SetBounds(8, 118, 120, 26)
        btnClose.Text = "Close"
        btnClose.SetBounds(134, 118, 90, 26)
        Me.Controls.AddRange(New Control() {btnValidate, btnClose})
        Me.Size = New Size(496, 152)
        Me.ResumeLayout(False)
    End Sub

    Private Sub AddRow(ByVal caption As String, ByVal box As TextBox, ByVal browse As Button, ByVal y As Integer)
        Dim lbl As New Label
        lbl.Text = caption
        lbl.SetBounds(8, y + 3, 96, 20)
        box.SetBounds(104, y, 290, 20)
        box.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        browse.Text = "Browse..."
        browse.SetBounds(400, y - 2, 88, 24)
        browse.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.Controls.AddRange(New Control() {lbl, box, browse})
    End Sub

    Private Sub btnCarrier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCarrier.Click
        Dim ofd As New OpenFileDialog
        ofd.Title = "Select the carrier picture"
        ofd.Filter = "Pictures|*.bmp;*.png;*.jpg;*.jpeg;*.gif;*.tif;*.tiff|All files|*.*"
        If ofd.ShowDialog() = DialogResult.OK Then txtCarrier.Text = ofd.FileName
    End Sub

    Private Sub btnFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFolder.Click
        Dim fbd As New FolderBrowserDialog
        fbd.Description = "Select the destination folder"
        If fbd.ShowDialog() = DialogResult.OK Then txtFolder.Text = fbd.SelectedPath
    End Sub

    ''' <summary>
    ''' Checks, in order, that the carrier exists, that it carries a trailer and that the folder
    ''' exists. Only the first failure is reported. An I/O exception, for example from HiddenLength,
    ''' shows its message and returns False.
    ''' </summary>
    Private Function SelectionIsValid() As Boolean
        Try
            If Not File.Exists(txtCarrier.Text) Then
                MsgBox("Select the carrier picture.", MsgBoxStyle.Exclamation)
            ElseIf HiddenLength(txtCarrier.Text) < 0 Then
                MsgBox("No hidden files were found in " & txtCarrier.Text, MsgBoxStyle.Exclamation)
            ElseIf Not Directory.Exists(txtFolder.Text) Then
                MsgBox("Select the destination folder.", MsgBoxStyle.Exclamation)
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return False
    End Function

    Private Sub btnValidate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnValidate.Click
        If SelectionIsValid() Then RaiseEvent NeedPassword()
    End Sub

    ''' <summary>
    ''' The hidden data is already encrypted with the password, so it is not needed to take it out.
    ''' </summary>
    Public Sub UnhideFileRun(ByVal Password As String)
        ' The selection is checked again because the boxes may have changed since Validate was
        ' pressed.
        If Not SelectionIsValid() Then Exit Sub
        ' GetTempFileName creates an empty file. ExtractFile opens it with FileMode.Create and
        ' writes into it from the start.
        Dim TempFile As String = Path.GetTempFileName
        ' Exceptions from ExtractFile are not caught here and reach the caller. UnhideFile is
        ' raised only after the extraction finished.
        ExtractFile(txtCarrier.Text, TempFile)
        RaiseEvent UnhideFile(TempFile, txtFolder.Text)
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        RaiseEvent Closefrm()
    End Sub
End Class
