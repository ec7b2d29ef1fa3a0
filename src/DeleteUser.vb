''' <summary>
''' Placeholder dialog until its own issue is done.
''' </summary>
Public Class DeleteUser
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal UserID As String)
    End Sub

End Class
