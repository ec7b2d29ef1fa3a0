''' <summary>
''' Users: adding (profile and settings), editing and deleting, through GetData, the parameter
''' builder of UserProfile, AddNewUser's new ID and SoftwareSet's parameters.
''' </summary>
Public Class UsersTests

    Public Sub New()
        TestDb.Reset()
    End Sub

    ''' <summary>
    ''' A profile as stored, every column different, so a value bound to the wrong place shows.
    ''' </summary>
    Private Shared Function Profile(ByVal id As String, ByVal name As String) As Dictionary(Of String, Object)
        Dim v As New Dictionary(Of String, Object)
        For i As Integer = 0 To UserProfile.AddColumns.Length - 1
            v(UserProfile.AddColumns(i)) = CSng(i)
        Next
        v("UP_UserID") = id
        v("UP_Name") = name
        v("UP_Birthdat") = #5/6/1980#
        v("UP_Sex") = "F"
        For i As Integer = 1 To 7
            v("UP_Time" & i) = New DateTime(1, 1, 1, i + 5, 30, 0)
        Next
        Return v
    End Function

    Private Shared Function Add(ByVal v As Dictionary(Of String, Object)) As Integer
        Return New GetData().AddUser(UserProfile.makeParameters(v, UserProfile.UserProfileType.AddNew, 0))
    End Function

    ''' <summary>
    ''' Reads the stored row as text, so a value bound to a column of another type fails the test
    ''' instead of stopping it at GetData's error message.
    ''' </summary>
    Private Shared Sub AssertStored(ByVal v As Dictionary(Of String, Object))
        Dim sql As String = "select " & String.Join(", ", UserProfile.AddColumns.Select(Function(c) c & " || '' as " & c)) & " from UserProfile where UP_UserID = '" & v("UP_UserID").ToString & "'"
        Dim row As DataRow = New DBAccess_OleDB("TeldalorData\Result.teldalor").GetDataTable(sql).Rows(0)
        For Each col As String In UserProfile.AddColumns
            If col = "UP_Birthdat" Then
                Assert.Equal(CDate(v(col)).ToString("yyyy-MM-dd HH:mm:ss"), row(col).ToString)
            ElseIf TypeOf v(col) Is DateTime Then
                Assert.Equal(CDate(v(col)).ToString("1899-12-30 HH:mm:ss"), row(col).ToString)
            ElseIf TypeOf v(col) Is Single Then
                Assert.Equal(CDbl(v(col)), Double.Parse(row(col).ToString, Globalization.CultureInfo.InvariantCulture))
            Else
                Assert.Equal(v(col).ToString, row(col).ToString)
            End If
        Next
    End Sub

    <Fact>
    Public Sub AddedUserKeepsEveryValueInItsColumnAndGetsAFreshID()
        Dim id As String = AddNewUser.getNewUserID
        Dim v As Dictionary(Of String, Object) = Profile(id, "Anna")
        Assert.Equal(1, Add(v))

        AssertStored(v)
        Assert.False(PublicFunction.showAddNew)
        Assert.True(New GetData().CheckNewUserID(id))
        Assert.NotEqual(id, AddNewUser.getNewUserID)
    End Sub

    <Fact>
    Public Sub ANameAlreadyUsedIsFoundWhateverItsCaseAndSpaces()
        Add(Profile("U1", "Anna"))
        Dim gd As New GetData
        Assert.True(gd.ifUserNameExist(" anna "))
        Assert.False(gd.ifUserNameExist("Bert"))
    End Sub

    <Fact>
    Public Sub NewUserSettingsBindInAddUserSystemSetOrder()
        Dim names As New List(Of String)
        For Each p As Object In New SoftwareSet("U1", SoftwareSet.SoftwareSetType.AddNew).getParameters
            names.Add(p.ParameterName.ToString)
        Next
        Assert.Equal({"US_UserID", "US_Lang", "US_BGUnit", "US_Meter", "US_UserNo", "US_COM", "US_BPUnit", "US_HeightUnit", "US_WeightUnit", "US_EARUnit"}, names)
    End Sub

    <Fact>
    Public Sub EditedProfileKeepsEveryValueInItsColumn()
        Add(Profile("U1", "Anna"))
        Dim gd As New GetData
        Dim autoID As Integer = CInt(gd.getUserDataTable("U1").Rows(0)("UP_AutoID"))

        Dim v As Dictionary(Of String, Object) = Profile("U1", "Anna Maria")
        For Each col As String In UserProfile.AddColumns
            If TypeOf v(col) Is Single Then v(col) = CSng(v(col)) + 100
        Next
        Assert.Equal(1, gd.EditUser(UserProfile.makeParameters(v, UserProfile.UserProfileType.Edit, autoID)))
        AssertStored(v)
    End Sub

    <Fact>
    Public Sub EditRefusesOnlyANameAnotherUserHolds()
        Add(Profile("U1", "Anna"))
        Add(Profile("U2", "Bert"))
        Dim gd As New GetData
        Dim annaID As Integer = CInt(gd.getUserDataTable("U1").Rows(0)("UP_AutoID"))
        Assert.False(gd.ifUserNameExist2(annaID, "Anna"))
        Assert.False(gd.ifUserNameExist2(annaID, "Carla"))
        Assert.True(gd.ifUserNameExist2(annaID, "bert "))
    End Sub

    <Fact>
    Public Sub DeletedUserLeavesTheListAndOthersStay()
        Add(Profile("U1", "Anna"))
        Add(Profile("U2", "Bert"))
        Dim gd As New GetData
        Assert.Equal(1, gd.DeleteUsers("Bert"))
        Assert.Equal({"Anna"}, gd.getUserName.Rows.Cast(Of DataRow).Select(Function(r) r("UP_Name").ToString))
        Assert.False(gd.CheckNewUserID("U2"))
    End Sub

End Class
