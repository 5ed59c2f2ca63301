Public Class DalvaniaFrm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Call InitAll()
    End Sub

    ''' <summary>
    ''' The shift moves between 0 and 200 in steps of 5. The exact equality checks need the start
    ''' and step to stay multiples of 5, or the shift never turns back.
    ''' </summary>
    Protected intCurrentGradientShift As Integer = 10
    Protected intGradiantStep As Integer = 5

    Private strText As String
    Private Contor As Integer = 0

    Private TransparencyContor As Integer
    Private TAsc As Boolean

    ''' <summary>
    ''' Drawn straight onto Label3 outside Paint, so a label repaint erases it until the next tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The Graphics object that will be actually used to draw the  
        ' brush-drawn text at runtime from the label is 
        ' obtained by calling CreateGraphics. 
        Dim g As Graphics

        ' Create the Font to be used for the text. 
        Dim fnt As Font

        g = Label3.CreateGraphics
        fnt = New Font("Arial", 48, FontStyle.Regular, GraphicsUnit.Point)
        ' The text to be drawn. 
        strText = GetText(Contor)
        ' Get the Point and Size of the area in which the text is 
        ' to be drawn. 
        Dim sizText As SizeF = g.MeasureString(strText, fnt)
        ' Centres the text. For example, a label 304 wide and text 250 wide gives x = 27.
        Dim ptLocation As PointF = New PointF( _
            (Label3.Width - sizText.Width) / 2, _
            (Label3.Height - sizText.Height) / 2)

        ' First, a Point to set the starting boundary of the gradient 
        ' fill. 
        Dim ptGradientStart As PointF = New PointF(0, 0)

        ' Then, a PointF to set the ending boundary of the gradient. 
        Dim ptGradientEnd As PointF = New PointF( _
            intCurrentGradientShift, intCurrentGradientShift + 100)

        ' Now a LinearGradientBrush is created with shades of 
        ' WhiteSmoke and DimGray. 
        Dim linGrBrush As Drawing2D.LinearGradientBrush = _
            New Drawing2D.LinearGradientBrush(ptGradientStart, _
            ptGradientEnd, Color.WhiteSmoke, Color.DimGray)

        ' Send the string to the Graphics object using the DrawString 
        ' method. 
        g.DrawString(strText, fnt, linGrBrush, ptLocation)

        ' Shifts the gradient offset by the current step. 
        intCurrentGradientShift += intGradiantStep
        ' From 10, reaching 200 takes 38 ticks, about 9.5 s. The loop is inclusive, so it adds 101
        ' copies of both lines.
        If intCurrentGradientShift = 200 Then
            intGradiantStep = -5
            Dim ic As Integer
            Dim mess As String
            For ic = 0 To 100
                mess = mess + "Secure your senzitive data with Dalvania Security Suite" & vbCrLf
                mess = mess + "Dalvania protect your privacy!" & vbCrLf
            Next
            Label3.Text = mess
        ElseIf intCurrentGradientShift = 0 Then
            intGradiantStep = 5
            g.Clear(Me.BackColor)
            Dim ic As Integer
            Dim mess As String
            ' Rnd() is in [0,1), so CInt(50 * Rnd()) is 0 to 50 and the codes run from 25 to 75.
            ' The loop adds 10001 characters.
            For ic = 0 To 10000
                mess = mess + Chr(25 + CInt(50 * Rnd()))
            Next
            Label3.Text = mess
            If Contor = 0 Then
                Contor = 1
            Else
                Contor = 0
            End If
        End If

        ' Release the objects. 
        linGrBrush.Dispose()
        fnt.Dispose()
        g.Dispose()
    End Sub

    Private Sub DalvaniaFrm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim g As Graphics
        g = CreateGraphics()
        g.Clear(Me.BackColor)
        g.Dispose()
    End Sub

    ''' <summary>
    ''' Contor takes only 0 and 1; any other value returns Nothing.
    ''' </summary>
    Private Function GetText(ByVal i As Integer) As String
        Select Case i
            Case 0
                GetText = "Dalvania Security Suite"
            Case 1
                GetText = "http://www.datavault.example"
        End Select
    End Function

    ''' <summary>
    ''' Must run after InitializeComponent, since it fills the designer's labels.
    ''' </summary>
    Private Sub InitAll()
        Dim mess As String
        mess = "Warning: This computer program is protected by copyright law and international treaties. "
        mess = mess + "Unauthorised reproduction or distribution of this program or any portion of it " + _
            "its strictly forbidden. Please read carefully the licence before using this software!"
        Label1.Text = mess
        mess = "Dalvania" & vbCrLf
        mess = mess + "Developed by:Alex Martin" & vbCrLf
        mess = mess + "Copyright (C):2004-2006 Alex Martin" & vbCrLf
        mess = mess + "All rights reserved."
        Label2.Text = mess

        Dim ic As Integer
        mess = ""
        For ic = 0 To 10000
            mess = mess + Chr(25 + CInt(50 * Rnd()))
        Next
        Label3.Text = mess
        TAsc = True
        TransparencyContor = 5
    End Sub
    ''' <summary>
    ''' The counter moves from 5 to 100 to 0 in steps of 5. At each end one tick only flips TAsc, so
    ''' the end value holds for two ticks.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If TAsc Then
            If TransparencyContor < 100 Then
                TransparencyContor += 5
            Else
                TAsc = False
            End If
        Else
            If TransparencyContor > 0 Then
                TransparencyContor -= 5
            Else
                TAsc = True
            End If
        End If
        Me.Opacity = TransparencyContor / 100
    End Sub
End Class
