' Shows a license text in TextBox1 and lets the user preview, set up and print it. The constructor
' builds the text once via InitText. Each button binds one dialog to the shared PrtDocument just
' before showing it, so page settings chosen in page setup carry over to the preview and to
' printing. Both preview and print draw through the single PrintPage handler, which renders
' whatever TextBox1 holds at that moment, so edits made in the box would be printed too. Every
' handler catches exceptions and passes their message to DisplayMesaj rather than letting them
' escape.
Option Strict Off
Option Explicit On 
Imports System.ServiceProcess
Imports System.Drawing.Printing

Public Class License
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' InitText writes into TextBox1, so it runs after InitializeComponent, the designer call
        ' that sets up the form's controls.
        InitText()
        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Variables"
    ''' <summary>
    ''' The dialogs are created once with the form and reused on every click. None of them is bound
    ''' to a document until its button handler assigns PrtDocument.
    ''' </summary>
    Dim PrtSetupDB As New PrintDialog
    ''' <summary>
    ''' WithEvents is what allows PrtDocument_PrintPage to handle this object's PrintPage event
    ''' through its Handles clause.
    ''' </summary>
    Private WithEvents PrtDocument As New PrintDocument
    Dim PageSetupdb As New PageSetupDialog
    Dim PrintPreviewdb As New PrintPreviewDialog
    ''' <summary>
    ''' This is kept as a field so the same PrinterSettings object is handed to the print dialog on
    ''' each click. Choices made in one print dialog are therefore still set the next time it opens.
    ''' </summary>
    Dim PrinterSettings As New System.Drawing.Printing.PrinterSettings

#End Region

