''' <summary>
''' A screen where the user chooses filters, a chart grouping and a report name. It then builds the
''' temperature report with a chart, a reading list, profile details and statistics.
''' </summary>
Public Class ThermoPrintReport
    ''' <summary>
    ''' The user whose readings, profile values and targets this report shows; it is handed to
    ''' DrawThermoChart, to GetData and to every getUserData and getUserTargetFloat call.
    ''' </summary>
    Private UserID As String
    ''' <summary>
    ''' Language code used for the report-name list, the weight unit text and the chart; the height
    ''' and temperature unit texts are looked up with "en" instead.
    ''' </summary>
    Private Lang As String
    Public Sub New(ByVal user As String)

        ' Lang is set before InitializeComponent and is used by every group lookup.
        Lang = getGroupContext("en", "Language", My.Settings.SLang)
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        UserID = user
    End Sub

    ''' <summary>
    ''' Fills the condition control and the grouping list before any button press, so that getChart
    ''' and PB_OK_Click can read and cast their SelectedValue.
    ''' </summary>
    Private Sub ThermoPrintReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BpDataCondition1.addComboBoxData()
        BpChartGroupComboBox1.addBPChartGroupData()
        Dim localGetData As New GetData
        ' The item text of ComboBox1 becomes both the chart title and the report title.
        ComboBox1.DataSource = localGetData.getLanguageItem("ThermoReportName", Lang)
        ' The shown LI_Context text is what getChart and PB_OK_Click read through ComboBox1.Text;
        ' the LI_Cde value is never read on this screen.
        ComboBox1.DisplayMember = "LI_Context"
        ComboBox1.ValueMember = "LI_Cde"
        ' All visible texts come from MainForm.rm, so they follow the resource language rather
        ' than Lang.
        Me.TT_ThermoPrintReport.SetToolTip(Me.PB_OK, MainForm.rm.GetString("Button_Query"))
        Me.Label1.Text = MainForm.rm.GetString("Report_Name")
        Me.Label2.Text = MainForm.rm.GetString("Condition_CharGroup")
    End Sub

    ''' <summary>
    ''' Builds the scatter and average chart for the current filters and grouping, as the chart page
    ''' draws it, and returns it as image bytes. On any exception it shows the message and returns
    ''' Nothing.
    ''' </summary>
    Private Function getChart() As Byte()
        ' Any failure while setting up, drawing or saving the chart lands in the Catch, so
        ' PB_OK_Click still gets a result (Nothing) and builds the report without a picture.
        Try
            Dim testGraph As New ChartBox.BG_ScatterAVGChart
            With testGraph
                ' The chart is created in code and never added to the form, so it is sized
                ' explicitly; size and both legend texts are set before initializeGraphSheet, and
                ' the title and colours after it.
                .Width = 690
                .Height = 480
                .TargetColor = Color.PeachPuff
                .BGLegend = MainForm.rm.GetString("Thermo")
                ' The average legend joins two resource texts, the average word followed by the
                ' temperature word in parentheses.
                .BGAVGLegend = MainForm.rm.GetString("RAVG") & "(" & MainForm.rm.GetString("Thermo") & ")"
                .initializeGraphSheet()
                .ShowLegend = True
                .ShowTitle = True
                .TitleHeight = 28
                .TitleBackColor = Color.Black
                .TitleFontColor = Color.White
                .TitleFontSize = 14
                ' Same text as the ReportTitle parameter, so chart title and report title always
                ' agree.
                .Title = Me.ComboBox1.Text
                .PicColor = Color.White
                .ChartColor = Color.MintCream
            End With
            ' DrawThermoChart gets the condition control itself, so it reads the same date and
            ' time filters that PB_OK_Click reads later; the grouping is the group list's selected
            ' value converted to Integer, and a failed conversion is caught below.
            ThermoChartScatter.DrawThermoChart(testGraph, Me.UserID, Me.Lang, Me.BpDataCondition1, CType(Me.BpChartGroupComboBox1.ComboBox1.SelectedValue, Integer))
            ' The returned bytes become the only cell of the Images table in PB_OK_Click.
            Return testGraph.saveGraph
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds a two-table DataSet (chart image, reading list), sets every report parameter, then
    ''' shows the report modally and disposes it; the chart, the list and the four statistics all
    ''' use the same filters, so they describe the same readings.
    ''' </summary>
    Private Sub PB_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_OK.Click
        ' Focus leaves the condition inputs before their values are read below.
        Me.BpDataCondition1.Label4.Focus()
        ' The wait cursor covers chart drawing and all queries and is reset just before the viewer
        ' opens.
        Me.Cursor = Cursors.WaitCursor

        ' "Images" stays at index 0 and "DataResult" at index 1.
        Dim DataResult As New DataSet
        ' A single-row table holding one Byte() column for the chart picture.
        DataResult.Tables.Add("Images")
        DataResult.Tables(0).Columns.Add("img", Type.GetType("System.Byte[]"))
        Dim datarow2 As DataRow = DataResult.Tables(0).NewRow
        ' CObj gives both branches the common type Object; when getChart returns Nothing the cell
        ' gets DBNull, so the row exists and the report still prints, just without the chart.
        datarow2(0) = If(CObj(getChart()), DBNull.Value)
        DataResult.Tables(0).Rows.Add(datarow2)

        ' The columns of getThermoReportData, in its order, as shown text.
        DataResult.Tables.Add("DataResult")
        DataResult.Tables(1).Columns.Add("MR_Date", Type.GetType("System.String"))
        DataResult.Tables(1).Columns.Add("MR_Time", Type.GetType("System.String"))
        DataResult.Tables(1).Columns.Add("MR_Value1", Type.GetType("System.String"))
        DataResult.Tables(1).Columns.Add("MR_Note", Type.GetType("System.String"))

        ' The same filters as the chart.
        Dim tmpThermoData As New GetData(Me.UserID)
        ' True only when RadioButton1 is checked and the date list's value is 5; the flag goes
        ' unchanged to every query below, as does ifAllTime.
        Dim ifAllDate As Boolean = Me.BpDataCondition1.RadioButton1.Checked AndAlso CType(Me.BpDataCondition1.ComboBox1.SelectedValue, Integer) = 5
        Dim ifAllTime As Boolean = Me.BpDataCondition1.RadioButton3.Checked AndAlso CType(Me.BpDataCondition1.ComboBox2.SelectedValue, Integer) = 0
        ' Only the calendar date of each picker is passed, so the range runs over whole days.
        Dim BGFrom As Date = Me.BpDataCondition1.DTP_BGFrom.Value.Date
        Dim BGTo As Date = Me.BpDataCondition1.DTP_BGTo.Value.Date
        Dim MTimeFrom As Date = Me.BpDataCondition1.DateTimePicker1.Value
        Dim MTimeTo As Date = Me.BpDataCondition1.DateTimePicker2.Value
        ' Returns the rows whose MR_Date, MR_Time, MR_Value1 and MR_Note fields are copied below;
        ' with no rows the list table stays empty and the report is still built.
        Dim dt As DataTable = tmpThermoData.getThermoReportData(BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime)

        ' Every field is turned into text here, so the report receives values already formatted
        ' for the user's settings.
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim datarow As DataRow = DataResult.Tables(1).NewRow
            datarow(0) = transOSDate(dt.Rows(i).Item("MR_Date"))
            datarow(1) = transOSTime(dt.Rows(i).Item("MR_Time"))
            ' Stored in tenths of a degree Celsius.
            datarow(2) = ThermoValueTransfer(CSng(dt.Rows(i).Item("MR_Value1")) / 10).ToString("0.0")
            ' ToString turns a DBNull note into an empty string.
            datarow(3) = dt.Rows(i).Item("MR_Note").ToString
            DataResult.Tables(1).Rows.Add(datarow)
        Next

        Dim tmpReportForm As New Report.ThermoReport
        ' The table names "Images" and "DataResult" set above are what the report definition binds
        ' to.
        tmpReportForm.SetDataSource(DataResult)
        tmpReportForm.SetParameterValue("ReportTitle", Me.ComboBox1.Text)
        tmpReportForm.SetParameterValue("UserName", getUserData(Me.UserID, UserDataType.Name))
        tmpReportForm.SetParameterValue("Birthday", transOSDate(getUserData(Me.UserID, UserDataType.Birthdat)))
        tmpReportForm.SetParameterValue("Sex", getUserData(Me.UserID, UserDataType.Sex))
        ' SHeightUnit 1 prints the cm value with its unit text, 2 prints feet and inches from
        ' UP_Height1 and UP_Height2 (e.g. 5 and 6.9); any other value leaves Height unset.
        If My.Settings.SHeightUnit = 1 Then
            tmpReportForm.SetParameterValue("Height", Round4To5(CSng(getUserData(Me.UserID, UserDataType.Height))).ToString & " " & getGroupContext("en", "HeightUnit", My.Settings.SHeightUnit))
        ElseIf My.Settings.SHeightUnit = 2 Then
            tmpReportForm.SetParameterValue("Height", Round4To5(CSng(getUserData(Me.UserID, UserDataType.Height1))).ToString & MainForm.rm.GetString("UserProfile_feet") & Round4To5(CSng(getUserData(Me.UserID, UserDataType.Height2))).ToString & MainForm.rm.GetString("UserProfile_inch"))
        End If
        ' The stored kg value is converted by chFormValue_Weight to the chosen weight unit before
        ' rounding, and the unit text comes from Lang.
        tmpReportForm.SetParameterValue("Weight", Round4To5(chFormValue_Weight(CSng(getUserData(Me.UserID, UserDataType.Weight)))).ToString & " " & getGroupContext(Me.Lang, "WeightUnit", My.Settings.SWeightUnit))
        ' Targets are stored in degrees Celsius; the statistics compare them with the readings in
        ' whole tenths.
        Dim UThermoTarget As Single = CSng(Math.Round(getUserTargetFloat(Me.UserID, TargetType.UpperThermoTarget) * 10))
        Dim LThermoTarget As Single = CSng(Math.Round(getUserTargetFloat(Me.UserID, TargetType.LowerThermoTarget) * 10))
        ' Dividing back by 10 gives degrees again (360 to 36.0), which ThermoValueTransfer
        ' converts exactly as it converts each reading.
        tmpReportForm.SetParameterValue("LTraget", ThermoValueTransfer(LThermoTarget / 10).ToString)
        tmpReportForm.SetParameterValue("UTraget", ThermoValueTransfer(UThermoTarget / 10).ToString)
        tmpReportForm.SetParameterValue("Thermo_Unit", getGroupContext("en", "ThermoUnit", My.Settings.SThermoUnit))
        ' Both the unit text and its numeric setting are passed; the report receives the number as
        ' well as the text.
        tmpReportForm.SetParameterValue("Thermo_UnitType", My.Settings.SThermoUnit)

        ' Statistics 1 all, 2 above, 3 within, 4 below the targets (getThermoReportSTData: a zero
        ' threshold leaves that side open).
        Dim Limits(,) As Single = {{0, 0}, {UThermoTarget, 0}, {UThermoTarget, LThermoTarget}, {0, LThermoTarget}}
        For n As Integer = 1 To 4
            Dim DtData As DataTable = tmpThermoData.getThermoReportSTData(BGFrom, BGTo, MTimeFrom, MTimeTo, ifAllDate, ifAllTime, Limits(n - 1, 0), Limits(n - 1, 1))
            ' The statistics query is read as one summary row with VCOU, VAVG, VMAX, VMIN and VSD.
            Dim row As DataRow = DtData.Rows(0)
            ' The count is passed as stored, with no unit conversion.
            tmpReportForm.SetParameterValue("T_N" & n, row.Item("VCOU"))
            ' With no reading every value is 0, shown as 0 whatever the unit.
            If CInt(row.Item("VCOU")) = 0 Then
                For Each item As String In New String() {"T_AVG", "T_Max", "T_Min", "T_SD"}
                    tmpReportForm.SetParameterValue(item & n, 0)
                Next
                Continue For
            End If
            ' Average, maximum and minimum use the same divide-by-10 and unit conversion as the
            ' reading list, so they match it.
            tmpReportForm.SetParameterValue("T_AVG" & n, ThermoValueTransfer(CSng(row.Item("VAVG")) / 10))
            tmpReportForm.SetParameterValue("T_Max" & n, ThermoValueTransfer(CSng(row.Item("VMAX")) / 10))
            tmpReportForm.SetParameterValue("T_Min" & n, ThermoValueTransfer(CSng(row.Item("VMIN")) / 10))
            ' A spread has no offset: °F scales it by 9/5 only.
            tmpReportForm.SetParameterValue("T_SD" & n, Round4To5(CSng(row.Item("VSD")) / 10 * If(My.Settings.SThermoUnit = 2, 9 / 5, 1)))
        Next

        ' Titles and other texts last, as on the blood pressure report.
        tmpReportForm.SetParameterValue("TName", MainForm.rm.GetString("UserProfile_Name"))
        tmpReportForm.SetParameterValue("TBirthday", MainForm.rm.GetString("UserProfile_Birthday"))
        tmpReportForm.SetParameterValue("TSex", MainForm.rm.GetString("UserProfile_Sex"))
        tmpReportForm.SetParameterValue("THeight", MainForm.rm.GetString("UserProfile_Height"))
        tmpReportForm.SetParameterValue("TWeight", MainForm.rm.GetString("UserProfile_Weight"))
        tmpReportForm.SetParameterValue("TTarget", MainForm.rm.GetString("UserProfile_Thermo_Target"))
        tmpReportForm.SetParameterValue("TRange", MainForm.rm.GetString("RRange"))
        tmpReportForm.SetParameterValue("TNumber", MainForm.rm.GetString("RNumber"))
        tmpReportForm.SetParameterValue("TPercent", MainForm.rm.GetString("RPercent"))
        tmpReportForm.SetParameterValue("TMax", MainForm.rm.GetString("RMax"))
        tmpReportForm.SetParameterValue("TMin", MainForm.rm.GetString("RMin"))
        tmpReportForm.SetParameterValue("TAverage", MainForm.rm.GetString("RAVG"))
        tmpReportForm.SetParameterValue("TSD", MainForm.rm.GetString("RSD"))
        tmpReportForm.SetParameterValue("TAll", MainForm.rm.GetString("RAll"))
        tmpReportForm.SetParameterValue("TAbove", MainForm.rm.GetString("RAbove"))
        tmpReportForm.SetParameterValue("TWithin", MainForm.rm.GetString("RWithin"))
        tmpReportForm.SetParameterValue("TBelow", MainForm.rm.GetString("RBelow"))
        tmpReportForm.SetParameterValue("TDate", MainForm.rm.GetString("BGDataList_DataGridView_Date"))
        tmpReportForm.SetParameterValue("TTime", MainForm.rm.GetString("BGDataList_DataGridView_Time"))
        tmpReportForm.SetParameterValue("TValue", MainForm.rm.GetString("Thermo"))
        tmpReportForm.SetParameterValue("TNote", MainForm.rm.GetString("Note"))
        ' Print date and time are taken when the report is built and formatted like the readings.
        tmpReportForm.SetParameterValue("NowDate", transOSDate(Date.Now))
        tmpReportForm.SetParameterValue("NowTime", transOSTime(Date.Now))

        ' Reset before ShowDialog, which blocks until the viewer closes.
        Me.Cursor = Cursors.Default
        ' The viewer wraps the report document; the document is disposed only after the viewer is
        ' closed and disposed, since the viewer uses it until then.
        Dim tmpReportViewForm As ReportViewForm = New ReportViewForm(tmpReportForm)
        tmpReportViewForm.ShowDialog()
        tmpReportViewForm.Dispose()
        tmpReportForm.Dispose()
        ' Returns focus to the button that started the report.
        Me.PB_OK.Focus()
    End Sub

    ''' <summary>
    ''' The four mouse handlers swap the button picture: hover and release show the Move image,
    ''' press shows Enter, leaving restores the plain image.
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
End Class
