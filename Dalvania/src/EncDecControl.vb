' A user control that collects encryption settings and reports them to its host through the
' ChangePassword event. A password comes from one of two embedded child controls (symm and pkc),
' while a cipher index and a hash index come from two groups of radio buttons. The task items
' switch pages of TabEncrypt and of OptionControl1's inner tabs, or open a help dialog. EPass,
' EncAlg and EncHash are shared state: each radio handler or child validation updates them, and
' every ChangePassword raise sends their current values.
Option Strict Off
Option Explicit On

Public Class EncDecControl

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur de composants Windows Form.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        'Il faut ajouter les handle ici !
        symm = SymControl1
        ' symm and pkc are WithEvents fields, so assigning the designer-created child controls
        ' here hooks up their ValidatePassword handlers. This must come after InitializeComponent,
        ' which creates SymControl1 and PkiControl1.
        pkc = PkiControl1

    End Sub

    Private Sub TaskItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem1.Click
        ' TaskItem1 and TaskItem2 select pages 0 and 1. TaskItem3 to TaskItem5 all open page 2 and
        ' then pick sub-tab 0, 1 or 2 of OptionControl1.
        TabEncrypt.SelectedIndex = 0
    End Sub

    Private Sub TaskItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem2.Click
        TabEncrypt.SelectedIndex = 1
    End Sub

    Private Sub TaskItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem3.Click
        TabEncrypt.SelectedIndex = 2
        OptionControl1.TabControl1.SelectedIndex = 0
    End Sub

    Private Sub TaskItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem4.Click
        TabEncrypt.SelectedIndex = 2
        OptionControl1.TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TaskItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem5.Click
        TabEncrypt.SelectedIndex = 2
        OptionControl1.TabControl1.SelectedIndex = 2
    End Sub

    Private Sub TaskItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem6.Click
        Try
            ' The dialog is shown modally and disposed explicitly afterwards, because a form shown
            ' with ShowDialog is not disposed when it closes. Any failure is reported through
            ' DisplayMesaj instead of being thrown to the caller.
            Dim FrmHlp As New Helpfrm(2)
            FrmHlp.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            FrmHlp.WindowState = FormWindowState.Normal
            FrmHlp.ShowDialog()
            FrmHlp.Dispose()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

#Region "NamedDefinitions"
    ''' <summary>
    ''' The event carries the password, the cipher index (0 to 7) and the hash index (0 to 4).
    ''' </summary>
    Public Event ChangePassword(ByVal ps As String, ByVal Alg As Integer, ByVal Hsh As Integer)
    Public EPass As String
    ''' <summary>
    ''' EncHash and EncAlg stay 0 until a radio button sets them. EPass stays Nothing until a child
    ''' control validates a password.
    ''' </summary>
    Public EncHash As Integer
    Public EncAlg As Integer
#End Region

    Private Sub TaskItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem7.Click
        ' Raises the event with the current values, even if no password has been validated yet.
        RaiseEvent ChangePassword(EPass, EncAlg, EncHash)
    End Sub

    Private Sub MD5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MD5.CheckedChanged
        ' CheckedChanged also fires when a button is unchecked, so only the newly checked button
        ' writes its index. The hash indices run from MD5 = 0 through RadioButton12 = 4.
        If MD5.Checked Then EncHash = 0
    End Sub

    Private Sub RadioButton15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton15.CheckedChanged
        If RadioButton15.Checked Then EncHash = 1
    End Sub

    Private Sub RadioButton14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14.CheckedChanged
        If RadioButton14.Checked Then EncHash = 2
    End Sub

    Private Sub RadioButton13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        If RadioButton13.Checked Then EncHash = 3
    End Sub

    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        If RadioButton12.Checked Then EncHash = 4
    End Sub

    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        ' The cipher indices run in reverse of the button numbers: RadioButton8 = 0 down to
        ' RadioButton1 = 7.
        If RadioButton8.Checked Then EncAlg = 0
    End Sub

    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        If RadioButton7.Checked Then EncAlg = 1
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        If RadioButton6.Checked Then EncAlg = 2
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        If RadioButton5.Checked Then EncAlg = 3
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked Then EncAlg = 4
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked Then EncAlg = 5
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then EncAlg = 6
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then EncAlg = 7
    End Sub

    Public WithEvents symm As SymControl
    ''' <summary>
    ''' The Pass argument is ignored. The key is read from the child's EncryptionKey property and
    ''' sent along with the current cipher and hash choices.
    ''' </summary>
    Private Sub symm_ValidatePassword(ByVal Pass As String) Handles symm.ValidatePassword
        Try
            EPass = symm.EncryptionKey
            RaiseEvent ChangePassword(EPass, EncAlg, EncHash)
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try
    End Sub

    Public WithEvents pkc As PKIControl
    ''' <summary>
    ''' This works the same way as the symm handler, so whichever child validates last sets EPass.
    ''' </summary>
    Private Sub pkc_ValidatePassword(ByVal Pass As String) Handles pkc.ValidatePassword
        Try
            EPass = pkc.EncryptionKey
            RaiseEvent ChangePassword(EPass, EncAlg, EncHash)
        Catch Ex As Exception
            DisplayMesaj(Ex.Message)
        End Try
    End Sub

End Class
