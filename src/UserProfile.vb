''' <summary>
''' The user's profile: page 10 in Edit mode, and the profile step of AddNewUser in AddNew mode
''' (there its Save button is hidden and the dialog saves). Values are shown in the units of
''' My.Settings and stored as the database keeps them: height in cm (UP_Height) and in feet and
''' inches (UP_Height1, UP_Height2), weight in kg, glucose targets in mg/dL (UP_TargetU/L) and
''' mmol/L (UP_TargetU1/L1), pressure targets in mmHg, temperature targets in °C.
''' </summary>
Public Class UserProfile
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' AddNew hides Save and starts from defaults for a new user; Edit loads the stored row, saves
    ''' itself and sends its parameters in EditUser's order.
    ''' </summary>
    Public Enum UserProfileType
        AddNew
        Edit
    End Enum

    ''' <summary>
    ''' The columns in the order of GetData.AddUser's insert.
    ''' </summary>
    Public Shared ReadOnly AddColumns() As String = {"UP_UserID", "UP_Name", "UP_Birthdat", "UP_Sex", "UP_Height", "UP_Height1", "UP_Height2", "UP_Weight", "UP_TargetU", "UP_TargetU1", "UP_TargetL", "UP_TargetL1", "UP_Time1", "UP_Time2", "UP_Time3", "UP_Time4", "UP_Time5", "UP_Time6", "UP_Time7", "UP_Sys_TargetU", "UP_Sys_TargetL", "UP_Dia_TargetU", "UP_Dia_TargetL", "UP_ThermoTargetU", "UP_ThermoTargetL"}

    ''' <summary>
    ''' Stored as UP_UserID and used to load the row in Edit mode.
    ''' </summary>
    Dim UserID As String
    Dim PType As UserProfileType
    ''' <summary>
    ''' The row key read from UP_AutoID in Edit mode; it stays 0 in AddNew, is sent last to EditUser
    ''' and passed to the duplicate-name check.
    ''' </summary>
    Dim AutoID As Integer
    ''' <summary>
    ''' Evaluated once per instance from the language setting at creation; used for the unit and
    ''' slot label lookups.
    ''' </summary>
    Dim Lang As String = getGroupContext("en", "Language", My.Settings.SLang)
    ''' <summary>
    ''' The seven slot pickers in UP_Time1 to UP_Time7 order; it is filled in Load, so showValues
    ''' and getValues (and so getParameters) need Load to have run first.
    ''' </summary>
    Dim SlotTime() As DateTimePicker

    Public Sub New(ByVal UserID As String, ByVal PType As UserProfileType)
        MyBase.New()
        Me.InitializeComponent()
        Me.UserID = UserID
        Me.PType = PType
    End Sub

    ''' <summary>
    ''' Sets texts, unit labels, which height inputs show and decimal places before showValues, so
    ''' values are assigned to inputs already configured for the current units.
    ''' </summary>
    Private Sub UserProfile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = MainForm.rm.GetString("UserProfile_Name")
        Label2.Text = MainForm.rm.GetString("UserProfile_Birthday")
        Label3.Text = MainForm.rm.GetString("UserProfile_Sex")
        Label4.Text = MainForm.rm.GetString("UserProfile_Height")
        Label5.Text = MainForm.rm.GetString("UserProfile_Weight")
        Label6.Text = MainForm.rm.GetString("UserProfile_BG_Target")
        Label7.Text = MainForm.rm.GetString("UserProfile_BP_Sys_Target")
        Label8.Text = MainForm.rm.GetString("UserProfile_BP_Dia_Target")
        Label9.Text = MainForm.rm.GetString("UserProfile_Thermo_Target")
        L_Upper.Text = MainForm.rm.GetString("UserProfile_Upper")
        L_Lower.Text = MainForm.rm.GetString("UserProfile_Lower")
        L_Feet.Text = MainForm.rm.GetString("UserProfile_feet")
        L_Inch.Text = MainForm.rm.GetString("UserProfile_inch")
        GroupBox2.Text = MainForm.rm.GetString("UserProfile_Target")
        GroupBox3.Text = MainForm.rm.GetString("UserProfile_SlotTime")
        ' Index 0 is male and index 1 female; showValues and getValues map "M" and "F" to these
        ' indexes.
        CB_Sex.Items.Add(MainForm.rm.GetString("UserProfile_Male"))
        CB_Sex.Items.Add(MainForm.rm.GetString("UserProfile_Female"))

        ' Always unit group 1, because the cm box with this label is shown only when height is
        ' entered in cm.
        L_HeightUnit.Text = getGroupContext(Lang, "HeightUnit", 1)
        L_WeightUnit.Text = getGroupContext(Lang, "WeightUnit", My.Settings.SWeightUnit)
        L_BGUnit.Text = getGroupContext(Lang, "BGUnit", My.Settings.SBGUnit)
        L_SysUnit.Text = getGroupContext(Lang, "BPUnit", My.Settings.SBPUnit)
        L_DiaUnit.Text = L_SysUnit.Text
        ' The temperature unit text comes from the "en" group whatever Lang is.
        L_ThermoUnit.Text = getGroupContext("en", "ThermoUnit", My.Settings.SThermoUnit)
        ' Height is entered in cm or in feet and inches, never both.
        Dim feet As Boolean = (My.Settings.SHeightUnit = 2)
        NUD_Height.Visible = Not feet
        L_HeightUnit.Visible = Not feet
        NUD_Height1.Visible = feet
        NUD_Height2.Visible = feet
        L_Feet.Visible = feet
        L_Inch.Visible = feet
        ' mg/dL and mmHg are whole numbers; mmol/L and kPa have one decimal.
        If My.Settings.SBGUnit = 1 Then
            NUD_BGU.DecimalPlaces = 0
            NUD_BGL.DecimalPlaces = 0
        End If
        If My.Settings.SBPUnit = 1 Then
            NUD_SysU.DecimalPlaces = 0
            NUD_SysL.DecimalPlaces = 0
            NUD_DiaU.DecimalPlaces = 0
            NUD_DiaL.DecimalPlaces = 0
        End If

        ' Position i of the array holds the picker for column UP_Time(i + 1).
        SlotTime = New DateTimePicker() {DTP_Time1, DTP_Time2, DTP_Time3, DTP_Time4, DTP_Time5, DTP_Time6, DTP_Time7}
        For i As Integer = 1 To 7
            ' Slot labels are found by the names L_Slot1 to L_Slot7 inside GroupBox3, so each of
            ' those names must exist there.
            GroupBox3.Controls("L_Slot" & i).Text = getGroupContext(Lang, "slot", i)
        Next

        ' Both paths fill the same column-keyed dictionary, so showValues reads one shape whether
        ' the values came from the database or from defaults.
        Dim Values As New Dictionary(Of String, Object)
        If PType = UserProfileType.Edit Then
            ' Edit mode expects the user's row to exist; with no row, Rows(0) throws.
            Dim dt As DataTable = New GetData().getUserDataTable(UserID)
            AutoID = Convert.ToInt32(dt.Rows(0).Item("UP_AutoID"))
            ' Values are copied as stored, DBNull included; showValues turns DBNull numbers into 0
            ' and leaves DBNull dates and times as they are.
            For Each col As String In AddColumns
                Values(col) = dt.Rows(0).Item(col)
            Next
        Else
            ' Without Save, the hosting dialog is the one that reads getParameters and stores the
            ' new user.
            PB_Save.Visible = False
            Values = getDefaultValues()
        End If
        showValues(Values)
        TT_UserProfile.SetToolTip(PB_Save, MainForm.rm.GetString("Button_Save"))
    End Sub

    ''' <summary>
    ''' A new user's profile, as stored.
    ''' </summary>
    Private Function getDefaultValues() As Dictionary(Of String, Object)
        Dim v As New Dictionary(Of String, Object)
        ' Default slot hours for slots 1 to 7: 06:00, 08:00, 11:00, 13:00, 17:00, 19:00, 22:00.
        Dim hours() As Integer = {6, 8, 11, 13, 17, 19, 22}
        v("UP_Name") = ""
        v("UP_Birthdat") = New DateTime(1970, 1, 1)
        v("UP_Sex") = "M"
        v("UP_Height") = 170
        ' 5 ft 6.9 in matches the 170 cm above: 66.9 in × 2.54 = 169.9 cm.
        v("UP_Height1") = 5
        v("UP_Height2") = 6.9
        v("UP_Weight") = 70
        v("UP_TargetU") = 180
        ' The mmol/L pair matches the mg/dL pair through the factor 18 used in getValues: 180 / 18
        ' = 10 and 70 / 18 ≈ 3.9.
        v("UP_TargetU1") = 10
        v("UP_TargetL") = 70
        v("UP_TargetL1") = 3.9
        For i As Integer = 0 To 6
            ' Only the time of day matters; year 1 is the same date part getValues writes.
            v("UP_Time" & (i + 1)) = New DateTime(1, 1, 1, hours(i), 0, 0)
        Next
        v("UP_Sys_TargetU") = 140
        v("UP_Sys_TargetL") = 90
        v("UP_Dia_TargetU") = 90
        v("UP_Dia_TargetL") = 60
        v("UP_ThermoTargetU") = 37.5
        v("UP_ThermoTargetL") = 36
        Return v
    End Function

    ''' <summary>
    ''' DBNull counts as 0; any other value goes through CSng, which throws for text that is not a
    ''' number.
    ''' </summary>
    Private Function num(ByVal Value As Object) As Single
        If IsDBNull(Value) Then Return 0
        Return CSng(Value)
    End Function

    ''' <summary>
    ''' Every numeric assignment goes through NumericUpDown.Value, which throws when the converted
    ''' value lies outside the control's Minimum and Maximum, so stored values must fit those ranges
    ''' in every unit.
    ''' </summary>
    Private Sub showValues(ByVal v As Dictionary(Of String, Object))
        TB_Name.Text = v("UP_Name").ToString
        If Not IsDBNull(v("UP_Birthdat")) Then DTP_Birthday.Value = CDate(v("UP_Birthdat"))
        ' Any stored value other than "F" selects male.
        CB_Sex.SelectedIndex = If(v("UP_Sex").ToString = "F", 1, 0)
        NUD_Height.Value = CDec(num(v("UP_Height")))
        NUD_Height1.Value = CDec(num(v("UP_Height1")))
        NUD_Height2.Value = CDec(num(v("UP_Height2")))
        ' Weight is stored in kg and converted by chFormValue_Weight into the chosen weight unit
        ' before it is shown.
        NUD_Weight.Value = CDec(Round4To5(chFormValue_Weight(num(v("UP_Weight")))))
        ' Both glucose unit pairs are stored, so the shown pair is picked directly with no
        ' conversion.
        If My.Settings.SBGUnit = 2 Then
            NUD_BGU.Value = CDec(num(v("UP_TargetU1")))
            NUD_BGL.Value = CDec(num(v("UP_TargetL1")))
        Else
            NUD_BGU.Value = CDec(num(v("UP_TargetU")))
            NUD_BGL.Value = CDec(num(v("UP_TargetL")))
        End If
        ' Pressure targets are stored in mmHg and converted by chFormValue_BP into the shown unit.
        NUD_SysU.Value = CDec(chFormValue_BP(num(v("UP_Sys_TargetU"))))
        NUD_SysL.Value = CDec(chFormValue_BP(num(v("UP_Sys_TargetL"))))
        NUD_DiaU.Value = CDec(chFormValue_BP(num(v("UP_Dia_TargetU"))))
        NUD_DiaL.Value = CDec(chFormValue_BP(num(v("UP_Dia_TargetL"))))
        NUD_ThermoU.Value = CDec(ThermoValueTransfer(num(v("UP_ThermoTargetU"))))
        NUD_ThermoL.Value = CDec(ThermoValueTransfer(num(v("UP_ThermoTargetL"))))
        For i As Integer = 0 To 6
            ' Stored slot times carry a year-1 date, which is below DateTimePicker's minimum date,
            ' so only the time of day is moved onto today.
            If Not IsDBNull(v("UP_Time" & (i + 1))) Then SlotTime(i).Value = Date.Today.Add(CDate(v("UP_Time" & (i + 1))).TimeOfDay)
        Next
    End Sub

    ''' <summary>
    ''' The shown values turned back into the stored units, keyed by column.
    ''' </summary>
    Private Function getValues() As Dictionary(Of String, Object)
        Dim v As New Dictionary(Of String, Object)
        v("UP_UserID") = UserID
        v("UP_Name") = TB_Name.Text.Trim
        ' Only the date part of the birthday is stored.
        v("UP_Birthdat") = DTP_Birthday.Value.Date
        v("UP_Sex") = If(CB_Sex.SelectedIndex = 1, "F", "M")
        ' Holds the height in inches in both modes, so Height1 and Height2 are always derived from
        ' the same value.
        Dim inch As Decimal
        If My.Settings.SHeightUnit = 2 Then
            ' Example: 5 ft and 6.9 in gives 66.9 in, then 66.9 × 2.54 = 169.926 cm, passed
            ' through Round4To5 for UP_Height.
            inch = NUD_Height1.Value * 12 + NUD_Height2.Value
            v("UP_Height") = Round4To5(CSng(inch * 2.54D))
        Else
            v("UP_Height") = CSng(NUD_Height.Value)
            ' Example: 170 cm / 2.54 = 66.929, rounded to one decimal gives 66.9 in.
            inch = Math.Round(NUD_Height.Value / 2.54D, 1, MidpointRounding.AwayFromZero)
        End If
        ' 66.9 in splits into Floor(66.9 / 12) = 5 feet and 66.9 − 60 = 6.9 inches.
        v("UP_Height1") = CSng(Math.Floor(inch / 12))
        v("UP_Height2") = CSng(inch - Math.Floor(inch / 12) * 12)
        ' Pounds are turned back into kg (154.3 lb / 2.20462 ≈ 69.99 kg) and stored without
        ' rounding.
        v("UP_Weight") = CSng(If(My.Settings.SWeightUnit = 2, NUD_Weight.Value / 2.20462D, NUD_Weight.Value))
        If My.Settings.SBGUnit = 2 Then
            ' mmol/L × 18 gives whole mg/dL: 10 becomes 180 and 3.9 becomes 70.2, rounded to 70.
            v("UP_TargetU") = CSng(Math.Round(NUD_BGU.Value * 18))
            v("UP_TargetU1") = CSng(NUD_BGU.Value)
            v("UP_TargetL") = CSng(Math.Round(NUD_BGL.Value * 18))
            v("UP_TargetL1") = CSng(NUD_BGL.Value)
        Else
            v("UP_TargetU") = CSng(NUD_BGU.Value)
            ' mg/dL / 18 gives mmol/L: 180 becomes 10 and 70 becomes 3.888…, which then goes
            ' through Round4To5.
            v("UP_TargetU1") = Round4To5(CSng(NUD_BGU.Value / 18))
            v("UP_TargetL") = CSng(NUD_BGL.Value)
            v("UP_TargetL1") = Round4To5(CSng(NUD_BGL.Value / 18))
        End If
        For i As Integer = 0 To 6
            ' Seconds are dropped and the date is fixed to year 1, the same shape the defaults
            ' use.
            v("UP_Time" & (i + 1)) = New DateTime(1, 1, 1, SlotTime(i).Value.Hour, SlotTime(i).Value.Minute, 0)
        Next
        ' In unit 2 each target is multiplied by 7.5 and rounded to whole mmHg: 18.7 gives 140.25,
        ' stored as 140.
        Dim bp As Decimal = If(My.Settings.SBPUnit = 2, 7.5D, 1D)
        v("UP_Sys_TargetU") = CSng(Math.Round(NUD_SysU.Value * bp))
        v("UP_Sys_TargetL") = CSng(Math.Round(NUD_SysL.Value * bp))
        v("UP_Dia_TargetU") = CSng(Math.Round(NUD_DiaU.Value * bp))
        v("UP_Dia_TargetL") = CSng(Math.Round(NUD_DiaL.Value * bp))
        If My.Settings.SThermoUnit = 2 Then
            ' Example: 99.5 °F gives (99.5 − 32) × 5 / 9 = 37.5 °C.
            v("UP_ThermoTargetU") = Round4To5(CSng((NUD_ThermoU.Value - 32) * 5 / 9))
            v("UP_ThermoTargetL") = Round4To5(CSng((NUD_ThermoL.Value - 32) * 5 / 9))
        Else
            v("UP_ThermoTargetU") = CSng(NUD_ThermoU.Value)
            v("UP_ThermoTargetL") = CSng(NUD_ThermoL.Value)
        End If
        Return v
    End Function

    ''' <summary>
    ''' OleDb binds by position: AddNew gives the 25 values in AddUser's column order; Edit gives
    ''' them in EditUser's order, where the two thermometer targets follow UP_TargetL1 and
    ''' UP_AutoID comes last.
    ''' </summary>
    Public Shared Function makeParameters(ByVal Values As Dictionary(Of String, Object), ByVal PType As UserProfileType, ByVal AutoID As Integer) As System.Data.OleDb.OleDbParameterCollection
        ' The list is a copy, so reordering for Edit never changes the shared AddColumns.
        Dim cols As New List(Of String)(AddColumns)
        If PType = UserProfileType.Edit Then
            cols.Remove("UP_ThermoTargetU")
            cols.Remove("UP_ThermoTargetL")
            ' After the move the two temperature targets are the 13th and 14th of the 25 values,
            ' right before the seven slot times.
            cols.InsertRange(cols.IndexOf("UP_TargetL1") + 1, {"UP_ThermoTargetU", "UP_ThermoTargetL"})
        End If
        Dim cmd As New System.Data.OleDb.OleDbCommand
        For Each col As String In cols
            ' Every key in the column list must be in Values; getValues supplies all 25.
            cmd.Parameters.AddWithValue("@" & col, Values(col))
        Next
        ' Edit mode sends 26 parameters, the row key last.
        If PType = UserProfileType.Edit Then cmd.Parameters.AddWithValue("@UP_AutoID", AutoID)
        Return cmd.Parameters
    End Function

    ''' <summary>
    ''' Builds parameters from what the controls show now, converted back to stored units.
    ''' </summary>
    Function getParameters() As System.Data.OleDb.OleDbParameterCollection
        Return makeParameters(getValues(), PType, AutoID)
    End Function

    ''' <summary>
    ''' The four mouse handlers swap the Save picture: hover and release show Move, press shows
    ''' Enter, leaving restores the plain image.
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
    ''' The checks run in order and EditUser is called only when the name is not blank and not
    ''' taken; a return above 0 counts as saved.
    ''' </summary>
    Private Sub PB_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Save.Click
        Dim GD As New GetData
        ' A name of only spaces counts as empty, just as getValues stores the trimmed name.
        If TB_Name.Text.Trim = "" Then
            MsgBox(MainForm.rm.GetString("Msg_NotEmpty"),, MainForm.rm.GetString("FormTitle"))
        ElseIf GD.ifUserNameExist2(AutoID, TB_Name.Text) Then
            MsgBox(MainForm.rm.GetString("Msg_UserNameExist"),, MainForm.rm.GetString("FormTitle"))
        ElseIf GD.EditUser(getParameters()) > 0 Then
            MsgBox(MainForm.rm.GetString("UserProfile_SaveOK"),, MainForm.rm.GetString("FormTitle"))
            ' The name may have changed.
            MainForm.REflashUserName()
        Else
            MsgBox(MainForm.rm.GetString("UserProfile_SaveFail"),, MainForm.rm.GetString("FormTitle"))
        End If
    End Sub
End Class
