''' <summary>
''' The meter pages: downloading readings (page 1) and setting the meter (page 8) through
''' DownLoadPCLinkLib over a simulated meter file (TELDALOR_METER), the save-or-exists rule the
''' download rests on (GetData.AddResult and ifExist) and the slot rule (PublicFunction.getUserSlot,
''' DBobj.getUserSlot).
''' </summary>
Public Class MeterTests
    Implements IDisposable

    Private ReadOnly meterFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "meter-tests-" & Guid.NewGuid.ToString("N") & ".txt")

    Public Sub New()
        TestDb.Reset()
        MainForm.Default.setLocalResource("en")
        Environment.SetEnvironmentVariable("TELDALOR_METER", meterFile)
        AddUser("U1")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("TELDALOR_METER", Nothing)
        IO.File.Delete(meterFile)
    End Sub

    ''' <summary>
    ''' A user whose slots start at 06, 09, 11, 14, 17, 20 and 23 o'clock.
    ''' </summary>
    Private Shared Sub AddUser(ByVal id As String)
        Dim cmd As Object = TestDb.NewCommand()
        Dim values As New List(Of Object) From {id, "Anna", #5/6/1980#, "F", 170, 5, 7, 65, 180, 10, 70, 3.9}
        For Each h As Integer In {6, 9, 11, 14, 17, 20, 23}
            values.Add(New DateTime(1899, 12, 30, h, 0, 0))
        Next
        values.AddRange(New Object() {140, 90, 90, 60, 375, 360})
        For Each v As Object In values
            cmd.Parameters.AddWithValue("@p", v)
        Next
        Assert.Equal(1, New GetData().AddUser(cmd.Parameters))
    End Sub

    Private Sub WriteMeter(ByVal ParamArray lines As String())
        IO.File.WriteAllLines(meterFile, lines)
    End Sub

    ''' <summary>
    ''' The parameters the download's save builds from a meter row, in AddResult's order: the time
    ''' is the reading's date and time, the slot from DBobj.
    ''' </summary>
    Private Shared Function Reading(ByVal row As DataRow, ByVal user As String) As Object
        Dim taken As DateTime = Convert.ToDateTime(row("MDate").ToString & " " & row("MTime").ToString)
        Dim cmd As Object = TestDb.NewCommand()
        For Each v As Object In New Object() {user, taken.Date, taken, New DBobj().getUserSlot(user, taken, row("MBGType").ToString),
                CInt(row("MType")), CInt(row("MValue1")), CInt(row("MValue2")), CInt(row("MValue3")), row("MBGType").ToString,
                row("MNote").ToString, Date.Now, "TD4225"}
            cmd.Parameters.AddWithValue("@p", v)
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' The lookup of ifExist: user, date, time and the first ValCount values.
    ''' </summary>
    Private Shared Function Exists(ByVal row As DataRow, ByVal user As String, ByVal valCount As Integer, Optional ByVal value3 As Integer = -1) As Boolean
        Dim taken As DateTime = Convert.ToDateTime(row("MDate").ToString & " " & row("MTime").ToString)
        Dim cmd As Object = TestDb.NewCommand()
        Dim values As New List(Of Object) From {user, taken.Date, taken, CInt(row("MValue1")), CInt(row("MValue2")), If(value3 < 0, CInt(row("MValue3")), value3)}
        For Each v As Object In values.Take(3 + valCount)
            cmd.Parameters.AddWithValue("@p", v)
        Next
        Return New GetData(user).ifExist(valCount, cmd.Parameters)
    End Function

    <Fact>
    Public Sub DownloadedReadingsAreSavedOnceWithSlotTypeAndProjectThenFoundAsThere()
        WriteMeter("project=TD4225", "submodel=A", "clock=2024-03-05 08:00:00",
                   "BG,1,2024-03-05 08:45,162,PC,Glucose",
                   "BP,1,2024-03-04 21:10,128,82,71",
                   "TEMP,1,2024-03-04 20:00,Forehead,36.8,22.5",
                   "BG,1,2024-03-04 12:00,15,Gen,Ketone")
        Dim link As New DownLoadPCLinkLib("TD4225 Glucose")
        Assert.True(link.ComWithMeter(True))
        Dim dt As DataTable = link.getLastNRecord(10)

        Assert.Equal({"1", "2", "61", "1"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("MType").ToString))
        Assert.Equal({"20", "0", "0", "07"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("MBGType").ToString))
        Assert.Equal("368", dt.Rows(2)("MValue1").ToString)

        For Each row As DataRow In dt.Rows
            Dim count As Integer = If(row("MType").ToString = "2", 3, 1)
            Assert.False(Exists(row, "U1", count))
            Assert.Equal(1, New GetData("U1").AddResult(Reading(row, "U1").Parameters))
            Assert.True(Exists(row, "U1", count))
        Next

        ' A pressure differing only in its pulse, or the same reading of another user, is new.
        Assert.False(Exists(dt.Rows(1), "U1", 3, value3:=72))
        Assert.False(Exists(dt.Rows(0), "U2", 1))

        Dim saved As DataTable = New DBAccess_OleDB("TeldalorData\Result.teldalor").GetDataTable("select MR_Slot, MR_BGType, MR_MProjCode from MResult order by MR_AutoID")
        ' 08:45 lies in slot 1, but the meter marks it after a meal: slot 2.
        Assert.Equal({2, 6, 6, 3}, saved.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("MR_Slot"))))
        Assert.Equal("07", saved.Rows(3)("MR_BGType").ToString)
        Assert.Equal("TD4225", saved.Rows(0)("MR_MProjCode").ToString)
        ' No reading under that number: an empty code, not the database error box.
        Assert.Equal("", New GetData("U1").getMProjCode("0"))
    End Sub

    <Fact>
    Public Sub SlotFollowsTheUsersTimesOverMidnightAndTheMealMark()
        Assert.Equal(3, PublicFunction.getUserSlot("U1", #12:00:00 PM#))
        Assert.Equal(7, PublicFunction.getUserSlot("U1", #5:00:00 AM#))
        Assert.Equal(7, PublicFunction.getUserSlot("U1", #11:30:00 PM#))

        Dim db As New DBobj
        Assert.Equal(1, db.getUserSlot("U1", #10:00:00 AM#, "10"))
        Assert.Equal(2, db.getUserSlot("U1", #7:00:00 AM#, "20"))
        Assert.Equal(2, db.getUserSlot("U1", #10:00:00 AM#, "00"))
        Assert.Equal(7, db.getUserSlot("U1", #5:00:00 AM#, "10"))
    End Sub

    <Fact>
    Public Sub MeterSettingsSetTheClockAndClearBothUsersOfATwoUserMeter()
        WriteMeter("project=3261", "submodel=E", "clock=2024-03-06 09:00:00",
                   "BP,1,2024-03-06 08:10,122,79,66",
                   "BP,2,2024-03-06 07:45,142,91,80")
        Dim link As New DownLoadPCLinkLib("TD3261 Blood Pressure")
        Assert.True(link.ComWithMeter(False))
        Assert.Equal(2, link.getLastNRecord(10, 1).Rows.Count)

        Assert.True(link.ComWithMeter(False))
        Assert.True(link.setTime(#1/2/2025 3:04:05 AM#))
        Assert.True(link.clearMemory(1))
        Assert.Equal({"project=3261", "submodel=E", "clock=2025-01-02 03:04:05"}, IO.File.ReadAllLines(meterFile))
    End Sub

    <Fact>
    Public Sub NoMeterOrAnotherModelDoesNotConnect()
        WriteMeter("project=TD4238", "submodel=A", "clock=2024-03-05 08:00:00")
        Assert.False(New DownLoadPCLinkLib("TD4225 Glucose").ComWithMeter(True))

        WriteMeter("project=TD4225", "submodel=A", "clock=2024-03-05 08:00:00")
        Assert.True(New DownLoadPCLinkLib("TD4225 Glucose").ComWithMeter(True))
        Environment.SetEnvironmentVariable("TELDALOR_METER", Nothing)
        Assert.False(New DownLoadPCLinkLib("TD4225 Glucose").ComWithMeter(True))
        Assert.False(New DownLoadPCLinkLib("TD4222 Glucose").ComWithMeter(False))
    End Sub

End Class
