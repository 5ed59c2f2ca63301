Option Strict Off
Option Explicit On 
Imports System.IO
Imports AxSHDocVw
Public Class HTMLHelp
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        NavigateToX(0)
        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Sub New(ByVal integ As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        NavigateToX(integ)
        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Only 0 to 7 have a page. Any other number leaves link as Nothing, so h stays the folder
    ''' path, File.Exists is False for a folder, and the message names the folder.
    ''' </summary>
    Private Sub NavigateToX(ByVal ItemNr As Integer)
        Try
            ' Pages are looked up in the folder of the executable, not the current directory.
            Dim fi As New System.IO.FileInfo(System.Windows.Forms.Application.ExecutablePath)
            Dim h As String = fi.DirectoryName + "\xidietechnical\"
            Dim link As String

            Select Case ItemNr
                Case 0
                    link = "overview.htm"
                Case 1
                    link = "compress.htm"
                Case 2
                    link = "secure.htm"
                Case 3
                    link = "Stegano.htm"
                Case 4
                    link = "shredder.htm"
                Case 5
                    link = "backup.htm"
                Case 6
                    link = "system.htm"
                Case 7
                    link = "password.htm"

            End Select
            h += link
            If File.Exists(h) Then

                Web1.Navigate(h)
            Else
                DisplayMesaj(h & " not found")
            End If

        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
End Class
