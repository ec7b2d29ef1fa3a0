''' <summary>
''' Placeholder page until its own issue is done.
''' </summary>
Public Class UserProfile
    Inherits System.Windows.Forms.UserControl

    Public Enum UserProfileType
        AddNew
        Edit
    End Enum

    Public Sub New(ByVal UserID As String, ByVal PType As UserProfileType)
    End Sub

End Class
