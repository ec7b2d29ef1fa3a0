<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CBox_UserID As System.Windows.Forms.ComboBox
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PA1 As System.Windows.Forms.Panel
    Friend WithEvents PB1 As System.Windows.Forms.Panel
    Friend WithEvents PA2 As System.Windows.Forms.Panel
    Friend WithEvents PB2 As System.Windows.Forms.Panel
    Friend WithEvents PA3 As System.Windows.Forms.Panel
    Friend WithEvents PB3 As System.Windows.Forms.Panel
    Friend WithEvents PA4 As System.Windows.Forms.Panel
    Friend WithEvents PB4 As System.Windows.Forms.Panel
    Friend WithEvents PA5 As System.Windows.Forms.Panel
    Friend WithEvents PB5 As System.Windows.Forms.Panel
    Friend WithEvents MI2_2 As Teldalor.MenuItem
    Friend WithEvents MI2_1 As Teldalor.MenuItem
    Friend WithEvents MI3_2 As Teldalor.MenuItem
    Friend WithEvents MI3_1 As Teldalor.MenuItem
    Friend WithEvents MI4_2 As Teldalor.MenuItem
    Friend WithEvents MI4_1 As Teldalor.MenuItem
    Friend WithEvents MI5_1 As Teldalor.MenuItem
    Friend WithEvents MI5_3 As Teldalor.MenuItem
    Friend WithEvents MI5_2 As Teldalor.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PB_Close As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Min As System.Windows.Forms.PictureBox
    Friend WithEvents LabelPresentUserName As System.Windows.Forms.Label
    Friend WithEvents CBox_UserName As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Version As System.Windows.Forms.Label
    Private WithEvents MI1_1 As Teldalor.MenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PB_Help As System.Windows.Forms.PictureBox
    Friend WithEvents MI2_3 As Teldalor.MenuItem
    Friend WithEvents MI3_3 As Teldalor.MenuItem
    Friend WithEvents MI4_3 As Teldalor.MenuItem

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PA1 = New System.Windows.Forms.Panel
        Me.CBox_UserID = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PB_Min = New System.Windows.Forms.PictureBox
        Me.PB_Close = New System.Windows.Forms.PictureBox
        Me.PB2 = New System.Windows.Forms.Panel
        Me.MI2_3 = New Teldalor.MenuItem
        Me.MI2_2 = New Teldalor.MenuItem
        Me.MI2_1 = New Teldalor.MenuItem
        Me.PB1 = New System.Windows.Forms.Panel
        Me.MI1_1 = New Teldalor.MenuItem
        Me.PB5 = New System.Windows.Forms.Panel
        Me.MI5_3 = New Teldalor.MenuItem
        Me.MI5_2 = New Teldalor.MenuItem
        Me.MI5_1 = New Teldalor.MenuItem
        Me.PA5 = New System.Windows.Forms.Panel
        Me.PB4 = New System.Windows.Forms.Panel
        Me.MI4_3 = New Teldalor.MenuItem
        Me.MI4_2 = New Teldalor.MenuItem
        Me.MI4_1 = New Teldalor.MenuItem
        Me.PA4 = New System.Windows.Forms.Panel
        Me.PB3 = New System.Windows.Forms.Panel
        Me.MI3_3 = New Teldalor.MenuItem
        Me.MI3_2 = New Teldalor.MenuItem
        Me.MI3_1 = New Teldalor.MenuItem
        Me.PA3 = New System.Windows.Forms.Panel
        Me.PA2 = New System.Windows.Forms.Panel
        Me.LabelPresentUserName = New System.Windows.Forms.Label
        Me.CBox_UserName = New System.Windows.Forms.ComboBox
        Me.Label_Version = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.PB_Help = New System.Windows.Forms.PictureBox
        CType(Me.PB_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PB2.SuspendLayout()
        Me.PB1.SuspendLayout()
        Me.PB5.SuspendLayout()
        Me.PB4.SuspendLayout()
        Me.PB3.SuspendLayout()
        CType(Me.PB_Help, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(257, 143)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(718, 570)
        Me.Panel2.TabIndex = 2
        '
        'PA1
        '
        Me.PA1.BackgroundImage = Global.Teldalor.My.Resources.Resources.A1
        Me.PA1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PA1.Location = New System.Drawing.Point(31, 158)
        Me.PA1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PA1.Name = "PA1"
        Me.PA1.Size = New System.Drawing.Size(210, 99)
        Me.PA1.TabIndex = 5
        '
        'CBox_UserID
        '
        Me.CBox_UserID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_UserID.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_UserID.FormattingEnabled = True
        Me.CBox_UserID.Location = New System.Drawing.Point(576, 48)
        Me.CBox_UserID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CBox_UserID.Name = "CBox_UserID"
        Me.CBox_UserID.Size = New System.Drawing.Size(190, 30)
        Me.CBox_UserID.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.LightYellow
        Me.Label1.Location = New System.Drawing.Point(316, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 24)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "user id :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.LightYellow
        Me.Label2.Location = New System.Drawing.Point(316, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(184, 22)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = ">> 新增其它使用者"
        '
        'PB_Min
        '
        Me.PB_Min.BackColor = System.Drawing.Color.Transparent
        Me.PB_Min.Image = Global.Teldalor.My.Resources.Resources.Button_Min_Gif
        Me.PB_Min.Location = New System.Drawing.Point(885, 18)
        Me.PB_Min.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_Min.Name = "PB_Min"
        Me.PB_Min.Size = New System.Drawing.Size(54, 54)
        Me.PB_Min.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Min.TabIndex = 36
        Me.PB_Min.TabStop = False
        '
        'PB_Close
        '
        Me.PB_Close.BackColor = System.Drawing.Color.Transparent
        Me.PB_Close.Image = Global.Teldalor.My.Resources.Resources.Button_Close_Gif
        Me.PB_Close.Location = New System.Drawing.Point(945, 11)
        Me.PB_Close.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_Close.Name = "PB_Close"
        Me.PB_Close.Size = New System.Drawing.Size(69, 69)
        Me.PB_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Close.TabIndex = 35
        Me.PB_Close.TabStop = False
        '
        'PB2
        '
        Me.PB2.BackgroundImage = Global.Teldalor.My.Resources.Resources.B2
        Me.PB2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB2.Controls.Add(Me.MI2_3)
        Me.PB2.Controls.Add(Me.MI2_2)
        Me.PB2.Controls.Add(Me.MI2_1)
        Me.PB2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB2.Location = New System.Drawing.Point(31, 257)
        Me.PB2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB2.Name = "PB2"
        Me.PB2.Size = New System.Drawing.Size(210, 99)
        Me.PB2.TabIndex = 8
        Me.PB2.Visible = False
        '
        'MI2_3
        '
        Me.MI2_3.BackColor = System.Drawing.Color.Transparent
        Me.MI2_3.Location = New System.Drawing.Point(60, 69)
        Me.MI2_3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MI2_3.ItemType = Teldalor.MenuItem.MenuItemType.ThermoDataList
        Me.MI2_3.Name = "MI2_3"
        Me.MI2_3.Size = New System.Drawing.Size(136, 25)
        Me.MI2_3.TabIndex = 2
        '
        'MI2_2
        '
        Me.MI2_2.BackColor = System.Drawing.Color.Transparent
        Me.MI2_2.Location = New System.Drawing.Point(60, 37)
        Me.MI2_2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MI2_2.ItemType = Teldalor.MenuItem.MenuItemType.BPDataList
        Me.MI2_2.Name = "MI2_2"
        Me.MI2_2.Size = New System.Drawing.Size(136, 25)
        Me.MI2_2.TabIndex = 1
        '
        'MI2_1
        '
        Me.MI2_1.BackColor = System.Drawing.Color.Transparent
        Me.MI2_1.Location = New System.Drawing.Point(60, 6)
        Me.MI2_1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MI2_1.ItemType = Teldalor.MenuItem.MenuItemType.BGDataList
        Me.MI2_1.Name = "MI2_1"
        Me.MI2_1.Size = New System.Drawing.Size(136, 25)
        Me.MI2_1.TabIndex = 0
        '
        'PB1
        '
        Me.PB1.BackgroundImage = Global.Teldalor.My.Resources.Resources.B1
        Me.PB1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB1.Controls.Add(Me.MI1_1)
        Me.PB1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB1.Location = New System.Drawing.Point(31, 158)
        Me.PB1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB1.Name = "PB1"
        Me.PB1.Size = New System.Drawing.Size(210, 99)
        Me.PB1.TabIndex = 6
        Me.PB1.Visible = False
        '
        'MI1_1
        '
        Me.MI1_1.BackColor = System.Drawing.Color.Transparent
        Me.MI1_1.Location = New System.Drawing.Point(60, 17)
        Me.MI1_1.ItemType = Teldalor.MenuItem.MenuItemType.DownLoadData
        Me.MI1_1.Name = "MI1_1"
        Me.MI1_1.Size = New System.Drawing.Size(136, 25)
        Me.MI1_1.TabIndex = 0
        '
        'PB5
        '
        Me.PB5.BackgroundImage = Global.Teldalor.My.Resources.Resources.B5
        Me.PB5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB5.Controls.Add(Me.MI5_3)
        Me.PB5.Controls.Add(Me.MI5_2)
        Me.PB5.Controls.Add(Me.MI5_1)
        Me.PB5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB5.Location = New System.Drawing.Point(31, 555)
        Me.PB5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB5.Name = "PB5"
        Me.PB5.Size = New System.Drawing.Size(210, 100)
        Me.PB5.TabIndex = 14
        Me.PB5.Visible = False
        '
        'MI5_3
        '
        Me.MI5_3.BackColor = System.Drawing.Color.Transparent
        Me.MI5_3.Location = New System.Drawing.Point(60, 64)
        Me.MI5_3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MI5_3.ItemType = Teldalor.MenuItem.MenuItemType.SetSoftware
        Me.MI5_3.Name = "MI5_3"
        Me.MI5_3.Size = New System.Drawing.Size(136, 25)
        Me.MI5_3.TabIndex = 2
        '
        'MI5_2
        '
        Me.MI5_2.BackColor = System.Drawing.Color.Transparent
        Me.MI5_2.Location = New System.Drawing.Point(60, 34)
        Me.MI5_2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MI5_2.ItemType = Teldalor.MenuItem.MenuItemType.SetMeter
        Me.MI5_2.Name = "MI5_2"
        Me.MI5_2.Size = New System.Drawing.Size(136, 25)
        Me.MI5_2.TabIndex = 1
        '
        'MI5_1
        '
        Me.MI5_1.BackColor = System.Drawing.Color.Transparent
        Me.MI5_1.Location = New System.Drawing.Point(60, 4)
        Me.MI5_1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MI5_1.ItemType = Teldalor.MenuItem.MenuItemType.SetUserProfile
        Me.MI5_1.Name = "MI5_1"
        Me.MI5_1.Size = New System.Drawing.Size(136, 25)
        Me.MI5_1.TabIndex = 0
        '
        'PA5
        '
        Me.PA5.BackgroundImage = Global.Teldalor.My.Resources.Resources.A5
        Me.PA5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PA5.Location = New System.Drawing.Point(31, 555)
        Me.PA5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PA5.Name = "PA5"
        Me.PA5.Size = New System.Drawing.Size(210, 100)
        Me.PA5.TabIndex = 13
        '
        'PB4
        '
        Me.PB4.BackgroundImage = Global.Teldalor.My.Resources.Resources.B4
        Me.PB4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB4.Controls.Add(Me.MI4_3)
        Me.PB4.Controls.Add(Me.MI4_2)
        Me.PB4.Controls.Add(Me.MI4_1)
        Me.PB4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB4.Location = New System.Drawing.Point(31, 456)
        Me.PB4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB4.Name = "PB4"
        Me.PB4.Size = New System.Drawing.Size(210, 100)
        Me.PB4.TabIndex = 12
        Me.PB4.Visible = False
        '
        'MI4_3
        '
        Me.MI4_3.BackColor = System.Drawing.Color.Transparent
        Me.MI4_3.Location = New System.Drawing.Point(60, 69)
        Me.MI4_3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MI4_3.ItemType = Teldalor.MenuItem.MenuItemType.ThermoReport
        Me.MI4_3.Name = "MI4_3"
        Me.MI4_3.Size = New System.Drawing.Size(136, 25)
        Me.MI4_3.TabIndex = 2
        '
        'MI4_2
        '
        Me.MI4_2.BackColor = System.Drawing.Color.Transparent
        Me.MI4_2.Location = New System.Drawing.Point(60, 37)
        Me.MI4_2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MI4_2.ItemType = Teldalor.MenuItem.MenuItemType.BPReport
        Me.MI4_2.Name = "MI4_2"
        Me.MI4_2.Size = New System.Drawing.Size(136, 25)
        Me.MI4_2.TabIndex = 1
        '
        'MI4_1
        '
        Me.MI4_1.BackColor = System.Drawing.Color.Transparent
        Me.MI4_1.Location = New System.Drawing.Point(60, 7)
        Me.MI4_1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MI4_1.ItemType = Teldalor.MenuItem.MenuItemType.BGReport
        Me.MI4_1.Name = "MI4_1"
        Me.MI4_1.Size = New System.Drawing.Size(136, 25)
        Me.MI4_1.TabIndex = 0
        '
        'PA4
        '
        Me.PA4.BackgroundImage = Global.Teldalor.My.Resources.Resources.A4
        Me.PA4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PA4.Location = New System.Drawing.Point(31, 456)
        Me.PA4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PA4.Name = "PA4"
        Me.PA4.Size = New System.Drawing.Size(210, 99)
        Me.PA4.TabIndex = 11
        '
        'PB3
        '
        Me.PB3.BackgroundImage = Global.Teldalor.My.Resources.Resources.B3
        Me.PB3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB3.Controls.Add(Me.MI3_3)
        Me.PB3.Controls.Add(Me.MI3_2)
        Me.PB3.Controls.Add(Me.MI3_1)
        Me.PB3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB3.Location = New System.Drawing.Point(31, 356)
        Me.PB3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB3.Name = "PB3"
        Me.PB3.Size = New System.Drawing.Size(210, 100)
        Me.PB3.TabIndex = 10
        Me.PB3.Visible = False
        '
        'MI3_3
        '
        Me.MI3_3.BackColor = System.Drawing.Color.Transparent
        Me.MI3_3.Location = New System.Drawing.Point(60, 69)
        Me.MI3_3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MI3_3.ItemType = Teldalor.MenuItem.MenuItemType.ThermoChart
        Me.MI3_3.Name = "MI3_3"
        Me.MI3_3.Size = New System.Drawing.Size(136, 25)
        Me.MI3_3.TabIndex = 2
        '
        'MI3_2
        '
        Me.MI3_2.BackColor = System.Drawing.Color.Transparent
        Me.MI3_2.Location = New System.Drawing.Point(60, 38)
        Me.MI3_2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MI3_2.ItemType = Teldalor.MenuItem.MenuItemType.BPChar
        Me.MI3_2.Name = "MI3_2"
        Me.MI3_2.Size = New System.Drawing.Size(136, 25)
        Me.MI3_2.TabIndex = 1
        '
        'MI3_1
        '
        Me.MI3_1.BackColor = System.Drawing.Color.Transparent
        Me.MI3_1.Location = New System.Drawing.Point(60, 7)
        Me.MI3_1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MI3_1.ItemType = Teldalor.MenuItem.MenuItemType.BGChar
        Me.MI3_1.Name = "MI3_1"
        Me.MI3_1.Size = New System.Drawing.Size(136, 25)
        Me.MI3_1.TabIndex = 0
        '
        'PA3
        '
        Me.PA3.BackgroundImage = Global.Teldalor.My.Resources.Resources.A3
        Me.PA3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PA3.Location = New System.Drawing.Point(31, 356)
        Me.PA3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PA3.Name = "PA3"
        Me.PA3.Size = New System.Drawing.Size(210, 100)
        Me.PA3.TabIndex = 9
        '
        'PA2
        '
        Me.PA2.BackgroundImage = Global.Teldalor.My.Resources.Resources.A2
        Me.PA2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PA2.Location = New System.Drawing.Point(31, 257)
        Me.PA2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PA2.Name = "PA2"
        Me.PA2.Size = New System.Drawing.Size(210, 99)
        Me.PA2.TabIndex = 7
        '
        'LabelPresentUserName
        '
        Me.LabelPresentUserName.AutoSize = True
        Me.LabelPresentUserName.BackColor = System.Drawing.Color.Transparent
        Me.LabelPresentUserName.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPresentUserName.ForeColor = System.Drawing.Color.LightYellow
        Me.LabelPresentUserName.Location = New System.Drawing.Point(316, 50)
        Me.LabelPresentUserName.Name = "LabelPresentUserName"
        Me.LabelPresentUserName.Size = New System.Drawing.Size(130, 24)
        Me.LabelPresentUserName.TabIndex = 38
        Me.LabelPresentUserName.Text = "user name :"
        '
        'CBox_UserName
        '
        Me.CBox_UserName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_UserName.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_UserName.FormattingEnabled = True
        Me.CBox_UserName.Location = New System.Drawing.Point(576, 73)
        Me.CBox_UserName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CBox_UserName.Name = "CBox_UserName"
        Me.CBox_UserName.Size = New System.Drawing.Size(224, 30)
        Me.CBox_UserName.TabIndex = 39
        '
        'Label_Version
        '
        Me.Label_Version.BackColor = System.Drawing.Color.Transparent
        Me.Label_Version.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Version.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label_Version.Location = New System.Drawing.Point(166, 126)
        Me.Label_Version.Name = "Label_Version"
        Me.Label_Version.Size = New System.Drawing.Size(60, 28)
        Me.Label_Version.TabIndex = 40
        Me.Label_Version.Text = "VER : 3.16"
        Me.Label_Version.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.LightYellow
        Me.Label3.Location = New System.Drawing.Point(658, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(142, 22)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = ">> 刪除使用者"
        '
        'PB_Help
        '
        Me.PB_Help.BackColor = System.Drawing.Color.Transparent
        Me.PB_Help.Image = Global.Teldalor.My.Resources.Resources.Button_Help_Gif
        Me.PB_Help.Location = New System.Drawing.Point(825, 18)
        Me.PB_Help.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_Help.Name = "PB_Help"
        Me.PB_Help.Size = New System.Drawing.Size(54, 54)
        Me.PB_Help.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Help.TabIndex = 43
        Me.PB_Help.TabStop = False
        Me.PB_Help.Visible = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.Teldalor.My.Resources.Resources.MainForm_Back
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1024, 746)
        Me.Controls.Add(Me.PB1)
        Me.Controls.Add(Me.PB5)
        Me.Controls.Add(Me.PA5)
        Me.Controls.Add(Me.PB4)
        Me.Controls.Add(Me.PB2)
        Me.Controls.Add(Me.PB3)
        Me.Controls.Add(Me.PA1)
        Me.Controls.Add(Me.PA2)
        Me.Controls.Add(Me.PB_Help)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label_Version)
        Me.Controls.Add(Me.CBox_UserName)
        Me.Controls.Add(Me.LabelPresentUserName)
        Me.Controls.Add(Me.CBox_UserID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PB_Min)
        Me.Controls.Add(Me.PB_Close)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PA4)
        Me.Controls.Add(Me.PA3)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SelfyCheck"
        Me.TransparencyKey = System.Drawing.Color.Yellow
        CType(Me.PB_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Close, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PB2.ResumeLayout(False)
        Me.PB1.ResumeLayout(False)
        Me.PB5.ResumeLayout(False)
        Me.PB4.ResumeLayout(False)
        Me.PB3.ResumeLayout(False)
        CType(Me.PB_Help, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
