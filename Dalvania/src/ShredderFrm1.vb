''' <summary>
''' An empty form class with no members of its own.
''' </summary>
Public Class ShredderFrm1
    Inherits System.Windows.Forms.Form

End Class
