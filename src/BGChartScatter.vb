''' <summary>
''' Plots one user's glucose readings and their averages per group (date, time, weekday or slot) as
''' a scatter chart over the user's target band, in the user's BG unit.
''' </summary>
Public Class BGChartScatter
    Private UserID As String
    Private BGChartTable As GetData
    ''' <summary>
    ''' Read once when the control is built, as on the other pages.
    ''' </summary>
    Dim Lang As String = getGroupContext("en", "Language", My.Settings.SLang)

    Public Sub New(ByVal user As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        UserID = user
        BGChartTable = New GetData(UserID)
    End Sub

    Private Sub BGChartScatter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BgDataCondition1.addComboBoxData()
        ChartGroupComboBox1.addChartGroupData()
        Label1.Text = MainForm.rm.GetString("Condition_CharGroup")
        TT_BGChartScatter.SetToolTip(PB_OK, MainForm.rm.GetString("Button_Query"))
        ApplyChart()
    End Sub

    ''' <summary>
    ''' Reads the conditions as BGPrintReport.getChart does (chart group 1 date, 2 time, 3 weekday,
    ''' 4 slot, any other date) and draws the readings, the averages and the target band.
    ''' </summary>
    Private Sub ApplyChart()
        Cursor = Cursors.WaitCursor
        Dim ifAll As Boolean = CInt(BgDataCondition1.ComboBox1.SelectedValue) = 5 AndAlso BgDataCondition1.RadioButton1.Checked
        Dim FromDate As Date = BgDataCondition1.DTP_BGFrom.Value.Date
        Dim ToDate As Date = BgDataCondition1.DTP_BGTo.Value.Date
        Dim slot As Short = CShort(BgDataCondition1.SlotComboBox1.ComboBox1.SelectedValue)
        Dim code As Integer = CInt(ChartGroupComboBox1.ComboBox1.SelectedValue)
        Dim Group As GetData.ChartGroup = If(code >= 2 AndAlso code <= 4, CType(code - 1, GetData.ChartGroup), GetData.ChartGroup.MDate)

        BG_ScatterAVGChart1.clearData()
        BG_ScatterAVGChart1.YLabel = MainForm.rm.GetString("BG") & " (" & getGroupContext(Lang, "BGUnit", My.Settings.SBGUnit) & ")"
        BG_ScatterAVGChart1.XLabel = getGroupContext(Lang, "chartgroup", Group + 1)
        BG_ScatterAVGChart1.BGLegend = MainForm.rm.GetString("BG")
        BG_ScatterAVGChart1.BGAVGLegend = MainForm.rm.GetString("RAVG") & "(" & MainForm.rm.GetString("BG") & ")"
        BG_ScatterAVGChart1.ShowLegend = True
        BG_ScatterAVGChart1.PicColor = Color.LightBlue
        BG_ScatterAVGChart1.TargetColor = Color.Moccasin
        BG_ScatterAVGChart1.PointSize = 2
        BG_ScatterAVGChart1.PointSize2 = 3

        AddGroupPoints(BG_ScatterAVGChart1, Group, Lang, _
                       BGChartTable.getBGChartScatterData1(Group, FromDate, ToDate, Lang, slot, ifAll), _
                       Function(r) chFormValue_BG(CSng(r.Item("MR_Value1")), getRoundStatus(r.Item("MR_MProjCode").ToString)), _
                       BGChartTable.getBGChartScatterAVGData1(Group, FromDate, ToDate, Lang, slot, ifAll), _
                       Function(r) CSng(r.Item("MR_Avg")))

        If My.Settings.SBGUnit = 1 Then
            BG_ScatterAVGChart1.YUnitLabel = 20
            BG_ScatterAVGChart1.MaxyDivInteger = 1
        ElseIf My.Settings.SBGUnit = 2 Then
            BG_ScatterAVGChart1.YUnitLabel = 1
            BG_ScatterAVGChart1.MaxyDivInteger = 18
        End If
        BG_ScatterAVGChart1.UTarget = chFormValue_BG(getUserTarget(UserID, TargetType.UpperTarget))
        BG_ScatterAVGChart1.FTarget = chFormValue_BG(getUserTarget(UserID, TargetType.LowerTarget))
        BG_ScatterAVGChart1.DrawGraph()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds the readings of dt and the averages of dt_avg to Chart, each point labelled with its
    ''' group. Groups skipped between two rows keep their place with an empty point (and a 0
    ''' average), as in BGPrintReport.getChart, so each average stays over its readings. The
    ''' thermometer chart plots through here as well.
    ''' </summary>
    Friend Shared Sub AddGroupPoints(ByVal Chart As ChartBox.BG_ScatterAVGChart, ByVal Group As GetData.ChartGroup, ByVal Lang As String, _
                                     ByVal dt As DataTable, ByVal Value As Func(Of DataRow, Single), _
                                     ByVal dt_avg As DataTable, ByVal AVGValue As Func(Of DataRow, Single))
        Dim last, x As Integer
        For idx As Integer = 0 To dt.Rows.Count - 1
            x = XCode(Group, Lang, dt.Rows(idx).Item("XAis"))
            If idx > 0 Then
                For j As Integer = last + 1 To x - 1
                    Chart.AddPoint(XText(Group, Lang, j), "", 0)
                Next
            End If
            Chart.AddPoint(XText(Group, Lang, x), transOSDate(dt.Rows(idx).Item("MR_Date")) & " " & transOSTime(dt.Rows(idx).Item("MR_Time")), Value(dt.Rows(idx)))
            last = x
        Next
        For idx As Integer = 0 To dt_avg.Rows.Count - 1
            x = XCode(Group, Lang, dt_avg.Rows(idx).Item("XAis"))
            If idx > 0 Then
                For j As Integer = last + 1 To x - 1
                    Chart.AddAVGPoint(0)
                Next
            End If
            Chart.AddAVGPoint(AVGValue(dt_avg.Rows(idx)))
            last = x
        Next
    End Sub

    ''' <summary>
    ''' A group key as a number counting the chart's places: days, hours, weekday or slot codes.
    ''' </summary>
    Private Shared Function XCode(ByVal Group As GetData.ChartGroup, ByVal Lang As String, ByVal XAis As Object) As Integer
        Select Case Group
            Case GetData.ChartGroup.MDate
                Return CInt(CDate(XAis).Date.ToOADate)
            Case GetData.ChartGroup.MTime
                Return CInt(XAis)
            Case GetData.ChartGroup.MWeek
                Return getGroupCde(Lang, "WeekDayName", XAis.ToString)
        End Select
        Return getGroupCde(Lang, "slot", XAis.ToString)
    End Function

    Private Shared Function XText(ByVal Group As GetData.ChartGroup, ByVal Lang As String, ByVal Code As Integer) As String
        Select Case Group
            Case GetData.ChartGroup.MDate
                Return transOSDate(Date.FromOADate(Code))
            Case GetData.ChartGroup.MTime
                Return CStr(Code)
            Case GetData.ChartGroup.MWeek
                Return getGroupContext(Lang, "WeekDayName", Code)
        End Select
        Return getGroupContext(Lang, "slot", Code)
    End Function

    ''' <summary>
    ''' Focus leaves the condition inputs before ApplyChart reads them.
    ''' </summary>
    Private Sub PB_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.Click
        BgDataCondition1.Label3.Focus()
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
