''' <summary>
''' Builds a menu form at runtime from an array of item texts and image indexes. Each item becomes
''' one row of three controls: a wide button and a small square button in RDG, and a label in
''' ExpandoBox1. All three controls carry the row index in Tag and share one click handler, which
''' raises ButtonPressed with that index and the flag stored by the constructor. Four fixed designer
''' buttons raise ButtonPressed1 with constant pairs or ButtonPressed2. The parameterless
''' constructor builds no rows and leaves the flag False.
''' </summary>
Public Class DinamicForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Event ButtonPressed(ByVal ind As Integer, ByVal br As Boolean)
    Public Event ButtonPressed1(ByVal indb As Integer, ByVal indi As Integer)
    Public Event ButtonPressed2()

    ''' <summary>
    ''' ImageInd needs at least as many entries as Items. A shorter array throws inside the loop,
    ''' the error is shown, and the rows added before it stay on the form.
    ''' </summary>
    Public Sub New(ByVal It1 As String(), ByVal It2 As Integer(), ByVal b As Boolean)
        MyBase.New()
        InitializeComponent()
        InitMenus(It1, It2)
        ' Assigning br after InitMenus is fine because the handlers read it only when a click
        ' happens.
        br = b
    End Sub

    ''' <summary>
    ''' Passed unchanged as the second argument of every ButtonPressed. Only the three-argument
    ''' constructor sets it.
    ''' </summary>
    Private br As Boolean

    Private Sub InitMenus(ByVal Items As String(), ByVal ImageInd As Integer())
        Try

            Dim i As Integer
            ' Rows sit 30 pixels apart. For example, row 2 puts both buttons at y=90 and its label
            ' at y=80.
            For i = 0 To Items.Length - 1

                Dim Btn As OtherControls.ElongatedButton = New OtherControls.ElongatedButton()
                Btn.Name = "btn" & i.ToString()
                Btn.Text = Items(i)
                Btn.Location = New Point(30, i * 30 + 30)
                Btn.Tag = i
                Btn.Size = New Size(300, 25)
                Btn.BackColor = Color.WhiteSmoke
                Btn.Font = New Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Btn.ForeColor = System.Drawing.Color.SteelBlue
                Btn.ImageList = Me.ImageList1
                Btn.ImageIndex = ImageInd(i)
                Btn.ImageAlign = ContentAlignment.MiddleLeft
                ' Cycles through schemes 0 to 3, so item 5 gets scheme 1.
                Btn.ColorScheme = i Mod 4
                AddHandler Btn.Click, New EventHandler(AddressOf Me.myButtonHandler_Click)
                Me.RDG.Controls.Add(Btn)

                ' The wide button spans x=30 to 330, so this square button sits directly to its
                ' right and shares its Tag.
                Dim Btny As Button = New Button()
                Btny.Name = "btny" & i.ToString()
                Btny.Text = String.Empty
                Btny.Location = New Point(330, i * 30 + 30)
                Btny.Tag = i
                Btny.Size = New Size(25, 25)
                Btny.BackColor = Color.SteelBlue
                Btny.Font = New Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Btny.ForeColor = System.Drawing.Color.SteelBlue
                Btny.ImageList = Me.ImageList1
                Btny.ImageIndex = 10
                Btny.ImageAlign = ContentAlignment.MiddleCenter
                AddHandler Btny.Click, New EventHandler(AddressOf Me.myButtonHandler_Click)
                Me.RDG.Controls.Add(Btny)

                ' The label goes into ExpandoBox1 rather than RDG, 10 pixels higher than its row's
                ' buttons.
                Dim lbl As Label = New Label()
                lbl.Name = "lbly" & i.ToString()
                lbl.Text = Items(i)
                lbl.Location = New Point(25, i * 30 + 20)
                lbl.Tag = i
                lbl.TextAlign = ContentAlignment.MiddleLeft
                lbl.ImageAlign = ContentAlignment.MiddleRight
                lbl.Size = New Size(250, 20)
                lbl.BackColor = Color.SteelBlue
                lbl.Font = New Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                lbl.ForeColor = Color.AliceBlue
                lbl.ImageList = Me.ImageList1
                lbl.ImageIndex = 10
                lbl.ImageAlign = ContentAlignment.MiddleRight
                AddHandler lbl.Click, New EventHandler(AddressOf Me.myButtonHandler_Click)
                Me.ExpandoBox1.Controls.Add(lbl)

            Next i
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Private Sub myButtonHandler_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Tag holds the row index set in InitMenus, so all three controls of a row report the
            ' same index. A sender of any other type raises nothing.
            If TypeOf sender Is Button Then
                RaiseEvent ButtonPressed(CType(CType(sender, Button).Tag, Integer), br)
            ElseIf TypeOf sender Is Label Then
                RaiseEvent ButtonPressed(CType(CType(sender, Label).Tag, Integer), br)
            End If
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The fixed buttons raise constant pairs: (3,0), (3,1) and (4,0).
    ''' </summary>
    Private Sub ElongatedButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElongatedButton3.Click
        RaiseEvent ButtonPressed1(3, 0)
    End Sub

    Private Sub ElongatedButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElongatedButton2.Click
        RaiseEvent ButtonPressed1(3, 1)
    End Sub

    Private Sub ElongatedButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElongatedButton1.Click
        RaiseEvent ButtonPressed1(4, 0)
    End Sub

    ''' <summary>
    ''' Carries no data.
    ''' </summary>
    Private Sub ElongatedButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElongatedButton4.Click
        RaiseEvent ButtonPressed2()
    End Sub
End Class
