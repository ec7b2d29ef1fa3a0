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
        Dim ifAllDate As Boolean = Cond.RadioButton1.Checked AndAlso CInt(Cond.ComboBox1.SelectedValue) = 5
        Dim ifAllTime As Boolean = Cond.RadioButton3.Checked AndAlso CInt(Cond.ComboBox2.SelectedValue) = 0
        Dim FromDate As Date = Cond.DTP_BGFrom.Value.Date
        Dim ToDate As Date = Cond.DTP_BGTo.Value.Date
        Dim n_from As Date = Cond.DateTimePicker1.Value
        Dim n_to As Date = Cond.DateTimePicker2.Value

        Chart.YLabel = MainForm.Default.rm.GetString("Thermo") & _
        " (" & getGroupContext("en", "ThermoUnit", My.Settings.SThermoUnit) & ")"
        ' Readings are stored in tenths of a degree Celsius.
        If Group >= 1 AndAlso Group <= 3 Then
            Dim ChartGroup As GetData.ChartGroup = CType(Group - 1, GetData.ChartGroup)
            Chart.XLabel = getGroupContext(Lang, "BPChartGroup", Group)
            BGChartScatter.AddGroupPoints(Chart, ChartGroup, Lang, _
                ThermoChartTable.getThermoChartScatterData1(ChartGroup, Lang, FromDate, ToDate, n_from, n_to, ifAllDate, ifAllTime), _
                Function(r) ThermoValueTransfer(CSng(r.Item("MR_Value1")) / 10), _
                ThermoChartTable.getThermoChartScatterAVGData1(ChartGroup, Lang, FromDate, ToDate, n_from, n_to, ifAllDate, ifAllTime), _
                Function(r) ThermoValueTransfer(CSng(r.Item("MR_Avg")) / 10))
        End If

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