#Region " ManualSetup "
    Private Sub InitText()
        ' The text is built by concatenation, and most pieces start with a CR/LF pair (Chr(13) &
        ' Chr(10)) so that each one begins a new line in the text box.
        Dim t As String = "Dalvania Security Suite License Agreement"
        t += Chr(13) & Chr(10) & "IMPORTANT-READ CAREFULLY: This End-User License Agreement ('EULA') is a legal agreement between you (either an individual or a single entity) and Dan Miller for the SOFTWARE(s) identified above, which includes the any associated SOFTWARE components, any media, any printed materials"
        t += Chr(13) & Chr(10) & "and any online or electronic documentation"
        t += Chr(13) & Chr(10) & "('SOFTWARE'). By installing, copying, or otherwise using the SOFTWARE, you agree"
        t += Chr(13) & Chr(10) & "to be bound by the terms of this EULA. If you do not agree to the terms of this"
        t += Chr(13) & Chr(10) & "EULA, do not install or use the SOFTWARE. "
        t += Chr(13) & Chr(10) & "1: DEFINITIONS"
        t += Chr(13) & Chr(10) & "'non-commercial entity' is defined as any individual, educational institution,  charity or humanitarian organization."
        t += Chr(13) & Chr(10) & "'commercial entity' is defined as any corporation registered or otherwise that  derives or attempts to derive substantial commercial and monetary gain and  benefit from its efforts and endeavors. This includes all Government and Military entities."
        t += Chr(13) & Chr(10) & "'personal use' means the non-commercial use of Dalvania Security Suite in your own home, with your own personal computer by you, your family or by your close friends. The computer you use Dalvania Security Suite in must be"
        ' No CR/LF is added here, so this piece joins the end of the previous line. For example,
        ' "...must be" followed by "owned by you..." becomes "...must beowned by you..." on one
        ' line, because no space is inserted either.
        t += "owned by you or by a member of your family, you are not allowed use an unlicensed version of Dalvania Security Suite in a computer owned by the company you work for."
        t += Chr(13) & Chr(10) & "'educational use' means the use of Dalvania Security Suite for educational purposes in a non-commercial institution."
        t += Chr(13) & Chr(10) & "'Licensed version' means a version of Dalvania Security Suite that has been licensed for use by a 'commercial or non-commercial entity'. "
        t += Chr(13) & Chr(10) & "Licensed version is not free and you are not allowed to distribute it in any ways."
        t += Chr(13) & Chr(10) & "'Unlicensed version' means the free version of Dalvania that can only be used by a non-commercial entity for personal, educational and non-commercial use. "
        t += Chr(13) & Chr(10) & "'license' means the license you own. If you haven't bought a license(i.e. the licensed version) you are bound by the restrictions of the unlicensed version."
        t += Chr(13) & Chr(10) & "'license agreement' means this document. This license agreement is a legal agreement between you (individual or a legal entity) and DAN MILLER."
        t += Chr(13) & Chr(10) & "2. The SOFTWARE is licensed, not sold."
        t += Chr(13) & Chr(10) & "3. GRANT OF LICENSE. "
        t += Chr(13) & Chr(10) & "1:          .Unlicensed(Version)"
        t += Chr(13) & Chr(10) & "Allows you to use Dalvania in an unlimited amount of computers."
        t += Chr(13) & Chr(10) & "A commercial entity may use the Software after pay the license"
        ' Like the piece at 107, this continues the previous line without a break.
        t += "Fee. To pay the license fee, you should visit www.softvendor.example"
        t += Chr(13) & Chr(10) & "2:          .Licensed(Version)"
        t += Chr(13) & Chr(10) & " When you purchase a license, the licensed Software may be used by the number of users indicated in your invoice. If the Software is installed on a  terminal/network server or other storage device, you must purchase a license for each user who use the Software. A license for the Software may not be shared by alternating use of the Software between different users. "
        t += Chr(13) & Chr(10) & "For each user a license has been purchased, one copy of the Software can be made on his or her portable computer. You may also make one copy of the"
        t += Chr(13) & Chr(10) & "Software for back-up or archival purposes. Otherwise, you may not copy the Software in whole or in part."
        t += Chr(13) & Chr(10) & "There are 2 basic types of licenses issued for DAN MILLER, these are:"
        t += Chr(13) & Chr(10) & " SINGLE user license. The user purchases a single license for the"
        t += Chr(13) & Chr(10) & "use of Dalvania by a single user."
        t += Chr(13) & Chr(10) & "A MULTIPLE user license. The user purchases a single license for "
        t += Chr(13) & Chr(10) & "the use of Dalvania, by the purchaser or the purchaser's employees."
        t += Chr(13) & Chr(10) & "The license can be used by the number of users the license was issued to."
        t += Chr(13) & Chr(10) & "4. DISTRIBUTION.  You are hereby licensed to make copies of the SOFTWARE as you wish; give exact copies of the original SOFTWARE to anyone; and distribute theSOFTWARE in its unmodified form via electronic means (Internet, BBS's, Shareware, distribution libraries, CD-ROMs, etc.). "
        t += Chr(13) & Chr(10) & "5. RESTRICTIONS.  You may not reverse engineer, de-compile, or disassemble the"
        t += Chr(13) & Chr(10) & "SOFTWARE, except and only to the extent that such activity is expressly"
        t += Chr(13) & Chr(10) & "permitted by applicable law notwithstanding this limitation. You may not rent,"
        t += Chr(13) & Chr(10) & "lease, or lend the SOFTWARE. You may permanently transfer all of your rights"
        t += Chr(13) & Chr(10) & "under this EULA, provided the recipient agrees to the terms of this EULA.  You"
        t += Chr(13) & Chr(10) & "may not use the SOFTWARE to perform any unauthorized transfer of information"
        t += Chr(13) & Chr(10) & "(e.g. transfer of files in violation of a copyright) or for any illegal purpose."
        t += Chr(13) & Chr(10) & "6. TERMINATION. Without prejudice to any other rights, Dan Miller may"
        t += Chr(13) & Chr(10) & "terminate this EULA if you fail to comply with the terms and conditions of this"
        t += Chr(13) & Chr(10) & "EULA. In such event, you must destroy all copies of the SOFTWARE."
        t += Chr(13) & Chr(10) & "7. COPYRIGHT. The SOFTWARE is protected by copyright laws and international treaty provisions. You acknowledge that no title to the intellectual property in the SOFTWARE is transferred to you. You further acknowledge that title and full ownership rights to the SOFTWARE will remain the exclusive property of the Dan Miller  and you will not acquire any rights to the SOFTWARE except as expressly set forth in this license. You agree that any copies of the SOFTWARE will contain the same proprietary notices which appear on and in the SOFTWARE."
        t += Chr(13) & Chr(10) & ". NO WARRANTIES. Dan Miller expressly disclaims any warranty for the"
        t += Chr(13) & Chr(10) & "SOFTWARE. THE SOFTWARE AND ANY RELATED DOCUMENTATION IS PROVIDED 'AS IS' WITHOUT"
        t += Chr(13) & Chr(10) & "WARRANTY OF ANY KIND, EITHER EXPRESS OR IMPLIED, INCLUDING, WITHOUT LIMITATION, THE IMPLIED WARRANTIES OR MERCHANTABILITY, FITNESS FOR A PARTICULAR PURPOSE, OR"
        t += Chr(13) & Chr(10) & "NON INFRINGEMENT. THE ENTIRE RISK ARISING OUT OF USE OR PERFORMANCE OF THE SOFTWARE REMAINS WITH YOU."
        t += Chr(13) & Chr(10) & "10. LIMITATION OF LIABILITY. IN NO EVENT SHALL DAN MILLER OR ITS SUPPLIERS BE LIABLE TO YOU FOR ANY CONSEQUENTIAL, SPECIAL, INCIDENTAL, OR INDIRECT DAMAGES OF ANY KIND ARISING OUT OF THE DELIVERY, PERFORMANCE, OR USE OF"
        t += Chr(13) & Chr(10) & "THE SOFTWARE, EVEN IF DAN MILLER HAS BEEN ADVISED OF THE POSSIBILITY OF SUCH DAMAGES. IN ANY EVENT, DAN MILLER 'S LIABILITY FOR ANY CLAIM, WHETHER IN CONTRACT, TORT, OR ANY OTHER THEORY OF LIABILITY WILL NOT EXCEED THE GREATER OF U.S.$1.00 OR LICENSE FEE PAID BY YOU."
        t += Chr(13) & Chr(10) & "11. MISCELLANEOUS. Should you have any questions concerning this EULA please contact by electronic mail at: support@softvendor.example"
        ' Only the assignment is guarded. Building the string above involves no control access, so
        ' it is not wrapped in the Try.
        Try
            TextBox1.Text = t
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub

