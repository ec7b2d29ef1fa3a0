''' <summary>
''' The start and the parts every job rests on: the texts of the chosen language, the given Jet SQL
''' run by the database stand-in (date literals, positional parameters, Jet functions), and
''' PublicFunction's rules.
''' </summary>
Public Class StartTests

    Public Sub New()
        TestDb.Reset()
    End Sub

    Private Shared Sub AddReading(ByVal taken As DateTime, ByVal value As Integer, ByVal slot As Integer)
        Dim cmd As Object = TestDb.NewCommand()
        For Each p As Object() In New Object()() {
                New Object() {"MR_UserID", "U1"}, New Object() {"MR_Date", taken.Date}, New Object() {"MR_Time", taken},
                New Object() {"MR_Slot", slot}, New Object() {"MR_Type", 1}, New Object() {"MR_Value1", value},
                New Object() {"MR_Value2", 0}, New Object() {"MR_Value3", 0}, New Object() {"MR_BGType", "00"},
                New Object() {"MR_Note", ""}, New Object() {"MR_Now", Date.Now}, New Object() {"MR_MProjCode", "TD4225"}}
            cmd.Parameters.AddWithValue(CStr(p(0)), p(1))
        Next
        Assert.Equal(1, New GetData("U1").AddResult(cmd.Parameters))
    End Sub

    <Fact>
    Public Sub FirstStartAsksForAUserAndTheLanguageChoiceGivesItsTexts()
        Assert.True(PublicFunction.showAddNew)
        Assert.Equal("de", PublicFunction.getGroupContext("en", "Language", 2))

        Dim form As New MainForm
        form.setLocalResource(PublicFunction.getGroupContext("en", "Language", 2))
        Assert.Equal("Benutzer hinzufügen", form.rm.GetString("AddNewUser"))
        form.setLocalResource(PublicFunction.getGroupContext("en", "Language", 1))
        Assert.Equal("Add user", form.rm.GetString("AddNewUser"))
    End Sub

    <Fact>
    Public Sub DateRangesTakeWholeDaysAndListNewestFirst()
        AddReading(#3/4/2024 11:00:00 PM#, 101, 7)
        AddReading(#3/5/2024 7:30:00 AM#, 102, 1)
        AddReading(#3/5/2024 9:15:00 PM#, 103, 6)
        AddReading(#3/6/2024 12:00:00 AM#, 104, 7)

        Dim gd As New GetData("U1")
        Dim inRange As DataTable = gd.getBGData(#3/5/2024#, #3/5/2024#, 0, "en", False)
        Assert.Equal({103.0!, 102.0!}, inRange.Rows.Cast(Of DataRow).Select(Function(r) CSng(r("MR_Value1"))))
        Assert.Equal(#3/5/2024#, CDate(inRange.Rows(0)("MR_Date")))
        Assert.Equal(4, gd.getBGData(#3/5/2024#, #3/5/2024#, 0, "en", True).Rows.Count)
        Assert.Equal(1, gd.getBGData(#3/1/2024#, #3/31/2024#, 6, "en", False).Rows.Count)
    End Sub

    <Fact>
    Public Sub ParametersBindByPositionNotByName()
        Dim cmd As Object = TestDb.NewCommand()
        For Each v As Object In New Object() {"U1", 1, 1, 1, 1, 3, 1, 1, 1, 1}
            cmd.Parameters.AddWithValue("@p", v)
        Next
        Dim gd As New GetData
        gd.AddUserSystemSet(cmd.Parameters)
        Dim id As Integer = CInt(gd.getUserSystemSetTable("U1").Rows(0)("US_AutoID"))

        ' EditUserSystemSet names the thermometer unit @US_EARUnit; its place decides what it sets.
        cmd = TestDb.NewCommand()
        For Each v As Object In New Object() {"U1", 2, 2, 4, 1, 3, 2, 2, 1, 2, id}
            cmd.Parameters.AddWithValue("@x", v)
        Next
        Assert.Equal(1, gd.EditUserSystemSet(cmd.Parameters))
        Dim row As DataRow = gd.getUserSystemSetTable("U1").Rows(0)
        Assert.Equal({2, 2, 4, 2, 2, 1, 2}, {"US_Lang", "US_BGUnit", "US_Meter", "US_BPUnit", "US_ThermoUnit", "US_HeightUnit", "US_WeightUnit"}.Select(Function(c) CInt(row(c))))
    End Sub

    <Fact>
    Public Sub ChartGroupsUseJetHourAndWeekDayWithSundayFirst()
        AddReading(#3/3/2024 7:30:00 AM#, 110, 1)
        AddReading(#3/4/2024 9:10:00 PM#, 120, 6)

        Dim gd As New GetData("U1")
        Dim byWeek As DataTable = gd.getBGChartScatterData(GetData.ChartGroup.MWeek, #3/1/2024#, #3/31/2024#, "en")
        Assert.Equal({"Sunday", "Monday"}, byWeek.Rows.Cast(Of DataRow).Select(Function(r) r("XAis").ToString))
        Dim byHour As DataTable = gd.getBGChartScatterData(GetData.ChartGroup.MTime, #3/1/2024#, #3/31/2024#, "en")
        Assert.Equal({7, 21}, byHour.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("XAis"))))
    End Sub

    <Fact>
    Public Sub RoundingIsHalfAwayFromZeroAndDeviationIsTheSampleOne()
        Assert.Equal(2.3!, PublicFunction.Round4To5(2.25!))
        Assert.Equal(-2.3!, PublicFunction.Round4To5(-2.25!))

        Dim s As PublicFunction.Statistics = PublicFunction.calStatistics(New List(Of Single) From {128, 135, 120})
        Assert.Equal(3, s.Count)
        Assert.Equal(7.5056!, s.STD, 3)
        Assert.Equal(0!, PublicFunction.calStatistics(New List(Of Single) From {128}).STD)
        Assert.Equal(0, PublicFunction.calStatistics(New List(Of Single)).Count)
    End Sub

End Class
