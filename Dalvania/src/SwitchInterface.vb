' A launcher window that fades itself in and opens the program's other forms on request. Its task
' items each build a new instance of the chosen form, show and focus it, and most then call
' Initializenotifyicon. That call hides this window and leaves the tray icon, whose context menu
' items open the same forms again. The quit items ask for confirmation before ending the whole
' application. Exceptions from building a form are shown in a message box, while timer, tray and
' quit errors are swallowed.
Option Strict On
Option Explicit On 

Imports XPExplorerBar
Imports System.Drawing.Drawing2D

Public Class SwitchInterface
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub


    ''' <summary>
    ''' Same as the default constructor, but it also shows the given text to the user after the
    ''' controls are built.
    ''' </summary>
    Sub New(ByVal args As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Len returns 0 for both an empty string and Nothing, so no message box appears in either
        ' case.
        If Len(args) > 0 Then
            MsgBox(args)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Only a Yes answer ends the application; No closes the prompt and leaves everything running.
    ''' </summary>
    Private Sub ElongatedButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If MsgBox("Are you sure?", MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then
            Application.Exit()
        End If

    End Sub

    ''' <summary>
    ''' Fade-in: each tick raises the opacity by 0.05, so starting from 0 it takes about 20 ticks to
    ''' reach full opacity.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick


        Try
            ' Repeated additions of 0.05 may not land exactly on 1. The loop keeps going until
            ' Opacity reads 1, which the form clamps to, and the next tick then stops the timer.
            If Me.Opacity < 1 Then
                Me.Opacity = Me.Opacity + 0.05
                Me.Refresh()
            Else
                ' Disabling the timer ends the fade, so later ticks no longer repaint the window.
                Me.Timer1.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TaskItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem1.Click
        ' If the new form throws while being built, the error is shown before
        ' Initializenotifyicon runs, so this window stays visible.
        Try

            Dim f As New StartUp
            f.Show()
            f.Focus()
            Me.Initializenotifyicon()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub TaskItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem2.Click
        Try

            Dim f As New DinamicFrm3
            f.Show()
            f.Focus()
            Me.Initializenotifyicon()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub TaskItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem3.Click
        Try

            ' The constructor argument 8 is passed unchanged; MenuItem5 opens the same form with
            ' the same value.
            Dim f As New DinamicFrm1(8)
            f.Show()
            f.Focus()
            Me.Initializenotifyicon()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub TaskItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem4.Click
        Try

            Dim f As New DinamicFrm2
            f.Show()
            f.Focus()
            Me.Initializenotifyicon()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub TaskItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem5.Click
        Try

            Dim f As New AdvancedFrm
            f.Show()
            f.Focus()
            Me.Initializenotifyicon()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Unlike the task items, MenuItem1, MenuItem3, MenuItem5 and MenuItem7 do not call
    ''' Initializenotifyicon, so opening a form from them leaves this window's visibility as it is.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Try

            Dim f As New StartUp
            f.Show()
            f.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try

            Dim f As New DinamicFrm3
            f.Show()
            f.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Try

            Dim f As New DinamicFrm1(8)
            f.Show()
            f.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Try

            Dim f As New DinamicFrm2
            f.Show()
            f.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Same confirmation as the task pane's quit item, reached from the tray menu.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        If MsgBox("Are you sure?", MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Moves the launcher to the tray. Repeated calls only re-hide the window and reassign the same
    ''' menu and tooltip.
    ''' </summary>
    Private Sub Initializenotifyicon()
        Try
            ' Hiding first means the window is already gone even if wiring the tray menu fails,
            ' since that error is swallowed.
            Me.Hide()
            Me.NotifyIcon1.ContextMenu = Me.ContextMenu1
            Me.NotifyIcon1.Text = "Right click to change Dalvania interface"
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each click builds a separate PasswordKeeper, so repeated clicks open several independent
    ''' windows.
    ''' </summary>
    Private Sub TaskItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem6.Click
        Try
            Dim f As New PasswordKeeper
            f.Show()
            f.Focus()
            Me.Initializenotifyicon()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Unlike the other tray menu handlers above, this one re-hides the launcher through
    ''' Initializenotifyicon.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Try
            Dim f As New PasswordKeeper
            f.Show()
            f.Focus()
            Me.Initializenotifyicon()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' The Try only guards the prompt and the exit request; any error there is ignored and the
    ''' application keeps running.
    ''' </summary>
    Private Sub TaskItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskItem7.Click
        Try
            If MsgBox("Are you sure?", MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then
                Application.Exit()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens AdvancedFrm from the tray menu and, like TaskItem5, hides the launcher afterwards.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Try

            Dim f As New AdvancedFrm
            f.Show()
            f.Focus()
            Me.Initializenotifyicon()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try


    End Sub
End Class
