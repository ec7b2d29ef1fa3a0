''' <summary>
''' The download loop's database object: DBAccess_OleDB on the readings database, held open from
''' ConnetDB to DisConnetDB while the downloaded records are checked and saved.
''' </summary>
Public Class DBobj
    Inherits DBAccess_OleDB

    Public Sub New()
        MyBase.New("TeldalorData\Result.teldalor")
    End Sub

    Public Sub ConnetDB()
        If conn.State <> ConnectionState.Open Then conn.Open()
    End Sub

    Public Sub DisConnetDB()
        conn.Close()
    End Sub

    ''' <summary>
    ''' The slot by the user's slot times (PublicFunction.getUserSlot). A glucose reading the meter
    ''' marks before a meal (BGType 1x) or after a meal (2x) goes to that meal's before slot (1, 3,
    ''' 5) or after slot (2, 4, 6).
    ''' </summary>
    Public Function getUserSlot(ByVal UserID As String, ByVal MTime As DateTime, ByVal BGType As String) As Integer
        Dim slot As Integer = PublicFunction.getUserSlot(UserID, MTime)
        If BGType.StartsWith("1") AndAlso (slot = 2 OrElse slot = 4 OrElse slot = 6) Then Return slot - 1
        If BGType.StartsWith("2") AndAlso (slot = 1 OrElse slot = 3 OrElse slot = 5) Then Return slot + 1
        Return slot
    End Function

End Class
