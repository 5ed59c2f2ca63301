Imports System.IO
''' <summary>
''' Hides the file FileIn in a copy of a carrier picture: the user picks the picture and the output
''' file and presses Hide, then picks what comes next (CloseAndOther: 1 burn, 2 mail, 3 FTP, 4
''' password keeper, 5 close).
''' </summary>
Public Class MainStegano
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Handlers get the index of the chosen next step. For index 4, FileName is the output path and
    ''' Password joined by Chr(255), so the handler must split it. For every other index it is the
    ''' output path alone.
    ''' </summary>
    Public Event CloseAndOther(ByVal ind As Integer, ByVal FileName As String)
    ''' <summary>
    ''' Raised after each Browse dialog closes, whether the user picked a file or cancelled.
    ''' </summary>
    Public Event WActivateFrm()
    Public Event CloseAndStop()

    ''' <summary>
    ''' The file to hide (the encrypted archive). It is deleted once it is hidden.
    ''' </summary>
    Public FileIn As String
    ''' <summary>
    ''' Set by the host. This control only reads it, when the Keep password choice passes it on.
    ''' </summary>
    Public Password As String

    Friend WithEvents txtLog As New TextBox
    Friend WithEvents txtCarrier As New TextBox
    Friend WithEvents txtOutput As New TextBox
    Friend WithEvents btnCarrier As New Button
    Friend WithEvents btnOutput As New Button
    Friend WithEvents btnHide As New Button
    Friend WithEvents btnCancel As New Button
    ''' <summary>
    ''' Stays disabled until a hide succeeds, so no next step can be chosen before the output file
    ''' exists.
    ''' </summary>
    Friend WithEvents grpNext As New GroupBox
    Friend WithEvents btnBurn As New Button
    Friend WithEvents btnMail As New Button
    Friend WithEvents btnFtp As New Button
    Friend WithEvents btnKeeper As New Button
    Friend WithEvents btnClose As New Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        txtLog.Multiline = True
        txtLog.ReadOnly = True
        txtLog.ScrollBars = ScrollBars.Vertical
        txtLog.SetBounds(8, 8, 480, 140)
        txtLog.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        AddRow("Carrier picture:", txtCarrier, btnCarrier, 160)
        AddRow("Output file:", txtOutput, btnOutput, 192)
        btnHide.Text = "Hide"
        btnHide.SetBounds(104, 226, 90, 26)
        btnCancel.Text = "Cancel"
        btnCancel.SetBounds(202, 226, 90, 26)
        grpNext.Text = "The files are hidden. What next?"
        grpNext.SetBounds(8, 264, 480, 60)
        grpNext.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        grpNext.Enabled = False
        Dim x As Integer = 8
        For Each b As Button In New Button() {btnBurn, btnMail, btnFtp, btnKeeper, btnClose}
            b.SetBounds(x, 22, 90, 26)
            grpNext.Controls.Add(b)
            x += 94
        Next
        btnBurn.Text = "Burn to CD"
        btnMail.Text = "Send by mail"
        btnFtp.Text = "Upload by FTP"
        btnKeeper.Text = "Keep password"
        btnClose.Text = "Close"
        Me.Controls.AddRange(New Control() {txtLog, btnHide, btnCancel, grpNext})
        Me.Size = New Size(496, 332)
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Puts a caption, a path box and its Browse button on one row at height y. The label sits 3
    ''' pixels lower and the button 2 pixels higher so their text lines up with the box. The anchors
    ''' let the box stretch and the button follow the right edge when the control widens.
    ''' </summary>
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

    ''' <summary>
    ''' The carrier picture.
    ''' </summary>
    Public Property FileSel() As String
        Get
            ' Reads the text box itself, so a path typed by hand counts as much as one picked by
            ' Browse.
            Return txtCarrier.Text
        End Get
        Set(ByVal Value As String)
            txtCarrier.Text = Value
        End Set
    End Property

    Public Sub UpdateMesaj(ByVal Mesaj As String)
        txtLog.AppendText(Mesaj)
    End Sub

    Private Sub btnCarrier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCarrier.Click
        Dim ofd As New OpenFileDialog
        ofd.Title = "Select the carrier picture"
        ofd.Filter = "Pictures|*.bmp;*.png;*.jpg;*.jpeg;*.gif;*.tif;*.tiff|All files|*.*"
        If ofd.ShowDialog() = DialogResult.OK Then FileSel = ofd.FileName
        RaiseEvent WActivateFrm()
    End Sub

    Private Sub btnOutput_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOutput.Click
        Dim sfd As New SaveFileDialog
        sfd.Title = "Save the picture with the hidden files as"
        sfd.Filter = "Pictures|*.bmp;*.png;*.jpg;*.jpeg;*.gif;*.tif;*.tiff|All files|*.*"
        If sfd.ShowDialog() = DialogResult.OK Then txtOutput.Text = sfd.FileName
        RaiseEvent WActivateFrm()
    End Sub

    Private Sub btnHide_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHide.Click
        Try
            ' Checks run in order and stop at the first failure. In VB a string equals Nothing
            ' when it is empty, so an unset or empty FileIn both count as nothing to hide.
            ' IsPicture returns False on any load error.
            If FileIn = Nothing OrElse Not File.Exists(FileIn) Then
                MsgBox("There is nothing to hide.", MsgBoxStyle.Exclamation)
            ElseIf Not File.Exists(FileSel) OrElse Not IsPicture(FileSel) Then
                MsgBox("Select a picture as carrier.", MsgBoxStyle.Exclamation)
            ElseIf txtOutput.Text.Trim = "" Then
                MsgBox("Select the output file.", MsgBoxStyle.Exclamation)
            Else
                HideFile(FileSel, FileIn, txtOutput.Text)
                ' Runs only if HideFile returned without throwing. A failed write jumps to the
                ' Catch and leaves FileIn in place.
                File.Delete(FileIn)
                UpdateMesaj(Now.ToLongTimeString & ": Hidden in " & txtOutput.Text & vbCrLf)
                ' FileIn is gone now, so Hide is turned off and the next-step group takes over.
                btnHide.Enabled = False
                grpNext.Enabled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        RaiseEvent CloseAndStop()
    End Sub

    ''' <summary>
    ''' For every button but Keep password, the index is the button's position in the array plus
    ''' one. For example, btnFtp is at position 2, so it raises 3, and btnClose raises 5.
    ''' </summary>
    Private Sub Next_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBurn.Click, btnMail.Click, btnFtp.Click, btnKeeper.Click, btnClose.Click
        If sender Is btnKeeper Then
            RaiseEvent CloseAndOther(4, txtOutput.Text & Chr(255) & Password)
        Else
            RaiseEvent CloseAndOther(Array.IndexOf(New Button() {btnBurn, btnMail, btnFtp, btnKeeper, btnClose}, sender) + 1, txtOutput.Text)
        End If
    End Sub
End Class
