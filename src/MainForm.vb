' Main window of a single-user health-data viewer: it reads a stored user list from a local
' database, lets the user pick the current user, and shows one page at a time inside Panel2. On
' load, the user's saved settings are copied from the database into My.Settings. The UI language
' and culture are then applied, the user combo boxes are filled, menu items are hidden according
' to the device show type, and the window is cut to a rounded shape. Most paths go through
' My.Settings.Default.SUserID: the combo boxes write it, setMySetting reads the matching settings
' row, and OpenPanel passes it to every page. P_Panel remembers the open page so that refreshing
' can reopen it.
Imports System.IO

Public Class MainForm


    ' 用Class變數來記錄滑鼠 offset 
    Private mouse_offset As Point

    ''' <summary>
    ''' Holds the UserProfile rows that both user combo boxes are bound to, so refilling it changes
    ''' the items of both boxes at once.
    ''' </summary>
    Private myDT As New DataTable

    Private connStr As String
    ''' <summary>
    ''' Snapshot of the culture that was current when the form was built, taken before
    ''' setLocalResource changes the thread cultures.
    ''' </summary>
    Public Shared OriginalCulture As System.Globalization.CultureInfo
    ''' <summary>
    ''' Set by setLocalResource and then used for every localized string, including the message in
    ''' Label2_Click, so setLocalResource must run before those lookups.
    ''' </summary>
    Public rm As System.Resources.ResourceManager

    Public ifAddComboxData As Boolean
    ''' <summary>
    ''' The page type OpenPanel opened last. REflashCombo reopens it; it is 0 until OpenPanel
    ''' records a page.
    ''' </summary>
    Public P_Panel As Short
    ''' <summary>
    ''' Filled by AdjustObj from the database; its value decides which menu items are hidden.
    ''' </summary>
    Public ShowType As String

    ''' <summary>
    ''' Backing field for Default; the first instance constructed claims it.
    ''' </summary>
    Private Shared defaultInstance As MainForm

    Public Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()


        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        Dim strVersion() As String
        strVersion = Application.ProductVersion.Split(New Char() {"."c})

        Label_Version.Text = String.Format("VER : {0}.{1}", strVersion(0), strVersion(1))

        ' A form built directly with New becomes the shared instance only if none exists yet.
        If (defaultInstance Is Nothing) Then defaultInstance = Me

        'Set OriginalCulture property of the MainForm to current culture
        OriginalCulture = New System.Globalization.CultureInfo(System.Globalization.CultureInfo.CurrentCulture.CompareInfo.Name, True)

    End Sub

    ''' <summary>
    ''' Lazily creates the shared form. Only a form created here gets the FormClosed handler that
    ''' clears it again.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As MainForm
        Get
            If (defaultInstance Is Nothing) Then
                defaultInstance = New MainForm()


                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If

            Return defaultInstance
        End Get
    End Property

    ''' <summary>
    ''' Drops the closed form, so the next call to Default builds a fresh one instead of returning a
    ''' disposed window.
    ''' </summary>
    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

        defaultInstance = Nothing
    End Sub

    '設置 Read Write Change
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The data source in connStr is a relative path, so the working directory is moved to
            ' the program folder first; if that fails the error is ignored and the path resolves
            ' against whatever directory is current.
            System.IO.Directory.SetCurrentDirectory(Application.StartupPath)
        Catch

        End Try

        connStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=TeldalorData\Result.teldalor;Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"

        ' First-run branch: settings are reset to their defaults and the language is applied
        ' before the modal new-user dialog opens, so the dialog can read localized strings.
        If PublicFunction.showAddNew Then
            My.Settings.Default.Reset()
            setLocalResource(PublicFunction.getGroupContext("en", "Language", My.Settings.Default.SLang))
            Dim newUser As New AddNewUser(AddNewUser.FType.InitialApp)
            newUser.ShowDialog()
        Else
            setLocalResource(PublicFunction.getGroupContext("en", "Language", My.Settings.Default.SLang))
        End If

        ' setMySetting can replace SLang with the stored user's language, so the resources are
        ' applied again right after it.
        setMySetting()
        setLocalResource(PublicFunction.getGroupContext("en", "Language", My.Settings.Default.SLang))

        ' Fills the user boxes and opens the remembered page; AdjustObj then hides items and
        ' repositions the name box, and adjustForm shapes the window last.
        REflashCombo()


        AdjustObj()
        adjustForm()
    End Sub

    '取現此套軟體的所有 UserID and UserName 
    Private Sub GetUserInfo()
        Try

            Dim conn As New OleDb.OleDbConnection(connStr)
            Dim strSelect As String = "select UP_UserID,UP_Name from UserProfile order by UP_Name"
            Dim da As New OleDb.OleDbDataAdapter(strSelect, conn)


            ' Clearing first keeps repeated refreshes from appending duplicate rows. If Fill
            ' throws, the table is left empty and the error is only shown in a message box.
            myDT.Clear()
            ' Fill opens the closed connection itself and closes it again afterwards.
            da.Fill(myDT)
            da.Dispose()
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    '利用取回的 UserID and UserName  新增到 CBox 上
    Public Sub REflashUserName()
        GetUserInfo()

        CBox_UserID.DataSource = myDT
        CBox_UserID.DisplayMember = "UP_UserID"
        CBox_UserID.ValueMember = "UP_UserID"
        ' Selects the saved user by ID. The name box below takes the same index, so both boxes
        ' show one row.
        CBox_UserID.SelectedValue = My.Settings.Default.SUserID

        CBox_UserName.DataSource = myDT
        CBox_UserName.DisplayMember = "UP_Name"
        CBox_UserName.ValueMember = "UP_Name"
        CBox_UserName.SelectedIndex = CBox_UserID.SelectedIndex

        ' The values actually selected are written back and saved, so the stored user always
        ' matches what the boxes show.
        My.Settings.Default.SUserID = CBox_UserID.SelectedValue
        My.Settings.Default.SUserName = CBox_UserName.SelectedValue
        My.Settings.Default.Save()

        setComboboxWidth()
    End Sub

    '利用取回的 UserID and UserName  新增到 CBox 上
    Public Sub REflashCombo()
        GetUserInfo()

        CBox_UserID.DataSource = myDT
        CBox_UserID.DisplayMember = "UP_UserID"
        CBox_UserID.ValueMember = "UP_UserID"
        CBox_UserID.SelectedValue = My.Settings.Default.SUserID

        CBox_UserName.DataSource = myDT
        CBox_UserName.DisplayMember = "UP_Name"
        CBox_UserName.ValueMember = "UP_Name"
        CBox_UserName.SelectedIndex = CBox_UserID.SelectedIndex

        My.Settings.Default.SUserID = CBox_UserID.SelectedValue
        My.Settings.Default.SUserName = CBox_UserName.SelectedValue
        My.Settings.Default.Save()
        ' Removing the page raises Panel2_ControlRemoved, which disposes it. OpenPanel then builds
        ' a new one for P_Panel.
        Panel2.Controls.Clear()

        setMySetting()
        setLocalResource(PublicFunction.getGroupContext("en", "Language", My.Settings.Default.SLang))

        ' The label text may have changed length with the language, so the name box is placed
        ' again 20 px to its right at y = 48.
        CBox_UserName.Location = New Point(LabelPresentUserName.Location.X + LabelPresentUserName.Width + 20, 48)

        setComboboxWidth()
        OpenPanel(P_Panel)
    End Sub

    '設定LocalResource
    Public Sub setLocalResource(ByVal Lang As String)
        Dim newCulture As New System.Globalization.CultureInfo(Lang, True)

        System.Threading.Thread.CurrentThread.CurrentUICulture = _
            New System.Globalization.CultureInfo(Lang)

        ' Names not listed keep the culture built from Lang on the first line of this method.
        Select Case System.Threading.Thread.CurrentThread.CurrentUICulture.Name
            Case "en"
                newCulture = New System.Globalization.CultureInfo("en-US", True)

            Case "es"
                newCulture = New System.Globalization.CultureInfo("es-ES", True)

            Case "it"
                newCulture = New System.Globalization.CultureInfo("it-IT", True)

            Case "nl"
                newCulture = New System.Globalization.CultureInfo("nl-NL", True)

            Case "de"
                newCulture = New System.Globalization.CultureInfo("de-DE", True)

            Case "pl"
                newCulture = New System.Globalization.CultureInfo("pl-PL", True)

            Case "fr"
                newCulture = New System.Globalization.CultureInfo("fr-FR", True)

            Case "pt"
                newCulture = New System.Globalization.CultureInfo("pt-PT", True)

            Case "zh-TW"
                newCulture = New System.Globalization.CultureInfo("zh-TW", True)

            Case "zh-CN"
                newCulture = New System.Globalization.CultureInfo("zh-CN", True)

            Case "ar"
                newCulture = New System.Globalization.CultureInfo("ar-SA", True)

            Case "ru"
                newCulture = New System.Globalization.CultureInfo("ru-RU", True)

            Case "el"
                newCulture = New System.Globalization.CultureInfo("el-GR", True)

            Case "fi"
                newCulture = New System.Globalization.CultureInfo("fi-FI", True)

            Case "sv"
                newCulture = New System.Globalization.CultureInfo("sv-SE", True)

            Case "et"
                newCulture = New System.Globalization.CultureInfo("et-EE", True)

            Case "cs"
                newCulture = New System.Globalization.CultureInfo("cs-CZ", True)

            Case "tr"
                newCulture = New System.Globalization.CultureInfo("tr-TR", True)
        End Select

        System.Threading.Thread.CurrentThread.CurrentCulture = newCulture
        ' The manager resolves each string for the thread's CurrentUICulture set above.
        rm = New System.Resources.ResourceManager("Teldalor.LocalResource.Teldalor", System.Reflection.Assembly.GetExecutingAssembly)

        Me.Text = rm.GetString("FormTitle")

        MI1_1.LabelStr = rm.GetString("MainForm_MI1_1")
        MI2_1.LabelStr = rm.GetString("MainForm_MI2_1")
        MI2_2.LabelStr = rm.GetString("MainForm_MI2_2")
        MI2_3.LabelStr = rm.GetString("MainForm_MI2_3")
        MI3_1.LabelStr = rm.GetString("MainForm_MI3_1")
        MI3_2.LabelStr = rm.GetString("MainForm_MI3_2")
        MI3_3.LabelStr = rm.GetString("MainForm_MI3_3")
        MI4_1.LabelStr = rm.GetString("MainForm_MI4_1")
        MI4_2.LabelStr = rm.GetString("MainForm_MI4_2")
        MI4_3.LabelStr = rm.GetString("MainForm_MI4_3")
        MI5_1.LabelStr = rm.GetString("MainForm_MI5_1")
        MI5_2.LabelStr = rm.GetString("MainForm_MI5_2")
        MI5_3.LabelStr = rm.GetString("MainForm_MI5_3")

        MI1_1.ClearImage()
        MI2_1.ClearImage()
        MI2_2.ClearImage()
        MI2_3.ClearImage()
        MI3_1.ClearImage()
        MI3_2.ClearImage()
        MI3_3.ClearImage()
        MI4_1.ClearImage()
        MI4_2.ClearImage()
        MI4_3.ClearImage()
        MI5_1.ClearImage()
        MI5_2.ClearImage()
        MI5_3.ClearImage()

        Label1.Text = rm.GetString("PresentUser")
        LabelPresentUserName.Text = rm.GetString("PresentUserName")
        Label2.Text = rm.GetString("AddNewUser")
        Label3.Text = rm.GetString("DeleteUser")
    End Sub

    '設置User 設定
    Public Sub setMySetting()
        Dim GD As New GetData

        Dim MySettingTable As DataTable = GD.getUserSystemSetTable(My.Settings.Default.SUserID)

        If MySettingTable.Rows.Count = 0 Then
            MySettingTable = GD.getUserID
            My.Settings.Default.SUserID = MySettingTable.Rows(0).Item("UP_UserID").ToString
            MySettingTable = GD.getUserSystemSetTable(My.Settings.Default.SUserID)
        End If

        ' SLang is kept as a number; callers turn it into a culture name through getGroupContext.
        My.Settings.Default.SLang = CInt(MySettingTable.Rows(0).Item("US_Lang"))
        My.Settings.Default.SBGUnit = CInt(MySettingTable.Rows(0).Item("US_BGUnit"))
        My.Settings.Default.SBPUnit = CInt(MySettingTable.Rows(0).Item("US_BPUnit"))
        My.Settings.Default.SHeightUnit = CInt(MySettingTable.Rows(0).Item("US_HeightUnit"))
        My.Settings.Default.SWeightUnit = CInt(MySettingTable.Rows(0).Item("US_WeightUnit"))
        My.Settings.Default.SThermoUnit = CInt(MySettingTable.Rows(0).Item("US_ThermoUnit"))
        My.Settings.Default.SMeter = CInt(MySettingTable.Rows(0).Item("US_Meter"))
        My.Settings.Default.SUserNo = CInt(MySettingTable.Rows(0).Item("US_UserNo"))
        My.Settings.Default.SCom = CInt(MySettingTable.Rows(0).Item("US_COM"))
        My.Settings.Default.Save()
    End Sub

    ''' <summary>
    ''' Drags the frameless window: the form's top-left is the cursor's screen position plus the
    ''' negative grab offset. For example, a grab at client (100, 20) with the cursor at screen
    ''' (500, 300) puts the form at (400, 280). Any movement over the form background also hides all
    ''' five PB panels.
    ''' </summary>
    Private Sub MainForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' 判斷按下的是哪一個鍵 
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' 取得滑鼠目前位置 
            Dim pos As Point = Windows.Forms.Control.MousePosition
            ' 加上 Offset ，取得視窗的所在位置 
            pos.Offset(mouse_offset.X, mouse_offset.Y)
            ' 設定視窗的所在位置 
            Me.Location = pos
        End If

        PB1.Visible = False
        PB2.Visible = False
        PB3.Visible = False
        PB4.Visible = False
        PB5.Visible = False
    End Sub

    '設置有哪些功能是可以使用或是不能使用的
    Public Sub AdjustObj()
        Dim GD As New GetData

        ShowType = GD.getShowType
        Select Case ShowType
            Case "All"

            Case "BG"
                MI2_2.Visible = False
                MI3_2.Visible = False
                MI4_2.Visible = False
                MI2_3.Visible = False
                MI3_3.Visible = False
                MI4_3.Visible = False

            Case "BP"
                MI2_1.Visible = False
                MI3_1.Visible = False
                MI4_1.Visible = False
                MI2_3.Visible = False
                MI3_3.Visible = False
                MI4_3.Visible = False

            Case "2in1"
                MI2_3.Visible = False
                MI3_3.Visible = False
                MI4_3.Visible = False
        End Select

        ' The ID box and its label are always hidden, so users are switched by name only.
        Label1.Visible = False
        CBox_UserID.Visible = False
        CBox_UserName.Location = New Point(LabelPresentUserName.Location.X + LabelPresentUserName.Width + 20, 48)
    End Sub

    ''' <summary>
    ''' MouseLeave also fires when the pointer moves onto a control inside the panel. The
    ''' screen-bounds test keeps the panel shown while the cursor is still within its rectangle.
    ''' </summary>
    Private Sub PB_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB1.MouseLeave, PB2.MouseLeave, PB3.MouseLeave, PB4.MouseLeave, PB5.MouseLeave
        CType(sender, Panel).Visible = inPB(CType(sender, Panel))
    End Sub

    '判斷有沒有在 PB 中
    Private Function inPB(ByVal pb As Panel) As Boolean
        Dim mPoint As Point = Control.MousePosition
        Dim pPoint As Point = New Point(mPoint.X, Control.MousePosition.Y)
        Dim cPoint As Point = pb.PointToScreen(New Point(0, 0))
        If pPoint.X > cPoint.X Then
            If Control.MousePosition.X < cPoint.X + pb.Width Then
                If Control.MousePosition.Y > cPoint.Y Then
                    If Control.MousePosition.Y < cPoint.Y + pb.Height Then
                        Return True
                    End If
                End If
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Shows the PB panel that matches the entered PA panel and hides the other four, so at most
    ''' one PB is visible at a time.
    ''' </summary>
    Private Sub PA_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PA1.MouseEnter, PA2.MouseEnter, PA3.MouseEnter, PA4.MouseEnter, PA5.MouseEnter
        If CType(sender, Panel).Name = "PA1" Then
            PB2.Visible = False
            PB3.Visible = False
            PB4.Visible = False
            PB5.Visible = False

            PB1.Visible = True
        ElseIf CType(sender, Panel).Name = "PA2" Then
            PB1.Visible = False
            PB3.Visible = False
            PB4.Visible = False
            PB5.Visible = False

            PB2.Visible = True

        ElseIf CType(sender, Panel).Name = "PA3" Then
            PB1.Visible = False
            PB2.Visible = False
            PB4.Visible = False
            PB5.Visible = False

            PB3.Visible = True

        ElseIf CType(sender, Panel).Name = "PA4" Then
            PB1.Visible = False
            PB2.Visible = False
            PB3.Visible = False
            PB5.Visible = False

            PB4.Visible = True
        ElseIf CType(sender, Panel).Name = "PA5" Then
            PB1.Visible = False
            PB2.Visible = False
            PB3.Visible = False
            PB4.Visible = False

            PB5.Visible = True
        End If
    End Sub

    Private Sub PBB_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        CType(sender, PictureBox).Visible = False
    End Sub

    '開啟顯示畫面的地方
    Public Sub OpenPanel(ByVal IType As Short)

        ' Each removed page is disposed by Panel2_ControlRemoved.
        Panel2.Controls.Clear()

        Select Case IType
            Case MenuItem.MenuItemType.DownLoadData
                Dim DownLoadData As New DownLoadData(My.Settings.Default.SUserID)
                DownLoadData.Width = Panel2.Width
                DownLoadData.Height = Panel2.Height
                Panel2.Controls.Add(DownLoadData)
                P_Panel = MenuItem.MenuItemType.DownLoadData
            Case MenuItem.MenuItemType.BGDataList
                Dim BGDataList As New BGDataList(My.Settings.Default.SUserID)
                BGDataList.Width = Panel2.Width
                BGDataList.Height = Panel2.Height
                Panel2.Controls.Add(BGDataList)
                P_Panel = MenuItem.MenuItemType.BGDataList
            Case MenuItem.MenuItemType.BGChar
                Dim BGChartScatter As New BGChartScatter(My.Settings.Default.SUserID)
                BGChartScatter.Width = Panel2.Width
                BGChartScatter.Height = Panel2.Height
                Panel2.Controls.Add(BGChartScatter)
                P_Panel = MenuItem.MenuItemType.BGChar
            Case MenuItem.MenuItemType.BGReport
                Dim BGPrintReport As New BGPrintReport(My.Settings.Default.SUserID)
                BGPrintReport.Width = Panel2.Width
                BGPrintReport.Height = Panel2.Height
                Panel2.Controls.Add(BGPrintReport)
                P_Panel = MenuItem.MenuItemType.BGReport
            Case MenuItem.MenuItemType.BPDataList
                Dim BPDataList As New BPDataList(My.Settings.Default.SUserID)
                BPDataList.Width = Panel2.Width
                BPDataList.Height = Panel2.Height
                Panel2.Controls.Add(BPDataList)
                P_Panel = MenuItem.MenuItemType.BPDataList
            Case MenuItem.MenuItemType.BPChar
                Dim BPChartScatter As New BPChartScatter(My.Settings.Default.SUserID)
                BPChartScatter.Width = Panel2.Width
                BPChartScatter.Height = Panel2.Height
                Panel2.Controls.Add(BPChartScatter)
                P_Panel = MenuItem.MenuItemType.BPChar
            Case MenuItem.MenuItemType.BPReport
                Dim BPPrintReport As New BPPrintReport(My.Settings.Default.SUserID)
                BPPrintReport.Width = Panel2.Width
                BPPrintReport.Height = Panel2.Height
                Panel2.Controls.Add(BPPrintReport)
                P_Panel = MenuItem.MenuItemType.BPReport
            Case MenuItem.MenuItemType.SetMeter
                Dim MeterSet As New MeterSet(My.Settings.Default.SUserID)
                MeterSet.Width = Panel2.Width
                MeterSet.Height = Panel2.Height
                Panel2.Controls.Add(MeterSet)
                P_Panel = MenuItem.MenuItemType.SetMeter
            Case MenuItem.MenuItemType.SetSoftware
                ' The software and profile pages open in edit mode for the existing user.
                Dim BPSoftwareSet As New SoftwareSet(My.Settings.Default.SUserID, SoftwareSet.SoftwareSetType.Edit)
                BPSoftwareSet.Width = Panel2.Width
                BPSoftwareSet.Height = Panel2.Height
                Panel2.Controls.Add(BPSoftwareSet)
                P_Panel = MenuItem.MenuItemType.SetSoftware
            Case MenuItem.MenuItemType.SetUserProfile
                Dim BPUserProfile As New UserProfile(My.Settings.Default.SUserID, UserProfile.UserProfileType.Edit)
                BPUserProfile.Width = Panel2.Width
                BPUserProfile.Height = Panel2.Height
                Panel2.Controls.Add(BPUserProfile)
                P_Panel = MenuItem.MenuItemType.SetUserProfile
            Case MenuItem.MenuItemType.ThermoDataList
                Dim ThermoDataList As New ThermoDataList(My.Settings.Default.SUserID)
                ThermoDataList.Width = Panel2.Width
                ThermoDataList.Height = Panel2.Height
                Panel2.Controls.Add(ThermoDataList)
                P_Panel = MenuItem.MenuItemType.ThermoDataList
            Case MenuItem.MenuItemType.ThermoChart
                Dim ThermoChartScatter As New ThermoChartScatter(My.Settings.Default.SUserID)
                ThermoChartScatter.Width = Panel2.Width
                ThermoChartScatter.Height = Panel2.Height
                Panel2.Controls.Add(ThermoChartScatter)
                P_Panel = MenuItem.MenuItemType.ThermoChart
            Case MenuItem.MenuItemType.ThermoReport
                Dim ThermoPrintReport As New ThermoPrintReport(My.Settings.Default.SUserID)
                ThermoPrintReport.Width = Panel2.Width
                ThermoPrintReport.Height = Panel2.Height
                Panel2.Controls.Add(ThermoPrintReport)
                P_Panel = MenuItem.MenuItemType.ThermoReport
        End Select

        Panel2.Focus()
    End Sub

    ''' <summary>
    ''' Hit test in fixed pixel bands: x from 31 to 241 inclusive, and for y the lower bound counts
    ''' but the upper does not. For example, (100, 300) falls in the PB2 band (257 to 355).
    ''' </summary>
    Private Function ifInPB(ByVal conName As String, ByVal x As Integer, ByVal y As Integer) As Boolean

        If x <= 241 AndAlso x >= 31 Then
            Select Case conName
                Case "PB1"
                    If y >= 158 AndAlso y < 257 Then Return True
                Case "PB2"
                    If y >= 257 AndAlso y < 356 Then Return True
                Case "PB3"
                    If y >= 356 AndAlso y < 456 Then Return True
                Case "PB4"
                    If y >= 456 AndAlso y < 555 Then Return True
                Case "PB5"
                    If y >= 555 AndAlso y < 655 Then Return True
            End Select
        End If

        Return False

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WindowState = Windows.Forms.FormWindowState.Minimized
    End Sub

    Private Sub MainForm_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Location = New Point(0, 0)
    End Sub

    Private Sub PB_Min_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Min.Click
        Me.WindowState = Windows.Forms.FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' The close button swaps between normal, hover and pressed images. MouseUp returns to the
    ''' hover image because the cursor is still over the button.
    ''' </summary>
    Private Sub PB_Close_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_Close.MouseEnter
        PB_Close.Image = My.Resources.Button_Close_Move_Gif
    End Sub

    Private Sub PB_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Close.MouseDown
        PB_Close.Image = My.Resources.Button_Close_Enter_Gif
    End Sub

    Private Sub PB_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Close.MouseUp
        PB_Close.Image = My.Resources.Button_Close_Move_Gif
    End Sub

    Private Sub PB_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_Close.MouseLeave
        PB_Close.Image = My.Resources.Button_Close_Gif
    End Sub

    Private Sub PB_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Close.Click
        Me.Close()
    End Sub

    Private Sub PB_Min_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Min.MouseEnter
        PB_Min.Image = My.Resources.Button_Min_Move_Gif
    End Sub

    Private Sub PB_Min_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Min.MouseDown
        PB_Min.Image = My.Resources.Button_Min_Enter_Gif
    End Sub

    Private Sub PB_Min_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Min.MouseUp
        PB_Min.Image = My.Resources.Button_Min_Move_Gif
    End Sub

    Private Sub PB_Min_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Min.MouseLeave
        PB_Min.Image = My.Resources.Button_Min_Gif
    End Sub

    Private Sub PB_Min_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WindowState = Windows.Forms.FormWindowState.Minimized
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        ' When adding is not allowed, a localized message is shown instead; this needs rm to be
        ' set already.
        If PublicFunction.canAddNew Then
            Dim addNew As New AddNewUser(AddNewUser.FType.AddNewUser)
            addNew.ShowDialog()
        Else
            MsgBox(rm.GetString("Msg_CantAddNew"), MsgBoxStyle.OkOnly, rm.GetString("FormTitle"))
        End If

    End Sub

    Private Sub Label2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.MouseEnter
        Label2.ForeColor = Color.Khaki
    End Sub

    Private Sub Label2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.MouseLeave
        Label2.ForeColor = Color.LightYellow
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        ' The delete dialog opens for the user currently saved in settings.
        Dim delUser As New DeleteUser(My.Settings.Default.SUserID)
        delUser.ShowDialog()
    End Sub

    Private Sub PB_Help_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PB_Help.Image = My.Resources.Button_Help_Enter_Gif
    End Sub

    Private Sub PB_Help_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PB_Help.Image = My.Resources.Button_Help_Move_Gif
    End Sub

    Private Sub PB_Help_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PB_Help.Image = My.Resources.Button_Help_Gif
    End Sub

    Private Sub PB_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Raised only by user choice, not by code setting SelectedIndex, so the selection loop in
    ''' setComboboxWidth does not trigger it.
    ''' </summary>
    Private Sub CBox_UserName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBox_UserName.SelectionChangeCommitted

        ' The name box drives the hidden ID box; both indexes refer to rows of myDT.
        CBox_UserID.SelectedIndex = CBox_UserName.SelectedIndex

        My.Settings.Default.SUserID = CBox_UserID.SelectedValue
        My.Settings.Default.SUserName = CBox_UserName.SelectedValue

        Dim GD As New GetData
        ' Reads the user number for the newly chosen ID, read from the ID box's text.
        My.Settings.Default.SUserNo = CInt(GD.getUserSystemSetTable(CBox_UserID.Text).Rows(0).Item("US_UserNo"))
        My.Settings.Default.Save()

        ' The new user may use another language, so settings and resources are reloaded and the
        ' name box is placed again for the new label width.
        setMySetting()
        setLocalResource(PublicFunction.getGroupContext("en", "Language", My.Settings.Default.SLang))

        CBox_UserName.Location = New Point(LabelPresentUserName.Location.X + LabelPresentUserName.Width + 20, 48)

        Panel2.Controls.Clear()
        ' After a user switch the page for type 0 is opened, not the previous page.
        OpenPanel(0)
        Me.Refresh()

    End Sub

    Private Sub Label3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.MouseEnter
        Label3.ForeColor = Color.Khaki
    End Sub

    Private Sub Label3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.MouseLeave
        Label3.ForeColor = Color.LightYellow
    End Sub

    ' A page taken out of Panel2 is never shown again, so it is disposed with its controls.
    Private Sub Panel2_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Panel2.ControlRemoved
        e.Control.Dispose()
    End Sub

    ''' <summary>
    ''' Clips the window to a rounded rectangle. Each corner is a quarter arc of a 37 px circle, and
    ''' CloseAllFigures joins the arcs with straight edges. The shape uses the size at call time, so
    ''' a later resize would not reshape it.
    ''' </summary>
    Private Sub adjustForm()
        Dim gPath As New System.Drawing.Drawing2D.GraphicsPath
        Dim x1, y1, w, H As Single
        x1 = 0 : y1 = 0
        w = Me.Size.Width
        H = Me.Size.Height
        Dim ww As Single = 37
        Dim hh As Single = 37
        gPath.AddArc(x1, y1, ww, hh, 180, 90)
        gPath.AddArc(w - ww, y1, ww, hh, 270, 90)
        gPath.AddArc(w - ww, H - hh, ww, hh, 0, 90)
        gPath.AddArc(x1, H - hh, ww, hh, 90, 90)
        gPath.CloseAllFigures()

        Dim region As New Region(gPath)
        Me.Region = region
        ' The region keeps its own copy of the outline, so the path can be disposed here.
        gPath.Dispose()
    End Sub

    Private Sub MainForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' 保存偏移量
        mouse_offset = New Point(-e.X, -e.Y)
    End Sub

    ''' <summary>
    ''' Widens the name drop-down to fit its longest entry. Each item is selected in turn, because
    ''' Text then shows that item's display value, which is measured and compared. The original
    ''' selection is restored at the end.
    ''' </summary>
    Private Sub setComboboxWidth()
        Dim OldIndex As Integer = CBox_UserName.SelectedIndex
        Dim iMaxWidth As Integer
        iMaxWidth = 0

        Dim g As Graphics = Me.CreateGraphics()
        Dim iCount As Integer

        Dim s As SizeF

        For iCount = 0 To CBox_UserName.Items.Count - 1 Step 1
            CBox_UserName.SelectedIndex = iCount
            s = g.MeasureString(CBox_UserName.Text, CBox_UserName.Font)
            If iMaxWidth < CInt(Fix(s.Width)) Then
                iMaxWidth = CInt(Fix(s.Width))
            End If
        Next
        g.Dispose()

        ' The drop-down is at least as wide as the box, widened to the widest text, plus 5 px. For
        ' example, a 120 px box with a 150 px widest name gives 155.
        CBox_UserName.DropDownWidth = CBox_UserName.Width

        If CBox_UserName.DropDownWidth < iMaxWidth Then
            CBox_UserName.DropDownWidth = iMaxWidth
        End If

        CBox_UserName.DropDownWidth = CBox_UserName.DropDownWidth + 5

        CBox_UserName.SelectedIndex = OldIndex

    End Sub
End Class
