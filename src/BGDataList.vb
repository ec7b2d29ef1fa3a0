''' <summary>
''' Lists one user's glucose readings for the chosen date range and slot, values in the user's BG
''' unit. The selected reading's date, time, slot and note can be changed, the reading deleted, or
''' a reading entered by hand added.
''' </summary>
Public Class BGDataList
    Dim UserID As String
    Dim BGData As GetData
    ''' <summary>
    ''' Read once when the control is built, as on the other pages.
    ''' </summary>
    Dim Lang As String = getGroupContext("en", "Language", My.Settings.SLang)

    Public Sub New(ByVal user As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        UserID = user
        BGData = New GetData(UserID)
    End Sub

    Private Sub BGDataList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BgDataCondition1.addComboBoxData()
        Dim GD As New GetData
        ' Code 0 (all slots) is left out: a reading has one slot.
        CB_Slot.DataSource = GD.getSlotItem(Lang, 2)
        CB_Slot.DisplayMember = "LI_Context"
        CB_Slot.ValueMember = "LI_Cde"
        ' The meal markers a meter writes into the note; other text can be typed.
        CB_Note.Items.AddRange(New Object() {MainForm.rm.GetString("Gen"), MainForm.rm.GetString("AC"), MainForm.rm.GetString("PC")})
        DTP_Time.Format = DateTimePickerFormat.Custom
        DTP_Time.CustomFormat = getOSTimeFormat()
        Label1.Text = MainForm.rm.GetString("BGDataList_DataGridView_Date")
        Label2.Text = MainForm.rm.GetString("BGDataList_DataGridView_Time")
        Label3.Text = MainForm.rm.GetString("BGDataList_DataGridView_Slot")
        Label4.Text = MainForm.rm.GetString("BGDataList_DataGridView_Value") & " (" & getGroupContext(Lang, "BGUnit", My.Settings.SBGUnit) & ")"
        Label5.Text = MainForm.rm.GetString("Note")
        BT_Add.Text = MainForm.rm.GetString("Button_Add")
        BT_Save.Text = MainForm.rm.GetString("Button_Save")
        BT_Delete.Text = MainForm.rm.GetString("Button_Delete")
        TT_BGDataList.SetToolTip(PB_OK, MainForm.rm.GetString("Button_Query"))
        ShowData()
    End Sub

    ''' <summary>
    ''' Reads the readings for the conditions, as BGPrintReport does: time range code 5 with
    ''' RadioButton1 means all dates, slot 0 all slots. Values are shown through setBGDisplay (LO,
    ''' HI or the value in the user's unit).
    ''' </summary>
    Private Sub ShowData()
        Dim ifAll As Boolean = CInt(BgDataCondition1.ComboBox1.SelectedValue) = 5 AndAlso BgDataCondition1.RadioButton1.Checked
        Dim slot As Short = CShort(BgDataCondition1.SlotComboBox1.ComboBox1.SelectedValue)
        Dim dt As DataTable = BGData.getBGData(BgDataCondition1.DTP_BGFrom.Value.Date, BgDataCondition1.DTP_BGTo.Value.Date, slot, Lang, ifAll)
        If dt Is Nothing Then Return
        dt.Columns.Add("BGValue", GetType(String)).SetOrdinal(dt.Columns("MR_Note").Ordinal)
        For Each dr As DataRow In dt.Rows
            dr("BGValue") = setBGDisplay(CSng(dr("MR_Value1")), True)
        Next
        DGView1.DataSource = dt
        For Each col As String In New String() {"MR_AutoID", "MR_Slot", "MR_Value1"}
            DGView1.Columns(col).Visible = False
        Next
        DGView1.Columns("MR_Date").HeaderText = Label1.Text
        DGView1.Columns("MR_Date").DefaultCellStyle.Format = getOSDateFormat()
        DGView1.Columns("MR_Date").DefaultCellStyle.FormatProvider = MainForm.OriginalCulture
        DGView1.Columns("MR_Time").HeaderText = Label2.Text
        DGView1.Columns("MR_Time").DefaultCellStyle.Format = getOSTimeFormat()
        DGView1.Columns("MR_Time").DefaultCellStyle.FormatProvider = MainForm.OriginalCulture
        DGView1.Columns("LI_Context").HeaderText = Label3.Text
        DGView1.Columns("BGValue").HeaderText = Label4.Text
        DGView1.Columns("MR_Note").HeaderText = Label5.Text
    End Sub

    ''' <summary>
    ''' The selected reading goes into the editors below the list.
    ''' </summary>
    Private Sub DGView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGView1.SelectionChanged
        If DGView1.CurrentRow Is Nothing Then Return
        Dim row As DataGridViewRow = DGView1.CurrentRow
        DTP_Date.Value = CDate(row.Cells("MR_Date").Value)
        DTP_Time.Value = CDate(row.Cells("MR_Time").Value)
        CB_Slot.SelectedValue = row.Cells("MR_Slot").Value
        TB_Value.Text = row.Cells("BGValue").Value.ToString
        CB_Note.Text = row.Cells("MR_Note").Value.ToString
    End Sub

    ''' <summary>
    ''' MR_Time keeps the reading's date with the time of day, as the download stores it.
    ''' </summary>
    Private Function ReadingTime() As Date
        Return DTP_Date.Value.Date.AddHours(DTP_Time.Value.Hour).AddMinutes(DTP_Time.Value.Minute)
    End Function

    ''' <summary>
    ''' Changes date, time, slot and note of the selected reading; its value stays.
    ''' </summary>
    Private Sub BT_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Save.Click
        If DGView1.CurrentRow Is Nothing Then Return
        Dim Command As New OleDb.OleDbCommand
        Command.Parameters.AddWithValue("@MR_Date", DTP_Date.Value.Date)
        Command.Parameters.AddWithValue("@MR_Time", ReadingTime())
        Command.Parameters.AddWithValue("@MR_Slot", CInt(CB_Slot.SelectedValue))
        Command.Parameters.AddWithValue("@MR_Note", CB_Note.Text)
        BGData.EditGBData(CInt(DGView1.CurrentRow.Cells("MR_AutoID").Value), Command.Parameters)
        ShowData()
    End Sub

    ''' <summary>
    ''' Adds a reading entered in the user's unit; it is stored in mg/dL (mmol/L times 18).
    ''' </summary>
    Private Sub BT_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Add.Click
        If Not IsNumeric(TB_Value.Text) Then
            MsgBox(MainForm.rm.GetString("Msg_NotEmpty"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Return
        End If
        Dim value As Single = CSng(TB_Value.Text)
        If My.Settings.SBGUnit = 2 Then value = value * 18
        Dim Command As New OleDb.OleDbCommand
        Command.Parameters.AddWithValue("@MR_Date", DTP_Date.Value.Date)
        Command.Parameters.AddWithValue("@MR_Time", ReadingTime())
        Command.Parameters.AddWithValue("@MR_Slot", CInt(CB_Slot.SelectedValue))
        Command.Parameters.AddWithValue("@MR_Value1", value)
        Command.Parameters.AddWithValue("@MR_Note", CB_Note.Text)
        BGData.AddGBData(UserID, Command.Parameters)
        ShowData()
    End Sub

    Private Sub BT_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Delete.Click
        If DGView1.CurrentRow Is Nothing Then Return
        If MsgBox(MainForm.rm.GetString("Msg_DelData"), MsgBoxStyle.YesNo, MainForm.rm.GetString("FormTitle")) = MsgBoxResult.Yes Then
            BGData.delBGData(CInt(DGView1.CurrentRow.Cells("MR_AutoID").Value))
            ShowData()
        End If
    End Sub

    ''' <summary>
    ''' Focus leaves the condition inputs before their values are read.
    ''' </summary>
    Private Sub PB_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_OK.Click
        BgDataCondition1.Label3.Focus()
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
