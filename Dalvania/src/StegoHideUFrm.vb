''' <summary>
''' Relays MainSteganoUnhide1 events to its owner: the chosen file and folder are re-raised as
''' UnhideFile before the form closes, while NeedPassword is passed on as PasswordNeeded and the
''' form stays open.
''' </summary>
Public Class StegoHideUFrm
    Public Event UnhideFile(ByVal FileName As String, ByVal FolderName As String)
    Public Event PasswordNeeded()
    Private Sub MainSteganoUnhide1_Closefrm() Handles MainSteganoUnhide1.Closefrm
        Me.Close()
    End Sub
    Private Sub MainSteganoUnhide1_UnhideFile(ByVal FileName As String, ByVal FolderName As String) Handles MainSteganoUnhide1.UnhideFile
        RaiseEvent UnhideFile(FileName, FolderName)
        Me.Close()
    End Sub

    Private Sub MainSteganoUnhide1_NeedPassword() Handles MainSteganoUnhide1.NeedPassword
        RaiseEvent PasswordNeeded()
    End Sub
End Class
