''' <summary>
''' Deletes the profile of a chosen user (GetData.DeleteUsers, by name). The current user, UserID,
''' is not offered: the main window keeps showing it.
''' </summary>
Public Class DeleteUser
    Inherits System.Windows.Forms.Form

    Dim UserID As String

    Public Sub New(ByVal UserID As String)
        MyBase.New()
        Me.InitializeComponent()
        Me.UserID = UserID
    End Sub

    Private Sub DeleteUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = MainForm.rm.GetString("DeleteUser")
        Label1.Text = MainForm.rm.GetString("User")
        TT_DeleteUser.SetToolTip(PB_OK, MainForm.rm.GetString("DeleteUser"))
        Dim current As String = getUserData(UserID, UserDataType.Name).ToString
        For Each r As DataRow In New GetData().getUserName.Rows
            If r.Item("UP_Name").ToString <> current Then CB_UserName.Items.Add(r.Item("UP_Name").ToString)
        Next
        If CB_UserName.Items.Count > 0 Then CB_UserName.SelectedIndex = 0
    End Sub

    Private Sub PB_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_OK.Click
        If CB_UserName.SelectedIndex < 0 Then Return
        If New GetData().DeleteUsers(CB_UserName.Text) > 0 Then
            MainForm.REflashUserName()
            Me.Close()
        End If
    End Sub
End Class
