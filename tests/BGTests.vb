''' <summary>
''' The blood glucose pages: the list (which readings, add, edit, delete), the chart averages and
''' the report statistics, and the unit rules they rest on (mg/dL stored, mmol/L shown as /18).
''' </summary>
Public Class BGTests

    Public Sub New()
        TestDb.Reset()
        SetBGUnit(1)
    End Sub

    ''' <summary>
    ''' My.Settings is the program's own (Friend); its SBGUnit is set through the settings base.
    ''' </summary>
    Private Shared Sub SetBGUnit(ByVal unit As Integer)
        Dim settings As Object = GetType(GetData).Assembly.GetType("Teldalor.My.MySettings").GetProperty("Default").GetValue(Nothing)
        CType(settings, System.Configuration.ApplicationSettingsBase)("SBGUnit") = unit
    End Sub

    Private Shared Sub AddReading(ByVal taken As DateTime, ByVal value As Integer, ByVal slot As Integer, Optional ByVal user As String = "U1", Optional ByVal type As Integer = 1, Optional ByVal bgType As String = "00")
        Dim cmd As Object = TestDb.NewCommand()
        For Each v As Object In New Object() {user, taken.Date, taken, slot, type, value, 0, 0, bgType, "AC", Date.Now, "TD4225"}
            cmd.Parameters.AddWithValue("@p", v)
        Next
        Assert.Equal(1, New GetData(user).AddResult(cmd.Parameters))
    End Sub

    Private Shared Function Values(ByVal dt As DataTable, ByVal column As String) As IEnumerable(Of Single)
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) CSng(r(column)))
    End Function

    <Fact>
    Public Sub ListShowsOnlyTheUsersGlucoseTypes()
        AddReading(#3/5/2024 8:00:00 AM#, 101, 2)
        AddReading(#3/5/2024 9:00:00 AM#, 102, 2, bgType:="12")
        AddReading(#3/5/2024 10:00:00 AM#, 103, 2, bgType:="07")
        AddReading(#3/5/2024 11:00:00 AM#, 104, 2, bgType:="30")
        AddReading(#3/5/2024 12:00:00 PM#, 105, 2, type:=2)
        AddReading(#3/5/2024 1:00:00 PM#, 106, 2, user:="U2")

        Dim dt As DataTable = New GetData("U1").getBGData(#3/1/2024#, #3/31/2024#, 2, "en", False)
        Assert.Equal({103.0!, 102.0!, 101.0!}, Values(dt, "MR_Value1"))
        Assert.Equal("After breakfast", dt.Rows(0)("LI_Context").ToString)
    End Sub

    <Fact>
    Public Sub AddedEditedAndDeletedReadingsPersist()
        Dim gd As New GetData("U1")
        Dim cmd As Object = TestDb.NewCommand()
        For Each v As Object In New Object() {#3/5/2024#, #3/5/2024 7:45:00 AM#, 2, 126.0!, "AC"}
            cmd.Parameters.AddWithValue("@p", v)
        Next
        Assert.Equal(1, gd.AddGBData("U1", cmd.Parameters))
        Dim row As DataRow = gd.getBGData(#3/5/2024#, #3/5/2024#, 0, "en", False).Rows(0)
        Assert.Equal(126.0!, CSng(row("MR_Value1")))

        cmd = TestDb.NewCommand()
        For Each v As Object In New Object() {#3/6/2024#, #3/6/2024 12:30:00 PM#, 3, "PC"}
            cmd.Parameters.AddWithValue("@p", v)
        Next
        Assert.Equal(1, gd.EditGBData(CInt(row("MR_AutoID")), cmd.Parameters))
        Assert.Equal(0, gd.getBGData(#3/5/2024#, #3/5/2024#, 0, "en", False).Rows.Count)
        row = gd.getBGData(#3/6/2024#, #3/6/2024#, 3, "en", False).Rows(0)
        Assert.Equal({"12:30", "3", "126", "PC"}, {CDate(row("MR_Time")).ToString("HH:mm"), row("MR_Slot").ToString, row("MR_Value1").ToString, row("MR_Note").ToString})

        Assert.Equal(1, gd.delBGData(CInt(row("MR_AutoID"))))
        Assert.Equal(0, gd.getBGData(#3/1/2024#, #3/1/2024#, 0, "en", True).Rows.Count)
    End Sub

    <Fact>
    Public Sub GlucoseIsShownInTheChosenUnit()
        Assert.Equal(100.0!, PublicFunction.chFormValue_BG(100))
        Assert.Equal("LO", PublicFunction.setBGDisplay(19, True))
        Assert.Equal("HI", PublicFunction.setBGDisplay(601, True))
        SetBGUnit(2)
        Assert.Equal(5.6!, PublicFunction.chFormValue_BG(100))
        Assert.Equal(5.5!, PublicFunction.chFormValue_BG(100, False))
        Assert.Equal("7", PublicFunction.setBGDisplay(126, True))
    End Sub

    <Fact>
    Public Sub ReportStatisticsSplitAtTheTargetsWithinMeterRange()
        For Each v As Integer In {10, 60, 70, 100, 140, 141, 650}
            AddReading(#3/5/2024 8:00:00 AM#, v, 1)
        Next
        Dim gd As New GetData("U1")
        Dim all As DataRow = gd.getBGReportSTData(#3/5/2024#, #3/5/2024#, 0, False, 0, 0).Rows(0)
        Assert.Equal({5.0!, 102.2!, 141.0!, 60.0!, 37.9!}, {"VCOU", "VAvg", "VMAX", "VMIN", "VSD"}.Select(Function(c) CSng(all(c))))
        Assert.Equal(1.0!, CSng(gd.getBGReportSTData(#3/5/2024#, #3/5/2024#, 0, False, 140, 0).Rows(0)("VCOU")))
        Dim within As DataRow = gd.getBGReportSTData(#3/5/2024#, #3/5/2024#, 0, False, 140, 70).Rows(0)
        Assert.Equal({3.0!, 103.3!, 35.1!}, {"VCOU", "VAvg", "VSD"}.Select(Function(c) CSng(within(c))))
        Assert.Equal(60.0!, CSng(gd.getBGReportSTData(#3/5/2024#, #3/5/2024#, 0, False, 0, 70).Rows(0)("VMIN")))
        Assert.Equal(0.0!, CSng(gd.getBGReportSTData(#3/5/2024#, #3/5/2024#, 2, False, 0, 0).Rows(0)("VCOU")))
    End Sub

    ''' <summary>
    ''' In mmol/L each reading is converted and rounded before the statistics, so 91, 91, 100 mg/dL
    ''' average 5.3 (from 5.1, 5.1, 5.6), not 5.2 (94 / 18); the targets stay in mg/dL.
    ''' </summary>
    <Fact>
    Public Sub MmolStatisticsAndAveragesTakeTheConvertedReadings()
        For Each v As Integer In {91, 91, 100}
            AddReading(#3/5/2024 8:00:00 AM#, v, 1)
        Next
        AddReading(#3/6/2024 12:00:00 PM#, 180, 3)
        AddReading(#3/6/2024 12:30:00 PM#, 650, 3)
        AddReading(#2/6/2024 12:00:00 PM#, 300, 3)
        SetBGUnit(2)
        Dim gd As New GetData("U1")
        Dim st As DataRow = gd.getBGReportSTData(#3/5/2024#, #3/5/2024#, 1, False, 0, 0).Rows(0)
        Assert.Equal({5.3!, 5.6!, 5.1!}, {"VAvg", "VMAX", "VMIN"}.Select(Function(c) CSng(st(c))))
        Assert.Equal(5.6!, CSng(gd.getBGReportSTData(#3/5/2024#, #3/5/2024#, 1, False, 95, 0).Rows(0)("VAvg")))

        Dim avg As DataTable = gd.getBGChartScatterAVGData1(GetData.ChartGroup.MSlot, #3/1/2024#, #3/31/2024#, "en", 0, False)
        Assert.Equal({"Before breakfast", "Before lunch"}, avg.Rows.Cast(Of DataRow).Select(Function(r) r("XAis").ToString))
        Assert.Equal(5.2667!, CSng(avg.Rows(0)("MR_Avg")), 3)
        Assert.Equal(10.0!, CSng(avg.Rows(1)("MR_Avg")))
    End Sub

    ''' <summary>
    ''' The chart's averages with one slot chosen: its SQL adds the slot clause before the value
    ''' range. Where the database refuses that SQL, GetData waits at its error message and the time
    ''' limit in .ci/run ends the run as failed.
    ''' </summary>
    <Fact>
    Public Sub ChartAveragesKeepOnlyTheChosenSlot()
        AddReading(#12/14/2026 7:30:00 AM#, 98, 1)
        AddReading(#12/13/2026 7:00:00 PM#, 214, 6)
        AddReading(#12/13/2026 12:00:00 PM#, 143, 3)
        AddReading(#12/12/2026 7:30:00 AM#, 61, 1)
        Dim avg As DataTable = New GetData("U1").getBGChartScatterAVGData1(GetData.ChartGroup.MSlot, #12/1/2026#, #12/31/2026#, "en", 1, False)
        Assert.Equal({"Before breakfast"}, avg.Rows.Cast(Of DataRow).Select(Function(r) r("XAis").ToString))
        Assert.Equal(79.5!, CSng(avg.Rows(0)("MR_Avg")))
    End Sub

End Class
