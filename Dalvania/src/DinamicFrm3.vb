' A maximized launcher window whose task-pane items and toolbar buttons open the program's tools.
' Each item's click handler passes a group number and a row number to ItemBarClicked.
' ItemBarClicked closes the form WFrame1 currently hosts and assigns a new one to
' WFrame1.Frame_Form. Some entries instead show a separate window, run a wizard modally, switch to
' another launcher or exit the application. InitAll must run after InitializeComponent because it
' wires the pane and toolbar into WFrame1 and seeds the frame with a help form, so the first close
' has a form to act on.
#Region "Interface express"
Public Class DinamicFrm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates TaskPane1, ToolBar1, WFrame1 and the Expando groups, and InitAll
    ''' touches all of them, so the two calls must stay in this order.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitAll()
    End Sub

    ''' <summary>
    ''' Hands the task pane and toolbar to the frame, fills the pane into its container, expands
    ''' only the first group and starts with the same help form that group 7, row 0 opens.
    ''' </summary>
    Private Sub InitAll()
        WFrame1.Frame_BarControl = TaskPane1
        WFrame1.Frame_TooBar = ToolBar1
        TaskPane1.Dock = DockStyle.Fill
        Expando1.Collapsed = False
        WFrame1.Frame_Form = New Dalvania.Helpfrm
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Dispatches a group number v and a row number r to a tool. For example, TaskItem21 passes (4,
    ''' 0): the hosted form is closed, then a SynchroFolder is assigned to the frame. A pair with no
    ''' matching case still closes the current form, leaves the frame pointing at it and opens
    ''' nothing.
    ''' </summary>
    Private Sub ItemBarClicked(ByVal v As Integer, ByVal r As Integer)
        ' Exceptions from Close are discarded, for example when Frame_Form is Nothing, so a new
        ' choice still goes ahead.
        Try
            WFrame1.Frame_Form.Close()
        Catch ex As Exception
        End Try
        ' Any exception while creating or showing a tool is reported here through DisplayMesaj. A
        ' failed choice therefore leaves the frame with its previous tool already closed.
        Try
            ' Most rows replace the framed form. The exceptions are the rows that call Show or
            ' ShowDialog on a local variable, and those leave the frame referencing the form just
            ' closed.
            Select Case v
                Case 0
                    Select Case r
                        Case 0
                            WFrame1.Frame_Form = New Dalvania.Archive()
                        Case 1
                            WFrame1.Frame_Form = New Dalvania.BaseCFrm
                        Case 2
                            WFrame1.Frame_Form = New Dalvania.BaseDFrm
                        Case 3
                            WFrame1.Frame_Form = New Dalvania.CompressWizard
                        Case 4
                            WFrame1.Frame_Form = New Dalvania.DecompressWizard
                        Case 5
                            ' Group 0 ends with a Helpfrm built with an argument. Groups 1 to 6
                            ' each end the same way, each with a different number.
                            WFrame1.Frame_Form = New Dalvania.Helpfrm(1)
                    End Select
                Case 1
                    Select Case r
                        Case 0
                            WFrame1.Frame_Form = New Dalvania.EncryptFrm
                        Case 1
                            WFrame1.Frame_Form = New Dalvania.BaseEncryptor
                        Case 2
                            WFrame1.Frame_Form = New Dalvania.BaseDecryptor
                        Case 3
                            WFrame1.Frame_Form = New Dalvania.WizardEncrypt
                        Case 4
                            WFrame1.Frame_Form = New Dalvania.WizardDecrypt
                        Case 5
                            WFrame1.Frame_Form = New Dalvania.Helpfrm(2)
                    End Select
                Case 2
                    Select Case r
                        Case 0
                            WFrame1.Frame_Form = New Dalvania.SteganoForm
                        Case 1
                            ' A separate modeless window outside the frame; the frame keeps its
                            ' reference to the form closed above. A later Close on that reference
                            ' that throws is absorbed by the first Try.
                            Dim FRM As New Dalvania.WizardHideFrm
                            FRM.Show()
                        Case 2
                            Dim FRM As New Dalvania.WizardUnHideFrm
                            FRM.Show()
                        Case 3
                            WFrame1.Frame_Form = New Dalvania.Helpfrm(3)
                    End Select
                Case 3
                    Select Case r
                        Case 0
                            WFrame1.Frame_Form = New Dalvania.ShredderFrm
                        Case 1
                            WFrame1.Frame_Form = New Dalvania.SystemCleaner
                        Case 2
                            ' Shown modeless like the stegano wizards in group 2, whereas group 5,
                            ' row 6 runs the same wizard modally.
                            Dim FRM As New Dalvania.WizardShreddder
                            FRM.Show()
                        Case 3
                            WFrame1.Frame_Form = New Dalvania.Helpfrm(4)
                    End Select
                Case 4
                    Select Case r
                        Case 0
                            WFrame1.Frame_Form = New Dalvania.SynchroFolder
                        Case 1
                            WFrame1.Frame_Form = New Dalvania.BurnCDFrm
                        Case 2
                            ' Group 4 also creates forms from the FTPandMail and MyNotepad
                            ' namespaces. Only the type names show that they are hosted like the
                            ' rest.
                            WFrame1.Frame_Form = New FTPandMail.FtpTransfer
                        Case 3
                            WFrame1.Frame_Form = New FTPandMail.MailFrm
                        Case 4
                            WFrame1.Frame_Form = New FTPandMail.HTTPFrm
                        Case 5
                            WFrame1.Frame_Form = New MyNotepad.SimplePad
                        Case 6
                            WFrame1.Frame_Form = New Dalvania.Helpfrm(5)
                    End Select
                ' Group 5 runs each wizard with ShowDialog, which blocks until the wizard closes.
                ' Dispose then follows, because a form shown modally is not disposed when it
                ' closes. The previously framed form is already closed, and rows 0 to 6 put
                ' nothing in its place.
                Case 5
                    Select Case r
                        Case 0
                            Dim FRM As New CompressWizard
                            FRM.ShowDialog()
                            FRM.Dispose()
                        Case 1
                            Dim FRM As New DecompressWizard
                            FRM.ShowDialog()
                            FRM.Dispose()
                        Case 2
                            Dim FRM As New WizardEncrypt
                            FRM.ShowDialog()
                            FRM.Dispose()
                        Case 3
                            Dim FRM As New WizardDecrypt
                            FRM.ShowDialog()
                            FRM.Dispose()
                        Case 4
                            Dim FRM As New WizardHideFrm
                            FRM.ShowDialog()
                            FRM.Dispose()
                        Case 5
                            Dim FRM As New WizardUnHideFrm
                            FRM.ShowDialog()
                            FRM.Dispose()
                        Case 6
                            Dim FRM As New WizardShreddder
                            FRM.ShowDialog()
                            FRM.Dispose()
                        Case 7
                            ' Row 7 is the only row in group 5 that puts a form in the frame.
                            WFrame1.Frame_Form = New Dalvania.Helpfrm(0)
                    End Select
                Case 6
                    Select Case r
                        Case 0
                            WFrame1.Frame_Form = New Dalvania.ToolsProcessViewFrm
                        Case 1
                            WFrame1.Frame_Form = New Dalvania.ToolsServicesFrm
                        Case 2
                            WFrame1.Frame_Form = New Dalvania.ToolsEnvironmentFrm
                        Case 3
                            WFrame1.Frame_Form = New Dalvania.ToolsRegistryFrm
                        Case 4
                            WFrame1.Frame_Form = New Dalvania.ToolsEventsLogFrm
                        Case 5
                            WFrame1.Frame_Form = New Dalvania.ToolsADSFrm
                        Case 6
                            WFrame1.Frame_Form = New Dalvania.ToolsWindowsFrm
                        Case 7
                            WFrame1.Frame_Form = New Dalvania.ToolsFindFilesFrm
                        Case 8
                            WFrame1.Frame_Form = New Dalvania.Helpfrm(6)
                    End Select
                Case 7
                    Select Case r
                        Case 0
                            WFrame1.Frame_Form = New Dalvania.Helpfrm
                        Case 1
                            WFrame1.Frame_Form = New Dalvania.About
                        Case 2
                            WFrame1.Frame_Form = New Dalvania.License
                        Case 3
                            WFrame1.Frame_Form = New Dalvania.DalvaniaFrm
                    End Select
                ' Rows 0 to 2 show another launcher and then close this one, so Show comes before
                ' Close. Row 3 opens the password keeper without closing this window.
                Case 8
                    Select Case r
                        Case 0
                            Dim FRM As New StartUp
                            FRM.Show()
                            Me.Close()
                        Case 1
                            ' The 8 is passed to DinamicFrm1's constructor as it stands.
                            Dim FRM As New DinamicFrm1(8)
                            FRM.Show()
                            Me.Close()
                        Case 2
                            Dim FRM As New DinamicFrm2
                            FRM.Show()
                            Me.Close()
                        Case 3
                            Dim frm As New Dalvania.PasswordKeeper
                            frm.Show()
                    End Select
                Case 9
                    Select Case r
                        Case 0
                            ' Ends the whole application, not just this window. Group 9 has only
                            ' this row.
                            System.Windows.Forms.Application.Exit()
                    End Select
            End Select
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Expands (False) or collapses (True) all ten groups in order. Because the Try wraps every
    ''' assignment, a throw partway through leaves the later groups in their previous state, and
    ''' nothing is reported.
    ''' </summary>
    Private Sub CollapseAll(ByVal B As Boolean)
        Try
            Expando1.Collapsed = B
            Expando2.Collapsed = B
            Expando3.Collapsed = B
            Expando4.Collapsed = B
            Expando5.Collapsed = B
            Expando6.Collapsed = B
            Expando7.Collapsed = B
            Expando8.Collapsed = B
            Expando9.Collapsed = B
            Expando10.Collapsed = B
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The item handlers only map an item to a (group, row) pair. Item numbers do not follow the
    ''' pairs: TaskItem14 and 15 feed group 3, while TaskItem16 to 18 feed group 2.
    ''' </summary>
    Private Sub TaskItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem1.Click
        ItemBarClicked(0, 0)
    End Sub

    Private Sub TaskItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem2.Click
        ItemBarClicked(0, 1)
    End Sub

    Private Sub TaskItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem3.Click
        ItemBarClicked(0, 2)
    End Sub

    Private Sub TaskItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem4.Click
        ItemBarClicked(0, 3)
    End Sub

    Private Sub TaskItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem5.Click
        ItemBarClicked(0, 4)
    End Sub

    Private Sub TaskItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem6.Click
        ItemBarClicked(0, 5)
    End Sub

    Private Sub TaskItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem7.Click
        ItemBarClicked(1, 0)
    End Sub

    Private Sub TaskItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem8.Click
        ItemBarClicked(1, 1)
    End Sub

    Private Sub TaskItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem9.Click
        ItemBarClicked(1, 2)
    End Sub

    Private Sub TaskItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem10.Click
        ItemBarClicked(1, 3)
    End Sub

    Private Sub TaskItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem11.Click
        ItemBarClicked(1, 4)
    End Sub

    Private Sub TaskItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem12.Click
        ItemBarClicked(1, 5)
    End Sub

    Private Sub TaskItem13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem13.Click
        ItemBarClicked(2, 0)
    End Sub

    ''' <summary>
    ''' TaskItem16 to 18 continue group 2 after TaskItem13, giving rows 1 to 3.
    ''' </summary>
    Private Sub TaskItem16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem16.Click
        ItemBarClicked(2, 1)
    End Sub

    Private Sub TaskItem17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem17.Click
        ItemBarClicked(2, 2)
    End Sub

    Private Sub TaskItem18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem18.Click
        ItemBarClicked(2, 3)
    End Sub

    Private Sub TaskItem14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem14.Click
        ItemBarClicked(3, 0)
    End Sub

    Private Sub TaskItem15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem15.Click
        ItemBarClicked(3, 1)
    End Sub

    Private Sub TaskItem19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem19.Click
        ItemBarClicked(3, 2)
    End Sub

    Private Sub TaskItem20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem20.Click
        ItemBarClicked(3, 3)
    End Sub

    Private Sub TaskItem21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem21.Click
        ItemBarClicked(4, 0)
    End Sub

    Private Sub TaskItem22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem22.Click
        ItemBarClicked(4, 1)
    End Sub

    Private Sub TaskItem23_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem23.Click
        ItemBarClicked(4, 2)
    End Sub

    Private Sub TaskItem24_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem24.Click
        ItemBarClicked(4, 3)
    End Sub

    Private Sub TaskItem25_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem25.Click
        ItemBarClicked(4, 4)
    End Sub

    ''' <summary>
    ''' TaskItem26 sends row 6, which is the group-4 help form. Row 5, the notepad, comes from
    ''' TaskItem52 further down.
    ''' </summary>
    Private Sub TaskItem26_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem26.Click
        ItemBarClicked(4, 6)
    End Sub

    Private Sub TaskItem27_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem27.Click
        ItemBarClicked(5, 0)
    End Sub

    Private Sub TaskItem28_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem28.Click
        ItemBarClicked(5, 1)
    End Sub

    Private Sub TaskItem29_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem29.Click
        ItemBarClicked(5, 2)
    End Sub

    Private Sub TaskItem30_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem30.Click
        ItemBarClicked(5, 3)
    End Sub

    Private Sub TaskItem31_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem31.Click
        ItemBarClicked(5, 4)
    End Sub

    Private Sub TaskItem32_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem32.Click
        ItemBarClicked(5, 5)
    End Sub

    Private Sub TaskItem33_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem33.Click
        ItemBarClicked(5, 6)
    End Sub

    Private Sub TaskItem34_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem34.Click
        ItemBarClicked(5, 7)
    End Sub

    Private Sub TaskItem35_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem35.Click
        ItemBarClicked(6, 0)
    End Sub

    Private Sub TaskItem36_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem36.Click
        ItemBarClicked(6, 1)
    End Sub

    Private Sub TaskItem37_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem37.Click
        ItemBarClicked(6, 2)
    End Sub

    Private Sub TaskItem38_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem38.Click
        ItemBarClicked(6, 3)
    End Sub

    Private Sub TaskItem39_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem39.Click
        ItemBarClicked(6, 4)
    End Sub

    Private Sub TaskItem40_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem40.Click
        ItemBarClicked(6, 5)
    End Sub

    Private Sub TaskItem41_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem41.Click
        ItemBarClicked(6, 6)
    End Sub

    Private Sub TaskItem42_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem42.Click
        ItemBarClicked(6, 7)
    End Sub

    Private Sub TaskItem43_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem43.Click
        ItemBarClicked(6, 8)
    End Sub

    Private Sub TaskItem44_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem44.Click
        ItemBarClicked(7, 0)
    End Sub

    Private Sub TaskItem45_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem45.Click
        ItemBarClicked(7, 1)
    End Sub

    ''' <summary>
    ''' TaskItem46 and TaskItem47 are crossed relative to their numbers: 46 opens row 3 and 47 opens
    ''' row 2.
    ''' </summary>
    Private Sub TaskItem46_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem46.Click
        ItemBarClicked(7, 3)
    End Sub

    Private Sub TaskItem47_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem47.Click
        ItemBarClicked(7, 2)
    End Sub

    ''' <summary>
    ''' TaskItem48 to 51 send the same pairs as toolbar tags 2 to 5, so either control reaches the
    ''' same action.
    ''' </summary>
    Private Sub TaskItem48_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem48.Click
        ItemBarClicked(8, 0)
    End Sub

    Private Sub TaskItem49_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem49.Click
        ItemBarClicked(8, 1)
    End Sub

    Private Sub TaskItem50_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem50.Click
        ItemBarClicked(8, 2)
    End Sub

    Private Sub TaskItem51_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem51.Click
        ItemBarClicked(9, 0)
    End Sub

    ''' <summary>
    ''' Supplies group 4, row 5, which the numbering of TaskItem21 to 26 skips.
    ''' </summary>
    Private Sub TaskItem52_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem52.Click
        ItemBarClicked(4, 5)
    End Sub

    ''' <summary>
    ''' Button Tag is an Object compared against integers at run time. Tags 0 and 1 expand or
    ''' collapse every group, and tags 2 to 5 forward to ItemBarClicked. A tag outside 0 to 5 does
    ''' nothing. A tag that cannot be compared with an integer throws, and that exception lands in
    ''' the Catch below.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Try
            Select Case e.Button.Tag
                Case 0
                    CollapseAll(False)
                Case 1
                    CollapseAll(True)
                Case 2
                    ItemBarClicked(8, 0)
                Case 3
                    ItemBarClicked(8, 1)
                Case 4
                    ItemBarClicked(8, 2)
                Case 5
                    ItemBarClicked(9, 0)
            End Select
        Catch ex As Exception
            ' Errors raised here are shown through DisplayMesaj.
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike ItemBarClicked, a failed Close is reported rather than ignored, and the new form is
    ''' still assigned afterwards. Because that assignment is outside the Try, an exception from
    ''' constructing ShredderFrm1 is not handled by this method.
    ''' </summary>
    Private Sub TaskItem53_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem53.Click
        Try
            WFrame1.Frame_Form.Close()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
        WFrame1.Frame_Form = New Dalvania.ShredderFrm1
    End Sub

    ''' <summary>
    ''' Same pattern as TaskItem53: report a failed Close, then assign BaseCompressor2 outside the
    ''' Try.
    ''' </summary>
    Private Sub TaskItem54_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem54.Click
        Try
            WFrame1.Frame_Form.Close()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
        WFrame1.Frame_Form = New Dalvania.BaseCompressor2
    End Sub

    ''' <summary>
    ''' Here the assignment is inside the Try, so if Close throws, for example on a Nothing frame
    ''' form, BaseDecompress2 is never created and the frame keeps its old reference.
    ''' </summary>
    Private Sub TaskItem55_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem55.Click
        Try
            WFrame1.Frame_Form.Close()
            WFrame1.Frame_Form = New Dalvania.BaseDecompress2
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same ordering as TaskItem55: a failing Close skips creating EncryptionOptions.
    ''' </summary>
    Private Sub TaskItem56_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem56.Click
        Try
            WFrame1.Frame_Form.Close()
            WFrame1.Frame_Form = New Dalvania.EncryptionOptions
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Group 8, row 3 closes the framed form and opens the password keeper without closing this
    ''' window. ItemBarClicked already catches its own errors, so this Try only sees what escapes
    ''' that handling.
    ''' </summary>
    Private Sub TaskItem57_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskItem57.Click
        Try
            ItemBarClicked(8, 3)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
End Class
#End Region
