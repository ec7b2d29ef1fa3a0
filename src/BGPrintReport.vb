' Builds and shows a printable blood-glucose report for one user. Clicking OK renders a scatter
' chart with averages into a byte array. It stores that image with a filtered list of readings in
' a DataSet. It then passes the DataSet, along with profile, target, statistics and caption
' parameters, to a Crystal Reports document shown in a modal viewer. The user ID given at
' construction feeds every data query and profile lookup, and the language code read at creation
' drives every label lookup. Load must run first, because it fills the combos whose selected
' values getChart and PB_OK_Click each read on their own.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Public Class BGPrintReport
    ''' <summary>
    ''' Holds the bytes of the last chart getChart produced; each successful call replaces it, and a
    ''' call that fails before saving leaves whatever an earlier call stored.
    ''' </summary>
    Public ttByte() As Byte
    ''' <summary>
    ''' User whose readings, targets and profile are queried; set once by the constructor and passed
    ''' to every GetData(UserID) instance and every user lookup in this form.
    ''' </summary>
    Dim UserID As String
    ''' <summary>
    ''' Language code used for every getGroupContext, getGroupCde and getLanguageItem lookup; as a
    ''' field initializer it is evaluated when the form is created, so a later change to
    ''' My.Settings.SLang is not seen by a form already open.
    ''' </summary>
    Dim Lang As String = getGroupContext("en", "Language", My.Settings.SLang)
    ''' <summary>
    ''' Takes the user whose data the report covers; Load and the OK click both read UserID, so it
    ''' must be set here before the form is shown.
    ''' </summary>
    Public Sub New(ByVal user As String)
        ' 此為設計工具所需的呼叫。
        InitializeComponent()
        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        UserID = user
    End Sub
    Private Sub ConfigureCrystalReports()
    End Sub

    ''' <summary>
    ''' Fills the selection lists before any query can run: the condition and chart-group controls
    ''' load their own items, and ComboBox1 is bound to report names in the current language,
    ''' showing LI_Context and returning LI_Cde.
    ''' </summary>
    Private Sub BGPrintReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BgDataCondition1.addComboBoxData()
        Me.ChartGroupComboBox1.addChartGroupData()
        Dim getdata As New GetData
        ' ComboBox1.Text is later used both as the chart title and as the ReportTitle parameter,
        ' so the chosen report name appears in both places.
        Me.ComboBox1.DataSource = getdata.getLanguageItem("BGReportName", Lang)
        Me.ComboBox1.DisplayMember = "LI_Context"
        Me.ComboBox1.ValueMember = "LI_Cde"
        setToolTip()
        Label1.Text = MainForm.Default.rm.GetString("Report_Name")
        Label2.Text = MainForm.Default.rm.GetString("Condition_CharGroup")
    End Sub
    ''' <summary>
    ''' Only PB_OK gets a tooltip, using the localized query text.
    ''' </summary>
    Private Sub setToolTip()
        TT_BGPrintReport.SetToolTip(Me.PB_OK, MainForm.Default.rm.GetString("Button_Query"))
    End Sub

    ''' <summary>
    ''' Renders the chart for the current selections and returns its bytes, or Nothing after showing
    ''' the exception message if anything throws. Each grouping runs two GetData queries, one for
    ''' individual readings and one for averages. Both results are walked once, adding zero-valued
    ''' placeholders so that skipped categories still appear on the X axis.
    ''' </summary>
    Public Function getChart() As Byte()
        Try
            ' Default rounding flag; it is replaced for each row from that reading's MR_MProjCode
            ' before the value is formatted.
            Dim flagRound As Boolean = True
            Dim ifAll As Boolean
            ' All dates are taken only when the condition combo value is 5 and RadioButton1 is
            ' checked. PB_OK_Click repeats this rule, so both copies must stay the same or the
            ' chart and the table will select different readings.
            If CType(BgDataCondition1.ComboBox1.SelectedValue, Integer) = 5 AndAlso BgDataCondition1.RadioButton1.Checked Then
                ifAll = True
            Else
                ifAll = False
            End If
            ' Only the date part of each picker is kept, so the range passed to the queries is in
            ' whole days.
            Dim bgdatefrom As Date = BgDataCondition1.DTP_BGFrom.Value.Date
            Dim bgdateto As Date = BgDataCondition1.DTP_BGTo.Value.Date
            Dim slot As Integer = CType(BgDataCondition1.SlotComboBox1.ComboBox1.SelectedValue, Integer)
            ' A new chart object per call, 690 by 404, so no points from an earlier call carry
            ' over.
            Dim scChart As New ChartBox.BG_ScatterAVGChart
            scChart.Width = 690
            scChart.Height = 404
            scChart.YLabel = MainForm.Default.rm.GetString("BG") & " (" & getGroupContext(Lang, "BGUnit", My.Settings.SBGUnit) & ")"
            ' PicColor and TargetColor are set again after initializeGraphSheet; the values here
            ' are the ones in place while it runs, and the later ones are those in place when
            ' DrawGraph runs.
            scChart.PicColor = Color.LightBlue
            scChart.TargetColor = Color.LightGray
            scChart.BGLegend = MainForm.Default.rm.GetString("BG")
            scChart.BGAVGLegend = MainForm.Default.rm.GetString("RAVG") & "(" & MainForm.Default.rm.GetString("BG") & ")"
            scChart.initializeGraphSheet()
            scChart.ShowLegend = True
            scChart.ShowTitle = True
            scChart.TitleHeight = 28
            scChart.TitleBackColor = Color.Black
            scChart.TitleFontColor = Color.White
            scChart.TitleFontSize = 14
            ' The title is the report name currently shown in ComboBox1.
            scChart.Title = ComboBox1.Text
            scChart.PicColor = Color.White
            scChart.ChartColor = Color.MintCream
            scChart.TargetColor = Color.Moccasin
            ' GetData is bound to this user, so both chart queries in every case take UserID.
            Dim getdata As New GetData(UserID)
            '印表取得資料
            Select Case CType(ChartGroupComboBox1.ComboBox1.SelectedValue, Int16)
                Case 4 '時段平均
                    scChart.XLabel = getGroupContext(Lang, "chartgroup", 4)
                    '取得血糖資料
                    Dim dt As DataTable = getdata.getBGChartScatterData1(GetData.ChartGroup.MSlot, bgdatefrom, bgdateto, Lang, CType(slot, Int16), ifAll)
                    Dim i As Integer = 0
                    ' Only each row and its predecessor are compared, so gaps are filled correctly
                    ' when rows arrive in ascending slot order; equal or decreasing codes give a
                    ' difference of 1 or less and insert nothing.
                    Do While i <= (dt.Rows.Count - 1)
                        If i > 0 Then
                            ' Example: if the previous row's slot name maps to code 2 and this
                            ' row's to code 5, the difference is 3, so j runs 1 to 2 and points
                            ' named after codes 3 and 4 are added with a blank tag and value 0.
                            If getGroupCde(Lang, "slot", dt.Rows(i).Item("XAis").ToString) - getGroupCde(Lang, "slot", dt.Rows(i - 1).Item("XAis").ToString) > 1 Then
                                For j As Integer = 1 To (getGroupCde(Lang, "slot", dt.Rows(i).Item("XAis").ToString) - getGroupCde(Lang, "slot", dt.Rows(i - 1).Item("XAis").ToString) - 1)
                                    Dim ltime As String = ""
                                    Dim ldate As String = getGroupContext(Lang, "slot", getGroupCde(Lang, "slot", dt.Rows(i - 1).Item("XAis").ToString) + j)
                                    scChart.AddPoint(ldate, ltime, 0)
                                Next
                            End If
                        End If
                        ' The point's tag joins the reading's formatted date and time with a
                        ' space.
                        Dim tagdatetime As String = transOSDate(dt.Rows(i).Item("MR_Date")) & " " & transOSTime(dt.Rows(i).Item("MR_Time"))
                        flagRound = getRoundStatus(dt.Rows(i).Item("MR_MProjCode").ToString)
                        ' The value goes through chFormValue_BG with this row's rounding flag,
                        ' while the X label is the XAis text as the query returned it.
                        scChart.AddPoint(dt.Rows(i).Item("XAis").ToString, tagdatetime, chFormValue_BG(CType(dt.Rows(i).Item("MR_Value1"), Single), flagRound))
                        i = i + 1
                    Loop
                    '取得平均
                    Dim dt1 As DataTable = getdata.getBGChartScatterAVGData1(GetData.ChartGroup.MSlot, bgdatefrom, bgdateto, Lang, CType(slot, Int16), ifAll)
                    i = 0
                    Do While i <= (dt1.Rows.Count - 1)
                        If i > 0 Then
                            If getGroupCde(Lang, "slot", dt1.Rows(i).Item("XAis").ToString) - getGroupCde(Lang, "slot", dt1.Rows(i - 1).Item("XAis").ToString) > 1 Then
                                For j As Integer = 1 To (getGroupCde(Lang, "slot", dt1.Rows(i).Item("XAis").ToString) - getGroupCde(Lang, "slot", dt1.Rows(i - 1).Item("XAis").ToString) - 1)
                                    scChart.AddAVGPoint(0)
                                Next
                            End If
                        End If
                        ' MR_Avg is cast straight to Single, without the chFormValue_BG step the
                        ' individual readings go through.
                        scChart.AddAVGPoint(CType(dt1.Rows(i).Item("MR_Avg"), Single))
                        i = i + 1
                    Loop
                ' Same scheme as the slot case, with codes looked up in the WeekDayName group; for
                ' example, codes 1 then 4 add placeholders for codes 2 and 3.
                Case 3 '星期平均
                    scChart.XLabel = getGroupContext(Lang, "chartgroup", 3)
                    '取得血糖資料
                    Dim dt As DataTable = getdata.getBGChartScatterData1(GetData.ChartGroup.MWeek, bgdatefrom, bgdateto, Lang, CType(slot, Int16), ifAll)
                    Dim i As Integer = 0
                    Do While i <= (dt.Rows.Count - 1)
                        If i > 0 Then
                            If getGroupCde(Lang, "WeekDayName", dt.Rows(i).Item("XAis").ToString) - getGroupCde(Lang, "WeekDayName", dt.Rows(i - 1).Item("XAis").ToString) > 1 Then
                                For j As Integer = 1 To (getGroupCde(Lang, "WeekDayName", dt.Rows(i).Item("XAis").ToString) - getGroupCde(Lang, "WeekDayName", dt.Rows(i - 1).Item("XAis").ToString) - 1)
                                    Dim ltime As String = ""
                                    Dim ldate As String = getGroupContext(Lang, "WeekDayName", getGroupCde(Lang, "WeekDayName", dt.Rows(i - 1).Item("XAis").ToString) + j)
                                    scChart.AddPoint(ldate, ltime, 0)
                                Next
                            End If
                        End If
                        Dim tagdatetime As String = transOSDate(dt.Rows(i).Item("MR_Date")) & " " & transOSTime(dt.Rows(i).Item("MR_Time"))
                        flagRound = getRoundStatus(dt.Rows(i).Item("MR_MProjCode").ToString)
                        scChart.AddPoint(dt.Rows(i).Item("XAis").ToString, tagdatetime, chFormValue_BG(CType(dt.Rows(i).Item("MR_Value1"), Single), flagRound))
                        i = i + 1
                    Loop
                    '取得平均
                    Dim dt1 As DataTable = getdata.getBGChartScatterAVGData1(GetData.ChartGroup.MWeek, bgdatefrom, bgdateto, Lang, CType(slot, Int16), ifAll)
                    i = 0
                    Do While i <= (dt1.Rows.Count - 1)
                        If i > 0 Then
                            If getGroupCde(Lang, "WeekDayName", dt1.Rows(i).Item("XAis").ToString) - getGroupCde(Lang, "WeekDayName", dt1.Rows(i - 1).Item("XAis").ToString) > 1 Then
                                For j As Integer = 1 To (getGroupCde(Lang, "WeekDayName", dt1.Rows(i).Item("XAis").ToString) - getGroupCde(Lang, "WeekDayName", dt1.Rows(i - 1).Item("XAis").ToString) - 1)
                                    scChart.AddAVGPoint(0)
                                Next
                            End If
                        End If
                        scChart.AddAVGPoint(CType(dt1.Rows(i).Item("MR_Avg"), Single))
                        i = i + 1
                    Loop

                ' Here XAis is numeric, so the gap is a plain integer difference: values 7 then 10
                ' add placeholders labelled 8 and 9.
                Case 2 '時刻平均
                    scChart.XLabel = getGroupContext(Lang, "chartgroup", 2)
                    Dim dt As DataTable = getdata.getBGChartScatterData1(GetData.ChartGroup.MTime, bgdatefrom, bgdateto, Lang, CType(slot, Int16), ifAll)
                    Dim i As Integer = 0
                    Do While i <= (dt.Rows.Count - 1)
                        If i > 0 Then
                            If CType(dt.Rows(i).Item("XAis"), Int32) - CType(dt.Rows(i - 1).Item("XAis"), Int32) > 1 Then
                                For j As Integer = 1 To (CType(dt.Rows(i).Item("XAis"), Int32) - CType(dt.Rows(i - 1).Item("XAis"), Int32) - 1)
                                    Dim ltime As String = ""
                                    ' The Int32 sum becomes the label through VB's implicit
                                    ' conversion to String.
                                    Dim ldate As String = CType(dt.Rows(i - 1).Item("XAis"), Int32) + j
                                    scChart.AddPoint(ldate, ltime, 0)
                                Next
                            End If
                        End If
                        flagRound = getRoundStatus(dt.Rows(i).Item("MR_MProjCode").ToString)
                        scChart.AddPoint(dt.Rows(i).Item("XAis").ToString, transOSDate(dt.Rows(i).Item("MR_Date")) & " " & transOSTime(dt.Rows(i).Item("MR_Time")), chFormValue_BG(CType(dt.Rows(i).Item("MR_Value1"), Single), flagRound))
                        i = i + 1
                    Loop
                    Dim dt1 As DataTable = getdata.getBGChartScatterAVGData1(GetData.ChartGroup.MTime, bgdatefrom, bgdateto, Lang, CType(slot, Int16), ifAll)
                    i = 0
                    Do While i <= (dt1.Rows.Count - 1)
                        If i > 0 Then
                            If CType(dt1.Rows(i).Item("XAis"), Int32) - CType(dt1.Rows(i - 1).Item("XAis"), Int32) > 1 Then
                                For j As Integer = 1 To (CType(dt1.Rows(i).Item("XAis"), Int32) - CType(dt1.Rows(i - 1).Item("XAis"), Int32) - 1)
                                    scChart.AddAVGPoint(0)
                                Next
                            End If
                        End If
                        scChart.AddAVGPoint(CType(dt1.Rows(i).Item("MR_Avg"), Single))
                        i = i + 1
                    Loop
                ' The gap is counted in whole days with DateDiff: rows on the 1st and the 4th give
                ' 3, so placeholders for the 2nd and 3rd are added, each formatted with
                ' transOSDate.
                Case 1 '日期平均
                    scChart.XLabel = getGroupContext(Lang, "chartgroup", 1)
                    Dim dt As DataTable = getdata.getBGChartScatterData1(GetData.ChartGroup.MDate, bgdatefrom, bgdateto, Lang, CType(slot, Int16), ifAll)
                    Dim i As Integer = 0
                    Do While i <= (dt.Rows.Count - 1)
                        If i > 0 Then
                            If DateDiff(DateInterval.Day, CType(dt.Rows(i - 1).Item("XAis"), Date), CType(dt.Rows(i).Item("XAis"), Date)) > 1 Then
                                For j As Integer = 1 To (DateDiff(DateInterval.Day, CType(dt.Rows(i - 1).Item("XAis"), Date), CType(dt.Rows(i).Item("XAis"), Date)) - 1)
                                    Dim ltime As String = ""
                                    Dim ldate As String = transOSDate(DateAdd(DateInterval.Day, j, CType(dt.Rows(i - 1).Item("XAis"), Date)))
                                    scChart.AddPoint(ldate, ltime, 0)
                                Next
                            End If
                        End If
                        flagRound = getRoundStatus(dt.Rows(i).Item("MR_MProjCode").ToString)
                        ' Real rows' X labels also go through transOSDate, the same formatting as
                        ' the placeholders in this case.
                        scChart.AddPoint(transOSDate(dt.Rows(i).Item("XAis")), transOSDate(dt.Rows(i).Item("MR_Date")) & " " & transOSTime(dt.Rows(i).Item("MR_Time")), chFormValue_BG(CType(dt.Rows(i).Item("MR_Value1"), Single), flagRound))
                        i = i + 1
                    Loop
                    Dim dt1 As DataTable = getdata.getBGChartScatterAVGData1(GetData.ChartGroup.MDate, bgdatefrom, bgdateto, Lang, CType(slot, Int16), ifAll)
                    i = 0
                    Do While i <= (dt1.Rows.Count - 1)
                        If i > 0 Then
                            If DateDiff(DateInterval.Day, CType(dt1.Rows(i - 1).Item("XAis"), Date), CType(dt1.Rows(i).Item("XAis"), Date)) > 1 Then
                                For j As Integer = 1 To (DateDiff(DateInterval.Day, CType(dt1.Rows(i - 1).Item("XAis"), Date), CType(dt1.Rows(i).Item("XAis"), Date)) - 1)
                                    scChart.AddAVGPoint(0)
                                Next
                            End If
                        End If
                        scChart.AddAVGPoint(CType(dt1.Rows(i).Item("MR_Avg"), Single))
                        i = i + 1
                    Loop
                ' Any other chart-group value lands here and is labelled and queried as the date
                ' grouping.
                Case Else '預設為日期
                    scChart.XLabel = getGroupContext(Lang, "chartgroup", 1)
                    Dim dt As DataTable = getdata.getBGChartScatterData1(GetData.ChartGroup.MDate, bgdatefrom, bgdateto, Lang, CType(slot, Int16), ifAll)
                    Dim txtname As String = ""
                    Dim i As Integer = 0
                    Do While i <= (dt.Rows.Count - 1)
                        If i > 0 Then
                            If DateDiff(DateInterval.Day, CType(dt.Rows(i - 1).Item("XAis"), Date), CType(dt.Rows(i).Item("XAis"), Date)) > 1 Then
                                For j As Integer = 1 To (DateDiff(DateInterval.Day, CType(dt.Rows(i - 1).Item("XAis"), Date), CType(dt.Rows(i).Item("XAis"), Date)) - 1)
                                    Dim ltime As String = ""
                                    Dim ldate As String = CType(DateAdd(DateInterval.Day, j, CType(dt.Rows(i - 1).Item("XAis"), Date)), String)
                                    scChart.AddPoint(ldate, ltime, 0)
                                Next
                            End If
                        End If
                        flagRound = getRoundStatus(dt.Rows(i).Item("MR_MProjCode").ToString)
                        Dim tagdatetime As String = transOSDate(dt.Rows(i).Item("MR_Date")) & " " & transOSTime(dt.Rows(i).Item("MR_Time"))
                        scChart.AddPoint(transOSDate(dt.Rows(i).Item("XAis")), tagdatetime, chFormValue_BG(CType(dt.Rows(i).Item("MR_Value1"), Single), flagRound))
                        i = i + 1
                    Loop
                    Dim dt1 As DataTable = getdata.getBGChartScatterAVGData1(GetData.ChartGroup.MDate, bgdatefrom, bgdateto, Lang, CType(slot, Int16), ifAll)
                    i = 0
                    Do While i <= (dt1.Rows.Count - 1)
                        If i > 0 Then
                            If DateDiff(DateInterval.Day, CType(dt1.Rows(i - 1).Item("XAis"), Date), CType(dt1.Rows(i).Item("XAis"), Date)) > 1 Then
                                For j As Integer = 1 To (DateDiff(DateInterval.Day, CType(dt1.Rows(i - 1).Item("XAis"), Date), CType(dt1.Rows(i).Item("XAis"), Date)) - 1)
                                    scChart.AddAVGPoint(0)
                                Next
                            End If
                        End If
                        scChart.AddAVGPoint(CType(dt1.Rows(i).Item("MR_Avg"), Single))
                        i = i + 1
                    Loop
            End Select

            ' Y-axis step and division settings depend on the glucose unit setting; values other
            ' than 1 and 2 leave the chart's own defaults.
            If My.Settings.SBGUnit = 1 Then
                scChart.YUnitLabel = 20
                scChart.MaxyDivInteger = 1
            ElseIf My.Settings.SBGUnit = 2 Then
                scChart.YUnitLabel = 1
                scChart.MaxyDivInteger = 18
            End If
            ' Upper and lower targets are read for this user and go through chFormValue_BG, the
            ' same function applied to each plotted reading.
            scChart.UTarget = chFormValue_BG(getUserTarget(UserID, TargetType.UpperTarget))
            scChart.FTarget = chFormValue_BG(getUserTarget(UserID, TargetType.LowerTarget))
            ' DrawGraph runs only after every point, average, target and axis setting is in place;
            ' saveGraph then yields the bytes kept in ttByte and returned.
            scChart.DrawGraph()
            ttByte = scChart.saveGraph
            scChart = Nothing
            Return ttByte
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds the whole report: a one-row Images table holding the chart, a DataResult table of
    ''' readings, header parameters from the user profile, four statistics bands and the localized
    ''' captions, then shows it modally. The chart, list and statistics each query the data again
    ''' with the same range, slot and all-dates flag.
    ''' </summary>
    Private Sub PB_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_OK.Click
        Me.BgDataCondition1.Label3.Focus()
        ' The wait cursor covers chart drawing and every query; it is reset just before the viewer
        ' opens.
        Me.Cursor = Cursors.WaitCursor
        ' Tables are reached by index below, so Images must be added first and DataResult second.
        Dim ds As New DataSet
        ds.Tables.Add("Images")
        ' The image column is typed as a byte array so the chart bytes can be stored directly in
        ' the row.
        ds.Tables(0).Columns.Add("img", Type.GetType("System.Byte[]"))
        Dim dr1 As DataRow = ds.Tables(0).NewRow
        ' A failed chart (Nothing) leaves the image DBNull, as the row takes no Nothing.
        dr1(0) = If(CObj(getChart()), DBNull.Value)
        ds.Tables(0).Rows.Add(dr1)

        ' DataResult's six columns are filled by position from the query result, so their order
        ' must match the first six columns getBGReportData returns.
        ds.Tables.Add("DataResult")
        ds.Tables(1).Columns.Add("MR_Date", Type.GetType("System.String"))
        ds.Tables(1).Columns.Add("MR_Time", Type.GetType("System.String"))
        ds.Tables(1).Columns.Add("MR_Slot", Type.GetType("System.Int32"))
        ds.Tables(1).Columns.Add("MR_Value1", Type.GetType("System.String"))
        ds.Tables(1).Columns.Add("LI_Context", Type.GetType("System.String"))
        ds.Tables(1).Columns.Add("MR_Note", Type.GetType("System.String"))
        Dim mclass As New GetData(UserID)
        Dim bgdatefrom As Date = BgDataCondition1.DTP_BGFrom.Value.Date
        Dim bgdateto As Date = BgDataCondition1.DTP_BGTo.Value.Date
        Dim slot As Integer = CType(BgDataCondition1.SlotComboBox1.ComboBox1.SelectedValue, Integer)
        Dim ifAll As Boolean
        If CType(BgDataCondition1.ComboBox1.SelectedValue, Integer) = 5 AndAlso BgDataCondition1.RadioButton1.Checked Then
            ifAll = True
        Else
            ifAll = False
        End If

        ' The same range, slot and all-dates flag as the chart are used, so the table and the
        ' chart cover the same readings.
        Dim classdt As DataTable = mclass.getBGReportData(bgdatefrom, bgdateto, CType(slot, Int16), Lang, ifAll)
        'Insert data into dataset
        Dim classdt_sub As New GetData()
        classdt_sub.getUSSMeterID(Me.UserID)
        Dim Rounddata As Boolean = True
        ' Each query row is copied column by column into a new DataResult row; the last query
        ' column is not copied but read as the rounding code. Example: with seven query columns,
        ' columns 0 to 5 fill MR_Date to MR_Note and column 6 sets Rounddata.
        For i As Integer = 0 To classdt.Rows.Count - 1
            Dim dr1_1 As DataRow = ds.Tables(1).NewRow
            For j As Integer = 0 To classdt.Columns.Count - 1
                If j = classdt.Columns.Count - 1 Then
                    Rounddata = getRoundStatus(classdt.Rows(i).Item(j).ToString)
                    Exit For
                End If
                dr1_1(j) = classdt.Rows(i).Item(j)
            Next
            ' Column 3 arrives as the numeric reading and is replaced in place by the display text
            ' from setBGDisplay, which the String-typed MR_Value1 column holds.
            dr1_1(3) = setBGDisplay(CType(dr1_1(3), Single), Rounddata)
            ' Date and time are reformatted in place after copying, so the report receives display
            ' strings rather than raw values.
            dr1_1(0) = transOSDate(dr1_1(0))
            dr1_1(1) = transOSTime(dr1_1(1))
            ' Only rows whose MR_Note is gen, ac or pc in any letter case are added; all other
            ' rows are dropped after the conversions above.
            If dr1_1(5).ToString.ToLower = "gen" OrElse dr1_1(5).ToString.ToLower = "ac" OrElse dr1_1(5).ToString.ToLower = "pc" Then ds.Tables(1).Rows.Add(dr1_1)
        Next

        '設定報表
        Dim Report1 As New Report.BGReport()
        ' The DataSet is bound before parameters are set; names such as UTraget and LTraget must
        ' match the report's parameter names exactly as written.
        Report1.SetDataSource(ds)
        Report1.SetParameterValue("ReportTitle", ComboBox1.Text)
        Report1.SetParameterValue("UserName", getUserData(Me.UserID, UserDataType.Name))
        Report1.SetParameterValue("Birthday", transOSDate(getUserData(Me.UserID, UserDataType.Birthdat)))
        Report1.SetParameterValue("Sex", getUserData(Me.UserID, UserDataType.Sex))
        ' In unit 1 the height is one rounded value plus the unit name; in unit 2 it is rounded
        ' feet and inch values with localized suffixes; with any other setting the Height
        ' parameter is never set.
        If My.Settings.SHeightUnit = 1 Then
            Report1.SetParameterValue("Height", Round4To5(CType(getUserData(Me.UserID, UserDataType.Height), Single)).ToString & " " & getGroupContext(Lang, "HeightUnit", My.Settings.SHeightUnit))
        ElseIf My.Settings.SHeightUnit = 2 Then
            Report1.SetParameterValue("Height", Round4To5(CType(getUserData(Me.UserID, UserDataType.Height1), Single)).ToString & MainForm.Default.rm.GetString("UserProfile_feet") & Round4To5(CType(getUserData(Me.UserID, UserDataType.Height2), Single)).ToString & MainForm.Default.rm.GetString("UserProfile_inch"))
        End If
        ' Weight is converted with chFormValue_Weight, then rounded with Round4To5, and followed
        ' by the unit name for SWeightUnit.
        Report1.SetParameterValue("Weight", Round4To5(chFormValue_Weight(CType(getUserData(Me.UserID, UserDataType.Weight), Single))).ToString & " " & getGroupContext(Lang, "WeightUnit", My.Settings.SWeightUnit))
        ' The displayed targets use chFormValue_BG in unit 1 and getUserTargetF in unit 2; with
        ' any other setting neither parameter is set.
        If My.Settings.SBGUnit = 1 Then
            Report1.SetParameterValue("UTraget", chFormValue_BG(getUserTarget(Me.UserID, TargetType.UpperTarget)).ToString)
            Report1.SetParameterValue("LTraget", chFormValue_BG(getUserTarget(Me.UserID, TargetType.LowerTarget)).ToString)
        ElseIf My.Settings.SBGUnit = 2 Then
            Report1.SetParameterValue("UTraget", getUserTargetF(Me.UserID, TargetType.UpperTarget).ToString)
            Report1.SetParameterValue("LTraget", getUserTargetF(Me.UserID, TargetType.LowerTarget).ToString)
        End If
        Report1.SetParameterValue("BG_Unit", getGroupContext(Lang, "BGUnit", My.Settings.SBGUnit))
        ' BG_UnitType passes the raw unit setting alongside the unit name in BG_Unit.
        Report1.SetParameterValue("BG_UnitType", My.Settings.SBGUnit)

        'Statistic Data
        Dim U_Hi As Integer = getUserTarget(Me.UserID, TargetType.UpperTarget) '上標準（白天）
        Dim U_Low As Integer = getUserTarget(Me.UserID, TargetType.LowerTarget) '下標準（白天）
        ' The four calls differ only in their last two arguments: (0, 0) for all readings, (U_Hi,
        ' 0) above target, (U_Hi, U_Low) within, and (0, U_Low) below. Each reads row 0 of its
        ' result, so the query must return at least one row even when no reading matches.
        Dim statdt As DataTable = mclass.getBGReportSTData(bgdatefrom, bgdateto, CType(slot, Int16), ifAll, 0, 0)
        '傳入的該段時間中的血糖總數量N
        Dim N1 As Object = 0
        If Not IsDBNull(statdt.Rows(0).Item("VCOU")) Then N1 = statdt.Rows(0).Item("VCOU")
        'AVGBG1
        Dim AVGBG1 As Single = 0
        If Not IsDBNull(statdt.Rows(0).Item("VAVG")) Then AVGBG1 = CType(statdt.Rows(0).Item("VAVG"), Single)
        'Max1
        Dim Max1 As Single = 0
        ' Max and Min are rounded with Round4To5, while the average and SD are passed unrounded.
        If Not IsDBNull(statdt.Rows(0).Item("VMAX")) Then Max1 = Round4To5(CType(statdt.Rows(0).Item("VMAX"), Single))
        'Min1
        Dim Min1 As Single = 0
        If Not IsDBNull(statdt.Rows(0).Item("VMIN")) Then Min1 = Round4To5(CType(statdt.Rows(0).Item("VMIN"), Single))
        'SD1
        Dim SD1 As Single = 0
        If Not IsDBNull(statdt.Rows(0).Item("VSD")) Then SD1 = CType(statdt.Rows(0).Item("VSD"), Single)


        '傳入的該段時間中的所有血糖值高於上標準的數量
        statdt = mclass.getBGReportSTData(bgdatefrom, bgdateto, CType(slot, Int16), ifAll, U_Hi, 0)
        Dim N2 As Object = 0
        If Not IsDBNull(statdt.Rows(0).Item("VCOU")) Then N2 = statdt.Rows(0).Item("VCOU")
        'AVGBG2
        Dim AVGBG2 As Single = 0
        If Not IsDBNull(statdt.Rows(0).Item("VAVG")) Then AVGBG2 = CType(statdt.Rows(0).Item("VAVG"), Single)
        'Max2
        Dim Max2 As Single = 0
        If Not IsDBNull(statdt.Rows(0).Item("VMAX")) Then Max2 = Round4To5(CType(statdt.Rows(0).Item("VMAX"), Single))
        'Min2
        Dim Min2 As Single = 0
        If Not IsDBNull(statdt.Rows(0).Item("VMIN")) Then Min2 = Round4To5(CType(statdt.Rows(0).Item("VMIN"), Single))
        'SD2
        Dim SD2 As Single = 0
        If Not IsDBNull(statdt.Rows(0).Item("VSD")) Then SD2 = CType(statdt.Rows(0).Item("VSD"), Single)

        '傳入的該段時間中的所有血糖值介于上下標準間的數量
        statdt = mclass.getBGReportSTData(bgdatefrom, bgdateto, CType(slot, Int16), ifAll, U_Hi, U_Low)
        Dim N3 As Object = 0
        If Not IsDBNull(statdt.Rows(0).Item("VCOU")) Then N3 = statdt.Rows(0).Item("VCOU")
        'AVGBG3
        Dim AVGBG3 As Single = 0
        If Not IsDBNull(statdt.Rows(0).Item("VAVG")) Then AVGBG3 = CType(statdt.Rows(0).Item("VAVG"), Single)
        'Max3
        Dim Max3 As Single = 0
        If Not IsDBNull(statdt.Rows(0).Item("VMAX")) Then Max3 = Round4To5(CType(statdt.Rows(0).Item("VMAX"), Single))
        'Min3
        Dim Min3 As Single = 0
        If Not IsDBNull(statdt.Rows(0).Item("VMIN")) Then Min3 = Round4To5(CType(statdt.Rows(0).Item("VMIN"), Single))
        'SD3
        Dim SD3 As Single = 0
        If Not IsDBNull(statdt.Rows(0).Item("VSD")) Then SD3 = CType(statdt.Rows(0).Item("VSD"), Single)

        '傳入的該段時間中的所有血糖值介于下標準以下的數量
        statdt = mclass.getBGReportSTData(bgdatefrom, bgdateto, CType(slot, Int16), ifAll, 0, U_Low)
        Dim N4 As Object = 0
        If Not IsDBNull(statdt.Rows(0).Item("VCOU")) Then N4 = statdt.Rows(0).Item("VCOU")
        'AVGBG4
        Dim AVGBG4 As Single = 0
        If Not IsDBNull(statdt.Rows(0).Item("VAVG")) Then AVGBG4 = CType(statdt.Rows(0).Item("VAVG"), Single)
        'Max4
        Dim Max4 As Single = 0
        If Not IsDBNull(statdt.Rows(0).Item("VMAX")) Then Max4 = Round4To5(CType(statdt.Rows(0).Item("VMAX"), Single))
        'Min4
        Dim Min4 As Single = 0
        If Not IsDBNull(statdt.Rows(0).Item("VMIN")) Then Min4 = Round4To5(CType(statdt.Rows(0).Item("VMIN"), Single))
        'SD4
        Dim SD4 As Single = 0
        If Not IsDBNull(statdt.Rows(0).Item("VSD")) Then SD4 = CType(statdt.Rows(0).Item("VSD"), Single)

        ' Parameter suffixes 1 to 4 follow the band order of the queries above: all, above,
        ' within, below.
        Report1.SetParameterValue("N1", N1)
        Report1.SetParameterValue("AVG1", AVGBG1)
        Report1.SetParameterValue("Max1", Max1)
        Report1.SetParameterValue("Min1", Min1)
        Report1.SetParameterValue("SD1", SD1)

        Report1.SetParameterValue("N2", N2)
        Report1.SetParameterValue("AVG2", AVGBG2)
        Report1.SetParameterValue("Max2", Max2)
        Report1.SetParameterValue("Min2", Min2)
        Report1.SetParameterValue("SD2", SD2)

        Report1.SetParameterValue("N3", N3)
        Report1.SetParameterValue("AVG3", AVGBG3)
        Report1.SetParameterValue("Max3", Max3)
        Report1.SetParameterValue("Min3", Min3)
        Report1.SetParameterValue("SD3", SD3)

        Report1.SetParameterValue("N4", N4)
        Report1.SetParameterValue("AVG4", AVGBG4)
        Report1.SetParameterValue("Max4", Max4)
        Report1.SetParameterValue("Min4", Min4)
        Report1.SetParameterValue("SD4", SD4)


        '翻譯
        Report1.SetParameterValue("TName", MainForm.Default.rm.GetString("UserProfile_Name"))
        Report1.SetParameterValue("TBirthday", MainForm.Default.rm.GetString("UserProfile_Birthday"))
        Report1.SetParameterValue("TSex", MainForm.Default.rm.GetString("UserProfile_Sex"))
        Report1.SetParameterValue("THeight", MainForm.Default.rm.GetString("UserProfile_Height"))
        Report1.SetParameterValue("TWeight", MainForm.Default.rm.GetString("UserProfile_Weight"))
        Report1.SetParameterValue("TTarget", MainForm.Default.rm.GetString("UserProfile_BG_Target"))

        Report1.SetParameterValue("TRange", MainForm.Default.rm.GetString("RRange"))
        Report1.SetParameterValue("TNumber", MainForm.Default.rm.GetString("RNumber"))
        Report1.SetParameterValue("TPercent", MainForm.Default.rm.GetString("RPercent"))
        Report1.SetParameterValue("TMax", MainForm.Default.rm.GetString("RMax"))
        Report1.SetParameterValue("TMin", MainForm.Default.rm.GetString("RMin"))
        Report1.SetParameterValue("TAverage", MainForm.Default.rm.GetString("RAVG"))
        Report1.SetParameterValue("TSD", MainForm.Default.rm.GetString("RSD"))
        Report1.SetParameterValue("TAll", MainForm.Default.rm.GetString("RAll"))
        Report1.SetParameterValue("TAboveTarget", MainForm.Default.rm.GetString("RAbove"))
        Report1.SetParameterValue("TWithinTarget", MainForm.Default.rm.GetString("RWithin"))
        Report1.SetParameterValue("TBelowTarget", MainForm.Default.rm.GetString("RBelow"))

        Report1.SetParameterValue("TDate", MainForm.Default.rm.GetString("BGDataList_DataGridView_Date"))
        Report1.SetParameterValue("TTime", MainForm.Default.rm.GetString("BGDataList_DataGridView_Time"))
        Report1.SetParameterValue("TSlot", MainForm.Default.rm.GetString("BGDataList_DataGridView_Slot"))
        Report1.SetParameterValue("TValue", MainForm.Default.rm.GetString("BGDataList_DataGridView_Value"))
        Report1.SetParameterValue("TNote", MainForm.Default.rm.GetString("Note"))

        ' The print timestamp is taken when the parameters are set, formatted with the same
        ' functions as the readings.
        Report1.SetParameterValue("NowDate", transOSDate(Date.Now))
        Report1.SetParameterValue("NowTime", transOSTime(Date.Now))

        ' The cursor is reset before the viewer opens, because ShowDialog blocks until the user
        ' closes it.
        Me.Cursor = Cursors.Default

        '顯示報表
        Dim printview1 As New ReportViewForm(Report1)
        printview1.ShowDialog()
        printview1.Dispose()
        Report1.Dispose()
        Me.PB_OK.Focus() 'set focus
    End Sub

    ''' <summary>
    ''' The four mouse handlers swap PB_OK's image: Move on hover and after release, Enter while
    ''' pressed, and the plain image on leave.
    ''' </summary>
    Private Sub PB_OK_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.MouseEnter
        Me.PB_OK.Image = My.Resources.Button_OK_Move
    End Sub

    Private Sub PB_OK_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_OK.MouseDown
        Me.PB_OK.Image = My.Resources.Button_OK_Enter
    End Sub

    Private Sub PB_OK_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_OK.MouseUp
        Me.PB_OK.Image = My.Resources.Button_OK_Move
    End Sub

    Private Sub PB_OK_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.MouseLeave
        Me.PB_OK.Image = My.Resources.Button_OK
    End Sub
    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub BgDataCondition1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BgDataCondition1.Load

    End Sub
End Class
