''' <summary>
''' Creates a user in two steps: first the software settings (SoftwareSet in AddNew mode), then
''' the profile (UserProfile in AddNew mode), shown in the language and units just chosen. Save
''' writes the profile (AddUser) and the settings (AddUserSystemSet) and makes the new user the
''' current one. InitialApp is the first run: closing without a saved user ends the program.
''' </summary>
Public Class AddNewUser
    Inherits System.Windows.Forms.Form

    Public Enum FType
        InitialApp
        AddNewUser
    End Enum

    Dim WType As FType
    Dim UserID As String
    Dim SS As SoftwareSet
    Dim UP As UserProfile
    Dim Saved As Boolean

    Public Sub New(ByVal Type As FType)
        MyBase.New()
        Me.InitializeComponent()
        WType = Type
        UserID = getNewUserID()
        SS = New SoftwareSet(UserID, SoftwareSet.SoftwareSetType.AddNew)
        Panel1.Controls.Add(SS)
    End Sub

    ''' <summary>
    ''' A UP_UserID no profile holds: the current time as yyyyMMddHHmmss, counted up while taken. It
    ''' is never one of a deleted user, whose readings stay in MResult.
    ''' </summary>
    Public Shared Function getNewUserID() As String
        Dim GD As New GetData
        Dim n As Long = CLng(Now.ToString("yyyyMMddHHmmss"))
        While GD.CheckNewUserID(n.ToString)
            n += 1
        End While
        Return n.ToString
    End Function

    Private Sub AddNewUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setText()
        PB_Back.Visible = False
        PB_Save.Visible = False
    End Sub

    Private Sub setText()
        Me.Text = MainForm.rm.GetString("AddNewUser")
        TT_AddNewUser.SetToolTip(PB_Back, MainForm.rm.GetString("Button_Back"))
        TT_AddNewUser.SetToolTip(PB_Next, MainForm.rm.GetString("Button_Next"))
        TT_AddNewUser.SetToolTip(PB_Save, MainForm.rm.GetString("Button_Save"))
    End Sub

    ''' <summary>
    ''' The profile shows its values in the units of My.Settings, so the chosen language and units
    ''' go there first; for an added user REflashCombo puts back those of the current user.
    ''' </summary>
    Private Sub PB_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Next.Click
        If SS.TB_COM.Text.Trim = "" Then
            MsgBox(MainForm.rm.GetString("Msg_NotEmpty"),, MainForm.rm.GetString("FormTitle"))
            Return
        End If
        ' The port rule of the settings page's own save: 1 to 99 unless it is found automatically.
        Dim port As Integer
        If Not SS.CB_Auto.Checked AndAlso (Not Integer.TryParse(SS.TB_COM.Text, port) OrElse port <= 0 OrElse port > 99) Then
            MsgBox(MainForm.rm.GetString("Msg_ComportNum"),, MainForm.rm.GetString("FormTitle"))
            Return
        End If
        My.Settings.SLang = Convert.ToInt32(SS.CB_Language.SelectedValue)
        My.Settings.SBGUnit = Convert.ToInt32(SS.CB_BGUnit.SelectedValue)
        My.Settings.SBPUnit = Convert.ToInt32(SS.CB_BPUnit.SelectedValue)
        My.Settings.SThermoUnit = Convert.ToInt32(SS.CB_EARUnit.SelectedValue)
        My.Settings.SHeightUnit = Convert.ToInt32(SS.CB_HeightUnit.SelectedValue)
        My.Settings.SWeightUnit = Convert.ToInt32(SS.CB_WeightUnit.SelectedValue)
        MainForm.setLocalResource(getGroupContext("en", "Language", My.Settings.SLang))
        setText()

        If UP IsNot Nothing Then UP.Dispose()
        UP = New UserProfile(UserID, UserProfile.UserProfileType.AddNew)
        SS.Visible = False
        Panel1.Controls.Add(UP)
        PB_Next.Visible = False
        PB_Back.Visible = True
        PB_Save.Visible = True
    End Sub

    Private Sub PB_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Back.Click
        UP.Visible = False
        SS.Visible = True
        PB_Next.Visible = True
        PB_Back.Visible = False
        PB_Save.Visible = False
    End Sub

    Private Sub PB_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Save.Click
        Dim GD As New GetData
        If UP.TB_Name.Text.Trim = "" Then
            MsgBox(MainForm.rm.GetString("Msg_NotEmpty"),, MainForm.rm.GetString("FormTitle"))
        ElseIf GD.ifUserNameExist(UP.TB_Name.Text) Then
            MsgBox(MainForm.rm.GetString("Msg_UserNameExist"),, MainForm.rm.GetString("FormTitle"))
        ElseIf GD.AddUser(UP.getParameters()) > 0 AndAlso GD.AddUserSystemSet(SS.getParameters()) > 0 Then
            My.Settings.SUserID = UserID
            My.Settings.SUserName = UP.TB_Name.Text.Trim
            My.Settings.Save()
            Saved = True
            Me.Close()
        End If
    End Sub

    Private Sub AddNewUser_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If WType = FType.InitialApp Then
            ' MainForm_Load goes on to read the new user's settings.
            If Not Saved Then End
        Else
            MainForm.REflashCombo()
        End If
    End Sub
End Class
