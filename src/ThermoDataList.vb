''' <summary>
''' Placeholder page until its own issue is done.
''' </summary>
Public Class ThermoDataList
    Inherits System.Windows.Forms.UserControl

    Public Sub New(ByVal UserID As String)
    End Sub

End Class
