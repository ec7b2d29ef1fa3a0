''' <summary>
''' Two-tab screen: one tab clears stored readings (Panel1, then Panel3), the other sets the meter
''' clock (Panel2, Panel6, then Panel4). Each tab has its own meter combo and port box, but both
''' tabs share DLHID, isHID and bMultiUser; each tab's step 3 takes back the link of its own step 2.
''' </summary>
Public Class MeterSet
    Dim Lang As String = "en"

    ''' <summary>
    ''' Port number parsed by the last Next handler of either tab. A value of 0 means that handler
    ''' scanned every serial port instead of opening one named port.
    ''' </summary>
    Dim ComNo As Short
    Dim MeterName As String
    ''' <summary>
    ''' True when the meter has more than one user. PB_Next2_Click reads it to choose between a
    ''' per-user memory clear and clearMemory(0).
    ''' </summary>
    Dim bMultiUser As Boolean
    ''' <summary>
    ''' Given to the constructor. PB_Next2_Click uses it to look up the meter stored for this user.
    ''' </summary>
    Dim UserID As String
    ''' <summary>
    ''' The working link. Each tab's Next and Back handlers overwrite it, so a step 3 handler must
    ''' first reload it from its own tab's saved copy.
    ''' </summary>
    Dim DLHID As DownLoadPCLinkLib
    ''' <summary>
    ''' Whether the last probe reached the meter over HID. A failed HID probe sets it back to False,
    ''' which sends the handler down the serial path.
    ''' </summary>
    Dim isHID As Boolean
    ' Each tab's link and link type as its step 2 left them; its step 3 takes them back.
    Dim ClearDLHID As DownLoadPCLinkLib
    Dim ClearIsHID As Boolean
    Dim TimeDLHID As DownLoadPCLinkLib
    Dim TimeIsHID As Boolean


    ''' <summary>
    ''' The user is stored before the designer builds the controls, so it is already set when the
    ''' Load handler and later clicks run.
    ''' </summary>
    Public Sub New(ByVal user As String)
        UserID = user

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub

    Private Sub TabPage1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Both combos show MeterName and return OrderNo as SelectedValue. MeterSet_Load matches that
    ''' value against My.Settings.SMeter, and PB_Next2_Click compares it with the user's stored
    ''' meter.
    ''' </summary>
    Private Sub getComboboxData()
        Dim GD As New GetData()
        CB_Meter.DataSource = GD.getMeterInfo()
        CB_Meter.DisplayMember = "MeterName"
        CB_Meter.ValueMember = "OrderNo"

        TCB_Meter.DataSource = GD.getMeterInfo()
        TCB_Meter.DisplayMember = "MeterName"
        TCB_Meter.ValueMember = "OrderNo"
    End Sub

    ''' <summary>
    ''' The combos are bound before SelectedValue is assigned, because the value can only match an
    ''' item once the list exists. Both tabs start from the same saved meter and port.
    ''' </summary>
    Private Sub MeterSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call PublicFunction.setDateTimePickerFormat(DTP_Date)
        Lab_Step1.Text = MainForm.rm.GetString("DownLoad_Step1_Text")
        Lab_Step2.Text = MainForm.rm.GetString("DownLoad_Step2_Text")
        Lab_Meter.Text = MainForm.rm.GetString("DownLoad_Step2_Meter")
        Lab_Comport.Text = MainForm.rm.GetString("DownLoad_Step2_Comport")
        CheckBox1.Text = MainForm.rm.GetString("DownLoad_Step2_AutoLink")
        Lab_Step3.Text = MainForm.rm.GetString("ClearData_Step3")

        TLab_Step1.Text = MainForm.rm.GetString("DownLoad_Step1_Text")
        TLab_Step2.Text = MainForm.rm.GetString("DownLoad_Step2_Text")
        TLab_Meter.Text = MainForm.rm.GetString("DownLoad_Step2_Meter")
        TLab_Comport.Text = MainForm.rm.GetString("DownLoad_Step2_Comport")
        CheckBox2.Text = MainForm.rm.GetString("DownLoad_Step2_AutoLink")
        TLab_Step3.Text = MainForm.rm.GetString("UpdateMeterTime_Setting")

        RB_SysTime.Text = MainForm.rm.GetString("UpdateMeterTime_SystemTime")
        RB_SetTime.Text = MainForm.rm.GetString("UpdateMeterTime_MySetting")
        Label3.Text = MainForm.rm.GetString("BGDataList_DataGridView_Date")
        Label4.Text = MainForm.rm.GetString("BGDataList_DataGridView_Time")

        TabPage1.Text = MainForm.rm.GetString("MeterSet_ClearData")
        TabPage2.Text = MainForm.rm.GetString("MeterSet_SetTime")
        getComboboxData()

        ' SMeter is matched against OrderNo, the combo's ValueMember, not against the list
        ' position.
        CB_Meter.SelectedValue = My.Settings.SMeter

        ' A saved port of 0 means auto-link, so the box is disabled. Any other value is shown as
        ' the manual port number.
        If My.Settings.SCom = 0 Then
            CheckBox1.Checked = True
            TB_Com.Enabled = False
        Else
            TB_Com.Enabled = True
            TB_Com.Text = Convert.ToString(My.Settings.SCom)
        End If


        TCB_Meter.SelectedValue = My.Settings.SMeter

        If My.Settings.SCom = 0 Then
            CheckBox2.Checked = True
            TTB_Com.Enabled = False
        Else
            TTB_Com.Enabled = True
            TTB_Com.Text = Convert.ToString(My.Settings.SCom)
        End If

        ' Both combos were just set to SMeter, so this one lookup through the set-time combo
        ' stands for the meter of both tabs.
        Dim GD As New GetData()
        Dim nMeterID As String = GD.getMeterID(Convert.ToInt32(TCB_Meter.SelectedValue))

        If GD.getMeterUserNo(nMeterID) > 1 Then
            bMultiUser = True
        Else
            bMultiUser = False
        End If

        ' When the meter does not support setting the time, a notice is shown and TPB_Next is
        ' hidden, so the set-time tab cannot leave step 1.
        If PublicFunction.IfOfferUpdateTime(nMeterID) Then
            Label1.Text = ""
            Label1.Visible = False
            TPB_Next.Visible = True
        Else
            Label1.Text = MainForm.rm.GetString("UpdateMeterTime")
            Label1.Visible = True
            TPB_Next.Visible = False
        End If

        ' The same gate for clearing data: PB_Next is hidden when IfOfferClearData is false. The
        ' notice text comes from the UpdateMeterTime resource here as well.
        If PublicFunction.IfOfferClearData(nMeterID) Then
            label8.Text = ""
            label8.Visible = False
            PB_Next.Visible = True
        Else
            label8.Text = MainForm.rm.GetString("UpdateMeterTime")
            label8.Visible = True
            PB_Next.Visible = False
        End If
        setToolTip()
    End Sub

    Private Sub setToolTip()
        TT_MeterSet.SetToolTip(Me.PB_Back2, MainForm.rm.GetString("Button_Back"))
        TT_MeterSet.SetToolTip(Me.PB_Next, MainForm.rm.GetString("Button_Next"))
        TT_MeterSet.SetToolTip(Me.PB_Next2, MainForm.rm.GetString("Button_Next"))
        TT_MeterSet.SetToolTip(Me.TPB_Back, MainForm.rm.GetString("Button_Back"))
        TT_MeterSet.SetToolTip(Me.TPB_Next, MainForm.rm.GetString("Button_Next"))
        TT_MeterSet.SetToolTip(Me.TPB_Next2, MainForm.rm.GetString("Button_Next"))
    End Sub

    ''' <summary>
    ''' "0" is the value the Next handler reads as "scan all ports". Unchecking the box writes "1"
    ''' so that the box holds a number inside the accepted range of 1 to 99.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (CheckBox1.Checked) Then
            TB_Com.Enabled = False
            TB_Com.Text = "0"
        Else
            TB_Com.Enabled = True
            TB_Com.Text = "1"
        End If
    End Sub

    ''' <summary>
    ''' Checks the port entry, tries HID first and falls back to serial. The link it leaves is saved
    ''' in ClearDLHID and ClearIsHID for PB_Next2_Click.
    ''' </summary>
    Private Sub PB_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A manual entry must parse as a positive integer. Empty or non-numeric text gets
        ' Msg_NotEmpty. The upper limit of 99 is checked further down.
        If Not CheckBox1.Checked Then
            Dim inputCom As Integer = 0
            If Int32.TryParse(TB_Com.Text, inputCom) Then
                If inputCom <= 0 Then
                    MsgBox(MainForm.rm.GetString("MSG_Value_1To99"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Exit Sub
                End If
            Else
                MsgBox(MainForm.rm.GetString("Msg_NotEmpty"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Exit Sub
            End If
        End If

        Dim GD As New GetData()
        ' The meter type is looked up by list position plus one, not by OrderNo. For example, the
        ' third item has index 2 and is looked up as 3.
        isHID = GD.getMeterType(CB_Meter.SelectedIndex + 1)
        MeterName = CB_Meter.Text
        '================check HID==============================================
        If isHID = True Then
            DLHID = New DownLoadPCLinkLib(MeterName)
            Try
                If (DLHID.ComWithMeter(isHID)) Then
                    DLHID.disConnect()
                    MsgBox(MainForm.rm.GetString("Msg_ComOK"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Panel3.Visible = True
                    Panel1.Visible = False
                Else
                    isHID = False
                    DLHID.disConnect()
                End If
            Catch
                isHID = False
                DLHID.disConnect()
            End Try

        End If
        '=================end check HID==========================================
        If Not isHID Then
            ' With auto-link checked, TB_Com holds "0", so the 1–99 range check is skipped and
            ' ComNo becomes 0.
            If TB_Com.Text.Trim = "" Then
                MsgBox(MainForm.rm.GetString("Msg_NotEmpty"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Exit Sub
            ElseIf Not CheckBox1.Checked Then
                If Convert.ToInt32(TB_Com.Text) <= 0 OrElse Convert.ToInt32(TB_Com.Text) > 99 Then
                    MsgBox(MainForm.rm.GetString("Msg_ComportNum"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Exit Sub
                End If
            End If
            ComNo = Convert.ToInt16(TB_Com.Text)
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Dim result As Integer = 0
            ' Auto-scan strips the non-digits from each port name: "COM12" gives 12. TryParse sets
            ' result to 0 when a name has no digits, so such names are skipped.
            If ComNo = 0 Then
                Dim ports() As String
                ports = System.IO.Ports.SerialPort.GetPortNames

                Dim tmpCom As New List(Of Short)
                Dim bHasCOM As Boolean = False
                tmpCom.Clear()

                For i As Integer = 0 To ports.Length - 1
                    Dim tmpStr As String
                    tmpStr = System.Text.RegularExpressions.Regex.Replace(ports(i), "[^0-9]", "")
                    Integer.TryParse(tmpStr, result)
                    If result > 0 Then
                        tmpCom.Add(result)
                    End If
                Next

                ' Sorting the numbers, not the names, tries COM3 before COM12.
                tmpCom.Sort()

                ' One link object tries each port in turn. The loop stops at the first port where
                ' connectRS232 succeeds, so DLHID stays connected there.
                DLHID = New DownLoadPCLinkLib(MeterName)
                For i As Integer = 0 To tmpCom.Count - 1
                    If (DLHID.connectRS232("COM" & tmpCom(i))) = True Then
                        bHasCOM = True
                        Exit For
                    End If
                Next
                If bHasCOM = True Then
                    MsgBox(MainForm.rm.GetString("Msg_ComOK"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Panel3.Visible = True
                    Panel1.Visible = False
                Else
                    ' When no port answers, the panel stays on step 2. The link object is still
                    ' stored in ClearDLHID below.
                    MsgBox(MainForm.rm.GetString("Msg_ComError"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                End If
            Else
                DLHID = New DownLoadPCLinkLib(MeterName)
                If (DLHID.connectRS232("COM" & ComNo.ToString)) = True Then
                    MsgBox(MainForm.rm.GetString("Msg_ComOK"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Panel3.Visible = True
                    Panel1.Visible = False
                Else
                    MsgBox(MainForm.rm.GetString("Msg_ComError"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                End If
            End If

            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
        ' This save happens after both the HID path and the serial path, whether they succeeded or
        ' not. Exits taken during validation leave the earlier saved values unchanged.
        ClearDLHID = DLHID
        ClearIsHID = isHID
    End Sub

    Private Sub TabPage2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' After the user confirms, the clear tab's link is restored, reconnected through ComWithMeter,
    ''' cleared and disconnected. Declining only resets the button image.
    ''' </summary>
    Private Sub PB_Next2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CR As Boolean = False
        Dim ret As MsgBoxResult = MsgBox(MainForm.rm.GetString("ClearData_Comfirm"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, MainForm.rm.GetString("FormTitle"))

        If ret = MsgBoxResult.Yes Then
            ' The set-time tab may have replaced DLHID since step 2, so the clear tab's own link
            ' and type are reloaded here.
            DLHID = ClearDLHID
            isHID = ClearIsHID
            ' Row 0's US_Meter is compared with the selected OrderNo. If they differ, SUserNo is
            ' reset to 1 and saved. For example, US_Meter 2 with OrderNo 5 gives clearMemory(1).
            If bMultiUser Then
                Dim GD As New GetData
                Dim dtUn As DataTable = GD.GetUserNo(UserID)
                Dim nUser As Integer = Convert.ToInt32(dtUn.Rows(0).Item("US_Meter").ToString)

                If nUser <> Convert.ToInt32(CB_Meter.SelectedValue.ToString) Then
                    My.Settings.SUserNo = 1
                    My.Settings.Save()
                End If

                If DLHID.ComWithMeter(isHID) Then
                    CR = DLHID.clearMemory(Convert.ToByte(My.Settings.SUserNo))
                Else
                    CR = False
                End If
                DLHID.disConnect()
            Else
                ' A single-user meter is always cleared with user number 0.
                If DLHID.ComWithMeter(isHID) Then
                    CR = DLHID.clearMemory(0)
                Else
                    CR = False
                End If
                DLHID.disConnect()
            End If

            ' On success the title changes and both buttons are hidden, which ends the flow. On
            ' failure step 3 stays open so the user can try again.
            If CR Then
                Lab_Step3Title.Text = MainForm.rm.GetString("ClearData_Finish_Title")
                Lab_Step3.Text = ""
                PB_Next2.Visible = False
                PB_Back2.Visible = False
            Else
                MsgBox(MainForm.rm.GetString("Msg_ClearMeterData"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
            End If
            PB_Next2.Image = My.Resources.Button_Next_Gif2
        Else
            PB_Next2.Image = My.Resources.Button_Next_Gif2
        End If
    End Sub

    ''' <summary>
    ''' Returns to step 1 and disconnects whatever link DLHID holds at that moment. An exception
    ''' from disconnecting is only written to the console.
    ''' </summary>
    Private Sub PB_Back2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim GD As New GetData()
        ' isHID is taken from the set-time combo's position here. PB_Next_Click sets it again from
        ' CB_Meter before it is used.
        isHID = GD.getMeterType(TCB_Meter.SelectedIndex + 1)

        Panel1.Visible = True
        Panel3.Visible = False
        '=============================================================================
        Try
            DLHID.disConnect()
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            'OK
        End Try
    End Sub


    ''' <summary>
    ''' The hover images follow one pattern for every button: Move on enter and on mouse-up, Enter
    ''' on mouse-down, and Gif2 at rest.
    ''' </summary>
    Private Sub PB_Next_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        PB_Next.Image = My.Resources.Button_Next_Move_Gif
    End Sub

    Private Sub PB_Next_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        PB_Next.Image = My.Resources.Button_Next_Gif2
    End Sub

    ''' <summary>
    ''' Works like CheckBox1_CheckedChanged, but for the set-time tab's port box: "0" means scan all
    ''' ports and "1" is the default manual port.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (CheckBox2.Checked) Then
            TTB_Com.Enabled = False
            TTB_Com.Text = "0"
        Else
            TTB_Com.Enabled = True
            TTB_Com.Text = "1"
        End If
    End Sub

    ''' <summary>
    ''' Looks the meter up by its display text. It updates the notices and Next buttons of both
    ''' tabs, not only the set-time tab; the clear tab's, and bMultiUser, follow the clear tab's
    ''' own meter.
    ''' </summary>
    Private Sub TCB_Meter_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim GD As New GetData()
        Dim nMeterID As String = GD.getMeterID(TCB_Meter.Text)
        Dim clearMeterID As String = GD.getMeterID(CB_Meter.Text)

        If GD.getMeterUserNo(clearMeterID) > 1 Then
            bMultiUser = True
        Else
            bMultiUser = False
        End If

        ' The set-time notice follows this tab's meter, while bMultiUser and the clear tab's
        ' notice follow CB_Meter's meter.
        If PublicFunction.IfOfferUpdateTime(nMeterID) Then
            Label1.Text = ""
            Label1.Visible = False
            TPB_Next.Visible = True
        Else
            Label1.Text = MainForm.rm.GetString("UpdateMeterTime")
            Label1.Visible = True
            TPB_Next.Visible = False
        End If

        If PublicFunction.IfOfferClearData(clearMeterID) Then
            label8.Text = ""
            label8.Visible = False
            PB_Next.Visible = True
        Else
            label8.Text = MainForm.rm.GetString("UpdateMeterTime")
            label8.Visible = True
            PB_Next.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The two pickers only matter in TPB_Next2_Click, and only when RB_SysTime is not checked.
    ''' </summary>
    Private Sub RB_SetTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DTP_Date.Enabled = True
        DTP_Time.Enabled = True
    End Sub

    ''' <summary>
    ''' With system time chosen, the clock is read when step 3 is clicked, not when this option is
    ''' selected.
    ''' </summary>
    Private Sub RB_SysTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DTP_Date.Enabled = False
        DTP_Time.Enabled = False
    End Sub

    ''' <summary>
    ''' Mirrors PB_Back2_Click for the set-time tab: it shows Panel2 again and closes whatever link
    ''' DLHID currently holds.
    ''' </summary>
    Private Sub TPB_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim GD As New GetData()
        isHID = GD.getMeterType(TCB_Meter.SelectedIndex + 1)

        Panel2.Visible = True
        Panel6.Visible = False
        '=============================================================================
        Try
            DLHID.disConnect()
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            'OK
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the set-time tab's link before use. Both branches below make the same calls; isHID
    ''' only changes what ComWithMeter is told.
    ''' </summary>
    Private Sub TPB_Next2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim metertime As DateTime
        Dim Result As Boolean = False
        DLHID = TimeDLHID
        isHID = TimeIsHID
        If RB_SysTime.Checked = True Then
            ' The local time at the moment of the click.
            metertime = DateTime.Now
        Else
            ' The typed time joins the picked date with the picked time, seconds included.
            metertime = New DateTime(DTP_Date.Value.Year, DTP_Date.Value.Month, DTP_Date.Value.Day, DTP_Time.Value.Hour, DTP_Time.Value.Minute, DTP_Time.Value.Second)
        End If
        ' Result is true only when both ComWithMeter and setTime succeed. The link is disconnected
        ' in every branch.
        If isHID = True Then
            If DLHID.ComWithMeter(isHID) = True Then
                If DLHID.setTime(metertime) Then
                    Result = True
                Else
                    Result = False
                End If
                DLHID.disConnect()

            Else
                Result = False
                DLHID.disConnect()
            End If
        Else
            If DLHID.ComWithMeter(isHID) = True Then
                If DLHID.setTime(metertime) Then
                    Result = True
                Else
                    Result = False
                End If
                DLHID.disConnect()
            Else
                Result = False
                DLHID.disConnect()

            End If
        End If

        ' Success shows the finish text on Panel4. Failure leaves Panel6 open so the time can be
        ' sent again.
        If Result Then
            Label7.Text = MainForm.rm.GetString("UpdateMeterTime_Finish")
            Panel4.Visible = True
            Panel6.Visible = False
        Else
            MsgBox(MainForm.rm.GetString("Msg_SetMeterDate"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
        End If
    End Sub


    Private Sub PB_Next_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PB_Next.Image = My.Resources.Button_Next_Enter_Gif
    End Sub

    Private Sub PB_Next_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PB_Next.Image = My.Resources.Button_Next_Move_Gif
    End Sub

    Private Sub PB_Next2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        PB_Next2.Image = My.Resources.Button_Next_Move_Gif
    End Sub

    Private Sub PB_Next2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PB_Next2.Image = My.Resources.Button_Next_Enter_Gif
    End Sub

    Private Sub PB_Next2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PB_Next2.Image = My.Resources.Button_Next_Move_Gif
    End Sub

    Private Sub PB_Next2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        PB_Next2.Image = My.Resources.Button_Next_Gif2
    End Sub

    Private Sub TPB_Next2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        TPB_Next2.Image = My.Resources.Button_Next_Move_Gif
    End Sub

    Private Sub TPB_Next2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        TPB_Next2.Image = My.Resources.Button_Next_Enter_Gif
    End Sub

    Private Sub TPB_Next2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        TPB_Next2.Image = My.Resources.Button_Next_Move_Gif
    End Sub

    Private Sub TPB_Next_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        TPB_Next.Image = My.Resources.Button_Next_Move_Gif
    End Sub

    Private Sub TPB_Next_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        TPB_Next.Image = My.Resources.Button_Next_Enter_Gif
    End Sub

    Private Sub TPB_Next_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        TPB_Next.Image = My.Resources.Button_Next_Move_Gif
    End Sub

    Private Sub TPB_Next_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        TPB_Next.Image = My.Resources.Button_Next_Gif2
    End Sub


    Private Sub TPB_Next2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        TPB_Next2.Image = My.Resources.Button_Next_Gif2
    End Sub

    Private Sub PB_Back2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        PB_Back2.Image = My.Resources.Button_Back_Move_Gif
    End Sub

    Private Sub PB_Back2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PB_Back2.Image = My.Resources.Button_Back_Enter_Gif
    End Sub

    Private Sub PB_Back2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PB_Back2.Image = My.Resources.Button_Back_Move_Gif
    End Sub

    Private Sub PB_Back2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        PB_Back2.Image = My.Resources.Button_Back_Gif2
    End Sub
    Private Sub TPB_Back_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        TPB_Back.Image = My.Resources.Button_Back_Move_Gif
    End Sub

    Private Sub TPB_Back_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        TPB_Back.Image = My.Resources.Button_Back_Enter_Gif
    End Sub

    Private Sub TPB_Back_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        TPB_Back.Image = My.Resources.Button_Back_Move_Gif
    End Sub

    Private Sub TPB_Back_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        TPB_Back.Image = My.Resources.Button_Back_Gif2
    End Sub


    ''' <summary>
    ''' Only digits and backspace get through. Pasted text does not raise KeyPress, so the parse and
    ''' range checks in TPB_Next_Click_1 still apply.
    ''' </summary>
    Private Sub TTB_Com_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If (e.KeyChar < "0"c OrElse e.KeyChar > "9"c) AndAlso (e.KeyChar <> System.Convert.ToChar(vbBack)) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same flow as PB_Next_Click, but it reads CheckBox2, TTB_Com and TCB_Meter, moves Panel2 to
    ''' Panel6, and saves the link in TimeDLHID and TimeIsHID.
    ''' </summary>
    Private Sub TPB_Next_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not CheckBox2.Checked Then
            Dim inputCom As Integer = 0
            If Int32.TryParse(TTB_Com.Text, inputCom) Then
                If inputCom <= 0 Then
                    MsgBox(MainForm.rm.GetString("MSG_Value_1To99"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Exit Sub
                End If
            Else
                MsgBox(MainForm.rm.GetString("Msg_NotEmpty"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Exit Sub
            End If
        End If

        Dim GD As New GetData()
        ' As on the clear tab, the meter type is looked up by list position plus one.
        isHID = GD.getMeterType(TCB_Meter.SelectedIndex + 1)
        MeterName = TCB_Meter.Text
        '================check HID==============================================
        If isHID = True Then
            DLHID = New DownLoadPCLinkLib(MeterName)
            Try
                If (DLHID.ComWithMeter(isHID)) Then
                    DLHID.disConnect()
                    MsgBox(MainForm.rm.GetString("Msg_ComOK"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Panel6.Visible = True
                    Panel2.Visible = False
                Else
                    isHID = False
                    DLHID.disConnect()
                End If
            Catch
                isHID = False
                DLHID.disConnect()
            End Try

        End If
        '=================end check HID==========================================
        If Not isHID Then
            If TTB_Com.Text.Trim = "" Then
                MsgBox(MainForm.rm.GetString("Msg_NotEmpty"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                Exit Sub
            ElseIf Not CheckBox2.Checked Then
                If Convert.ToInt32(TTB_Com.Text) <= 0 OrElse Convert.ToInt32(TTB_Com.Text) > 99 Then
                    MsgBox(MainForm.rm.GetString("Msg_ComportNum"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Exit Sub
                End If
            End If
            ComNo = Convert.ToInt16(TTB_Com.Text)
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Dim result As Integer = 0
            ' Same port scan as the clear tab: digits are extracted from each name, the numbers
            ' are sorted ascending, and the first port that connects is kept.
            If ComNo = 0 Then
                Dim ports() As String
                ports = System.IO.Ports.SerialPort.GetPortNames

                Dim tmpCom As New List(Of Short)
                Dim bHasCOM As Boolean = False
                tmpCom.Clear()

                For i As Integer = 0 To ports.Length - 1
                    Dim tmpStr As String
                    tmpStr = System.Text.RegularExpressions.Regex.Replace(ports(i), "[^0-9]", "")
                    Integer.TryParse(tmpStr, result)
                    If result > 0 Then
                        tmpCom.Add(result)
                    End If
                Next

                tmpCom.Sort()

                DLHID = New DownLoadPCLinkLib(MeterName)
                For i As Integer = 0 To tmpCom.Count - 1
                    If (DLHID.connectRS232("COM" & tmpCom(i))) = True Then
                        bHasCOM = True
                        Exit For
                    End If
                Next
                If bHasCOM = True Then
                    MsgBox(MainForm.rm.GetString("Msg_ComOK"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Panel6.Visible = True
                    Panel2.Visible = False
                Else
                    MsgBox(MainForm.rm.GetString("Msg_ComError"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                End If
            Else
                DLHID = New DownLoadPCLinkLib(MeterName)
                If (DLHID.connectRS232("COM" & ComNo.ToString)) = True Then
                    MsgBox(MainForm.rm.GetString("Msg_ComOK"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                    Panel6.Visible = True
                    Panel2.Visible = False
                Else
                    MsgBox(MainForm.rm.GetString("Msg_ComError"), MsgBoxStyle.OkOnly, MainForm.rm.GetString("FormTitle"))
                End If
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
        ' Saved whether or not a link was made. TPB_Next2_Click reloads these before it talks to
        ' the meter.
        TimeDLHID = DLHID
        TimeIsHID = isHID
    End Sub

    Private Sub Lab_Step1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Updates only the clear tab: bMultiUser and the clear notice follow CB_Meter's text, and the
    ''' set-time tab is left as it is.
    ''' </summary>
    Private Sub CB_Meter_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim GD As New GetData()
        Dim nMeterID As String = GD.getMeterID(CB_Meter.Text)

        If GD.getMeterUserNo(nMeterID) > 1 Then
            bMultiUser = True
        Else
            bMultiUser = False
        End If

        If PublicFunction.IfOfferClearData(nMeterID) Then
            label8.Text = ""
            label8.Visible = False
            PB_Next.Visible = True
        Else
            label8.Text = MainForm.rm.GetString("UpdateMeterTime")
            label8.Visible = True
            PB_Next.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' isHID is refreshed from the list position, then the drop-down handler is reused. That
    ''' handler ignores its arguments, so Nothing is passed.
    ''' </summary>
    Private Sub CB_Meter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim GD As New GetData()
        isHID = GD.getMeterType(CB_Meter.SelectedIndex + 1)
        CB_Meter_DropDownClosed(Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' Unlike the clear combo, this goes through TCB_Meter_DropDownClosed, which refreshes the
    ''' notices of both tabs.
    ''' </summary>
    Private Sub TCB_Meter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim GD As New GetData()
        isHID = GD.getMeterType(TCB_Meter.SelectedIndex + 1)
        TCB_Meter_DropDownClosed(Nothing, Nothing)

    End Sub

End Class
