''' <summary>
''' Placeholder dialog until its own issue is done.
''' </summary>
Public Class AddNewUser
    Inherits System.Windows.Forms.Form

    Public Enum FType
        InitialApp
        AddNewUser
    End Enum

    Public Sub New(ByVal Type As FType)
    End Sub

End Class
