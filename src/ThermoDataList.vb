''' <summary>
''' The user's temperature readings for the chosen dates and times of day, in the user's
''' thermometer unit. The chosen reading's date, time and note can be changed, or the reading
''' deleted.
''' </summary>
Public Class ThermoDataList
    Private UserID As String
    Private ThermoTable As GetData
    Public Sub New(ByVal user As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        UserID = user
        ThermoTable = New GetData(UserID)
    End Sub

    Private Sub ThermoDataList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BpDataCondition1.addComboBoxData()
        setDateTimePickerFormat(DTP_Edit)
        Label1.Text = MainForm.rm.GetString("BGDataList_DataGridView_Date")
        Label2.Text = MainForm.rm.GetString("Note")
        BT_Save.Text = MainForm.rm.GetString("Button_Save")
        BT_Delete.Text = MainForm.rm.GetString("Button_Delete")
        TT_ThermoDataList.SetToolTip(PB_OK, MainForm.rm.GetString("Button_Query"))
        ShowData()
    End Sub

    ''' <summary>
    ''' Reads the readings for the conditions, newest first, and shows them with the value in the
    ''' user's unit (stored in tenths of a degree Celsius).
    ''' </summary>
    Private Sub ShowData()
        Cursor = Cursors.WaitCursor
        ' All dates when RadioButton1 is checked with range code 5, all times when RadioButton3 is
        ' checked with code 0, as on the chart.
        Dim ifAllDate As Boolean = BpDataCondition1.RadioButton1.Checked AndAlso CInt(BpDataCondition1.ComboBox1.SelectedValue) = 5
        Dim ifAllTime As Boolean = BpDataCondition1.RadioButton3.Checked AndAlso CInt(BpDataCondition1.ComboBox2.SelectedValue) = 0
        Dim dt As DataTable = ThermoTable.getThermoData(BpDataCondition1.DTP_BGFrom.Value.Date, BpDataCondition1.DTP_BGTo.Value.Date, _
                                                        BpDataCondition1.DateTimePicker1.Value, BpDataCondition1.DateTimePicker2.Value, ifAllDate, ifAllTime)
        dt.Columns.Add("Value", Type.GetType("System.String"))
        For Each row As DataRow In dt.Rows
            row.Item("Value") = ThermoValueTransfer(CSng(row.Item("MR_Value1")) / 10).ToString("0.0")
        Next
        DGView1.DataSource = dt
        DGView1.Columns("Value").DisplayIndex = 3
        DGView1.Columns("MR_AutoID").Visible = False
        DGView1.Columns("MR_UserID").Visible = False
        DGView1.Columns("MR_Value1").Visible = False
        DGView1.Columns("MR_Date").HeaderText = MainForm.rm.GetString("BGDataList_DataGridView_Date")
        DGView1.Columns("MR_Time").HeaderText = MainForm.rm.GetString("BGDataList_DataGridView_Time")
        DGView1.Columns("Value").HeaderText = MainForm.rm.GetString("Thermo") & " (" & getGroupContext("en", "ThermoUnit", My.Settings.SThermoUnit) & ")"
        DGView1.Columns("MR_Note").HeaderText = MainForm.rm.GetString("Note")
        DGView1.Columns("MR_Date").DefaultCellStyle.Format = getOSDateFormat()
        DGView1.Columns("MR_Time").DefaultCellStyle.Format = getOSTimeFormat()
        DGView1.Columns("MR_Date").DefaultCellStyle.FormatProvider = MainForm.OriginalCulture
        DGView1.Columns("MR_Time").DefaultCellStyle.FormatProvider = MainForm.OriginalCulture
        DGView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        BT_Save.Enabled = dt.Rows.Count > 0
        BT_Delete.Enabled = dt.Rows.Count > 0
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The chosen reading's date and time (MR_Date's day with MR_Time's time of day) and note go
    ''' into the edit fields.
    ''' </summary>
    Private Sub DGView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGView1.SelectionChanged
        If DGView1.CurrentRow Is Nothing Then Return
        Dim row As DataRowView = DGView1.CurrentRow.DataBoundItem
        DTP_Edit.Value = CDate(row.Item("MR_Date")).Date.Add(CDate(row.Item("MR_Time")).TimeOfDay)
        TB_Note.Text = row.Item("MR_Note").ToString
    End Sub

    Private Sub PB_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.Click
        BpDataCondition1.Label4.Focus()
        ShowData()
        PB_OK.Focus()
    End Sub

    ''' <summary>
    ''' MR_Time is written as the full date and time, as a download stores it.
    ''' </summary>
    Private Sub BT_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Save.Click
        If DGView1.CurrentRow Is Nothing Then Return
        Dim Para As New System.Data.OleDb.OleDbCommand
        Para.Parameters.AddWithValue("@MR_Date", DTP_Edit.Value.Date)
        Para.Parameters.AddWithValue("@MR_Time", DTP_Edit.Value)
        Para.Parameters.AddWithValue("@MR_Note", TB_Note.Text)
        ThermoTable.EditThermoData(CInt(DGView1.CurrentRow.Cells("MR_AutoID").Value), Para.Parameters)
        ShowData()
    End Sub

    Private Sub BT_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Delete.Click
        If DGView1.CurrentRow Is Nothing Then Return
        If MsgBox(MainForm.rm.GetString("Msg_DelData"), MsgBoxStyle.YesNo, MainForm.rm.GetString("FormTitle")) = MsgBoxResult.Yes Then
            ThermoTable.delBGData(CInt(DGView1.CurrentRow.Cells("MR_AutoID").Value))
            ShowData()
        End If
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