#End Region

#Region " ph"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' The preview dialog produces its pages by running PrtDocument's PrintPage handler.
            ' Binding the document on each click keeps it pointing at the shared PrtDocument.
            PrintPreviewdb.Document = PrtDocument
            PrintPreviewdb.ShowDialog()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Private Sub PrtDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrtDocument.PrintPage
        Try
            ' The whole text is drawn in one call at a 20-unit offset from the page's top-left
            ' corner. Because DrawString is given a point rather than a rectangle, it breaks lines
            ' only at the CR/LF pairs in the text and does not wrap long lines. HasMorePages is
            ' left at its default of False, so each job has one page, and text that runs past the
            ' bottom of the page does not appear.
            e.Graphics.DrawString(TextBox1.Text, TextBox1.Font, Brushes.Black, 20.0F, 20.0F)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
#End Region

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' PageSetupDialog edits the bound document's DefaultPageSettings. That is how margins
            ' and orientation chosen here reach later previews and prints.
            PageSetupdb.Document = PrtDocument
            PageSetupdb.ShowDialog()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' The document is bound first, and then the form-level PrinterSettings object is
            ' assigned to the dialog.
            PrtSetupDB.Document = PrtDocument
            PrtSetupDB.PrinterSettings = PrinterSettings
            ' Printing starts only when the user confirms with OK. Cancelling, or closing the
            ' dialog any other way, sends nothing to the printer.
            If PrtSetupDB.ShowDialog() = DialogResult.OK Then
                ' Print raises PrintPage through the same handler the preview uses, so the printed
                ' page matches what the preview showed.
                PrtDocument.Print()
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try


    End Sub
End Class
