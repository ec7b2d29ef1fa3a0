''' <summary>
''' The blood pressure and thermometer pages' query conditions: a time range (RadioButton1 with
''' ComboBox1, code 5 = all dates) or a date span (RadioButton2 with DTP_BGFrom and DTP_BGTo), and
''' the time of day: all times (RadioButton3 with ComboBox2, code 0) or a span (RadioButton4 with
''' DateTimePicker1 and DateTimePicker2). The chart pages (ConditionType Chart) also show the chart
''' grouping in BpChartGroupComboBox1.
''' </summary>
Public Class BPDataCondition

    Public Enum DataConditionType
        DataList
        Chart
    End Enum

    Private mConditionType As DataConditionType

    Public Property ConditionType As DataConditionType
        Get
            Return mConditionType
        End Get
        Set(ByVal value As DataConditionType)
            mConditionType = value
            BpChartGroupComboBox1.Visible = (value = DataConditionType.Chart)
            Label5.Visible = BpChartGroupComboBox1.Visible
        End Set
    End Property

    Public Sub addComboBoxData()
        Dim Lang As String = getGroupContext("en", "Language", My.Settings.SLang)
        Dim GD As New GetData
        ComboBox1.DataSource = GD.getTimeRangeItem(Lang, 1)
        ComboBox1.DisplayMember = "LI_Context"
        ComboBox1.ValueMember = "LI_Cde"
        ComboBox2.DataSource = GD.getSlotItem(Lang, 1).Select("LI_Cde = 0").CopyToDataTable
        ComboBox2.DisplayMember = "LI_Context"
        ComboBox2.ValueMember = "LI_Cde"
        BpChartGroupComboBox1.addBPChartGroupData()
        RadioButton1.Text = MainForm.rm.GetString("RRange")
        RadioButton2.Text = MainForm.rm.GetString("BGDataList_DataGridView_Date")
        RadioButton3.Text = MainForm.rm.GetString("RAll")
        Label4.Text = MainForm.rm.GetString("DownLoad_DataGridView_Time")
        Label5.Text = MainForm.rm.GetString("Condition_CharGroup")
        DateTimePicker1.Value = Date.Today
        DateTimePicker2.Value = Date.Today.AddDays(1).AddSeconds(-1)
        setTimeRange(ComboBox1, DTP_BGFrom, DTP_BGTo)
    End Sub

    Private Sub ComboBox1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectionChangeCommitted
        RadioButton1.Checked = True
        setTimeRange(ComboBox1, DTP_BGFrom, DTP_BGTo)
    End Sub

    Private Sub DTP_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTP_BGFrom.CloseUp, DTP_BGTo.CloseUp
        RadioButton2.Checked = True
    End Sub

    Private Sub DateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged, DateTimePicker2.ValueChanged
        RadioButton4.Checked = DateTimePicker1.Focused OrElse DateTimePicker2.Focused OrElse RadioButton4.Checked
    End Sub

End Class
