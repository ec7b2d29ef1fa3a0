' Builds a blood-pressure report for one user: the Load handler fills the filter controls and the
' report-name list. Clicking PB_OK reads the date and time filter from BpDataCondition1 and calls
' getChart. getChart draws a systolic/diastolic scatter chart with average lines, grouped by the
' axis chosen in BpChartGroupComboBox1, and returns it as bytes. PB_OK_Click packs those bytes and
' the filtered readings into a two-table DataSet, fills Report.BPReport parameters with profile
' data, targets, per-band statistics and localised captions, and shows the report modally.
' getChart and PB_OK_Click each read the filter controls on their own with the same rules, so a
' change to the filter logic has to be made in both places.
Imports ChartBox
Public Class BPPrintReport
    ''' <summary>
    ''' Identifies whose data is loaded: it is set once in the constructor and passed to every
    ''' GetData instance and to each getUserData/getUserTarget lookup.
    ''' </summary>
    Private UserID As String
    ''' <summary>
    ''' Language code resolved from My.Settings.SLang through the "en" Language group; it is passed
    ''' to the chart queries and to the localised axis-label and weekday lookups.
    ''' </summary>
    Private Lang As String
    Public Sub New(ByVal user As String)

        ' Runs before InitializeComponent, so Lang is already set by the time the Load handler
        ' asks GetData for report names in that language.
        Lang = getGroupContext("en", "Language", My.Settings.SLang)
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        UserID = user
    End Sub

    ''' <summary>
    ''' Order here is independent, but ComboBox1 must hold the report-name items before PB_OK is
    ''' used, because its displayed text becomes both the chart title and the ReportTitle parameter.
    ''' </summary>
    Private Sub BPPrintReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BpDataCondition1.addComboBoxData()
        BpChartGroupComboBox1.addBPChartGroupData()
        Dim localGetData As New GetData
        ' Items are bound with LI_Context as the visible text and LI_Cde as the value; only the
        ' text (ComboBox1.Text) is read later.
        ComboBox1.DataSource = localGetData.getLanguageItem("BPReportName", Lang)
        ComboBox1.DisplayMember = "LI_Context"
        ComboBox1.ValueMember = "LI_Cde"
        setToolTip()
        Me.Label1.Text = MainForm.rm.GetString("Report_Name")
        Me.Label2.Text = MainForm.rm.GetString("Condition_CharGroup")
    End Sub
    Private Sub setToolTip()
        Me.TT_BPPrintReport.SetToolTip(Me.PB_OK, MainForm.rm.GetString("Button_Query"))
    End Sub
    ''' <summary>
    ''' Renders the chart for the current filter and chart group and returns saveGraph's bytes. Any
    ''' exception in the queries, conversions or drawing is caught below, so the caller always gets
    ''' either bytes or Nothing.
    ''' </summary>
    Private Function getChart() As Byte()
        Try
            ' ifAllDate stays False unless RadioButton1 is checked and ComboBox1 holds 5.
            Dim ifAllDate As Boolean
            If Me.BpDataCondition1.RadioButton1.Checked = True Then
                ' CType of a Nothing SelectedValue yields 0, so an empty selection counts as "not
                ' 5" here.
                If CType(Me.BpDataCondition1.ComboBox1.SelectedValue, Integer) = 5 Then
                    ifAllDate = True
                Else
                    ifAllDate = False
                End If
            End If
            ' BGFrom and BGTo drop the time of day through .Date, while MTimeFrom and MTimeTo
            ' below keep the full picker value including its time part.
            Dim BGFrom As Date = Me.BpDataCondition1.DTP_BGFrom.Value.Date
            Dim BGTo As Date = Me.BpDataCondition1.DTP_BGTo.Value.Date
            Dim ifAllTime As Boolean
            ' ifAllTime becomes True only when RadioButton3 is checked and ComboBox2
            ' holds 0. Otherwise it stays False.
            If Me.BpDataCondition1.RadioButton3.Checked = True Then
                ' CType turns a Nothing SelectedValue into 0, so an empty ComboBox2 with
                ' RadioButton3 checked also sets ifAllTime.
                If CType(Me.BpDataCondition1.ComboBox2.SelectedValue, Integer) = 0 Then
                    ifAllTime = True
                End If
            End If
            Dim MTimeFrom As Date = Me.BpDataCondition1.DateTimePicker1.Value
            Dim MTimeTo As Date = Me.BpDataCondition1.DateTimePicker2.Value
            ' Every appearance property is set before any point is added. PicColor is assigned
            ' twice, LightBlue before initializeGraphSheet and White after it, and the chart holds
            ' White when DrawGraph runs.
            Dim testGraph As New BP_ScatterAVGChart
            With testGraph
                .Width = 690
                .Height = 480
                ' Y label has the shape "<BP text> (<unit>)", where the unit name comes from the
                ' "en" BPUnit group keyed by SBPUnit, not from Lang.
                .YLabel = MainForm.rm.GetString("BP") & " (" & getGroupContext("en", "BPUnit", My.Settings.SBPUnit) & ")"
                .PicColor = Color.LightBlue
                .Dia_TargetColor = Color.LightGray
                .Sys_TargetColor = Color.PeachPuff
                .Over_TargetColor = Color.PaleGoldenrod
                .SysLegend = MainForm.rm.GetString("DataGridView_Sys")
                .DiaLegend = MainForm.rm.GetString("DataGridView_Dia")
                .SysAVGLegend = MainForm.rm.GetString("RAVG") & "(" & MainForm.rm.GetString("DataGridView_Sys") & ")"
                .DiaAVGLegend = MainForm.rm.GetString("RAVG") & "(" & MainForm.rm.GetString("DataGridView_Dia") & ")"
                .initializeGraphSheet()
                .ShowLegend = True
                .ShowTitle = True
                .TitleHeight = 28
                .TitleBackColor = Color.Black
                .TitleFontColor = Color.White
                .TitleFontSize = 14
                .Title = Me.ComboBox1.Text
                .PicColor = Color.White
                .ChartColor = Color.MintCream
            End With
            Dim GraphGetData As New GetData(Me.UserID)
            ' Recomputed from each row's MR_MProjCode before that row's values go through
            ' chFormValue_BP, so rounding can differ row by row.
            Dim flagRound As Boolean = True
            ' Chart group value 3 groups by weekday, 2 by a numeric XAis and 1 by date. Any other
            ' value adds no points, but the chart is still sized, drawn and returned.
            Select Case CType(Me.BpChartGroupComboBox1.ComboBox1.SelectedValue, Integer)
                Case 3
                    ' Weekday grouping maps each XAis name to its WeekDayName code. When
                    ' consecutive rows jump by more than one code, a placeholder point with empty
                    ' date text and zero values is added for each missing day, so the axis runs
                    ' without holes between the first and last weekday present. For example, codes
                    ' 2 then 5 give a difference of 3, and i = 1..2 adds the days with codes 3 and
                    ' 4.
                    testGraph.XLabel = getGroupContext(Me.Lang, "BPChartGroup", 3)
                    '--------畫平均值之前
                    Dim dtGraph As DataTable = GraphGetData.getBPChartScatterData1(GetData.ChartGroup.MWeek, Me.Lang, BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime)
                    Dim tmpAxisX As String
                    Dim tmpAxisVal1 As String
                    For X As Integer = 0 To dtGraph.Rows.Count - 1
                        If X > 0 Then
                            ' The gap check relies on the rows arriving ordered by weekday. Equal
                            ' codes, meaning several readings on the same weekday, give a
                            ' difference of 0 and add nothing.
                            If getGroupCde(Lang, "WeekDayName", dtGraph.Rows(X).Item("XAis").ToString) - getGroupCde(Lang, "WeekDayName", dtGraph.Rows(X - 1).Item("XAis").ToString) > 1 Then
                                For i = 1 To getGroupCde(Lang, "WeekDayName", dtGraph.Rows(X).Item("XAis").ToString) - getGroupCde(Lang, "WeekDayName", dtGraph.Rows(X - 1).Item("XAis").ToString) - 1
                                    tmpAxisVal1 = ""
                                    tmpAxisX = getGroupContext(Lang, "WeekDayName", (getGroupCde(Lang, "WeekDayName", dtGraph.Rows(X - 1).Item("XAis").ToString) + i))
                                    testGraph.AddPoint(tmpAxisX, tmpAxisVal1, 0, 0)
                                Next
                            End If
                        End If
                        ' Hover/date text for the point is the reading's date and time formatted
                        ' by transOSDate and transOSTime, joined with a space.
                        tmpAxisVal1 = transOSDate(dtGraph.Rows(X).Item("MR_Date")) & " " & transOSTime(dtGraph.Rows(X).Item("MR_Time"))
                        flagRound = getRoundStatus(dtGraph.Rows(X).Item("MR_MProjCode").ToString)
                        ' Plotted values are MR_Value1 and MR_Value2, each converted by
                        ' chFormValue_BP with the row's rounding flag and then passed through
                        ' Round4To5.
                        testGraph.AddPoint(dtGraph.Rows(X).Item("XAis").ToString, tmpAxisVal1, Round4To5(chFormValue_BP(CSng(dtGraph.Rows(X).Item("MR_Value1")), flagRound)), Round4To5(chFormValue_BP(CSng(dtGraph.Rows(X).Item("MR_Value2")), flagRound)))
                    Next
                    '---------------------------------------
                    '
                    '-------畫平均值
                    Dim AVGdtGraph As DataTable = GraphGetData.getBPChartScatterAVGData1(GetData.ChartGroup.MWeek, Me.Lang, BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime)
                    For X As Integer = 0 To AVGdtGraph.Rows.Count - 1
                        If X > 0 Then
                            If getGroupCde(Lang, "WeekDayName", AVGdtGraph.Rows(X).Item("XAis").ToString) - getGroupCde(Lang, "WeekDayName", AVGdtGraph.Rows(X - 1).Item("XAis").ToString) > 1 Then
                                For i = 1 To getGroupCde(Lang, "WeekDayName", AVGdtGraph.Rows(X).Item("XAis").ToString) - getGroupCde(Lang, "WeekDayName", AVGdtGraph.Rows(X - 1).Item("XAis").ToString) - 1
                                    testGraph.AddAVGPoint(0, 0)
                                Next
                            End If
                        End If
                        flagRound = getRoundStatus(dtGraph.Rows(X).Item("MR_MProjCode").ToString)
                        ' Averages come from the MR_Avg and MR_Avg2 columns and go through the
                        ' same chFormValue_BP and Round4To5 chain as the scatter values.
                        testGraph.AddAVGPoint(Round4To5(chFormValue_BP(CSng(AVGdtGraph.Rows(X).Item("MR_Avg")), flagRound)), Round4To5(chFormValue_BP(CSng(AVGdtGraph.Rows(X).Item("MR_Avg2")), flagRound)))
                    Next
                Case 2
                    ' Numeric grouping treats XAis as an integer and fills gaps with labels built
                    ' from the previous value. For example, 7 followed by 10 adds placeholders
                    ' labelled "8" and "9" before the point at 10.
                    testGraph.XLabel = getGroupContext(Me.Lang, "BPChartGroup", 2)

                    '--------畫平均值之前
                    Dim dtGraph As DataTable = GraphGetData.getBPChartScatterData1(GetData.ChartGroup.MTime, Me.Lang, BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime)
                    ' i is declared at case level because the average loop below reuses it after
                    ' resetting it to 0.
                    Dim i As Integer = 0
                    Dim tmpAxisVal1 As String
                    Do While i <= dtGraph.Rows.Count - 1
                        If i > 0 Then
                            If CInt(dtGraph.Rows(i).Item("XAis")) - CInt(dtGraph.Rows(i - 1).Item("XAis")) > 1 Then
                                'AddCharePoint(Label, Date Value, Sys Value, Dia Value)
                                For tmp2 As Integer = 1 To CInt(dtGraph.Rows(i).Item("XAis")) - CInt(dtGraph.Rows(i - 1).Item("XAis")) - 1
                                    tmpAxisVal1 = ""
                                    testGraph.AddPoint(CStr(CInt(dtGraph.Rows(i - 1).Item("XAis")) + tmp2), tmpAxisVal1, 0, 0)
                                Next
                            End If
                        End If
                        tmpAxisVal1 = transOSDate(dtGraph.Rows(i).Item("MR_Date")) & " " & transOSTime(dtGraph.Rows(i).Item("MR_Time"))
                        flagRound = getRoundStatus(dtGraph.Rows(i).Item("MR_MProjCode").ToString)
                        testGraph.AddPoint(dtGraph.Rows(i).Item("XAis").ToString, tmpAxisVal1, Round4To5(chFormValue_BP(CSng(dtGraph.Rows(i).Item("MR_Value1")), flagRound)), Round4To5(chFormValue_BP(CSng(dtGraph.Rows(i).Item("MR_Value2")), flagRound)))
                        i += 1
                    Loop
                    '---------------------------------------
                    '
                    '-------畫平均值
                    Dim AVGdtGraph As DataTable = GraphGetData.getBPChartScatterAVGData1(GetData.ChartGroup.MTime, Me.Lang, BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime)
                    ' Must restart at 0; without this reset the average loop would begin where the
                    ' scatter loop stopped and add nothing.
                    i = 0
                    Do While i <= AVGdtGraph.Rows.Count - 1

                        If i > 0 Then
                            If CInt(AVGdtGraph.Rows(i).Item("XAis")) - CInt(AVGdtGraph.Rows(i - 1).Item("XAis")) > 1 Then
                                ' One (0,0) average is added per missing integer, keeping the same
                                ' spacing as the scatter placeholders.
                                For tmp2 As Integer = 1 To CInt(AVGdtGraph.Rows(i).Item("XAis")) - CInt(AVGdtGraph.Rows(i - 1).Item("XAis")) - 1
                                    testGraph.AddAVGPoint(0, 0)
                                Next
                            End If
                        End If
                        flagRound = getRoundStatus(dtGraph.Rows(i).Item("MR_MProjCode").ToString)
                        testGraph.AddAVGPoint(Round4To5(chFormValue_BP(CSng(AVGdtGraph.Rows(i).Item("MR_Avg")), flagRound)), Round4To5(chFormValue_BP(CSng(AVGdtGraph.Rows(i).Item("MR_Avg2")), flagRound)))
                        i += 1
                    Loop
                Case 1
                    ' Date grouping converts XAis with CDate and measures gaps in whole days with
                    ' DateDiff. For example, day D followed by day D+3 gives 3, so tmp2 = 1..2
                    ' adds placeholders labelled with transOSDate of D+1 and D+2.
                    testGraph.XLabel = getGroupContext(Me.Lang, "BPChartGroup", 1)

                    '--------畫平均值之前
                    Dim dtGraph As DataTable = GraphGetData.getBPChartScatterData1(GetData.ChartGroup.MDate, Me.Lang, BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime)
                    Dim tmpAxisVal1 As String
                    Dim tmpAxisX As Date
                    For I As Integer = 0 To dtGraph.Rows.Count - 1
                        If I > 0 Then
                            If DateDiff(DateInterval.Day, CDate(dtGraph.Rows(I - 1).Item("XAis")), CDate(dtGraph.Rows(I).Item("XAis"))) > 1 Then
                                For tmp2 As Integer = 1 To DateDiff(DateInterval.Day, CDate(dtGraph.Rows(I - 1).Item("XAis")), CDate(dtGraph.Rows(I).Item("XAis"))) - 1
                                    tmpAxisVal1 = ""
                                    tmpAxisX = DateAdd(DateInterval.Day, tmp2, CDate(dtGraph.Rows(I - 1).Item("XAis")))
                                    testGraph.AddPoint(transOSDate(tmpAxisX), tmpAxisVal1, 0, 0)
                                Next
                            End If
                        End If
                        ' Unlike the other two groupings, the point label itself is passed through
                        ' transOSDate, so axis labels for real and placeholder days share one
                        ' format.
                        tmpAxisVal1 = transOSDate(dtGraph.Rows(I).Item("MR_Date")) & " " & transOSTime(dtGraph.Rows(I).Item("MR_Time"))
                        flagRound = getRoundStatus(dtGraph.Rows(I).Item("MR_MProjCode").ToString)
                        testGraph.AddPoint(transOSDate(dtGraph.Rows(I).Item("XAis")), tmpAxisVal1, Round4To5(chFormValue_BP(CSng(dtGraph.Rows(I).Item("MR_Value1")), flagRound)), Round4To5(chFormValue_BP(CSng(dtGraph.Rows(I).Item("MR_Value2")), flagRound)))
                    Next
                    '---------------------------------------
                    '-------畫平均值
                    Dim AVGCharGrid As DataTable = GraphGetData.getBPChartScatterAVGData1(GetData.ChartGroup.MDate, Me.Lang, BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime)
                    ' Day gaps in the average table are filled with (0,0) averages, one per
                    ' missing day.
                    For a As Integer = 0 To AVGCharGrid.Rows.Count - 1
                        If a > 0 Then
                            If DateDiff(DateInterval.Day, CDate(AVGCharGrid.Rows(a - 1).Item("XAis")), CDate(AVGCharGrid.Rows(a).Item("XAis"))) > 1 Then
                                For tmp2 As Integer = 1 To DateDiff(DateInterval.Day, CDate(AVGCharGrid.Rows(a - 1).Item("XAis")), CDate(AVGCharGrid.Rows(a).Item("XAis"))) - 1
                                    testGraph.AddAVGPoint(0, 0)
                                Next
                            End If
                        End If
                        flagRound = getRoundStatus(dtGraph.Rows(a).Item("MR_MProjCode").ToString)
                        testGraph.AddAVGPoint(Round4To5(chFormValue_BP(CSng(AVGCharGrid.Rows(a).Item("MR_Avg")), flagRound)), Round4To5(chFormValue_BP(CSng(AVGCharGrid.Rows(a).Item("MR_Avg2")), flagRound)))
                    Next
            End Select
            ' Y axis scale follows the BP unit setting: both units use a label step of 20, with
            ' MaxyDivInteger 1 for unit 1 and 7.5 for unit 2. Any other setting leaves the chart's
            ' own defaults.
            If My.Settings.SBPUnit = 1 Then
                testGraph.YUnitLabel = 20
                testGraph.MaxyDivInteger = 1
            ElseIf My.Settings.SBPUnit = 2 Then
                testGraph.YUnitLabel = 20
                testGraph.MaxyDivInteger = 7.5!
            End If
            ' Target bands are read for UserID, converted to the display unit by chFormValue_BP,
            ' and set after all points but before DrawGraph, which renders them.
            testGraph.Sys_UTarget = chFormValue_BP(getUserTarget(Me.UserID, TargetType.UpperSysTarget))
            testGraph.Sys_LTarget = chFormValue_BP(getUserTarget(Me.UserID, TargetType.LowerSysTarget))
            testGraph.Dia_UTarget = chFormValue_BP(getUserTarget(Me.UserID, TargetType.UpperDiaTarget))
            testGraph.Dia_LTarget = chFormValue_BP(getUserTarget(Me.UserID, TargetType.LowerDiaTarget))
            testGraph.DrawGraph()
            ' DrawGraph must run first; saveGraph returns the bytes placed into the Images table.
            Return testGraph.saveGraph
        Catch ex As Exception
            ' The report is still built when the chart fails, with no image: PB_OK_Click puts
            ' DBNull in place of the Nothing returned here.
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Moves focus into the condition control and shows the wait cursor. It builds the report
    ''' DataSet, sets every report parameter, restores the cursor, and shows the viewer modally;
    ''' both the viewer and the report are disposed once it closes.
    ''' </summary>
    Private Sub PB_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_OK.Click


        Me.BpDataCondition1.Label4.Focus()
        Me.Cursor = Cursors.WaitCursor

        Dim DataResult As New DataSet
        DataResult.Tables.Add("Images")
        ' Images holds a single row whose one Byte[] column carries the chart.
        DataResult.Tables(0).Columns.Add("img", Type.GetType("System.Byte[]"))
        Dim datarow2 As DataRow = DataResult.Tables(0).NewRow
        ' CObj lets If coalesce a Nothing result from getChart to DBNull.Value; a DataRow column
        ' rejects a null reference but accepts DBNull.
        datarow2(0) = If(CObj(getChart()), DBNull.Value)
        DataResult.Tables(0).Rows.Add(datarow2)

        DataResult.Tables.Add("DataResult")
        DataResult.Tables(1).Columns.Add("MR_Date", Type.GetType("System.String"))
        DataResult.Tables(1).Columns.Add("MR_Time", Type.GetType("System.String"))
        DataResult.Tables(1).Columns.Add("MR_Value1", Type.GetType("System.String"))
        DataResult.Tables(1).Columns.Add("MR_Value2", Type.GetType("System.String"))
        DataResult.Tables(1).Columns.Add("MR_Value3", Type.GetType("System.Int32"))
        DataResult.Tables(1).Columns.Add("MR_Note", Type.GetType("System.String"))
        DataResult.Tables(1).Columns.Add("MR_MProjCode", Type.GetType("System.String"))


        ''依據使用者選項載入資料
        Dim tmpBPData As New GetData(Me.UserID)
        Dim ifAllDate As Boolean
        If Me.BpDataCondition1.RadioButton1.Checked = True Then
            If CType(Me.BpDataCondition1.ComboBox1.SelectedValue, Integer) = 5 Then
                ifAllDate = True
            Else
                ifAllDate = False
            End If
        End If
        Dim BGFrom As Date = Me.BpDataCondition1.DTP_BGFrom.Value.Date
        Dim BGTo As Date = Me.BpDataCondition1.DTP_BGTo.Value.Date
        Dim ifAllTime As Boolean
        If Me.BpDataCondition1.RadioButton3.Checked = True Then
            If CType(Me.BpDataCondition1.ComboBox2.SelectedValue, Integer) = 0 Then
                ifAllTime = True
            End If
        End If
        Dim MTimeFrom As Date = Me.BpDataCondition1.DateTimePicker1.Value
        Dim MTimeTo As Date = Me.BpDataCondition1.DateTimePicker2.Value
        ' Uses the same filter values as getChart, so the chart and the row listing cover the same
        ' readings.
        Dim dt As DataTable = tmpBPData.getBPReportData(BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime)

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim datarow As DataRow = DataResult.Tables(1).NewRow
            For j As Integer = 0 To dt.Columns.Count - 1
                datarow(j) = dt.Rows(i).Item(j)
            Next
            ' The value columns hold text at this point; CSng parses each one, and chFormValue_BP
            ' with the rounding flag from column 6 (MR_MProjCode) writes the formatted value back
            ' as text.
            datarow(2) = chFormValue_BP(CSng(datarow(2)), getRoundStatus(datarow.Item(6).ToString))
            datarow(3) = chFormValue_BP(CSng(datarow(3)), getRoundStatus(datarow.Item(6).ToString))
            ' Date and time are reformatted only after the copy, replacing the raw values in
            ' columns 0 and 1.
            datarow(0) = transOSDate(datarow(0))
            datarow(1) = transOSTime(datarow(1))
            DataResult.Tables(1).Rows.Add(datarow)

        Next
        '載入CrystalReport
        Dim tmpReportForm As New Report.BPReport
        tmpReportForm.SetDataSource(DataResult)
        '載入個人資料
        tmpReportForm.SetParameterValue("ReportTitle", Me.ComboBox1.Text)
        tmpReportForm.SetParameterValue("UserName", getUserData(Me.UserID, UserDataType.Name))
        tmpReportForm.SetParameterValue("Birthday", transOSDate(getUserData(Me.UserID, UserDataType.Birthdat)))
        tmpReportForm.SetParameterValue("Sex", getUserData(Me.UserID, UserDataType.Sex))
        ' Height has one number plus the HeightUnit name for unit 1. Unit 2 gives feet and inches
        ' from Height1/Height2 with localised suffixes. Any other setting leaves the Height
        ' parameter unset.
        If My.Settings.SHeightUnit = 1 Then
            tmpReportForm.SetParameterValue("Height", Round4To5(CSng(getUserData(Me.UserID, UserDataType.Height))).ToString & " " & getGroupContext("en", "HeightUnit", My.Settings.SHeightUnit))
        ElseIf My.Settings.SHeightUnit = 2 Then
            tmpReportForm.SetParameterValue("Height", Round4To5(CSng(getUserData(Me.UserID, UserDataType.Height1))).ToString & MainForm.rm.GetString("UserProfile_feet") & Round4To5(CSng(getUserData(Me.UserID, UserDataType.Height2))).ToString & MainForm.rm.GetString("UserProfile_inch"))
        End If
        tmpReportForm.SetParameterValue("Weight", Round4To5(chFormValue_Weight(CSng(getUserData(Me.UserID, UserDataType.Weight)))).ToString & " " & getGroupContext(Me.Lang, "WeightUnit", My.Settings.SWeightUnit))
        ' Unit 1 reads targets with getUserTarget; any other unit reads them with
        ' getUserTargetFloat. Both results go through chFormValue_BP before being turned into
        ' text. Parameter names are used as spelled here and must match the report's definitions
        ' exactly.
        If My.Settings.SBPUnit = 1 Then
            tmpReportForm.SetParameterValue("Sys_LTraget", chFormValue_BP(getUserTarget(Me.UserID, TargetType.LowerSysTarget)).ToString)
            tmpReportForm.SetParameterValue("Sys_UTraget", chFormValue_BP(getUserTarget(Me.UserID, TargetType.UpperSysTarget)).ToString)
            tmpReportForm.SetParameterValue("Dia_LTraget", chFormValue_BP(getUserTarget(Me.UserID, TargetType.LowerDiaTarget)).ToString)
            tmpReportForm.SetParameterValue("Dia_UTraget", chFormValue_BP(getUserTarget(Me.UserID, TargetType.UpperDiaTarget)).ToString)
        Else
            tmpReportForm.SetParameterValue("Sys_LTraget", chFormValue_BP(getUserTargetFloat(Me.UserID, TargetType.LowerSysTarget)).ToString)
            tmpReportForm.SetParameterValue("Sys_UTraget", chFormValue_BP(getUserTargetFloat(Me.UserID, TargetType.UpperSysTarget)).ToString)
            tmpReportForm.SetParameterValue("Dia_LTraget", chFormValue_BP(getUserTargetFloat(Me.UserID, TargetType.LowerDiaTarget)).ToString)
            tmpReportForm.SetParameterValue("Dia_UTraget", chFormValue_BP(getUserTargetFloat(Me.UserID, TargetType.UpperDiaTarget)).ToString)
        End If
        tmpReportForm.SetParameterValue("BP_Unit", getGroupContext("en", "BPUnit", My.Settings.SBPUnit))
        tmpReportForm.SetParameterValue("BP_UnitType", My.Settings.SBPUnit)
        ''統計資料處理
        Dim UBPTarget As Integer = getUserTarget(Me.UserID, TargetType.UpperSysTarget)
        Dim LBPTarget As Integer = getUserTarget(Me.UserID, TargetType.LowerSysTarget)
        '收縮
        '全部值
        Dim DtData As DataTable = tmpBPData.getBPReportSTData(BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime, 0, 0, 1)
        ' Each statistic reads only Rows(0) and falls back to 0 when the column is DBNull, as
        ' happens when a band has no readings. Count goes through as is, AVG and SD are converted
        ' by chFormValue_BP, and Max and Min are also rounded by Round4To5.
        tmpReportForm.SetParameterValue("S_N1", If(IsDBNull(DtData.Rows(0).Item("VCOU")), 0, DtData.Rows(0).Item("VCOU")))
        tmpReportForm.SetParameterValue("S_AVG1", If(IsDBNull(DtData.Rows(0).Item("VAVG")), 0, chFormValue_BP(CSng(DtData.Rows(0).Item("VAVG")))))
        tmpReportForm.SetParameterValue("S_Max1", If(IsDBNull(DtData.Rows(0).Item("VMAX")), 0, Round4To5(chFormValue_BP(CSng(DtData.Rows(0).Item("VMAX"))))))
        tmpReportForm.SetParameterValue("S_Min1", If(IsDBNull(DtData.Rows(0).Item("VMIN")), 0, Round4To5(chFormValue_BP(CSng(DtData.Rows(0).Item("VMIN"))))))
        tmpReportForm.SetParameterValue("S_SD1", If(IsDBNull(DtData.Rows(0).Item("VSD")), 0, chFormValue_BP(CSng(DtData.Rows(0).Item("VSD")))))
        '高於目標收縮值
        DtData = tmpBPData.getBPReportSTData(BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime, UBPTarget, 0, 1)
        tmpReportForm.SetParameterValue("S_N2", If(IsDBNull(DtData.Rows(0).Item("VCOU")), 0, DtData.Rows(0).Item("VCOU")))
        tmpReportForm.SetParameterValue("S_AVG2", If(IsDBNull(DtData.Rows(0).Item("VAVG")), 0, chFormValue_BP(CSng(DtData.Rows(0).Item("VAVG")))))
        tmpReportForm.SetParameterValue("S_Max2", If(IsDBNull(DtData.Rows(0).Item("VMAX")), 0, Round4To5(chFormValue_BP(CSng(DtData.Rows(0).Item("VMAX"))))))
        tmpReportForm.SetParameterValue("S_Min2", If(IsDBNull(DtData.Rows(0).Item("VMIN")), 0, Round4To5(chFormValue_BP(CSng(DtData.Rows(0).Item("VMIN"))))))
        tmpReportForm.SetParameterValue("S_SD2", If(IsDBNull(DtData.Rows(0).Item("VSD")), 0, chFormValue_BP(CSng(DtData.Rows(0).Item("VSD")))))
        '界於標準值間
        DtData = tmpBPData.getBPReportSTData(BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime, UBPTarget, LBPTarget, 1)
        tmpReportForm.SetParameterValue("S_N3", If(IsDBNull(DtData.Rows(0).Item("VCOU")), 0, DtData.Rows(0).Item("VCOU")))
        tmpReportForm.SetParameterValue("S_AVG3", If(IsDBNull(DtData.Rows(0).Item("VAVG")), 0, chFormValue_BP(CSng(DtData.Rows(0).Item("VAVG")))))
        tmpReportForm.SetParameterValue("S_Max3", If(IsDBNull(DtData.Rows(0).Item("VMAX")), 0, Round4To5(chFormValue_BP(CSng(DtData.Rows(0).Item("VMAX"))))))
        tmpReportForm.SetParameterValue("S_Min3", If(IsDBNull(DtData.Rows(0).Item("VMIN")), 0, Round4To5(chFormValue_BP(CSng(DtData.Rows(0).Item("VMIN"))))))
        tmpReportForm.SetParameterValue("S_SD3", If(IsDBNull(DtData.Rows(0).Item("VSD")), 0, chFormValue_BP(CSng(DtData.Rows(0).Item("VSD")))))
        '低於標準值
        DtData = tmpBPData.getBPReportSTData(BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime, 0, LBPTarget, 1)
        tmpReportForm.SetParameterValue("S_N4", If(IsDBNull(DtData.Rows(0).Item("VCOU")), 0, DtData.Rows(0).Item("VCOU")))
        tmpReportForm.SetParameterValue("S_AVG4", If(IsDBNull(DtData.Rows(0).Item("VAVG")), 0, chFormValue_BP(CSng(DtData.Rows(0).Item("VAVG")))))
        tmpReportForm.SetParameterValue("S_Max4", If(IsDBNull(DtData.Rows(0).Item("VMAX")), 0, Round4To5(chFormValue_BP(CSng(DtData.Rows(0).Item("VMAX"))))))
        tmpReportForm.SetParameterValue("S_Min4", If(IsDBNull(DtData.Rows(0).Item("VMIN")), 0, Round4To5(chFormValue_BP(CSng(DtData.Rows(0).Item("VMIN"))))))
        tmpReportForm.SetParameterValue("S_SD4", If(IsDBNull(DtData.Rows(0).Item("VSD")), 0, chFormValue_BP(CSng(DtData.Rows(0).Item("VSD")))))
        ''舒張
        '全部值
        UBPTarget = getUserTarget(Me.UserID, TargetType.UpperDiaTarget)
        LBPTarget = getUserTarget(Me.UserID, TargetType.LowerDiaTarget)
        DtData = tmpBPData.getBPReportSTData(BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime, 0, 0, 2)
        tmpReportForm.SetParameterValue("D_N1", If(IsDBNull(DtData.Rows(0).Item("VCOU")), 0, DtData.Rows(0).Item("VCOU")))
        tmpReportForm.SetParameterValue("D_AVG1", If(IsDBNull(DtData.Rows(0).Item("VAVG")), 0, chFormValue_BP(CSng(DtData.Rows(0).Item("VAVG")))))
        tmpReportForm.SetParameterValue("D_Max1", If(IsDBNull(DtData.Rows(0).Item("VMAX")), 0, Round4To5(chFormValue_BP(CSng(DtData.Rows(0).Item("VMAX"))))))
        tmpReportForm.SetParameterValue("D_Min1", If(IsDBNull(DtData.Rows(0).Item("VMIN")), 0, Round4To5(chFormValue_BP(CSng(DtData.Rows(0).Item("VMIN"))))))
        tmpReportForm.SetParameterValue("D_SD1", If(IsDBNull(DtData.Rows(0).Item("VSD")), 0, chFormValue_BP(CSng(DtData.Rows(0).Item("VSD")))))
        '高於目標舒張值
        DtData = tmpBPData.getBPReportSTData(BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime, UBPTarget, 0, 2)
        tmpReportForm.SetParameterValue("D_N2", If(IsDBNull(DtData.Rows(0).Item("VCOU")), 0, DtData.Rows(0).Item("VCOU")))
        tmpReportForm.SetParameterValue("D_AVG2", If(IsDBNull(DtData.Rows(0).Item("VAVG")), 0, chFormValue_BP(CSng(DtData.Rows(0).Item("VAVG")))))
        tmpReportForm.SetParameterValue("D_Max2", If(IsDBNull(DtData.Rows(0).Item("VMAX")), 0, Round4To5(chFormValue_BP(CSng(DtData.Rows(0).Item("VMAX"))))))
        tmpReportForm.SetParameterValue("D_Min2", If(IsDBNull(DtData.Rows(0).Item("VMIN")), 0, Round4To5(chFormValue_BP(CSng(DtData.Rows(0).Item("VMIN"))))))
        tmpReportForm.SetParameterValue("D_SD2", If(IsDBNull(DtData.Rows(0).Item("VSD")), 0, chFormValue_BP(CSng(DtData.Rows(0).Item("VSD")))))
        '界於標準值間
        DtData = tmpBPData.getBPReportSTData(BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime, UBPTarget, LBPTarget, 2)
        tmpReportForm.SetParameterValue("D_N3", If(IsDBNull(DtData.Rows(0).Item("VCOU")), 0, DtData.Rows(0).Item("VCOU")))
        tmpReportForm.SetParameterValue("D_AVG3", If(IsDBNull(DtData.Rows(0).Item("VAVG")), 0, chFormValue_BP(CSng(DtData.Rows(0).Item("VAVG")))))
        tmpReportForm.SetParameterValue("D_Max3", If(IsDBNull(DtData.Rows(0).Item("VMAX")), 0, Round4To5(chFormValue_BP(CSng(DtData.Rows(0).Item("VMAX"))))))
        tmpReportForm.SetParameterValue("D_Min3", If(IsDBNull(DtData.Rows(0).Item("VMIN")), 0, Round4To5(chFormValue_BP(CSng(DtData.Rows(0).Item("VMIN"))))))
        tmpReportForm.SetParameterValue("D_SD3", If(IsDBNull(DtData.Rows(0).Item("VSD")), 0, chFormValue_BP(CSng(DtData.Rows(0).Item("VSD")))))
        '低於標準值
        DtData = tmpBPData.getBPReportSTData(BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime, 0, LBPTarget, 2)
        tmpReportForm.SetParameterValue("D_N4", If(IsDBNull(DtData.Rows(0).Item("VCOU")), 0, DtData.Rows(0).Item("VCOU")))
        tmpReportForm.SetParameterValue("D_AVG4", If(IsDBNull(DtData.Rows(0).Item("VAVG")), 0, chFormValue_BP(CSng(DtData.Rows(0).Item("VAVG")))))
        tmpReportForm.SetParameterValue("D_Max4", If(IsDBNull(DtData.Rows(0).Item("VMAX")), 0, Round4To5(chFormValue_BP(CSng(DtData.Rows(0).Item("VMAX"))))))
        tmpReportForm.SetParameterValue("D_Min4", If(IsDBNull(DtData.Rows(0).Item("VMIN")), 0, Round4To5(chFormValue_BP(CSng(DtData.Rows(0).Item("VMIN"))))))
        tmpReportForm.SetParameterValue("D_SD4", If(IsDBNull(DtData.Rows(0).Item("VSD")), 0, chFormValue_BP(CSng(DtData.Rows(0).Item("VSD")))))
        ''心跳
        '全部值
        DtData = tmpBPData.getBPReportSTData(BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime, 0, 0, 3)
        tmpReportForm.SetParameterValue("H_N", If(IsDBNull(DtData.Rows(0).Item("VCOU")), 0, DtData.Rows(0).Item("VCOU")))
        tmpReportForm.SetParameterValue("H_AVG", If(IsDBNull(DtData.Rows(0).Item("VAVG")), 0, DtData.Rows(0).Item("VAVG")))
        tmpReportForm.SetParameterValue("H_Max", If(IsDBNull(DtData.Rows(0).Item("VMAX")), 0, DtData.Rows(0).Item("VMAX")))
        tmpReportForm.SetParameterValue("H_Min", If(IsDBNull(DtData.Rows(0).Item("VMIN")), 0, DtData.Rows(0).Item("VMIN")))
        tmpReportForm.SetParameterValue("H_SD", If(IsDBNull(DtData.Rows(0).Item("VSD")), 0, DtData.Rows(0).Item("VSD")))
        '標題與其他設定，注意此段設定須放在程式最後，不然其他設定可能無效(載入語系文字)
        tmpReportForm.SetParameterValue("TName", MainForm.rm.GetString("UserProfile_Name"))
        tmpReportForm.SetParameterValue("TBirthday", MainForm.rm.GetString("UserProfile_Birthday"))
        tmpReportForm.SetParameterValue("TSex", MainForm.rm.GetString("UserProfile_Sex"))
        tmpReportForm.SetParameterValue("THeight", MainForm.rm.GetString("UserProfile_Height"))
        tmpReportForm.SetParameterValue("TWeight", MainForm.rm.GetString("UserProfile_Weight"))
        tmpReportForm.SetParameterValue("TSysTarget", MainForm.rm.GetString("UserProfile_BP_Sys_Target"))
        tmpReportForm.SetParameterValue("TDiaTarget", MainForm.rm.GetString("UserProfile_BP_Dia_Target"))

        tmpReportForm.SetParameterValue("TRange", MainForm.rm.GetString("RRange"))
        tmpReportForm.SetParameterValue("TNumber", MainForm.rm.GetString("RNumber"))
        tmpReportForm.SetParameterValue("TPercent", MainForm.rm.GetString("RPercent"))
        tmpReportForm.SetParameterValue("TMax", MainForm.rm.GetString("RMax"))
        tmpReportForm.SetParameterValue("TMin", MainForm.rm.GetString("RMin"))
        tmpReportForm.SetParameterValue("TAverage", MainForm.rm.GetString("RAVG"))
        tmpReportForm.SetParameterValue("TSD", MainForm.rm.GetString("RSD"))
        tmpReportForm.SetParameterValue("TAll", MainForm.rm.GetString("RAll"))
        tmpReportForm.SetParameterValue("TAbove", MainForm.rm.GetString("RAbove"))
        tmpReportForm.SetParameterValue("TWithin", MainForm.rm.GetString("RWithin"))
        tmpReportForm.SetParameterValue("TBelow", MainForm.rm.GetString("RBelow"))

        tmpReportForm.SetParameterValue("TDate", MainForm.rm.GetString("BGDataList_DataGridView_Date"))
        tmpReportForm.SetParameterValue("TTime", MainForm.rm.GetString("BGDataList_DataGridView_Time"))
        tmpReportForm.SetParameterValue("TSys", MainForm.rm.GetString("DataGridView_Sys"))
        tmpReportForm.SetParameterValue("TDia", MainForm.rm.GetString("DataGridView_Dia"))
        tmpReportForm.SetParameterValue("TPulse", MainForm.rm.GetString("DataGridView_Pulse"))
        tmpReportForm.SetParameterValue("TNote", MainForm.rm.GetString("Note"))

        ' Report print stamp is the current moment, formatted with the same transOSDate and
        ' transOSTime helpers as the data rows.
        tmpReportForm.SetParameterValue("NowDate", transOSDate(Date.Now))
        tmpReportForm.SetParameterValue("NowTime", transOSTime(Date.Now))

        ' Cursor is restored before ShowDialog, so the viewer opens with the normal cursor while
        ' this form waits for it to close.
        Me.Cursor = Cursors.Default
        Dim tmpReportViewForm As ReportViewForm = New ReportViewForm(tmpReportForm)
        tmpReportViewForm.ShowDialog()
        tmpReportViewForm.Dispose()
        tmpReportForm.Dispose()
        Me.PB_OK.Focus()
    End Sub

    ''' <summary>
    ''' Picture-box button states: hover image on enter, pressed image on mouse down, back to hover
    ''' on release, normal image on leave.
    ''' </summary>
    Private Sub PB_OK_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.MouseEnter
        PB_OK.Image = My.Resources.Button_OK_Move
    End Sub

    Private Sub PB_OK_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_OK.MouseDown
        PB_OK.Image = My.Resources.Button_OK_Enter
    End Sub

    ''' <summary>
    ''' Restores the hover image instead of the normal one, because the pointer is still over the
    ''' button when it is released.
    ''' </summary>
    Private Sub PB_OK_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_OK.MouseUp
        PB_OK.Image = My.Resources.Button_OK_Move

    End Sub

    Private Sub PB_OK_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.MouseLeave
        PB_OK.Image = My.Resources.Button_OK
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub BPPrintReport_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
