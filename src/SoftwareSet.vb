' Settings panel that shows and saves one user's language, measurement units, meter, meter user
' slot and COM port through GetData, and mirrors the saved choices into My.Settings. On load it
' localises the labels, hides controls according to the show type, binds every combo box, then
' fills the selections either from defaults (AddNew) or from the user's stored row (Edit). Saving
' validates the port, builds positional parameters with getParameters in the order that the Add or
' Edit call expects, and on success reloads resources and rebinds the combos through getComboData
' followed by setComboValue. bMultiUser is shared state: Load, setComboValue and
' CB_Meter_SelectedIndexChanged each set it, and getParameters reads whichever value was written
' last.
Imports System.Data.OleDb

Public Class SoftwareSet
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Decides whether Load reads a stored row, whether Save calls AddUserSystemSet or
    ''' EditUserSystemSet, and where the thermometer unit sits in the parameter list.
    ''' </summary>
    Enum SoftwareSetType
        Edit
        AddNew
    End Enum
    ''' <summary>
    ''' Set only by the first constructor; with the second it stays Nothing, and that value is what
    ''' Edit mode and getParameters pass on.
    ''' </summary>
    Dim UserID As String
    ''' <summary>
    ''' Language name looked up from the numeric code in My.Settings.SLang; it filters the language
    ''' and unit lists in getComboData and is recomputed after a successful save.
    ''' </summary>
    Dim Lang As String = getGroupContext("en", "Language", My.Settings.SLang)
    Dim WType As SoftwareSetType
    ''' <summary>
    ''' Key of the stored settings row, read only in Edit mode and sent as the last Edit parameter.
    ''' </summary>
    Dim AutoID As Integer
    Dim ShowType As String
    ''' <summary>
    ''' True when the selected meter reports more than one user slot; getParameters then sends the
    ''' 1-based slot, otherwise 0.
    ''' </summary>
    Dim bMultiUser As Boolean
    Public Sub New(ByVal Uid As String, ByVal WorkType As SoftwareSetType)
        MyBase.New()
        ' 此為設計工具所需的呼叫。
        Me.InitializeComponent()
        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        UserID = Uid
        WType = WorkType

    End Sub
    Public Sub New(ByVal WorkType As SoftwareSetType)
        MyBase.New()
        ' 此為設計工具所需的呼叫。
        Me.InitializeComponent()
        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        WType = WorkType

    End Sub

    ''' <summary>
    ''' AdjustObj must run before getComboData, and getComboData before any SelectedValue
    ''' assignment, because SelectedValue only matches once a DataSource is bound.
    ''' </summary>
    Private Sub SoftwareSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = MainForm.rm.GetString("SoftwareSet_Lang")
        Label2.Text = MainForm.rm.GetString("BGUnit")
        Label7.Text = MainForm.rm.GetString("BPUnit")
        Label5.Text = MainForm.rm.GetString("HeightUnit")
        Label6.Text = MainForm.rm.GetString("WeightUnit")
        label8.Text = MainForm.rm.GetString("ThermoUnit")

        Label3.Text = MainForm.rm.GetString("DownLoad_Step2_Meter")
        Label4.Text = MainForm.rm.GetString("DownLoad_Step2_Comport")
        l_UserNo.Text = MainForm.rm.GetString("UserNo")
        CB_Auto.Text = MainForm.rm.GetString("DownLoad_Step2_AutoLink")
        Dim MM As GetData
        Dim Mdt As DataTable
        AdjustObj()

        getComboData()
        MM = New GetData
        Select Case WType
            Case SoftwareSetType.AddNew
                PB_Save.Visible = False
                ' AddNew shows the current language; the other combos keep the first item, and the
                ' meter keeps My.Settings.SMeter as set in getComboData.
                CB_Language.SelectedValue = getGroupCde("en", "Language", Lang)
                Try
                    ' Any failure, whether a missing file or a failed name lookup, leaves no
                    ' picture and a LightSteelBlue background instead.
                    PB_MeterPicture.Image = Image.FromFile("image\" & MM.getMeterName(Convert.ToInt32(CB_Meter.SelectedValue)) & ".jpg")
                Catch
                    PB_MeterPicture.Image = Nothing
                    PB_MeterPicture.BackColor = Color.LightSteelBlue
                End Try
            Case SoftwareSetType.Edit
                Mdt = MM.getUserSystemSetTable(UserID)
                ' Only the first row is used; an empty table makes Rows(0) throw.
                AutoID = Convert.ToInt32(Mdt.Rows(0).Item("US_AutoID"))
                CB_Language.SelectedValue = Mdt.Rows(0).Item("US_Lang")
                CB_BGUnit.SelectedValue = Mdt.Rows(0).Item("US_BGUnit")
                CB_EARUnit.SelectedValue = Mdt.Rows(0).Item("US_ThermoUnit")
                ' Changing the meter fires CB_Meter_SelectedIndexChanged, which resets the user
                ' list to slot 1; the block below rebuilds it and selects the stored slot.
                CB_Meter.SelectedValue = Mdt.Rows(0).Item("US_Meter")

                Dim i As Integer
                Dim n As Integer
                n = MM.getMeterUserNo(Convert.ToInt32(CB_Meter.SelectedValue))
                cb_UserNo.Items.Clear()
                If n > 1 Then
                    cb_UserNo.Enabled = True
                    For i = 1 To n
                        cb_UserNo.Items.Add(MainForm.rm.GetString("User") & " " & Convert.ToString(i))
                    Next
                    ' Stored slots are 1-based: a stored 2 selects index 1, "User 2"; a stored 0
                    ' gives -1, which clears the selection.
                    cb_UserNo.SelectedIndex = Convert.ToInt32(Mdt.Rows(0).Item("US_UserNo")) - 1
                    bMultiUser = True
                Else
                    cb_UserNo.Enabled = False
                    bMultiUser = False
                End If

                CB_BPUnit.SelectedValue = Mdt.Rows(0).Item("US_BPUnit")
                CB_HeightUnit.SelectedValue = Mdt.Rows(0).Item("US_HeightUnit")
                CB_WeightUnit.SelectedValue = Mdt.Rows(0).Item("US_WeightUnit")
                ' Height and weight units are displayed but locked in Edit mode.
                CB_HeightUnit.Enabled = False
                CB_WeightUnit.Enabled = False

                Try
                    PB_MeterPicture.Image = Image.FromFile("image\" & MM.getMeterName(Convert.ToInt32(CB_Meter.SelectedValue)) & ".jpg")
                Catch
                    PB_MeterPicture.Image = Nothing
                    PB_MeterPicture.BackColor = Color.LightSteelBlue
                End Try
                PB_MeterPicture.BackgroundImageLayout = ImageLayout.Stretch
                ' Setting Checked may fire CB_Auto_CheckedChanged, which writes "0" or "1"; the
                ' TB_COM.Text assignment that follows overwrites that with the stored port.
                If Convert.ToInt32(Mdt.Rows(0).Item("US_COM")) = 0 Then
                    CB_Auto.Checked = True
                    TB_COM.Enabled = False
                    TB_COM.Text = Mdt.Rows(0).Item("US_COM").ToString
                Else
                    CB_Auto.Checked = False
                    TB_COM.Enabled = True
                    TB_COM.Text = Mdt.Rows(0).Item("US_COM").ToString
                End If
        End Select
        setToolTip()
    End Sub
    ''' <summary>
    ''' Hides controls by the value from getShowType: "BG" and "2in1" hide the thermometer controls,
    ''' "BP" also hides the glucose controls and moves the pressure label and combo to fixed points;
    ''' any other value leaves every control visible.
    ''' </summary>
    Private Sub AdjustObj()


        Dim mhd As GetData
        mhd = New GetData
        ShowType = mhd.getShowType()
        Select Case ShowType
            Case "BG"
                Label7.Visible = False
                CB_BPUnit.Visible = False
                label8.Visible = False
                CB_EARUnit.Visible = False

            Case "BP"
                Label2.Visible = False
                CB_BGUnit.Visible = False
                Label7.Location = New System.Drawing.Point(361, 18)

                CB_BPUnit.Location = New System.Drawing.Point(539, 16)
                label8.Visible = False
                CB_EARUnit.Visible = False

            Case "2in1"


                label8.Visible = False
                CB_EARUnit.Visible = False

        End Select
    End Sub


    Private Sub setToolTip()
        TT_SoftwareSet.SetToolTip(PB_Save, MainForm.rm.GetString("Button_Save"))
    End Sub

    ''' <summary>
    ''' Binds each combo with a new GetData. All lists except the thermometer units, which are
    ''' always English, follow Lang. Rebinding resets the selections, so after a save setComboValue
    ''' must run next.
    ''' </summary>
    Private Sub getComboData()

        With New GetData
            CB_Language.DataSource = .getLanguageInfo("LanguageName", Lang)
            CB_Language.DisplayMember = "LanguageName"
            CB_Language.ValueMember = "LI_Cde"


            CB_BGUnit.DataSource = .getLanguageItem("BGUnit", Lang)
            CB_BGUnit.DisplayMember = "LI_Context"
            CB_BGUnit.ValueMember = "LI_Cde"


            CB_Meter.DataSource = .getMeterInfo()
            CB_Meter.DisplayMember = "MeterName"
            CB_Meter.ValueMember = "OrderNo"
            ' This assignment can fire CB_Meter_SelectedIndexChanged, which loads the user slots
            ' and the meter picture.
            CB_Meter.SelectedValue = My.Settings.SMeter


            CB_BPUnit.DataSource = .getLanguageItem("BPUnit", Lang)
            CB_BPUnit.DisplayMember = "LI_Context"
            CB_BPUnit.ValueMember = "LI_Cde"

            CB_EARUnit.DataSource = .getLanguageItem("ThermoUnit", "en")
            CB_EARUnit.DisplayMember = "LI_Context"
            CB_EARUnit.ValueMember = "LI_Cde"


            CB_HeightUnit.DataSource = .getLanguageItem("HeightUnit", Lang)
            CB_HeightUnit.DisplayMember = "LI_Context"
            CB_HeightUnit.ValueMember = "LI_Cde"

            CB_WeightUnit.DataSource = .getLanguageItem("WeightUnit", Lang)
            CB_WeightUnit.DisplayMember = "LI_Context"
            CB_WeightUnit.ValueMember = "LI_Cde"
        End With
    End Sub


    Private Sub CB_Meter_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Meter.DropDownClosed

    End Sub

    ''' <summary>
    ''' Auto linking stores port 0 and locks the box; turning it off proposes port 1.
    ''' </summary>
    Private Sub CB_Auto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Auto.CheckedChanged
        If CB_Auto.Checked Then
            TB_COM.Enabled = False
            TB_COM.Text = "0"
        Else
            TB_COM.Enabled = True
            TB_COM.Text = "1"
        End If
    End Sub

    ''' <summary>
    ''' The returned collection belongs to an unexecuted command and is filled by position. The Edit
    ''' order is user, language, glucose unit, meter, slot, port, pressure unit, thermometer unit,
    ''' height, weight, row key.
    ''' </summary>
    Function getParameters() As OleDbParameterCollection
        Dim mysqlcmd As New OleDbCommand
        mysqlcmd.Parameters.AddWithValue("US_UserID", UserID)
        mysqlcmd.Parameters.AddWithValue("US_Lang", CB_Language.SelectedValue)
        mysqlcmd.Parameters.AddWithValue("US_BGUnit", CB_BGUnit.SelectedValue)
        mysqlcmd.Parameters.AddWithValue("US_Meter", CB_Meter.SelectedValue)
        If bMultiUser = True Then
            ' For example, "User 3" at index 2 is sent as 3.
            mysqlcmd.Parameters.AddWithValue("US_UserNo", cb_UserNo.SelectedIndex + 1)
        Else
            mysqlcmd.Parameters.AddWithValue("US_UserNo", 0)
        End If
        ' Convert.ToInt32 throws on empty or non-numeric text; PB_Save_Click checks TB_COM before
        ' calling this.
        mysqlcmd.Parameters.AddWithValue("US_COM", If(CB_Auto.Checked = True, 0, Convert.ToInt32(TB_COM.Text)))
        mysqlcmd.Parameters.AddWithValue("US_BPUnit", CB_BPUnit.SelectedValue)
        ' AddUserSystemSet takes the thermometer unit last, EditUserSystemSet before the height unit.
        If WType = SoftwareSetType.Edit Then mysqlcmd.Parameters.AddWithValue("US_EARUnit", CB_EARUnit.SelectedValue)
        mysqlcmd.Parameters.AddWithValue("US_HeightUnit", CB_HeightUnit.SelectedValue)
        mysqlcmd.Parameters.AddWithValue("US_WeightUnit", CB_WeightUnit.SelectedValue)
        If WType = SoftwareSetType.Edit Then
            mysqlcmd.Parameters.AddWithValue("US_AutoID", AutoID)
        Else
            mysqlcmd.Parameters.AddWithValue("US_EARUnit", CB_EARUnit.SelectedValue)
        End If
        Return mysqlcmd.Parameters
    End Function

    ''' <summary>
    ''' The four mouse handlers swap the save button image: hover, pressed, released back to hover,
    ''' and the normal image on leave.
    ''' </summary>
    Private Sub PB_Save_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Save.MouseEnter
        PB_Save.Image = My.Resources.Button_Save_Move
    End Sub

    Private Sub PB_Save_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Save.MouseDown
        PB_Save.Image = My.Resources.Button_Save_Enter
    End Sub

    Private Sub PB_Save_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Save.MouseUp
        PB_Save.Image = My.Resources.Button_Save_Move
    End Sub

    Private Sub PB_Save_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Save.MouseLeave
        PB_Save.Image = My.Resources.Button_Save
    End Sub

    ''' <summary>
    ''' Validates the port, saves through GetData, and on success syncs My.Settings and relocalises
    ''' the panel.
    ''' </summary>
    Private Sub PB_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Save.Click
        If TB_COM.Text.Trim = "" Then
            MsgBox(MainForm.rm.GetString("Msg_NotEmpty"),, MainForm.rm.GetString("FormTitle"))
        Else
            ' Accepts ports 1 to 99; "0", "00" and text that is no number are rejected. With auto
            ' linking on, TB_COM holds "0" and skips this check.
            Dim port As Integer
            If CB_Auto.Checked = False AndAlso (Not Integer.TryParse(TB_COM.Text, port) OrElse port <= 0 OrElse port > 99) Then
                MsgBox(MainForm.rm.GetString("Msg_ComportNum"),, MainForm.rm.GetString("FormTitle"))
            Else
                Dim DB As GetData
                DB = New GetData
                ' Stays 0 if WType matches neither case, and that counts as failure; only a
                ' positive return is success.
                Dim Result As Int16 = 0

                If WType = SoftwareSetType.AddNew Then
                    Result = Convert.ToInt16(DB.AddUserSystemSet(getParameters))
                Else
                    If WType = SoftwareSetType.Edit Then
                        Result = Convert.ToInt16(DB.EditUserSystemSet(getParameters))
                    End If
                End If

                If Result > 0 Then
                    MsgBox(MainForm.rm.GetString("SoftwareSet_SaveOK"),, MainForm.rm.GetString("FormTitle"))
                    ' These settings are what setComboValue restores after the rebind below.
                    My.Settings.SLang = Convert.ToInt32(CB_Language.SelectedValue)
                    My.Settings.SBGUnit = Convert.ToInt32(CB_BGUnit.SelectedValue)
                    My.Settings.SBPUnit = Convert.ToInt32(CB_BPUnit.SelectedValue)
                    My.Settings.SThermoUnit = Convert.ToInt32(CB_EARUnit.SelectedValue)
                    My.Settings.SHeightUnit = Convert.ToInt32(CB_HeightUnit.SelectedValue)
                    My.Settings.SWeightUnit = Convert.ToInt32(CB_WeightUnit.SelectedValue)
                    My.Settings.SMeter = Convert.ToInt32(CB_Meter.SelectedValue)
                    ' With no slot selected the index is -1, so 0 is stored.
                    My.Settings.SUserNo = cb_UserNo.SelectedIndex + 1
                    My.Settings.SCom = Convert.ToInt32(TB_COM.Text)
                    My.Settings.Save()

                    Dim GD As GetData
                    GD = New GetData


                    ' The new language name makes the rebound lists show names in the chosen
                    ' language.
                    Lang = getGroupContext("en", "Language", My.Settings.SLang)

                    CB_Language.DataSource = GD.getLanguageInfo("LanguageName", Lang)
                    CB_Language.DisplayMember = "LanguageName"
                    CB_Language.ValueMember = "LI_Cde"
                    CB_Language.SelectedValue = My.Settings.SLang

                    getGroupContext("en", "Language", My.Settings.SLang)

                    ' Switches MainForm's resource manager, so the label texts read below come out
                    ' in the new language.
                    MainForm.setLocalResource(getGroupContext("en", "Language", My.Settings.SLang))

                    Label1.Text = MainForm.rm.GetString("SoftwareSet_Lang")
                    Label2.Text = MainForm.rm.GetString("BGUnit")
                    Label7.Text = MainForm.rm.GetString("BPUnit")
                    Label5.Text = MainForm.rm.GetString("HeightUnit")
                    Label6.Text = MainForm.rm.GetString("WeightUnit")
                    label8.Text = MainForm.rm.GetString("ThermoUnit")

                    Label3.Text = MainForm.rm.GetString("DownLoad_Step2_Meter")
                    l_UserNo.Text = MainForm.rm.GetString("UserNo")
                    Label4.Text = MainForm.rm.GetString("DownLoad_Step2_Comport")
                    CB_Auto.Text = MainForm.rm.GetString("DownLoad_Step2_AutoLink")

                    ' getComboData resets every selection, so setComboValue restores them from the
                    ' settings just saved.
                    getComboData()
                    setComboValue()
                Else
                    MsgBox(MainForm.rm.GetString("SoftwareSet_SaveFail"),, MainForm.rm.GetString("FormTitle"))
                End If
            End If
        End If
        ' Runs after every click, including a rejected port or a failed save.
        MainForm.AdjustObj()
    End Sub
    ''' <summary>
    ''' Reapplies the selections from My.Settings in the same way as the Edit branch of Load; the
    ''' meter goes first so that the slot list matches it, and only the height combo is locked here.
    ''' </summary>
    Private Sub setComboValue()

        Dim mhd As GetData
        mhd = New GetData

        CB_Language.SelectedValue = My.Settings.SLang
        CB_BGUnit.SelectedValue = My.Settings.SBGUnit
        CB_Meter.SelectedValue = My.Settings.SMeter

        Dim i As Integer
        Dim n As Integer
        n = mhd.getMeterUserNo(Convert.ToInt32(CB_Meter.SelectedValue))
        cb_UserNo.Items.Clear()
        If n > 1 Then
            cb_UserNo.Enabled = True
            For i = 1 To n
                cb_UserNo.Items.Add(MainForm.rm.GetString("User") & " " & Convert.ToString(i))
            Next
            ' My.Settings.SUserNo is 1-based; a stored 0 gives -1 and leaves no slot selected.
            cb_UserNo.SelectedIndex = My.Settings.SUserNo - 1
            bMultiUser = True
        Else
            cb_UserNo.Enabled = False
            bMultiUser = False
        End If

        CB_BPUnit.SelectedValue = My.Settings.SBPUnit
        CB_HeightUnit.SelectedValue = My.Settings.SHeightUnit
        CB_WeightUnit.SelectedValue = My.Settings.SWeightUnit
        CB_EARUnit.SelectedValue = My.Settings.SThermoUnit
        CB_HeightUnit.Enabled = False

    End Sub

    ''' <summary>
    ''' Lets through only digits 0 to 9 and backspace; PB_Save_Click still checks emptiness and the
    ''' 1 to 99 range.
    ''' </summary>
    Private Sub TB_COM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB_COM.KeyPress
        If (e.KeyChar < "0"c OrElse e.KeyChar > "9"c) AndAlso e.KeyChar <> Convert.ToChar(vbBack) Then
            e.Handled = True
        End If
    End Sub


    Private Sub CB_Meter_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Meter.SelectionChangeCommitted

    End Sub

    ''' <summary>
    ''' Also fires when data binding or code sets the meter. The meter is looked up by list position
    ''' plus one, so the third row is queried as 3 and no selection as 0.
    ''' </summary>
    Private Sub CB_Meter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Meter.SelectedIndexChanged
        Dim mhd As GetData
        mhd = New GetData

        Dim isHID As Boolean = False

        isHID = mhd.getMeterType(CB_Meter.SelectedIndex + 1)

        ' HID meters need no port, so the port controls are hidden.
        TB_COM.Visible = Not (isHID)
        CB_Auto.Visible = Not (isHID)
        Label4.Visible = Not (isHID)

        Try

            ' The slot list always restarts at "User 1" when the meter changes.
            cb_UserNo.Items.Clear()
            Dim i As Integer
            Dim n As Integer
            n = mhd.getMeterUserNo(CB_Meter.SelectedIndex + 1)
            If n > 1 Then
                cb_UserNo.Enabled = True
                For i = 1 To n
                    cb_UserNo.Items.Add(MainForm.rm.GetString("User") & " " & Convert.ToString(i))
                Next
                cb_UserNo.SelectedIndex = 0
                bMultiUser = True
            Else
                cb_UserNo.Enabled = False
                bMultiUser = False
            End If
            ' Image.FromFile keeps the file open until the image is disposed, so the old picture
            ' is released before the new one loads.
            If PB_MeterPicture.Image IsNot Nothing Then PB_MeterPicture.Image.Dispose()
            PB_MeterPicture.Image = Image.FromFile("image\" & mhd.getMeterName(CB_Meter.SelectedIndex + 1) & ".jpg")
        Catch
            PB_MeterPicture.Image = Nothing
            PB_MeterPicture.BackColor = Color.LightSteelBlue
        End Try
    End Sub
End Class
