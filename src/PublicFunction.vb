''' <summary>
''' Helpers shared by the pages: language texts and codes, unit conversions and rounding, display
''' of readings, the user's targets, data and slots, date and time formats, and what a meter offers.
''' Readings are stored as the meter sends them: glucose in mg/dL, blood pressure in mmHg,
''' temperature in tenths of a degree Celsius; height in cm and weight in kg.
''' </summary>
Public Module PublicFunction

    Public Enum TargetType
        UpperTarget
        LowerTarget
        UpperSysTarget
        LowerSysTarget
        UpperDiaTarget
        LowerDiaTarget
        UpperThermoTarget
        LowerThermoTarget
    End Enum

    Public Enum UserDataType
        Name
        Birthdat
        Sex
        Height
        Height1
        Height2
        Weight
    End Enum

    Public Structure Statistics
        Public Count As Integer
        Public AVG As Single
        Public MAX As Single
        Public MIN As Single
        Public STD As Single
    End Structure

    ''' <summary>
    ''' The text of code Cde in the LanguageItem list LIType, or "" where there is none.
    ''' </summary>
    Public Function getGroupContext(ByVal Lang As String, ByVal LIType As String, ByVal Cde As Integer) As String
        Dim dt As DataTable = New GetData().getContext(Lang, LIType, Cde)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return ""
        Return dt.Rows(0).Item("LI_Context").ToString
    End Function

    ''' <summary>
    ''' The code of text Context in the LanguageItem list LIType, or 0 where there is none.
    ''' </summary>
    Public Function getGroupCde(ByVal Lang As String, ByVal LIType As String, ByVal Context As String) As Integer
        Dim dt As DataTable = New GetData().getCDE(Lang, LIType, Context)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return 0
        Return CInt(dt.Rows(0).Item("LI_Cde"))
    End Function

    ''' <summary>
    ''' Rounds half away from zero to one decimal (四捨五入), so 5.25 gives 5.3 where banker's
    ''' rounding would give 5.2.
    ''' </summary>
    Public Function Round4To5(ByVal Value As Single) As Single
        Return CSng(Math.Round(CDec(Value), 1, MidpointRounding.AwayFromZero))
    End Function

    ''' <summary>
    ''' Whether a meter's mmol/L and kPa values are rounded (True) or cut (False) to one decimal. The
    ''' meters read here all round.
    ''' </summary>
    Public Function getRoundStatus(ByVal MProjCode As String) As Boolean
        Return True
    End Function

    Private Function toOneDecimal(ByVal Value As Single, ByVal round As Boolean) As Single
        If round Then Return Round4To5(Value)
        Return CSng(Math.Truncate(CDec(Value) * 10) / 10)
    End Function

    ''' <summary>
    ''' A glucose value in mg/dL in the user's unit: SBGUnit 1 mg/dL as it is, 2 mmol/L (divided by
    ''' 18, one decimal).
    ''' </summary>
    Public Function chFormValue_BG(ByVal Value As Single, Optional ByVal round As Boolean = True) As Single
        If My.Settings.SBGUnit = 2 Then Return toOneDecimal(Value / 18, round)
        Return Value
    End Function

    ''' <summary>
    ''' A pressure in mmHg in the user's unit: SBPUnit 1 mmHg as it is, 2 kPa (divided by 7.5, one
    ''' decimal).
    ''' </summary>
    Public Function chFormValue_BP(ByVal Value As Single, Optional ByVal round As Boolean = True) As Single
        If My.Settings.SBPUnit = 2 Then Return toOneDecimal(Value / 7.5!, round)
        Return Value
    End Function

    ''' <summary>
    ''' A weight in kg in the user's unit: SWeightUnit 1 kg, 2 lb.
    ''' </summary>
    Public Function chFormValue_Weight(ByVal Value As Single) As Single
        If My.Settings.SWeightUnit = 2 Then Return Value * 2.20462!
        Return Value
    End Function

    ''' <summary>
    ''' A temperature in °C in the user's unit, one decimal: SThermoUnit 1 °C, 2 °F.
    ''' </summary>
    Public Function ThermoValueTransfer(ByVal Value As Single) As Single
        If My.Settings.SThermoUnit = 2 Then Return Round4To5(Value * 9 / 5 + 32)
        Return Round4To5(Value)
    End Function

    ''' <summary>
    ''' 0 for a glucose value the meter measures (20 to 600 mg/dL), 1 below it (LO), 2 above it (HI).
    ''' </summary>
    Public Function getBGDisplay(ByVal Value As Single) As Integer
        If Value < 20 Then Return 1
        If Value > 600 Then Return 2
        Return 0
    End Function

    Public Function setBGDisplay(ByVal Value As Single, ByVal round As Boolean) As String
        Select Case getBGDisplay(Value)
            Case 1
                Return "LO"
            Case 2
                Return "HI"
        End Select
        Return chFormValue_BG(Value, round).ToString
    End Function

    ''' <summary>
    ''' Ketone is sent in tenths of mmol/L; 0 for a value the meter measures (0.1 to 8.0 mmol/L), 1
    ''' below it (LO), 2 above it (HI).
    ''' </summary>
    Public Function getKetoneDisplay(ByVal Value As Single) As Integer
        If Value < 1 Then Return 1
        If Value > 80 Then Return 2
        Return 0
    End Function

    Public Function setKetoneDisplay(ByVal Value As Single) As String
        Select Case getKetoneDisplay(Value)
            Case 1
                Return "LO"
            Case 2
                Return "HI"
        End Select
        Return (Value / 10).ToString("0.0")
    End Function

    ''' <summary>
    ''' Count, average, maximum, minimum and sample standard deviation (0 under two values) of a
    ''' list; all 0 for an empty list.
    ''' </summary>
    Public Function calStatistics(ByVal Values As List(Of Single)) As Statistics
        Dim s As New Statistics
        s.Count = Values.Count
        If s.Count = 0 Then Return s
        s.AVG = Values.Average
        s.MAX = Values.Max
        s.MIN = Values.Min
        If s.Count > 1 Then
            Dim avg As Double = s.AVG
            s.STD = CSng(Math.Sqrt(Values.Sum(Function(v) (v - avg) ^ 2) / (s.Count - 1)))
        End If
        Return s
    End Function

    Private Function getUserValue(ByVal UserID As String, ByVal Column As String) As Object
        Dim dt As DataTable = New GetData().getUserDataTable(UserID)
        If dt Is Nothing OrElse dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0).Item(Column)) Then Return 0
        Return dt.Rows(0).Item(Column)
    End Function

    Private Function targetColumn(ByVal Target As TargetType) As String
        Select Case Target
            Case TargetType.UpperTarget
                Return "UP_TargetU"
            Case TargetType.LowerTarget
                Return "UP_TargetL"
            Case TargetType.UpperSysTarget
                Return "UP_Sys_TargetU"
            Case TargetType.LowerSysTarget
                Return "UP_Sys_TargetL"
            Case TargetType.UpperDiaTarget
                Return "UP_Dia_TargetU"
            Case TargetType.UpperThermoTarget
                Return "UP_ThermoTargetU"
            Case TargetType.LowerThermoTarget
                Return "UP_ThermoTargetL"
        End Select
        Return "UP_Dia_TargetL"
    End Function

    ''' <summary>
    ''' The user's target as stored: glucose in mg/dL, pressure in mmHg, temperature in °C.
    ''' </summary>
    Public Function getUserTarget(ByVal UserID As String, ByVal Target As TargetType) As Integer
        Return CInt(getUserValue(UserID, targetColumn(Target)))
    End Function

    Public Function getUserTargetFloat(ByVal UserID As String, ByVal Target As TargetType) As Single
        Return CSng(getUserValue(UserID, targetColumn(Target)))
    End Function

    ''' <summary>
    ''' The user's glucose target in mmol/L as entered (UP_TargetU1, UP_TargetL1).
    ''' </summary>
    Public Function getUserTargetF(ByVal UserID As String, ByVal Target As TargetType) As Single
        Return CSng(getUserValue(UserID, targetColumn(Target) & "1"))
    End Function

    ''' <summary>
    ''' A profile field of the user (column UP_ and the type's name).
    ''' </summary>
    Public Function getUserData(ByVal UserID As String, ByVal Data As UserDataType) As Object
        Return getUserValue(UserID, "UP_" & Data.ToString)
    End Function

    ''' <summary>
    ''' The slot of a time of day: slot n runs from the user's UP_Time(n) to UP_Time(n+1), slot 7
    ''' from UP_Time7 over midnight to UP_Time1.
    ''' </summary>
    Public Function getUserSlot(ByVal UserID As String, ByVal MTime As DateTime) As Integer
        Dim dt As DataTable = New GetData().getUserDataTable(UserID)
        Dim slot As Integer = 7
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return slot
        For i As Integer = 1 To 7
            If Not IsDBNull(dt.Rows(0).Item("UP_Time" & i)) AndAlso MTime.TimeOfDay >= CDate(dt.Rows(0).Item("UP_Time" & i)).TimeOfDay Then slot = i
        Next
        Return slot
    End Function

    ''' <summary>
    ''' Puts the date span of a time range code into the pickers: 1 the last 7 days, 2 the last 14,
    ''' 3 the last 30, 4 the last 90, up to today. Code 5 (all dates) leaves them as they are.
    ''' </summary>
    Public Sub setTimeRange(ByVal Range As ComboBox, ByVal DTPFrom As DateTimePicker, ByVal DTPTo As DateTimePicker)
        Dim days() As Integer = {7, 14, 30, 90}
        Dim code As Integer = CInt(Range.SelectedValue)
        If code < 1 OrElse code > 4 Then Return
        DTPTo.Value = Date.Today
        DTPFrom.Value = Date.Today.AddDays(1 - days(code - 1))
    End Sub

    Public Function getOSDateFormat() As String
        Return MainForm.OriginalCulture.DateTimeFormat.ShortDatePattern
    End Function

    Public Function getOSTimeFormat() As String
        Return MainForm.OriginalCulture.DateTimeFormat.ShortTimePattern
    End Function

    ''' <summary>
    ''' A date in the system's short date format.
    ''' </summary>
    Public Function transOSDate(ByVal Value As Object) As String
        Return CDate(Value).ToString(getOSDateFormat, MainForm.OriginalCulture)
    End Function

    ''' <summary>
    ''' A time of day in the system's short time format.
    ''' </summary>
    Public Function transOSTime(ByVal Value As Object) As String
        Return CDate(Value).ToString(getOSTimeFormat, MainForm.OriginalCulture)
    End Function

    Public Sub setDateTimePickerFormat(ByVal DTP As DateTimePicker)
        DTP.Format = DateTimePickerFormat.Custom
        DTP.CustomFormat = getOSDateFormat() & " " & getOSTimeFormat()
    End Sub

    ''' <summary>
    ''' Every meter in MeterInfo can have its clock set and its memory cleared.
    ''' </summary>
    Public Function IfOfferUpdateTime(ByVal MeterID As String) As Boolean
        Return Not String.IsNullOrEmpty(MeterID)
    End Function

    Public Function IfOfferClearData(ByVal MeterID As String) As Boolean
        Return Not String.IsNullOrEmpty(MeterID)
    End Function

    ''' <summary>
    ''' The first run: no user yet, so the program asks for one.
    ''' </summary>
    Public Function showAddNew() As Boolean
        Return New GetData().ifFirstLogin
    End Function

    ''' <summary>
    ''' Users are kept one per meter user number, up to 99.
    ''' </summary>
    Public Function canAddNew() As Boolean
        Return New GetData().getUserNum < 99
    End Function

End Module
