''' <summary>
''' Form that charts one user's BP readings as a scatter of two values per reading, plus an average
''' series per group. Loading fills the condition combos in BpDataCondition1, syncs the unit radio
''' buttons with My.Settings.SBPUnit, prepares the graph sheet, runs ApplyChart and sets the
''' tooltip. The OK picture button runs ApplyChart again. ApplyChart reads the date, time and
''' grouping filters and saves the chosen unit. It then resets the chart, fetches readings and
''' averages through the GetData built for UserID, pads gaps between groups with zero points, sets
''' the user's targets and draws.
''' </summary>
Public Class BPChartScatter
    ''' <summary>
    ''' User whose readings and targets are charted; given to GetData and to getUserTarget.
    ''' </summary>
    Private UserID As String
    Private BPChartTable As GetData
    ''' <summary>
    ''' A field initializer, so the language is resolved once when the form instance is created and
    ''' is not refreshed by later setting changes.
    ''' </summary>
    Dim Lang As String = getGroupContext("en", "Language", My.Settings.SLang)
    Public Sub New(ByVal user As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        UserID = user
        BPChartTable = New GetData(UserID)
    End Sub

    Private Sub ApplyChart()
        Cursor = Cursors.WaitCursor
        Dim FromDate, ToDate As Date
        Dim ifAllDate As Boolean
        Dim ifAllTime As Boolean
        Dim n_from As Date
        Dim n_to As Date

        ' All dates are taken only when RadioButton1 is checked and ComboBox1's value is 5; any
        ' other combination clears it.
        If BpDataCondition1.RadioButton1.Checked AndAlso (CInt(BpDataCondition1.ComboBox1.SelectedValue) = 5) Then
            ifAllDate = True
        Else
            ifAllDate = False
        End If

        ' .Date drops the time of day, so only the calendar dates bound the query.
        FromDate = Me.BpDataCondition1.DTP_BGFrom.Value.Date
        ToDate = Me.BpDataCondition1.DTP_BGTo.Value.Date
        'BpnValue
        If BpDataCondition1.RadioButton3.Checked = True AndAlso CInt(BpDataCondition1.ComboBox2.SelectedValue) = 0 Then
            'nBP
            ifAllTime = True
        Else
            'BP
            ifAllTime = False
        End If
        ' Unlike FromDate and ToDate, these keep their full value, time part included.
        n_from = BpDataCondition1.DateTimePicker1.Value
        n_to = BpDataCondition1.DateTimePicker2.Value

        ' The unit choice is saved before the chart is built, so the axis label and the scale
        ' chosen after the data is loaded both read the new unit.
        If RadioButton_BP_Unit_1.Checked Then
            My.Settings.SBPUnit = 1
        Else
            My.Settings.SBPUnit = 2
        End If


        ' Every run clears the chart and resets its colours, point sizes and Y label before
        ' initializeGraphSheet is called.
        BP_ScatterAVGChart1.clearData()
        BP_ScatterAVGChart1.YLabel = MainForm.Default.rm.GetString("BP") & _
        " (" & getGroupContext("en", "BPUnit", My.Settings.SBPUnit) & ")"
        BP_ScatterAVGChart1.PicColor = Color.LightBlue
        BP_ScatterAVGChart1.Dia_TargetColor = Color.LightGray
        BP_ScatterAVGChart1.Sys_TargetColor = Color.PeachPuff
        BP_ScatterAVGChart1.Over_TargetColor = Color.PaleGoldenrod
        BP_ScatterAVGChart1.PointSize = 2
        BP_ScatterAVGChart1.PointSize2 = 3
        BP_ScatterAVGChart1.initializeGraphSheet()

        Dim dt As DataTable
        Dim dt_avg As DataTable
        Dim round As Boolean = True
        ' Grouping code 3 is weekday (MWeek), 2 is time (MTime) and 1 is date (MDate). Any other
        ' value adds no points, but the scale and targets are still set and the graph is drawn.
        Select Case CInt(BpDataCondition1.BpChartGroupComboBox1.ComboBox1.SelectedValue)
            Case 3
                BP_ScatterAVGChart1.XLabel = getGroupContext(Lang, "BPChartGroup", 3)
                ' The gap filling below compares each row with the one before it, so it relies on
                ' the rows arriving in ascending XAis order.
                dt = BPChartTable.getBPChartScatterData1(GetData.ChartGroup.MWeek, Lang, FromDate, ToDate, n_from, n_to, ifAllDate, ifAllTime)
                Dim TimeStr As String = ""
                For idx As Integer = 0 To dt.Rows.Count - 1
                    If idx > 0 Then
                        ' getGroupCde maps each weekday name back to its code. If neighbouring
                        ' codes are 2 and 5, j runs 1 to 2 and zero points named for codes 3 and 4
                        ' are inserted.
                        If getGroupCde(Lang, "WeekDayName", dt.Rows(idx).Item("XAis").ToString) - getGroupCde(Lang, "WeekDayName", dt.Rows(idx - 1).Item("XAis").ToString) > 1 Then
                            Dim tmp_str As String
                            For j As Integer = 1 To getGroupCde(Lang, "WeekDayName", dt.Rows(idx).Item("XAis").ToString) - getGroupCde(Lang, "WeekDayName", dt.Rows(idx - 1).Item("XAis").ToString) - 1
                                ' Placeholder points carry an empty time string.
                                TimeStr = ""
                                tmp_str = getGroupContext(Lang, "WeekDayName", getGroupCde(Lang, "WeekDayName", dt.Rows(idx - 1).Item("XAis").ToString) + j)
                                BP_ScatterAVGChart1.AddPoint(tmp_str, TimeStr, 0, 0)
                            Next
                        End If
                    End If
                    ' The point's label is the reading's date followed by its time.
                    TimeStr = transOSDate(dt.Rows(idx).Item("MR_Date")) & " " & transOSTime(dt.Rows(idx).Item("MR_Time"))

                    ' The rounding flag comes from the row's MR_MProjCode and is applied to both
                    ' values of this reading.
                    round = getRoundStatus(dt.Rows(idx).Item("MR_MProjCode").ToString())

                    ' Each value passes through chFormValue_BP with that flag and then through
                    ' Round4To5 before it is plotted.
                    BP_ScatterAVGChart1.AddPoint(dt.Rows(idx).Item("XAis").ToString, TimeStr, _
                                 Round4To5(chFormValue_BP(CSng(dt.Rows(idx).Item("MR_Value1")), _
                                                    round)), Round4To5(chFormValue_BP(CSng(dt.Rows(idx).Item("MR_Value2")), round)))

                Next

                ' The averages are fetched with the same filters and padded by the same gap rule.
                ' When both tables cover the same groups, each average therefore stays at the same
                ' position as its group of points.
                dt_avg = BPChartTable.getBPChartScatterAVGData1(GetData.ChartGroup.MWeek, Lang, FromDate, ToDate, n_from, n_to, ifAllDate, ifAllTime)
                For idx As Integer = 0 To dt_avg.Rows.Count - 1
                    If idx > 0 Then
                        If getGroupCde(Lang, "WeekDayName", dt_avg.Rows(idx).Item("XAis").ToString) - getGroupCde(Lang, "WeekDayName", dt_avg.Rows(idx - 1).Item("XAis").ToString) > 1 Then

                            For j As Integer = 1 To getGroupCde(Lang, "WeekDayName", dt_avg.Rows(idx).Item("XAis").ToString) - getGroupCde(Lang, "WeekDayName", dt_avg.Rows(idx - 1).Item("XAis").ToString) - 1
                                BP_ScatterAVGChart1.AddAVGPoint(0, 0)
                            Next
                        End If
                    End If

                    round = getRoundStatus(dt.Rows(idx).Item("MR_MProjCode").ToString())
                    BP_ScatterAVGChart1.AddAVGPoint(Round4To5(chFormValue_BP(CSng(dt_avg.Rows(idx).Item("MR_Avg")), _
                                                       round)), Round4To5(chFormValue_BP(CSng(dt_avg.Rows(idx).Item("MR_Avg2")), round)))
                Next

            Case 2
                BP_ScatterAVGChart1.XLabel = getGroupContext(Lang, "BPChartGroup", 2)
                dt = BPChartTable.getBPChartScatterData1(GetData.ChartGroup.MTime, Lang, FromDate, ToDate, n_from, n_to, ifAllDate, ifAllTime)

                Dim TimeStr As String = ""
                For idx As Integer = 0 To dt.Rows.Count - 1
                    If idx > 0 Then
                        ' Here XAis is an integer slot. Neighbours 8 and 11 give inserted zero
                        ' points labelled "9" and "10".
                        If CInt(dt.Rows(idx).Item("XAis")) - CInt(dt.Rows(idx - 1).Item("XAis")) > 1 Then

                            For j As Integer = 1 To CInt(dt.Rows(idx).Item("XAis")) - CInt(dt.Rows(idx - 1).Item("XAis")) - 1
                                TimeStr = ""
                                BP_ScatterAVGChart1.AddPoint(CStr(CInt(dt.Rows(idx - 1).Item("XAis")) + j), TimeStr, 0, 0)
                            Next
                        End If
                    End If
                    TimeStr = transOSDate(dt.Rows(idx).Item("MR_Date")) & " " & transOSTime(dt.Rows(idx).Item("MR_Time"))

                    round = getRoundStatus(dt.Rows(idx).Item("MR_MProjCode").ToString())
                    BP_ScatterAVGChart1.AddPoint(dt.Rows(idx).Item("XAis").ToString, TimeStr, _
                                 Round4To5(chFormValue_BP(CSng(dt.Rows(idx).Item("MR_Value1")), _
                                                    round)), Round4To5(chFormValue_BP(CSng(dt.Rows(idx).Item("MR_Value2")), round)))

                Next
                dt_avg = BPChartTable.getBPChartScatterAVGData1(GetData.ChartGroup.MTime, Lang, FromDate, ToDate, n_from, n_to, ifAllDate, ifAllTime)
                For idx As Integer = 0 To dt_avg.Rows.Count - 1
                    If idx > 0 Then
                        If CInt(dt_avg.Rows(idx).Item("XAis")) - CInt(dt_avg.Rows(idx - 1).Item("XAis")) > 1 Then
                            For j As Integer = 1 To CInt(dt_avg.Rows(idx).Item("XAis")) - CInt(dt_avg.Rows(idx - 1).Item("XAis")) - 1
                                BP_ScatterAVGChart1.AddAVGPoint(0, 0)
                            Next
                        End If
                    End If

                    round = getRoundStatus(dt.Rows(idx).Item("MR_MProjCode").ToString())
                    BP_ScatterAVGChart1.AddAVGPoint(Round4To5(chFormValue_BP(CSng(dt_avg.Rows(idx).Item("MR_Avg")), _
                                                       round)), Round4To5(chFormValue_BP(CSng(dt_avg.Rows(idx).Item("MR_Avg2")), round)))
                Next

            Case 1
                BP_ScatterAVGChart1.XLabel = getGroupContext(Lang, "BPChartGroup", 1)
                dt = BPChartTable.getBPChartScatterData1(GetData.ChartGroup.MDate, Lang, FromDate, ToDate, n_from, n_to, ifAllDate, ifAllTime)

                Dim TimeStr As String = ""
                For idx As Integer = 0 To dt.Rows.Count - 1
                    If idx > 0 Then
                        ' Gaps are counted in whole days. Rows for the 1st and the 4th give
                        ' DateDiff 3, so j runs 1 to 2 and DateAdd produces placeholders for the
                        ' 2nd and the 3rd.
                        If DateDiff(DateInterval.Day, CDate(dt.Rows(idx - 1).Item("XAis")), _
                                    CDate(dt.Rows(idx).Item("XAis"))) > 1 Then

                            For j As Integer = 1 To DateDiff(DateInterval.Day, CDate(dt.Rows(idx - 1).Item("XAis")), _
                                                             CDate(dt.Rows(idx).Item("XAis"))) - 1
                                TimeStr = ""
                                BP_ScatterAVGChart1.AddPoint(transOSDate(DateAdd(DateInterval.Day, j, _
                                                                                 CDate(dt.Rows(idx - 1).Item("XAis")))), _
                                                             TimeStr, 0, 0)
                            Next
                        End If
                    End If
                    TimeStr = transOSDate(dt.Rows(idx).Item("MR_Date")) & " " & transOSTime(dt.Rows(idx).Item("MR_Time"))
                    round = getRoundStatus(dt.Rows(idx).Item("MR_MProjCode").ToString())
                    ' In date grouping the XAis label is formatted by transOSDate, while the other
                    ' groupings use its plain string.
                    BP_ScatterAVGChart1.AddPoint(transOSDate(dt.Rows(idx).Item("XAis")), TimeStr, _
                                     Round4To5(chFormValue_BP(CSng(dt.Rows(idx).Item("MR_Value1")), _
                                                        round)), Round4To5(chFormValue_BP(CSng(dt.Rows(idx).Item("MR_Value2")), round)))
                Next
                dt_avg = BPChartTable.getBPChartScatterAVGData1(GetData.ChartGroup.MDate, Lang, FromDate, ToDate, n_from, n_to, ifAllDate, ifAllTime)
                For idx As Integer = 0 To dt_avg.Rows.Count - 1
                    If idx > 0 Then
                        If DateDiff(DateInterval.Day, CDate(dt_avg.Rows(idx - 1).Item("XAis")), _
                                    CDate(dt_avg.Rows(idx).Item("XAis"))) > 1 Then
                            For j As Integer = 1 To DateDiff(DateInterval.Day, CDate(dt_avg.Rows(idx - 1).Item("XAis")), _
                                                             CDate(dt_avg.Rows(idx).Item("XAis"))) - 1
                                BP_ScatterAVGChart1.AddAVGPoint(0, 0)
                            Next
                        End If
                    End If
                    round = getRoundStatus(dt.Rows(idx).Item("MR_MProjCode").ToString())
                    BP_ScatterAVGChart1.AddAVGPoint(Round4To5(chFormValue_BP(CSng(dt_avg.Rows(idx).Item("MR_Avg")), _
                                                       round)), Round4To5(chFormValue_BP(CSng(dt_avg.Rows(idx).Item("MR_Avg2")), round)))
                Next

        End Select

        ' Both units use a label step of 20 and differ only in MaxyDivInteger, 1 against 7.5.
        ' SBPUnit is always 1 or 2 at this point because it was just set from the radio buttons.
        If My.Settings.SBPUnit = 1 Then
            BP_ScatterAVGChart1.YUnitLabel = 20
            BP_ScatterAVGChart1.MaxyDivInteger = 1
        ElseIf My.Settings.SBPUnit = 2 Then
            BP_ScatterAVGChart1.YUnitLabel = 20

            BP_ScatterAVGChart1.MaxyDivInteger = 7.5
        End If
        ' The four targets are looked up for UserID and passed through chFormValue_BP without a
        ' rounding flag. DrawGraph then renders everything configured above.
        BP_ScatterAVGChart1.Sys_UTarget = chFormValue_BP(getUserTarget(UserID, TargetType.UpperSysTarget))
        BP_ScatterAVGChart1.Sys_LTarget = chFormValue_BP(getUserTarget(UserID, TargetType.LowerSysTarget))
        BP_ScatterAVGChart1.Dia_UTarget = chFormValue_BP(getUserTarget(UserID, TargetType.UpperDiaTarget))
        BP_ScatterAVGChart1.Dia_LTarget = chFormValue_BP(getUserTarget(UserID, TargetType.LowerDiaTarget))
        BP_ScatterAVGChart1.DrawGraph()
        Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' The combos must be filled before ApplyChart reads their SelectedValue. AdjustObj must run
    ''' first so the radio buttons show the stored unit; otherwise ApplyChart would write the
    ''' designer's default selection back into SBPUnit.
    ''' </summary>
    Private Sub BPChartScatter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BpDataCondition1.addComboBoxData()
        AdjustObj()
        BP_ScatterAVGChart1.initializeGraphSheet()
        ApplyChart()
        setToolTip()

    End Sub
    Private Sub setToolTip()
        TT_BPChartScatter.SetToolTip(PB_OK, MainForm.Default.rm.GetString("Button_Query"))
    End Sub
    ''' <summary>
    ''' Only units 1 and 2 are handled; any other stored value leaves the radio buttons as the
    ''' designer set them.
    ''' </summary>
    Private Sub AdjustObj()

        Select Case My.Settings.SBPUnit
            Case 1
                RadioButton_BP_Unit_1.Checked = True

            Case 2
                RadioButton_BP_Unit_2.Checked = True
        End Select
    End Sub
    ''' <summary>
    ''' Focus is moved onto a label in the condition control before ApplyChart reads the inputs,
    ''' then handed back to the button.
    ''' </summary>
    Private Sub PB_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.Click
        BpDataCondition1.Label4.Focus()
        ApplyChart()
        PB_OK.Focus()
    End Sub

    ''' <summary>
    ''' The button images follow the mouse: hovering shows Button_OK_Move, pressing shows
    ''' Button_OK_Enter, releasing returns to Button_OK_Move, and leaving restores Button_OK.
    ''' </summary>
    Private Sub PB_OK_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.MouseEnter
        PB_OK.Image = My.Resources.Button_OK_Move
    End Sub

    Private Sub PB_OK_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_OK.MouseDown
        PB_OK.Image = My.Resources.Button_OK_Enter
    End Sub

    Private Sub PB_OK_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_OK.MouseUp
        PB_OK.Image = My.Resources.Button_OK_Move
    End Sub

    Private Sub PB_OK_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.MouseLeave
        PB_OK.Image = My.Resources.Button_OK
    End Sub

    Private Sub BP_ScatterAVGChart1_Load(sender As Object, e As EventArgs) Handles BP_ScatterAVGChart1.Load

    End Sub

    Private Sub BpDataCondition1_Load(sender As Object, e As EventArgs) Handles BpDataCondition1.Load

    End Sub
End Class
