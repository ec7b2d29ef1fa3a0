''' <summary>
''' The glucose pages' query conditions: a time range (RadioButton1 with ComboBox1, code 5 = all
''' dates) or a date span (RadioButton2 with DTP_BGFrom and DTP_BGTo), and a slot (SlotComboBox1,
''' code 0 = all slots).
''' </summary>
Public Class BGDataCondition

    Public Enum DataConditionType
        DataList
        Chart
    End Enum

    Public Property ConditionType As DataConditionType

    Public Sub addComboBoxData()
        Dim Lang As String = getGroupContext("en", "Language", My.Settings.SLang)
        Dim GD As New GetData
        ComboBox1.DataSource = GD.getTimeRangeItem(Lang, 1)
        ComboBox1.DisplayMember = "LI_Context"
        ComboBox1.ValueMember = "LI_Cde"
        SlotComboBox1.ComboBox1.DataSource = GD.getSlotItem(Lang, 1)
        SlotComboBox1.ComboBox1.DisplayMember = "LI_Context"
        SlotComboBox1.ComboBox1.ValueMember = "LI_Cde"
        RadioButton1.Text = MainForm.rm.GetString("RRange")
        RadioButton2.Text = MainForm.rm.GetString("BGDataList_DataGridView_Date")
        Label3.Text = MainForm.rm.GetString("BGDataList_DataGridView_Slot")
        setTimeRange(ComboBox1, DTP_BGFrom, DTP_BGTo)
    End Sub

    Private Sub ComboBox1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectionChangeCommitted
        RadioButton1.Checked = True
        setTimeRange(ComboBox1, DTP_BGFrom, DTP_BGTo)
    End Sub

    Private Sub DTP_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTP_BGFrom.CloseUp, DTP_BGTo.CloseUp
        RadioButton2.Checked = True
    End Sub

End Class
