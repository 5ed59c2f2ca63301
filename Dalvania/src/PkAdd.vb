Option Explicit On
Option Strict On
''' <summary>
''' The password keeper's record form. Its six fields follow the keeper's columns: Address, User,
''' Password, Document, Description, Comments.
''' </summary>
Partial Public Class PkAdd

    Public Event AddDocuments(ByVal docum() As String, ByVal newrec As Boolean)
    ''' <summary>
    ''' 0 first, 1 previous, 2 next, 3 last.
    ''' </summary>
    Public Event NavigateTo(ByVal rec As Integer)

    Private NewRecord As Boolean

    ''' <summary>A blank new record.</summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        NewRecord = True
    End Sub

    ''' <summary>A new record for a document and its password.</summary>
    Public Sub New(ByVal docName As String, ByVal pass As String)
        Me.New()
        TxtAddress.Text = docName
        TxtPassword.Text = pass
        TxtDocument.Text = System.IO.Path.GetExtension(docName)
    End Sub

    ''' <summary>Edits a record: fields holds the six values.</summary>
    Public Sub New(ByVal fields() As String)
        MyBase.New()
        InitializeComponent()
        NewRecord = False
        Dim i As Integer
        For i = 0 To 5
            Boxes()(i).Text = fields(i)
        Next
    End Sub

    Private Function Boxes() As TextBox()
        Return New TextBox() {TxtAddress, TxtUser, TxtPassword, TxtDocument, TxtDescription, TxtComments}
    End Function

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnOK.Click
        Try
            Dim docum(5) As String
            Dim i As Integer
            For i = 0 To 5
                docum(i) = Boxes()(i).Text
            Next
            RaiseEvent AddDocuments(docum, NewRecord)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The keeper opens a new form on the record it moves to, so this one closes.
    ''' </summary>
    Private Sub Navigate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnFirst.Click, BtnPrevious.Click, BtnNext.Click, BtnLast.Click
        Try
            RaiseEvent NavigateTo(CInt(CType(sender, Button).Tag))
            Me.Close()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

End Class
