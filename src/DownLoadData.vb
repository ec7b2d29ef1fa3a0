' Runs a step-by-step form that links to a measuring meter, downloads its last N records, shows
' them in a grid and writes new ones to the MResult table. PB_Next_Click checks the port choice
' and records the meter and port for the user through EditUsMeter and getParameters. It then opens
' a link in DLHID, trying the HID route first and falling back to a typed or scanned serial port.
' PB_Down1_MouseClick reuses that same DLHID, formats each record by its MType, and calls
' ifDataExist before saveData so stored rows are marked instead of written twice. Panel1 holds the
' setup step and Panel3 the download step, so Next must succeed before a download. The handlers
' share isHID, MeterName and MeterIDNO.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO.Ports

Public Class DownLoadData
    ''' <summary>
    ''' Account whose records are checked and saved; every GetData and parameter call in this form
    ''' keys on it.
    ''' </summary>
    Private UserID As String
    Private StepNo As Short = 1
    ''' <summary>
    ''' Meter link created in PB_Next_Click and reused by PB_Down1_MouseClick and PB_Back_Click. It
    ''' stays Nothing until Next has run.
    ''' </summary>
    Private DLHID As DownLoadPCLinkLib
    ''' <summary>
    ''' Serial port number taken from TB_Com. The value 0 means no port was given, and the ports are
    ''' scanned instead.
    ''' </summary>
    Private ComNo As Short
    ''' <summary>
    ''' Set to the combo text in PB_Next_Click, then replaced in PB_Down1_MouseClick by the meter
    ''' stored for the user. Its first six characters become MR_MProjCode when saving.
    ''' </summary>
    Private MeterName As String
    Private MeterID As String
    Private Lang As String
    Private RoundStatus As Boolean
    Private bMultiUser As Boolean
    ''' <summary>
    ''' Meter stored for the user before EditUsMeter overwrites it, filled by getParameters.
    ''' PB_Down1_MouseClick compares it with the current choice to detect a meter change.
    ''' </summary>
    Private MeterIDNO As Integer
    ''' <summary>
    ''' True when the chosen meter uses the HID route. It is recomputed on every combo change, on
    ''' Next and on Back, and is cleared when the HID attempt fails.
    ''' </summary>
    Private isHID As Boolean

    Sub New(ByVal user As String)
        ''取得語系
        Lang = getGroupContext("en", "Language", My.Settings.SLang)

        InitializeComponent()

        UserID = user
    End Sub

    Private Sub DownLoadData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ''顯示文字
        Label4.Text = MainForm.rm.GetString("DownLoad_Step1_Text")
        Label5.Text = MainForm.rm.GetString("DownLoad_Step2_Text")
        Label6.Text = MainForm.rm.GetString("DownLoad_Step2_Meter")
        Label7.Text = MainForm.rm.GetString("DownLoad_Step2_Comport")
        CheckBox1.Text = MainForm.rm.GetString("DownLoad_Step2_AutoLink")
        Label2.Text = MainForm.rm.GetString("DownLoad_Step3_Label")

        ''取得儀器資料(Combox)
        getComboboxData()
        ' SMeter is 1-based, so a stored 1 selects the first item and a stored 0 gives -1, which
        ' leaves no meter selected.
        CB_Meter.SelectedIndex = My.Settings.SMeter - 1

        If My.Settings.SUserNo > 0 Then
            bMultiUser = True
        Else
            bMultiUser = False
        End If

        ' A stored port of 0 means the ports are scanned automatically. The box is then ticked and
        ' the port field locked; any other value is shown for editing.
        If My.Settings.SCom = 0 Then
            CheckBox1.Checked = True
            TB_Com.Enabled = False
        Else
            TB_Com.Enabled = True
            TB_Com.Text = Convert.ToString(My.Settings.SCom)
        End If

        ''設定 tooltip 文字
        setToolTip()

    End Sub

    Private Sub setToolTip()
        TT_DownLoadData.SetToolTip(PB_Next, MainForm.rm.GetString("Button_Next"))
        TT_DownLoadData.SetToolTip(PB_Back, MainForm.rm.GetString("Button_Back"))
        TT_DownLoadData.SetToolTip(PB_Down1, MainForm.rm.GetString("Button_Download"))
        TT_DownLoadData.SetToolTip(PB_Down2, MainForm.rm.GetString("Button_Download"))
        TT_DownLoadData.SetToolTip(PB_View, MainForm.rm.GetString("Button_View"))
    End Sub

    Private Sub getComboboxData()
        Dim DC As New GetData()


        ' The combo shows MeterName, and SelectedValue yields OrderNo. EditUsMeter and
        ' getParameters store and compare that OrderNo.
        CB_Meter.DataSource = DC.getMeterInfo()
        CB_Meter.DisplayMember = "MeterName"
        CB_Meter.ValueMember = "OrderNo"
    End Sub

    ''判斷資料是否存在
    Private Function ifDataExist(ByVal DR As DataRow, ByVal objDB As DBobj) As Boolean
        ' The command only serves as a parameter container. OleDb binds parameters by position, so
        ' each Add below must follow the order of the placeholders in the SQL it builds.
        Dim Command As New OleDb.OleDbCommand
        Dim SQL As String
        Dim ValCount As Integer
        Dim DR1 As OleDb.OleDbDataReader

        Command.Parameters.AddWithValue("MR_UserID", UserID)
        Command.Parameters.AddWithValue("MR_Date", Convert.ToDateTime(DR("MDate").ToString))
        ' MR_Time joins the record's date text and time text with a space before parsing. This
        ' gives a full timestamp, unlike the single-argument overload, which parses MTime alone.
        Command.Parameters.AddWithValue("MR_Time", Convert.ToDateTime(DR("MDate").ToString & " " & DR("MTime").ToString))


        Select Case DR("MType").ToString
            Case "1"
                Command.Parameters.AddWithValue("MR_Value1", Convert.ToInt32(DR("MValue1").ToString))
                Command.Parameters.AddWithValue("MR_BGType", DR("MBGType").ToString)
                SQL = "Select Count(*)   From MResult  Where MR_UserID = @MR_UserID    And MR_Date = @MR_Date    And MR_Time = @MR_Time    And MR_Value1 = @MR_Value1    And MR_BGType = @MR_BGType "

                ' ValCount is fixed at 1, so neither extra clause is added. Glucose rows match on
                ' user, date, time, Value1 and BGType only.
                ValCount = 1
                If ValCount > 1 Then
                    SQL = SQL & "   And MR_Value2 = @MR_Value2 "
                End If

                If ValCount > 2 Then
                    SQL = SQL & "   And MR_Value3 = @MR_Value3 "
                End If

                ' Count(*) returns one row. iCount stays 0 if no row is read, and any count above
                ' zero means the record already exists.
                DR1 = objDB.ExecuteCmdPar(SQL, Command.Parameters)

                Dim iCount As Int16 = 0
                If DR1.Read Then
                    iCount = Convert.ToInt16(DR1.GetValue(0))
                End If
                ' The reader is closed before returning because the same objDB serves the slot
                ' lookup in saveData and the next row's check in the download loop.
                DR1.Close()

                If iCount > 0 Then
                    Return True
                Else
                    Return False
                End If
            Case "2"
                Command.Parameters.AddWithValue("MR_Value1", Convert.ToInt32(DR("MValue1").ToString))
                Command.Parameters.AddWithValue("MR_Value2", Convert.ToInt32(DR("MValue2").ToString))
                Command.Parameters.AddWithValue("MR_Value3", Convert.ToInt32(DR("MValue3").ToString))
                SQL = "Select Count(*)   From MResult  Where MR_UserID = @MR_UserID    And MR_Date = @MR_Date    And MR_Time = @MR_Time    And MR_Value1 = @MR_Value1 "
                ' ValCount is fixed at 3, so blood pressure matches on all three values:
                ' systolic, diastolic and pulse.
                ValCount = 3
                If ValCount > 1 Then
                    SQL = SQL & "   And MR_Value2 = @MR_Value2 "
                End If

                If ValCount > 2 Then
                    SQL = SQL & "   And MR_Value3 = @MR_Value3 "
                End If

                DR1 = objDB.ExecuteCmdPar(SQL, Command.Parameters)

                Dim iCount As Int16 = 0
                If DR1.Read Then
                    iCount = Convert.ToInt16(DR1.GetValue(0))
                End If
                DR1.Close()

                If iCount > 0 Then
                    Return True
                Else
                    Return False
                End If
            ' These type codes match on user, date, time and the single stored value. Any other
            ' MType falls through to the final Return False, so saveData is then attempted.
            Case "60", "61"
                Command.Parameters.AddWithValue("MR_Value1", Convert.ToInt32(DR("MValue1").ToString))
                SQL = "Select Count(*)   From MResult  Where MR_UserID = @MR_UserID    And MR_Date = @MR_Date    And MR_Time = @MR_Time    And MR_Value1 = @MR_Value1 "

                DR1 = objDB.ExecuteCmdPar(SQL, Command.Parameters)

                Dim iCount As Int16 = 0
                If DR1.Read Then
                    iCount = Convert.ToInt16(DR1.GetValue(0))
                End If
                DR1.Close()

                If iCount > 0 Then
                    Return True
                Else
                    Return False
                End If
            Case Else

        End Select

        Return False
    End Function
    ''' <summary>
    ''' Check used by PB_Down2_Click: it builds the same key parameters without a DBobj and lets
    ''' GetData.ifExist compare as many values as the count passed. That count is 1 for type 1 and 3
    ''' for type 2; every other type returns False.
    ''' </summary>
    Private Function ifDataExist(ByVal DR As DataRow) As Boolean
        Dim Command As New OleDb.OleDbCommand
        Dim DC As New GetData(UserID)

        Command.Parameters.AddWithValue("MR_UserID", UserID)
        Command.Parameters.AddWithValue("MR_Date", Convert.ToDateTime(DR("MDate").ToString))
        Command.Parameters.AddWithValue("MR_Time", Convert.ToDateTime(DR("MTime").ToString))

        Select Case DR("MType").ToString
            Case "1"
                Command.Parameters.AddWithValue("MR_Value1", Convert.ToInt32(DR("MValue1").ToString))
                Return DC.ifExist(1, Command.Parameters)
            Case "2"
                Command.Parameters.AddWithValue("MR_Value1", Convert.ToInt32(DR("MValue1").ToString))
                Command.Parameters.AddWithValue("MR_Value2", Convert.ToInt32(DR("MValue2").ToString))
                Command.Parameters.AddWithValue("MR_Value3", Convert.ToInt32(DR("MValue3").ToString))
                Return DC.ifExist(3, Command.Parameters)
        End Select

        Return False
    End Function

    ''儲存資料
    Private Function saveData(ByVal DR As DataRow, ByVal objDB As DBobj) As Boolean
        Dim Command As New OleDb.OleDbCommand
        Dim DC As New GetData(UserID)
        Dim sProjCode As String = ""

        Command.Parameters.AddWithValue("MR_UserID", UserID)
        Command.Parameters.AddWithValue("MR_Date", Convert.ToDateTime(DR("MDate").ToString))
        Command.Parameters.AddWithValue("MR_Time", Convert.ToDateTime(DR("MDate").ToString & " " & DR("MTime").ToString))
        ' The slot comes from objDB.getUserSlot, given the user, the record's time and its BG
        ' type.
        Command.Parameters.AddWithValue("MR_Slot", objDB.getUserSlot(UserID, Convert.ToDateTime(DR("MTime").ToString), DR("MBGType").ToString))
        Command.Parameters.AddWithValue("MR_Type", Convert.ToInt32(DR("MType").ToString))
        Command.Parameters.AddWithValue("MR_Value1", Convert.ToInt32(DR("MValue1").ToString))
        Command.Parameters.AddWithValue("MR_Value2", Convert.ToInt32(DR("MValue2").ToString))
        Command.Parameters.AddWithValue("MR_Value3", Convert.ToInt32(DR("MValue3").ToString))
        Command.Parameters.AddWithValue("MR_BGType", DR("MBGType").ToString)
        Command.Parameters.AddWithValue("MR_Note", DR("MNote").ToString)
        ' Round-tripping Now through a string drops the fractions of a second before the timestamp
        ' is stored.
        Command.Parameters.AddWithValue("MR_Now", Convert.ToDateTime(Date.Now.ToString))

        ''多人機種取後六個字(小於六則取全部)
        sProjCode = MeterName
        ' Substring(0, 6) keeps the first six characters: a name like ABCDEFGH is stored as
        ' ABCDEF, and names of six characters or fewer are stored whole.
        If sProjCode.Length > 6 Then
            sProjCode = sProjCode.Substring(0, 6)
        End If
        Command.Parameters.AddWithValue("MR_MProjCode", sProjCode)

        If DC.AddResult(Command.Parameters) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Lighter save used for rows picked in the grid. Unlike the DBobj overload, it sets no BGType,
    ''' note or save time, and it takes the slot from PublicFunction.getUserSlot with the time
    ''' alone.
    ''' </summary>
    Private Function saveData(ByVal DR As DataRow) As Boolean
        Dim Command As New OleDb.OleDbCommand
        Dim DC As New GetData(UserID)
        Dim sProjCode As String = ""

        Command.Parameters.AddWithValue("MR_UserID", UserID)
        Command.Parameters.AddWithValue("MR_Date", Convert.ToDateTime(DR("MDate").ToString))
        Command.Parameters.AddWithValue("MR_Time", Convert.ToDateTime(DR("MTime").ToString))
        Command.Parameters.AddWithValue("MR_Slot", PublicFunction.getUserSlot(UserID, Convert.ToDateTime(DR("MTime").ToString)))
        Command.Parameters.AddWithValue("MR_Type", Convert.ToInt32(DR("MType").ToString))
        Command.Parameters.AddWithValue("MR_Value1", Convert.ToInt32(DR("MValue1").ToString))
        Command.Parameters.AddWithValue("MR_Value2", Convert.ToInt32(DR("MValue2").ToString))
        Command.Parameters.AddWithValue("MR_Value3", Convert.ToInt32(DR("MValue3").ToString))


        ''多人機種取後六個字(小於六則取全部)
        sProjCode = MeterName
        If sProjCode.Length > 6 Then
            sProjCode = sProjCode.Substring(0, 6)
        End If
        Command.Parameters.AddWithValue("MR_MProjCode", sProjCode)

        If DC.AddResult(Command.Parameters) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''檢索
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ''電腦自動尋找Comport(0) or 指定Comport then設定為1 
        If CheckBox1.Checked Then
            ' 0 in the port field is the marker PB_Next_Click reads as scan ports. Unticking puts
            ' 1 in the field as a starting port.
            TB_Com.Enabled = False
            TB_Com.Text = "0"
        Else
            TB_Com.Enabled = True
            TB_Com.Text = "1"
        End If
    End Sub

    ''下一頁
    Private Sub PB_Next_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.PB_Next.Image = My.Resources.Button_Next_Move
    End Sub
    Private Sub PB_Next_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.PB_Next.Image = My.Resources.Button_Next
    End Sub
    Private Sub PB_Next_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.PB_Next.Image = My.Resources.Button_Next_Enter
    End Sub
    Private Sub PB_Next_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.PB_Next.Image = My.Resources.Button_Next_Move
    End Sub
    ''' <summary>
    ''' Stores the chosen meter, port and user slot for the user, then saves the same choice to
    ''' My.Settings. A zero or negative result from EditUSSMeter shows an error, returns False and
    ''' leaves the settings untouched. The meter ID found from MeterName then decides which record
    ''' counts CBox1 offers. MeterName must be set before this call.
    ''' </summary>
    Private Function EditUsMeter() As Boolean
        Dim DC As New GetData()

        Dim parameter As OleDb.OleDbParameterCollection = getParameters()

        ' getParameters reads the meter stored before this update and places it in MeterIDNO, so
        ' the download step can compare the old meter with the new one.
        If Convert.ToInt16(DC.EditUSSMeter(parameter)) <= 0 Then
            MsgBox("DownLoadData Error", MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            Return False
        End If

        Me.Cursor = Cursors.WaitCursor

        My.Settings.SMeter = Convert.ToInt32(CB_Meter.SelectedValue)

        ' TB_Com holds 0 in auto mode, so a stored SCom of 0 ticks the auto box again on the next
        ' load.
        My.Settings.SCom = Convert.ToInt32(TB_Com.Text)
        My.Settings.Save()

        MeterID = DC.getMeterID(MeterName)

        CBox1.Items.Clear()

        CBox1.Items.Add("1")
        CBox1.Items.Add("5")
        CBox1.Items.Add("10")

        ' Meters TD1261 and TD1119 get only counts 1, 5 and 10. Every other meter also gets 20,
        ' 30, 50, 100 and the All entry, which the download step turns into 2000.
        If Not MeterID = "TD1261" AndAlso Not MeterID = "TD1119" Then
            CBox1.Items.Add("20")
            CBox1.Items.Add("30")
            CBox1.Items.Add("50")
            CBox1.Items.Add("100")
            CBox1.Items.Add(MainForm.rm.GetString("RAll"))
        End If

        Me.Cursor = Cursors.Default

        Return True

    End Function

    Private Sub PB_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim iNum As Integer = 0

        ' A typed port is checked only when auto mode is off. Text that does not parse gives the
        ' not-empty message, and a value of 0 or less gives the 1 to 99 message.
        If Not CheckBox1.Checked Then
            iNum = 0
            If Int32.TryParse(TB_Com.Text, iNum) Then
                If iNum <= 0 Then
                    MsgBox(MainForm.rm.GetString("MSG_Value_1To99"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Exit Sub
                End If
            Else
                MsgBox(MainForm.rm.GetString("Msg_NotEmpty"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Exit Sub
            End If
        End If

        ''檢索Con Port
        ''-----------------------------------
        Dim GD As New GetData()
        ' The meter kind is looked up by the 1-based position in the combo, so the combo order
        ' must match the numbering getMeterType expects.
        isHID = GD.getMeterType(CB_Meter.SelectedIndex + 1)
        MeterName = CB_Meter.Text
        DGView1.Visible = False
        CBox1.SelectedIndex = 0
        ' Download is enabled again here because a successful download disables it, so running
        ' Next again allows another download.
        PB_Down1.Enabled = True

        If isHID Then
            DLHID = New DownLoadPCLinkLib(MeterName)
            Try
                ' On success the link is closed at once, because each download reopens it with
                ' ComWithMeter. The form moves to the download panel and stores the meter choice.
                If DLHID.ComWithMeter(isHID) Then
                    DLHID.disConnect()
                    MsgBox(MainForm.rm.GetString("Msg_ComOK"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    ''多人機種..與Meter 做設定
                    ''------------------------------------------------------------
                    Panel1.Visible = False
                    Panel3.Dock = DockStyle.Bottom
                    Panel3.Visible = True

                    If EditUsMeter() Then
                    Else
                        Exit Sub
                    End If

                    Exit Sub
                Else
                    ' If the HID link fails or throws, isHID is cleared so the serial path below
                    ' is tried with the same meter.
                    isHID = False
                    DLHID.disConnect()
                End If
            Catch
                isHID = False
                DLHID.disConnect()
            End Try
        End If

        ''-----------------------------------

        If Not isHID Then
            If TB_Com.Text.Trim = "" Then
                MsgBox(MainForm.rm.GetString("Msg_NotEmpty"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Exit Sub
            End If
            ''若使用者指定Comport, 與Meter 做設定(1~99)
            ''----------------------------------------------------------
            If Not CheckBox1.Checked Then
                ' The 1 to 99 range applies only to a typed port. In auto mode the field holds 0,
                ' which selects the scan below.
                If Convert.ToInt32(TB_Com.Text) <= 0 OrElse Convert.ToInt32(TB_Com.Text) > 99 Then
                    MsgBox(MainForm.rm.GetString("Msg_ComportNum"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Exit Sub
                End If
            End If

            ComNo = Convert.ToInt16(TB_Com.Text)

            ' The meter and port are stored before any serial link is tried, so a failed
            ' connection still leaves the new choice saved.
            If Not EditUsMeter() Then
                Exit Sub
            End If

            ''自己檢索與設定Comport
            ''----------------------------------------------------------

            Dim iCom As Integer = 0

            If ComNo = 0 Then
                Dim portNames As String() = SerialPort.GetPortNames()
                Dim alPort As New List(Of Short)
                Dim bConPort As Boolean = False
                alPort.Clear()

                For i = 0 To portNames.Length - 1
                    ' Every non-digit is removed, so COM3 becomes 3 and COM12 becomes 12. Names
                    ' with no digits parse to 0 and are skipped.
                    Dim result As String = System.Text.RegularExpressions.Regex.Replace(portNames(i), "[^0-9]", "") ''去掉英文字
                    Int32.TryParse(result, iCom)
                    If iCom > 0 Then
                        alPort.Add(iCom) '儲存數字資料
                    End If
                Next i

                ' Sorting as numbers tries COM3 before COM10; sorting the names as text would put
                ' COM10 first. The first port that connects is used, and the link stays open in
                ' DLHID.
                alPort.Sort() '由小而大排序
                DLHID = New DownLoadPCLinkLib(MeterName)

                For i As Integer = 0 To alPort.Count - 1
                    If DLHID.connectRS232("COM" & alPort(i)) Then
                        bConPort = True
                        Exit For
                    End If
                Next i

                If bConPort Then
                    MsgBox(MainForm.rm.GetString("Msg_ComOK"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    ''----------------------------------
                    Panel1.Visible = False
                    Panel3.Dock = DockStyle.Bottom
                    Panel3.Visible = True
                    Return
                Else
                    MsgBox(MainForm.rm.GetString("Msg_ComError"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Return
                End If
            Else
                DLHID = New DownLoadPCLinkLib(MeterName)
                ' With a typed port, only that one port is tried. On failure the form stays on the
                ' setup panel.
                If DLHID.connectRS232("COM" & ComNo.ToString) Then
                    MsgBox(MainForm.rm.GetString("Msg_ComOK"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    ''----------------------------------
                    Panel1.Visible = False
                    Panel3.Dock = DockStyle.Bottom
                    Panel3.Visible = True
                    Return
                Else
                    MsgBox(MainForm.rm.GetString("Msg_ComError"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Return
                End If
            End If
        End If
    End Sub

    ''下載資料
    Private Sub PB_Down1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.PB_Down1.Image = My.Resources.Button_Down_Enter
    End Sub
    Private Sub PB_Down1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.PB_Down1.Image = My.Resources.Button_Down
    End Sub
    Private Sub PB_Down1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.PB_Down1.Image = My.Resources.Button_Down_Move
    End Sub
    Private Sub PB_Down1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.PB_Down1.Image = My.Resources.Button_Down
    End Sub
    ''' <summary>
    ''' Downloads up to the chosen number of records over the link opened in Next, shows them, and
    ''' saves each one not yet stored. Back stays disabled while this runs, and the download button
    ''' is disabled once any records have been shown.
    ''' </summary>
    Private Sub PB_Down1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.Cursor = Cursors.WaitCursor

        Dim tempDT As DataTable = Nothing
        Dim GD As New GetData

        ''清空DataGridView
        DGView1.Rows.Clear()

        Dim iCount As Short

        ''多人測試
        Dim bMulti As Boolean = False

        ' The All entry asks for 2000 records. Any other entry must be numeric text within the
        ' Short range.
        If CBox1.Text = MainForm.rm.GetString("RAll") Then
            iCount = 2000
        Else
            If CBox1.Text.Trim = "" Then
                MsgBox(MainForm.rm.GetString("Msg_NotEmpty"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            iCount = Convert.ToInt16(CBox1.Text)
        End If

        ' From here on, MeterName is the meter stored for the user rather than the combo text. The
        ' user-number count and the rounding flag are both looked up by it.
        MeterName = GD.getUSSMeterID(UserID)

        If GD.getMeterUserNo(MeterName) > 1 Then
            bMulti = True
        Else
            bMulti = False
        End If

        ''取得數值是否四捨五入
        RoundStatus = getRoundStatus(MeterName)

        PB_Back.Enabled = False

        If bMulti Then
            ' MeterIDNO still holds the meter stored before the last Next. If the user changed
            ' meters, the stored user slot is reset to 1 before reading.
            If MeterIDNO <> Convert.ToInt32(CB_Meter.SelectedValue.ToString) Then
                My.Settings.SUserNo = 1
                My.Settings.Save()
            End If
            ''有選擇多人機種(data Down Load)
            ''-------------------------------------------------
            If isHID Then
                If DLHID.ComWithMeter(isHID) Then
                    ' Multi-user meters read the records of the slot held in SUserNo. Single-user
                    ' meters below use the count-only overload.
                    tempDT = DLHID.getLastNRecord(iCount, Convert.ToInt16(My.Settings.SUserNo))
                Else
                    MsgBox(MainForm.rm.GetString("Msg_ComError"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Me.Cursor = Cursors.Default
                    PB_Back.Enabled = True
                    PB_Down1.Enabled = True
                    DLHID.disConnect()
                    Exit Sub
                End If
                DLHID.disConnect()
            Else
                If DLHID.ComWithMeter(isHID) Then
                    tempDT = DLHID.getLastNRecord(iCount, Convert.ToInt16(My.Settings.SUserNo))
                Else
                    MsgBox(MainForm.rm.GetString("Msg_ComError"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Me.Cursor = Cursors.Default
                    PB_Back.Enabled = True
                    PB_Down1.Enabled = True
                End If
                DLHID.disConnect()
            End If

        Else
            ''無選擇多人機種(data Down Load)
            ''-------------------------------------------------
            If isHID Then
                If DLHID.ComWithMeter(isHID) Then
                    tempDT = DLHID.getLastNRecord(iCount)
                Else
                    MsgBox(MainForm.rm.GetString("Msg_ComError"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Me.Cursor = Cursors.Default
                    PB_Back.Enabled = True
                    PB_Down1.Enabled = True
                    Exit Sub
                End If
                DLHID.disConnect()
            Else
                If DLHID.ComWithMeter(isHID) Then
                    tempDT = DLHID.getLastNRecord(iCount)
                Else
                    MsgBox(MainForm.rm.GetString("Msg_ComError"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Me.Cursor = Cursors.Default
                    PB_Back.Enabled = True
                    PB_Down1.Enabled = True
                    Exit Sub
                End If
                DLHID.disConnect()
            End If
        End If

        ' A null or empty result skips the grid and database work, and only the cursor and Back
        ' button are restored.
        If Not tempDT Is Nothing AndAlso tempDT.Rows.Count > 0 Then
            ''把資料秀到 DataGridView1
            ''-----------------------------------------------------------------------
            PB_Down1.Enabled = False
            DGView1.ReadOnly = True
            DGView1.AllowUserToAddRows = False
            DGView1.AllowUserToDeleteRows = False
            DGView1.RowHeadersVisible = False

            DGView1.ColumnCount = 6
            DGView1.Columns(0).Name = MainForm.rm.GetString("DownLoad_DataGridView_NO")
            DGView1.Columns(1).Name = MainForm.rm.GetString("DownLoad_DataGridView_Date")
            DGView1.Columns(2).Name = MainForm.rm.GetString("DownLoad_DataGridView_Time")
            DGView1.Columns(3).Name = MainForm.rm.GetString("DownLoad_DataGridView_Type")
            DGView1.Columns(4).Name = MainForm.rm.GetString("DownLoad_DataGridView_Value")
            DGView1.Columns(5).Name = MainForm.rm.GetString("DownLoad_DataGridView_State")

            ' The date and time columns use the OS formats and the original culture, so the values
            ' are shown the way the machine normally shows them.
            DGView1.Columns(1).DefaultCellStyle.Format = getOSDateFormat()
            DGView1.Columns(2).DefaultCellStyle.Format = getOSTimeFormat()
            DGView1.Columns(1).DefaultCellStyle.FormatProvider = MainForm.OriginalCulture
            DGView1.Columns(2).DefaultCellStyle.FormatProvider = MainForm.OriginalCulture

            Dim idx As String = ""
            Dim sDate As String
            Dim sTime As String = ""
            Dim sType As String = ""
            Dim sValue As String = ""
            Dim sSave As String = ""


            DGView1.Visible = True

            Dim objDB As New DBobj
            objDB.ConnetDB()

            ''是否顯示
            Dim bShow As Boolean = True

            ''當下軸秀出的項資料
            Dim iRecord As Integer = 0

            For i As Short = 0 To tempDT.Rows.Count - 1
                bShow = True
                sDate = transOSDate(tempDT.Rows(i)("MDate"))
                sTime = transOSTime(tempDT.Rows(i)("MTime"))
                ' The type label is the LanguageItem row whose code equals MType in the current
                ' language. Apostrophes in Lang are doubled to keep the quoted literal valid.
                ' Rows(0) requires such a row to exist for every type received, or the loop
                ' throws.
                sType = Convert.ToString(objDB.GetDataTable("select LI_Context " & _
                                            " from LanguageItem " & _
                                            " where LI_Type =  'DataType' " & _
                                            " and LI_Language = '" & Replace(Lang, "'", "''") & "'" & _
                                            "       and LI_Cde = " & Convert.ToInt32(tempDT.Rows(i)("MType"))).Rows(0)("LI_Context"))

                Select Case Convert.ToString(tempDT.Rows(i)("MType"))
                    ' Type 1 rows are hidden unless the BG type starts with 1 or 2, equals 00, or
                    ' equals 07. Hidden rows are still checked and saved below; only the grid
                    ' skips them.
                    Case "1"
                        bShow = False
                        sValue = ""
                        If tempDT.Rows(i)("MBGType").ToString.IndexOf("1") = 0 OrElse tempDT.Rows(i)("MBGType").ToString.IndexOf("2") = 0 OrElse tempDT.Rows(i)("MBGType").ToString = "00" Then
                            ''血糖精度處理
                            Select Case (getBGDisplay(Convert.ToSingle(tempDT.Rows(i)("MValue1")))) ''用以判別I or HI
                                ' A result of 0 from getBGDisplay adds the label in front of the
                                ' value. Any other result shows the converted value with no label.
                                Case 0
                                    sValue = MainForm.rm.GetString("SGP") + ":"
                                Case Else

                            End Select
                            ''取得轉換值
                            sValue = sValue & setBGDisplay(Convert.ToSingle(tempDT.Rows(i)("MValue1")), RoundStatus)
                            bShow = True
                            ' Exit Select leaves the Case, so the ketone check below is skipped
                            ' for rows already shown as glucose.
                            Exit Select
                        End If

                        ''若血酮(改顯示字串)
                        If tempDT.Rows(i)("MBGType").ToString = "07" Then
                            Select Case (getKetoneDisplay(Convert.ToSingle(tempDT.Rows(i)("MValue1")))) ''用以判別I or HI
                                Case 0
                                    sValue = MainForm.rm.GetString("Ketone") + ":"
                                Case Else

                            End Select
                            sValue = sValue & setKetoneDisplay(Convert.ToSingle(tempDT.Rows(i)("MValue1")))
                            bShow = True
                        End If
                    Case "2"
                        sValue = MainForm.rm.GetString("SSys") & ":" & chFormValue_BP(Convert.ToSingle(tempDT.Rows(i)("MValue1")), RoundStatus) & " " & MainForm.rm.GetString("SDia") & ":" & chFormValue_BP(Convert.ToSingle(tempDT.Rows(i)("MValue2")), RoundStatus) & " " & MainForm.rm.GetString("SPulse") & ":" & tempDT.Rows(i)("MValue3")
                    Case "60", "61"
                        ''Thermometer 精度為 10分之一
                        ''---------------------------------------------------------
                        sValue = Convert.ToString(ThermoValueTransfer(Convert.ToSingle(tempDT.Rows(i)("MValue1")) / 10))
                    Case Else

                End Select

                ''seve資料至資料庫, 若是完整性資料, 則logic 要另外再寫
                ''---------------------------------------------------------------------------

                If ifDataExist(tempDT.Rows(i), objDB) Then
                    sSave = MainForm.rm.GetString("SExist")
                Else
                    If saveData(tempDT.Rows(i), objDB) Then
                        sSave = MainForm.rm.GetString("SSaved")
                    Else
                        sSave = MainForm.rm.GetString("SError")
                    End If
                End If

                If bShow Then
                    ' iRecord counts only shown rows, so the number column stays continuous when
                    ' hidden rows are skipped.
                    idx = (iRecord + 1).ToString
                    iRecord += 1
                    Me.DGView1.Rows.Add(idx, sDate, sTime, sType, sValue, sSave)
                End If

                DGView1.Refresh()
                If DGView1.Rows.Count >= 1 Then
                    ' Each new row is made current and scrolled into view, so the grid follows the
                    ' download as rows arrive.
                    Me.DGView1.CurrentCell = Me.DGView1.Rows(Me.DGView1.Rows.Count - 1).Cells(0)
                    Me.DGView1.FirstDisplayedScrollingRowIndex = Me.DGView1.Rows.Count - 1
                End If
            Next i

            objDB.DisConnetDB()
        End If
        ''資料讀取完成後還原
        ''-----------------------------------------------------
        Me.Cursor = Cursors.Default
        PB_Back.Enabled = True

    End Sub

    ''檢視資料
    Private Sub PB_View_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.PB_View.Image = My.Resources.Button_View_Move
    End Sub
    Private Sub PB_View_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.PB_View.Image = My.Resources.Button_View_Enter
    End Sub
    Private Sub PB_View_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.PB_View.Image = My.Resources.Button_View_Move
    End Sub
    Private Sub PB_View_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.PB_View.Image = My.Resources.Button_View
    End Sub
    ''' <summary>
    ''' Builds an editable picking grid. The Save checkbox column is inserted at index 0, which
    ''' shifts every named column right by one, so Type sits in cell 4, Value in cell 5 and the
    ''' hidden raw columns in cells 6 to 9. PB_Down2_Click reads rows by these positions.
    ''' </summary>
    Private Sub PB_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor

        Dim tempDT As DataTable = Nothing

        ''清空DataGridView
        DGView1.Rows.Clear()

        If CBox1.Text <> MainForm.rm.GetString("RAll") Then
            If CBox1.Text.Trim = "" Then
                MsgBox(MainForm.rm.GetString("Msg_NotEmpty"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))

                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Convert.ToInt16(CBox1.Text)
        End If

        ''修改儲存的DataGridView1資料
        ''-----------------------------------------------------------------------
        If Not tempDT Is Nothing AndAlso tempDT.Rows.Count > 0 Then
            DGView1.ReadOnly = False
            DGView1.AllowUserToAddRows = False
            DGView1.AllowUserToDeleteRows = False

            Dim bc As System.Windows.Forms.DataGridViewCheckBoxColumn
            DGView1.ColumnCount = 9
            DGView1.Columns(0).Name = MainForm.rm.GetString("DownLoad_DataGridView_NO")
            DGView1.Columns(1).Name = MainForm.rm.GetString("DownLoad_DataGridView_Date")
            DGView1.Columns(2).Name = MainForm.rm.GetString("DownLoad_DataGridView_Time")
            DGView1.Columns(3).Name = MainForm.rm.GetString("DownLoad_DataGridView_Type")
            DGView1.Columns(4).Name = MainForm.rm.GetString("DownLoad_DataGridView_Value")
            DGView1.Columns(5).Name = "TypeValue"
            DGView1.Columns(6).Name = "Value1"
            DGView1.Columns(7).Name = "Value2"
            DGView1.Columns(8).Name = "Value3"
            bc = New System.Windows.Forms.DataGridViewCheckBoxColumn
            bc.Name = MainForm.rm.GetString("DownLoad_DataGridView_Save")
            DGView1.Columns.Insert(0, bc)
            DGView1.Columns(0).ReadOnly = False


            DGView1.Columns(1).ReadOnly = True
            DGView1.Columns(2).ReadOnly = True
            DGView1.Columns(3).ReadOnly = True
            DGView1.Columns(4).ReadOnly = True
            DGView1.Columns(5).ReadOnly = True
            DGView1.Columns("TypeValue").Visible = False
            DGView1.Columns("Value1").Visible = False
            DGView1.Columns("Value2").Visible = False
            DGView1.Columns("Value3").Visible = False
            DGView1.Visible = True

            ''血壓多加一欄
            For i As Short = 0 To tempDT.Rows.Count - 1
                DGView1.Rows.Add()
                ' Every row starts ticked, so all records are saved unless the user clears them.
                DGView1.Rows(i).Cells(0).Value = True
                DGView1.Rows(i).Cells(1).Value = (i + 1).ToString
                DGView1.Rows(i).Cells(2).Value = tempDT.Rows(i)("MDate")
                DGView1.Rows(i).Cells(4).Value = getGroupContext(Lang, "DataType", Convert.ToInt32(tempDT.Rows(i)("MType")))

                Select Case Convert.ToString(tempDT.Rows(i)("MType"))
                    Case "1"
                        ''Blood glucose
                        ''if Glucose unit is mg/dl or mmol, plz tranfer it here
                        DGView1.Rows(i).Cells(5).Value = MainForm.rm.GetString("SGP") & ":" & chFormValue_BG(Convert.ToSingle(tempDT.Rows(i)("MValue1")))
                    Case "2"
                        DGView1.Rows(i).Cells(5).Value = MainForm.rm.GetString("SSys") & ":" & chFormValue_BP(Convert.ToSingle(tempDT.Rows(i)("MValue1"))) & " " & MainForm.rm.GetString("SDia") & ":" & chFormValue_BP(Convert.ToSingle(tempDT.Rows(i)("MValue2"))) & " " & MainForm.rm.GetString("SPulse") & ":" & tempDT.Rows(i)("MValue3")

                End Select

                ' The raw type and values are kept in hidden cells so that saving can use the
                ' original numbers rather than the formatted display text.
                DGView1.Rows(i).Cells(6).Value = tempDT.Rows(i)("MType").ToString
                DGView1.Rows(i).Cells(7).Value = tempDT.Rows(i)("MValue1").ToString
                DGView1.Rows(i).Cells(8).Value = tempDT.Rows(i)("MValue2").ToString
                DGView1.Rows(i).Cells(9).Value = tempDT.Rows(i)("MValue3").ToString

                DGView1.Refresh()
                Me.DGView1.CurrentCell = Me.DGView1.Rows(Me.DGView1.Rows.Count - 1).Cells(0)
                Me.DGView1.FirstDisplayedScrollingRowIndex = Me.DGView1.Rows.Count - 1

            Next i
        End If

        Me.Cursor = Cursors.Default
        PB_Down1.Visible = False
        PB_Back.Visible = False
    End Sub

    ''儲存資料
    Private Sub PB_Down2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.PB_Down2.Image = My.Resources.Button_Down_Move
    End Sub
    Private Sub PB_Down2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.PB_Down2.Image = My.Resources.Button_Down_Enter
    End Sub
    Private Sub PB_Down2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.PB_Down2.Image = My.Resources.Button_Down_Move
    End Sub
    Private Sub PB_Down2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.PB_Down2.Image = My.Resources.Button_Down
    End Sub
    ''' <summary>
    ''' Saves each ticked row of the picking grid and lists the outcome in DGView2. A single-row
    ''' DataTable is refilled for each row and passed to the overloads of ifDataExist and saveData
    ''' that take no DBobj.
    ''' </summary>
    Private Sub PB_Down2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ''遍遺DataGridView1 勾選資料
        ''將資料寫入資料庫
        ''---------------------------------
        DGView2.ReadOnly = True
        DGView2.AllowUserToAddRows = False
        DGView2.AllowUserToDeleteRows = False

        DGView2.RowHeadersVisible = False

        DGView2.ColumnCount = 6
        DGView2.Columns(0).Name = MainForm.rm.GetString("DownLoad_DataGridView_NO")
        DGView2.Columns(1).Name = MainForm.rm.GetString("DownLoad_DataGridView_Date")
        DGView2.Columns(2).Name = MainForm.rm.GetString("DownLoad_DataGridView_Time")
        DGView2.Columns(3).Name = MainForm.rm.GetString("DownLoad_DataGridView_Type")
        DGView2.Columns(4).Name = MainForm.rm.GetString("DownLoad_DataGridView_Value")
        DGView2.Columns(5).Name = MainForm.rm.GetString("DownLoad_DataGridView_State")

        Dim sValue(5) As String
        DGView2.Visible = True
        DGView1.Visible = False

        Dim row As DataGridViewRow
        Dim DT As New DataTable
        DT.Columns.Add("MDate")
        DT.Columns.Add("MTime")
        DT.Columns.Add("MType")
        DT.Columns.Add("MValue1")
        DT.Columns.Add("MValue2")
        DT.Columns.Add("MValue3")

        ' The row is created once with empty strings so that DT.Rows(0) exists, and each ticked
        ' grid row then overwrites its six columns.
        Dim DR As DataRow = DT.NewRow
        For i As Short = 0 To 5
            DR(i) = ""
        Next i
        DT.Rows.Add(DR)

        For Each row In DGView1.Rows
            If Convert.ToBoolean(row.Cells(0).Value) Then
                ' Cells 1 to 5 (number, date, time, type and formatted value) fill the display
                ' array. sValue(5) gets the save status below before the array becomes one DGView2
                ' row.
                sValue(0) = row.Cells(1).Value.ToString
                sValue(1) = row.Cells(2).Value.ToString
                sValue(2) = row.Cells(3).Value.ToString
                sValue(3) = row.Cells(4).Value.ToString
                sValue(4) = row.Cells(5).Value.ToString

                ' The date and time come from cells 2 and 3, and the raw type and values from the
                ' hidden cells 6 to 9 set by PB_View_Click.
                DT.Rows(0)(0) = row.Cells(2).Value.ToString
                DT.Rows(0)(1) = row.Cells(3).Value.ToString
                DT.Rows(0)(2) = row.Cells(6).Value.ToString
                DT.Rows(0)(3) = row.Cells(7).Value.ToString
                DT.Rows(0)(4) = row.Cells(8).Value.ToString
                DT.Rows(0)(5) = row.Cells(9).Value.ToString

                ' A record already stored is not written again. Only a missing one goes to
                ' saveData, whose result decides between saved and error.
                If ifDataExist(DT.Rows(0)) Then
                    sValue(5) = MainForm.rm.GetString("SExist")
                ElseIf saveData(DT.Rows(0)) Then
                    sValue(5) = MainForm.rm.GetString("SSaved")
                Else
                    sValue(5) = MainForm.rm.GetString("SError")
                End If

                DGView2.Rows.Add(sValue)
                DGView2.Refresh()
                Me.DGView2.CurrentCell = Me.DGView2.Rows(Me.DGView2.Rows.Count - 1).Cells(0)
                Me.DGView2.FirstDisplayedScrollingRowIndex = Me.DGView2.Rows.Count - 1
            End If
        Next
    End Sub

    ''返回
    Private Sub PB_Back_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.PB_Back.Image = My.Resources.Button_Back_Gif2
    End Sub
    Private Sub PB_Back_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.PB_Back.Image = My.Resources.Button_Back_Enter
    End Sub
    Private Sub PB_Back_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.PB_Back.Image = My.Resources.Button_Back_Gif2
    End Sub
    Private Sub PB_Back_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.PB_Back.Image = My.Resources.Button_Back
    End Sub
    ''' <summary>
    ''' Returns to the setup panel and closes the meter link. DLHID can still be Nothing if Next
    ''' never connected, so the exception is caught and only written to the console.
    ''' </summary>
    Private Sub PB_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel3.Visible = False
        Panel1.Visible = True

        ''關閉com port
        ''-------------------------------------------
        Dim GD As New GetData()
        isHID = GD.getMeterType(CB_Meter.SelectedIndex + 1)

        Try
            DLHID.disConnect()
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    ''INPUT判斷
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Only the digits 0 to 9 and Backspace reach the box. Any other key, such as a minus sign
        ' or letter, is swallowed by setting Handled.
        If e.KeyChar < "0"c OrElse e.KeyChar > "9"c Then
            If e.KeyChar <> Convert.ToChar(vbBack) Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub TB_Com_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub

    ''下載資料
    Private Sub CBox1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Cancelling keeps focus in the count box until a value is entered.
        If CBox1.Text.Trim = "" Then
            e.Cancel = True
            MsgBox(MainForm.rm.GetString("Msg_NotEmpty"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
        End If
    End Sub

    Private Sub Panel3_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    ''' <summary>
    ''' Builds the parameters for EditUSSMeter in the order US_Meter, US_COM, US_UserNo, US_UserID.
    ''' As a side effect it stores the user's current meter in MeterIDNO. DT.Rows(0) requires a user
    ''' row to exist.
    ''' </summary>
    Public Function getParameters() As OleDb.OleDbParameterCollection
        Dim DC As New GetData()
        Dim DT As DataTable = DC.GetUserNo(UserID)
        Dim UserNum As Integer = Convert.ToInt32(DT.Rows(0)("US_UserNo").ToString) ''使用者設定位號(若USNO=0 則為正常模式)
        Dim MeterUserNo As Integer = DC.getMeterUserNo(Convert.ToInt32(CB_Meter.SelectedValue.ToString))  ''機種可使用位號
        Dim uNum As Integer = Convert.ToInt32(DT.Rows(0)("UserNo").ToString)

        MeterIDNO = Convert.ToInt32(DT.Rows(0)("US_Meter").ToString)

        Dim userno As Integer = 0

        ' Slot rule: a single-user meter gets 0. A multi-user meter keeps the stored slot only
        ' when it is above 1 and the meter is unchanged; otherwise it gets 1. For example, a
        ' stored slot of 3 on the same meter stays 3, while after switching meters it becomes 1.
        If MeterUserNo > 1 Then
            If UserNum > 1 AndAlso MeterIDNO = Convert.ToInt32(CB_Meter.SelectedValue.ToString) Then
                userno = UserNum
            Else
                userno = 1
            End If
        Else
            userno = 0
        End If

        Dim Command As New OleDb.OleDbCommand

        Command.Parameters.AddWithValue("US_Meter", CB_Meter.SelectedValue)
        ' Auto mode stores port 0, matching the marker the load step reads to tick the auto box.
        Command.Parameters.AddWithValue("US_COM", If(CheckBox1.Checked, 0, Convert.ToInt32(TB_Com.Text)))
        Command.Parameters.AddWithValue("US_UserNo", userno)
        Command.Parameters.AddWithValue("US_UserID", UserID)

        Return Command.Parameters
    End Function

    Private Sub CB_Meter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim DC As New GetData()
        ' Keeps isHID in step with the current choice, using the same 1-based position lookup as
        ' PB_Next_Click.
        isHID = DC.getMeterType(CB_Meter.SelectedIndex + 1)
    End Sub

End Class
