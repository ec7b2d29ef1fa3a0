''' <summary>
''' Lists one user's blood pressure readings for the chosen dates and times of day, pressures in the
''' user's BP unit. The selected reading's date, time and note can be changed, the reading deleted,
''' or a reading entered by hand added.
''' </summary>
Public Class BPDataList
    Dim UserID As String
    Dim BPData As GetData

    Public Sub New(ByVal user As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        UserID = user
        BPData = New GetData(UserID)
    End Sub

    Private Sub BPDataList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BpDataCondition1.addComboBoxData()
        DTP_Time.Format = DateTimePickerFormat.Custom
        DTP_Time.CustomFormat = getOSTimeFormat()
        Dim unit As String = " (" & getGroupContext("en", "BPUnit", My.Settings.SBPUnit) & ")"
        Label1.Text = MainForm.rm.GetString("BGDataList_DataGridView_Date")
        Label2.Text = MainForm.rm.GetString("BGDataList_DataGridView_Time")
        Label3.Text = MainForm.rm.GetString("DataGridView_Sys") & unit
        Label4.Text = MainForm.rm.GetString("DataGridView_Dia") & unit
        Label5.Text = MainForm.rm.GetString("DataGridView_Pulse")
        Label6.Text = MainForm.rm.GetString("Note")
        BT_Add.Text = MainForm.rm.GetString("Button_Add")
        BT_Save.Text = MainForm.rm.GetString("Button_Save")
        BT_Delete.Text = MainForm.rm.GetString("Button_Delete")
        TT_BPDataList.SetToolTip(PB_OK, MainForm.rm.GetString("Button_Query"))
        ShowData()
    End Sub

    ''' <summary>
    ''' Reads the readings for the conditions, as BPPrintReport does: time range code 5 with
    ''' RadioButton1 means all dates, RadioButton3 with code 0 all times of day. Systolic and
    ''' diastolic are shown in the user's unit, rounded by the meter's rule.
    ''' </summary>
    Private Sub ShowData()
        Dim ifAllDate As Boolean = BpDataCondition1.RadioButton1.Checked AndAlso CInt(BpDataCondition1.ComboBox1.SelectedValue) = 5
        Dim ifAllTime As Boolean = BpDataCondition1.RadioButton3.Checked AndAlso CInt(BpDataCondition1.ComboBox2.SelectedValue) = 0
        Dim dt As DataTable = BPData.getBPData(BpDataCondition1.DTP_BGFrom.Value.Date, BpDataCondition1.DTP_BGTo.Value.Date, _
                                               BpDataCondition1.DateTimePicker1.Value, BpDataCondition1.DateTimePicker2.Value, ifAllDate, ifAllTime)
        If dt Is Nothing Then Return
        dt.Columns.Add("Sys", GetType(String))
        dt.Columns.Add("Dia", GetType(String))
        For Each dr As DataRow In dt.Rows
            Dim round As Boolean = getRoundStatus(dr("MR_MProjCode").ToString)
            dr("Sys") = chFormValue_BP(CSng(dr("MR_Value1")), round).ToString
            dr("Dia") = chFormValue_BP(CSng(dr("MR_Value2")), round).ToString
        Next
        ' Systolic and diastolic come before the pulse.
        dt.Columns("Sys").SetOrdinal(dt.Columns("MR_Value3").Ordinal)
        dt.Columns("Dia").SetOrdinal(dt.Columns("MR_Value3").Ordinal)
        DGView1.DataSource = dt
        For Each col As String In New String() {"MR_AutoID", "MR_UserID", "MR_Value1", "MR_Value2", "MR_MProjCode"}
            DGView1.Columns(col).Visible = False
        Next
        DGView1.Columns("MR_Date").HeaderText = Label1.Text
        DGView1.Columns("MR_Date").DefaultCellStyle.Format = getOSDateFormat()
        DGView1.Columns("MR_Date").DefaultCellStyle.FormatProvider = MainForm.OriginalCulture
        DGView1.Columns("MR_Time").HeaderText = Label2.Text
        DGView1.Columns("MR_Time").DefaultCellStyle.Format = getOSTimeFormat()
        DGView1.Columns("MR_Time").DefaultCellStyle.FormatProvider = MainForm.OriginalCulture
        DGView1.Columns("Sys").HeaderText = Label3.Text
        DGView1.Columns("Dia").HeaderText = Label4.Text
        DGView1.Columns("MR_Value3").HeaderText = Label5.Text
        DGView1.Columns("MR_Note").HeaderText = Label6.Text
        DGView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
    End Sub

    ''' <summary>
    ''' The selected reading goes into the editors below the list.
    ''' </summary>
    Private Sub DGView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGView1.SelectionChanged
        If DGView1.CurrentRow Is Nothing Then Return
        Dim row As DataGridViewRow = DGView1.CurrentRow
        DTP_Date.Value = CDate(row.Cells("MR_Date").Value)
        DTP_Time.Value = CDate(row.Cells("MR_Time").Value)
        TB_Sys.Text = row.Cells("Sys").Value.ToString
        TB_Dia.Text = row.Cells("Dia").Value.ToString
        TB_Pulse.Text = row.Cells("MR_Value3").Value.ToString
        TB_Note.Text = row.Cells("MR_Note").Value.ToString
    End Sub

    ''' <summary>
    ''' MR_Time keeps the reading's date with the time of day, as the download stores it.
    ''' </summary>
    Private Function ReadingTime() As Date
        Return DTP_Date.Value.Date.AddHours(DTP_Time.Value.Hour).AddMinutes(DTP_Time.Value.Minute)
    End Function

    ''' <summary>
    ''' Changes date, time and note of the selected reading; its values stay.
    ''' </summary>
    Private Sub BT_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Save.Click
        If DGView1.CurrentRow Is Nothing Then Return
        Dim Command As New OleDb.OleDbCommand
        Command.Parameters.AddWithValue("@MR_UserID", UserID)
        Command.Parameters.AddWithValue("@MR_Date", DTP_Date.Value.Date)
        Command.Parameters.AddWithValue("@MR_Time", ReadingTime())
        Command.Parameters.AddWithValue("@MR_Note", TB_Note.Text)
        Command.Parameters.AddWithValue("@MR_AutoID", CInt(DGView1.CurrentRow.Cells("MR_AutoID").Value))
        BPData.EditBPData(Command.Parameters)
        ShowData()
    End Sub

    ''' <summary>
    ''' Adds a reading entered in the user's unit; pressures are stored in whole mmHg (kPa times
    ''' 7.5).
    ''' </summary>
    Private Sub BT_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Add.Click
        If Not (IsNumeric(TB_Sys.Text) AndAlso IsNumeric(TB_Dia.Text) AndAlso IsNumeric(TB_Pulse.Text)) Then
            MsgBox(MainForm.rm.GetString("Msg_NotEmpty"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Return
        End If
        Dim factor As Single = If(My.Settings.SBPUnit = 2, 7.5!, 1)
        Dim Command As New OleDb.OleDbCommand
        Command.Parameters.AddWithValue("@MR_UserID", UserID)
        Command.Parameters.AddWithValue("@MR_Date", DTP_Date.Value.Date)
        Command.Parameters.AddWithValue("@MR_Time", ReadingTime())
        Command.Parameters.AddWithValue("@MR_Type", 2)
        Command.Parameters.AddWithValue("@MR_Value1", CInt(CSng(TB_Sys.Text) * factor))
        Command.Parameters.AddWithValue("@MR_Value2", CInt(CSng(TB_Dia.Text) * factor))
        Command.Parameters.AddWithValue("@MR_Value3", CInt(TB_Pulse.Text))
        Command.Parameters.AddWithValue("@MR_Note", TB_Note.Text)
        BPData.AddBPData(Command.Parameters)
        ShowData()
    End Sub

    Private Sub BT_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Delete.Click
        If DGView1.CurrentRow Is Nothing Then Return
        If MsgBox(MainForm.rm.GetString("Msg_DelData"), MsgBoxStyle.YesNo, MainForm.rm.GetString("FormTitle")) = MsgBoxResult.Yes Then
            BPData.delBGData(CInt(DGView1.CurrentRow.Cells("MR_AutoID").Value))
            ShowData()
        End If
    End Sub

    ''' <summary>
    ''' Focus leaves the condition inputs before their values are read.
    ''' </summary>
    Private Sub PB_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.Click
        BpDataCondition1.Label4.Focus()
        ShowData()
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
