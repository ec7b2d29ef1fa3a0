''' <summary>
''' Plots each temperature reading and the per-group averages as a scatter chart for one user, with
''' the target band, in the user's thermometer unit.
''' </summary>
Public Class ThermoChartScatter
    Private UserID As String
    ''' <summary>
    ''' Read once when the control is built, so a later language change does not reach this
    ''' instance.
    ''' </summary>
    Dim Lang As String = getGroupContext("en", "Language", My.Settings.SLang)
    Public Sub New(ByVal user As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        UserID = user
    End Sub

    Private Sub ApplyChart()
        Cursor = Cursors.WaitCursor
        BG_ScatterAVGChart1.clearData()
        BG_ScatterAVGChart1.PicColor = Color.LightBlue
        BG_ScatterAVGChart1.TargetColor = Color.PeachPuff
        BG_ScatterAVGChart1.PointSize = 2
        BG_ScatterAVGChart1.PointSize2 = 3
        BG_ScatterAVGChart1.initializeGraphSheet()
        DrawThermoChart(BG_ScatterAVGChart1, UserID, Lang, BpDataCondition1, CInt(BpDataCondition1.BpChartGroupComboBox1.ComboBox1.SelectedValue))
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills Chart with the readings and averages for the conditions in Cond, grouped by Group (1
    ''' date, 2 time, 3 weekday; any other value draws only the targets), with the user's target
    ''' band, and draws it. The report page draws its chart through here as well.
    ''' </summary>
    Friend Shared Sub DrawThermoChart(ByVal Chart As ChartBox.BG_ScatterAVGChart, ByVal UserID As String, ByVal Lang As String, ByVal Cond As BPDataCondition, ByVal Group As Integer)
        Dim ThermoChartTable As New GetData(UserID)
        ' All dates when RadioButton1 is checked with range code 5, all times when RadioButton3 is
        ' checked with code 0, as on the blood pressure chart.
        Dim IsHoliday As Boolean = Cond.RadioButton1.Checked AndAlso CInt(Cond.ComboBox1.SelectedValue) = 5
        Dim isnValue As Boolean = Cond.RadioButton3.Checked AndAlso CInt(Cond.ComboBox2.SelectedValue) = 0
        Dim FromDate As Date = Cond.DTP_BGFrom.Value.Date
        Dim ToDate As Date = Cond.DTP_BGTo.Value.Date
        Dim n_from As Date = Cond.DateTimePicker1.Value
        Dim n_to As Date = Cond.DateTimePicker2.Value

        Chart.YLabel = MainForm.Default.rm.GetString("Thermo") & _
        " (" & getGroupContext("en", "ThermoUnit", My.Settings.SThermoUnit) & ")"
        Dim dt As DataTable
        Dim dt_avg As DataTable
        ' Readings are stored in tenths of a degree Celsius.
        Select Case Group
            Case 3
                Chart.XLabel = getGroupContext(Lang, "BPChartGroup", 3)
                dt = ThermoChartTable.getThermoChartScatterData1(GetData.ChartGroup.MWeek, Lang, FromDate, ToDate, n_from, n_to, IsHoliday, isnValue)
                ' Missing weekdays between two rows get empty points, so each day keeps its place.
                For idx As Integer = 0 To dt.Rows.Count - 1
                    If idx > 0 Then
                        For j As Integer = 1 To getGroupCde(Lang, "WeekDayName", dt.Rows(idx).Item("XAis").ToString) - getGroupCde(Lang, "WeekDayName", dt.Rows(idx - 1).Item("XAis").ToString) - 1
                            Chart.AddPoint(getGroupContext(Lang, "WeekDayName", getGroupCde(Lang, "WeekDayName", dt.Rows(idx - 1).Item("XAis").ToString) + j), "", 0)
                        Next
                    End If
                    Chart.AddPoint(dt.Rows(idx).Item("XAis").ToString, _
                                                 transOSDate(dt.Rows(idx).Item("MR_Date")) & " " & transOSTime(dt.Rows(idx).Item("MR_Time")), _
                                                 ThermoValueTransfer(CSng(dt.Rows(idx).Item("MR_Value1")) / 10))
                Next
                dt_avg = ThermoChartTable.getThermoChartScatterAVGData1(GetData.ChartGroup.MWeek, Lang, FromDate, ToDate, n_from, n_to, IsHoliday, isnValue)
                For idx As Integer = 0 To dt_avg.Rows.Count - 1
                    If idx > 0 Then
                        For j As Integer = 1 To getGroupCde(Lang, "WeekDayName", dt_avg.Rows(idx).Item("XAis").ToString) - getGroupCde(Lang, "WeekDayName", dt_avg.Rows(idx - 1).Item("XAis").ToString) - 1
                            Chart.AddAVGPoint(0)
                        Next
                    End If
                    Chart.AddAVGPoint(ThermoValueTransfer(CSng(dt_avg.Rows(idx).Item("MR_Avg")) / 10))
                Next

            Case 2
                Chart.XLabel = getGroupContext(Lang, "BPChartGroup", 2)
                dt = ThermoChartTable.getThermoChartScatterData1(GetData.ChartGroup.MTime, Lang, FromDate, ToDate, n_from, n_to, IsHoliday, isnValue)
                ' Missing hours between two rows get empty points labelled with the hour.
                For idx As Integer = 0 To dt.Rows.Count - 1
                    If idx > 0 Then
                        For j As Integer = 1 To CInt(dt.Rows(idx).Item("XAis")) - CInt(dt.Rows(idx - 1).Item("XAis")) - 1
                            Chart.AddPoint(CStr(CInt(dt.Rows(idx - 1).Item("XAis")) + j), "", 0)
                        Next
                    End If
                    Chart.AddPoint(dt.Rows(idx).Item("XAis").ToString, _
                                                 transOSDate(dt.Rows(idx).Item("MR_Date")) & " " & transOSTime(dt.Rows(idx).Item("MR_Time")), _
                                                 ThermoValueTransfer(CSng(dt.Rows(idx).Item("MR_Value1")) / 10))
                Next
                dt_avg = ThermoChartTable.getThermoChartScatterAVGData1(GetData.ChartGroup.MTime, Lang, FromDate, ToDate, n_from, n_to, IsHoliday, isnValue)
                For idx As Integer = 0 To dt_avg.Rows.Count - 1
                    If idx > 0 Then
                        For j As Integer = 1 To CInt(dt_avg.Rows(idx).Item("XAis")) - CInt(dt_avg.Rows(idx - 1).Item("XAis")) - 1
                            Chart.AddAVGPoint(0)
                        Next
                    End If
                    Chart.AddAVGPoint(ThermoValueTransfer(CSng(dt_avg.Rows(idx).Item("MR_Avg")) / 10))
                Next

            Case 1
                Chart.XLabel = getGroupContext(Lang, "BPChartGroup", 1)
                dt = ThermoChartTable.getThermoChartScatterData1(GetData.ChartGroup.MDate, Lang, FromDate, ToDate, n_from, n_to, IsHoliday, isnValue)
                ' Missing days between two rows get empty points labelled with the date.
                For idx As Integer = 0 To dt.Rows.Count - 1
                    If idx > 0 Then
                        For j As Integer = 1 To DateDiff(DateInterval.Day, CDate(dt.Rows(idx - 1).Item("XAis")), CDate(dt.Rows(idx).Item("XAis"))) - 1
                            Chart.AddPoint(transOSDate(DateAdd(DateInterval.Day, j, CDate(dt.Rows(idx - 1).Item("XAis")))), "", 0)
                        Next
                    End If
                    Chart.AddPoint(transOSDate(dt.Rows(idx).Item("XAis")), _
                                                 transOSDate(dt.Rows(idx).Item("MR_Date")) & " " & transOSTime(dt.Rows(idx).Item("MR_Time")), _
                                                 ThermoValueTransfer(CSng(dt.Rows(idx).Item("MR_Value1")) / 10))
                Next
                dt_avg = ThermoChartTable.getThermoChartScatterAVGData1(GetData.ChartGroup.MDate, Lang, FromDate, ToDate, n_from, n_to, IsHoliday, isnValue)
                For idx As Integer = 0 To dt_avg.Rows.Count - 1
                    If idx > 0 Then
                        For j As Integer = 1 To DateDiff(DateInterval.Day, CDate(dt_avg.Rows(idx - 1).Item("XAis")), CDate(dt_avg.Rows(idx).Item("XAis"))) - 1
                            Chart.AddAVGPoint(0)
                        Next
                    End If
                    Chart.AddAVGPoint(ThermoValueTransfer(CSng(dt_avg.Rows(idx).Item("MR_Avg")) / 10))
                Next
        End Select

        ' Grid lines every 0.5 °C or 1 °F, with a margin of 1 °C or 2 °F around the values.
        If My.Settings.SThermoUnit = 1 Then
            Chart.YUnitLabel = 0.5
            Chart.MaxyDivInteger = 10
        ElseIf My.Settings.SThermoUnit = 2 Then
            Chart.YUnitLabel = 1
            Chart.MaxyDivInteger = 5
        End If
        ' Targets are stored in degrees Celsius (the readings in tenths).
        Chart.UTarget = ThermoValueTransfer(getUserTargetFloat(UserID, TargetType.UpperThermoTarget))
        Chart.FTarget = ThermoValueTransfer(getUserTargetFloat(UserID, TargetType.LowerThermoTarget))
        Chart.DrawGraph()
    End Sub

    ''' <summary>
    ''' The combo data must be loaded before ApplyChart reads it.
    ''' </summary>
    Private Sub ThermoChartScatter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BpDataCondition1.addComboBoxData()
        BG_ScatterAVGChart1.initializeGraphSheet()
        ApplyChart()
        TT_ThermoChartScatter.SetToolTip(PB_OK, MainForm.Default.rm.GetString("Button_Query"))
    End Sub

    ''' <summary>
    ''' Focus is moved onto Label4 so the condition input being edited gives up focus before
    ''' ApplyChart reads the values.
    ''' </summary>
    Private Sub PB_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.Click
        BpDataCondition1.Label4.Focus()
        ApplyChart()
        PB_OK.Focus()
    End Sub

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
End Class
