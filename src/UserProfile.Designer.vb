<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserProfile
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides Dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TB_Name As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DTP_Birthday As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CB_Sex As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NUD_Height As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_HeightUnit As System.Windows.Forms.Label
    Friend WithEvents NUD_Height1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_Feet As System.Windows.Forms.Label
    Friend WithEvents NUD_Height2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_Inch As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NUD_Weight As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_WeightUnit As System.Windows.Forms.Label
    Friend WithEvents L_Upper As System.Windows.Forms.Label
    Friend WithEvents L_Lower As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NUD_BGU As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_BGL As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_BGUnit As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NUD_SysU As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_SysL As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_SysUnit As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NUD_DiaU As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_DiaL As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_DiaUnit As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents NUD_ThermoU As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_ThermoL As System.Windows.Forms.NumericUpDown
    Friend WithEvents L_ThermoUnit As System.Windows.Forms.Label
    Friend WithEvents L_Slot1 As System.Windows.Forms.Label
    Friend WithEvents DTP_Time1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Slot2 As System.Windows.Forms.Label
    Friend WithEvents DTP_Time2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Slot3 As System.Windows.Forms.Label
    Friend WithEvents DTP_Time3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Slot4 As System.Windows.Forms.Label
    Friend WithEvents DTP_Time4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Slot5 As System.Windows.Forms.Label
    Friend WithEvents DTP_Time5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Slot6 As System.Windows.Forms.Label
    Friend WithEvents DTP_Time6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents L_Slot7 As System.Windows.Forms.Label
    Friend WithEvents DTP_Time7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents PB_Save As System.Windows.Forms.PictureBox
    Friend WithEvents TT_UserProfile As System.Windows.Forms.ToolTip
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TB_Name = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DTP_Birthday = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CB_Sex = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUD_Height = New System.Windows.Forms.NumericUpDown()
        Me.L_HeightUnit = New System.Windows.Forms.Label()
        Me.NUD_Height1 = New System.Windows.Forms.NumericUpDown()
        Me.L_Feet = New System.Windows.Forms.Label()
        Me.NUD_Height2 = New System.Windows.Forms.NumericUpDown()
        Me.L_Inch = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NUD_Weight = New System.Windows.Forms.NumericUpDown()
        Me.L_WeightUnit = New System.Windows.Forms.Label()
        Me.L_Upper = New System.Windows.Forms.Label()
        Me.L_Lower = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NUD_BGU = New System.Windows.Forms.NumericUpDown()
        Me.NUD_BGL = New System.Windows.Forms.NumericUpDown()
        Me.L_BGUnit = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NUD_SysU = New System.Windows.Forms.NumericUpDown()
        Me.NUD_SysL = New System.Windows.Forms.NumericUpDown()
        Me.L_SysUnit = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NUD_DiaU = New System.Windows.Forms.NumericUpDown()
        Me.NUD_DiaL = New System.Windows.Forms.NumericUpDown()
        Me.L_DiaUnit = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NUD_ThermoU = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ThermoL = New System.Windows.Forms.NumericUpDown()
        Me.L_ThermoUnit = New System.Windows.Forms.Label()
        Me.L_Slot1 = New System.Windows.Forms.Label()
        Me.DTP_Time1 = New System.Windows.Forms.DateTimePicker()
        Me.L_Slot2 = New System.Windows.Forms.Label()
        Me.DTP_Time2 = New System.Windows.Forms.DateTimePicker()
        Me.L_Slot3 = New System.Windows.Forms.Label()
        Me.DTP_Time3 = New System.Windows.Forms.DateTimePicker()
        Me.L_Slot4 = New System.Windows.Forms.Label()
        Me.DTP_Time4 = New System.Windows.Forms.DateTimePicker()
        Me.L_Slot5 = New System.Windows.Forms.Label()
        Me.DTP_Time5 = New System.Windows.Forms.DateTimePicker()
        Me.L_Slot6 = New System.Windows.Forms.Label()
        Me.DTP_Time6 = New System.Windows.Forms.DateTimePicker()
        Me.L_Slot7 = New System.Windows.Forms.Label()
        Me.DTP_Time7 = New System.Windows.Forms.DateTimePicker()
        Me.PB_Save = New System.Windows.Forms.PictureBox()
        Me.TT_UserProfile = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TB_Name)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.DTP_Birthday)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CB_Sex)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.NUD_Height)
        Me.GroupBox1.Controls.Add(Me.L_HeightUnit)
        Me.GroupBox1.Controls.Add(Me.NUD_Height1)
        Me.GroupBox1.Controls.Add(Me.L_Feet)
        Me.GroupBox1.Controls.Add(Me.NUD_Height2)
        Me.GroupBox1.Controls.Add(Me.L_Inch)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.NUD_Weight)
        Me.GroupBox1.Controls.Add(Me.L_WeightUnit)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(688, 125)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.L_Upper)
        Me.GroupBox2.Controls.Add(Me.L_Lower)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.NUD_BGU)
        Me.GroupBox2.Controls.Add(Me.NUD_BGL)
        Me.GroupBox2.Controls.Add(Me.L_BGUnit)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.NUD_SysU)
        Me.GroupBox2.Controls.Add(Me.NUD_SysL)
        Me.GroupBox2.Controls.Add(Me.L_SysUnit)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.NUD_DiaU)
        Me.GroupBox2.Controls.Add(Me.NUD_DiaL)
        Me.GroupBox2.Controls.Add(Me.L_DiaUnit)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.NUD_ThermoU)
        Me.GroupBox2.Controls.Add(Me.NUD_ThermoL)
        Me.GroupBox2.Controls.Add(Me.L_ThermoUnit)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(14, 142)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(688, 180)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.L_Slot1)
        Me.GroupBox3.Controls.Add(Me.DTP_Time1)
        Me.GroupBox3.Controls.Add(Me.L_Slot2)
        Me.GroupBox3.Controls.Add(Me.DTP_Time2)
        Me.GroupBox3.Controls.Add(Me.L_Slot3)
        Me.GroupBox3.Controls.Add(Me.DTP_Time3)
        Me.GroupBox3.Controls.Add(Me.L_Slot4)
        Me.GroupBox3.Controls.Add(Me.DTP_Time4)
        Me.GroupBox3.Controls.Add(Me.L_Slot5)
        Me.GroupBox3.Controls.Add(Me.DTP_Time5)
        Me.GroupBox3.Controls.Add(Me.L_Slot6)
        Me.GroupBox3.Controls.Add(Me.DTP_Time6)
        Me.GroupBox3.Controls.Add(Me.L_Slot7)
        Me.GroupBox3.Controls.Add(Me.DTP_Time7)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(14, 330)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(688, 155)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        '
        'TB_Name
        '
        Me.TB_Name.MaxLength = 50
        Me.TB_Name.Location = New System.Drawing.Point(140, 21)
        Me.TB_Name.Name = "TB_Name"
        Me.TB_Name.Size = New System.Drawing.Size(190, 21)
        Me.TB_Name.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(360, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Label2"
        '
        'DTP_Birthday
        '
        Me.DTP_Birthday.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DTP_Birthday.Location = New System.Drawing.Point(500, 21)
        Me.DTP_Birthday.Name = "DTP_Birthday"
        Me.DTP_Birthday.Size = New System.Drawing.Size(170, 21)
        Me.DTP_Birthday.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(16, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Label3"
        '
        'CB_Sex
        '
        Me.CB_Sex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Sex.Location = New System.Drawing.Point(140, 57)
        Me.CB_Sex.Name = "CB_Sex"
        Me.CB_Sex.Size = New System.Drawing.Size(120, 23)
        Me.CB_Sex.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(360, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Label4"
        '
        'NUD_Height
        '
        Me.NUD_Height.DecimalPlaces = 1
        Me.NUD_Height.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Height.Location = New System.Drawing.Point(500, 57)
        Me.NUD_Height.Name = "NUD_Height"
        Me.NUD_Height.Size = New System.Drawing.Size(80, 21)
        Me.NUD_Height.TabIndex = 7
        '
        'L_HeightUnit
        '
        Me.L_HeightUnit.AutoSize = True
        Me.L_HeightUnit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_HeightUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.L_HeightUnit.Location = New System.Drawing.Point(585, 60)
        Me.L_HeightUnit.Name = "L_HeightUnit"
        Me.L_HeightUnit.TabIndex = 8
        Me.L_HeightUnit.Text = "L_HeightUnit"
        '
        'NUD_Height1
        '
        Me.NUD_Height1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Height1.Location = New System.Drawing.Point(500, 57)
        Me.NUD_Height1.Name = "NUD_Height1"
        Me.NUD_Height1.Size = New System.Drawing.Size(50, 21)
        Me.NUD_Height1.TabIndex = 9
        '
        'L_Feet
        '
        Me.L_Feet.AutoSize = True
        Me.L_Feet.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Feet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.L_Feet.Location = New System.Drawing.Point(553, 60)
        Me.L_Feet.Name = "L_Feet"
        Me.L_Feet.TabIndex = 10
        Me.L_Feet.Text = "L_Feet"
        '
        'NUD_Height2
        '
        Me.NUD_Height2.DecimalPlaces = 1
        Me.NUD_Height2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Height2.Location = New System.Drawing.Point(580, 57)
        Me.NUD_Height2.Name = "NUD_Height2"
        Me.NUD_Height2.Size = New System.Drawing.Size(50, 21)
        Me.NUD_Height2.TabIndex = 11
        '
        'L_Inch
        '
        Me.L_Inch.AutoSize = True
        Me.L_Inch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Inch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.L_Inch.Location = New System.Drawing.Point(633, 60)
        Me.L_Inch.Name = "L_Inch"
        Me.L_Inch.TabIndex = 12
        Me.L_Inch.Text = "L_Inch"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(16, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Label5"
        '
        'NUD_Weight
        '
        Me.NUD_Weight.DecimalPlaces = 1
        Me.NUD_Weight.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Weight.Location = New System.Drawing.Point(140, 93)
        Me.NUD_Weight.Name = "NUD_Weight"
        Me.NUD_Weight.Size = New System.Drawing.Size(80, 21)
        Me.NUD_Weight.TabIndex = 14
        '
        'L_WeightUnit
        '
        Me.L_WeightUnit.AutoSize = True
        Me.L_WeightUnit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_WeightUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.L_WeightUnit.Location = New System.Drawing.Point(225, 96)
        Me.L_WeightUnit.Name = "L_WeightUnit"
        Me.L_WeightUnit.TabIndex = 15
        Me.L_WeightUnit.Text = "L_WeightUnit"
        '
        'L_Upper
        '
        Me.L_Upper.AutoSize = True
        Me.L_Upper.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Upper.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.L_Upper.Location = New System.Drawing.Point(250, 20)
        Me.L_Upper.Name = "L_Upper"
        Me.L_Upper.TabIndex = 16
        Me.L_Upper.Text = "L_Upper"
        '
        'L_Lower
        '
        Me.L_Lower.AutoSize = True
        Me.L_Lower.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Lower.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.L_Lower.Location = New System.Drawing.Point(370, 20)
        Me.L_Lower.Name = "L_Lower"
        Me.L_Lower.TabIndex = 17
        Me.L_Lower.Text = "L_Lower"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(16, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Label6"
        '
        'NUD_BGU
        '
        Me.NUD_BGU.DecimalPlaces = 1
        Me.NUD_BGU.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_BGU.Location = New System.Drawing.Point(250, 48)
        Me.NUD_BGU.Name = "NUD_BGU"
        Me.NUD_BGU.Size = New System.Drawing.Size(90, 21)
        Me.NUD_BGU.TabIndex = 19
        '
        'NUD_BGL
        '
        Me.NUD_BGL.DecimalPlaces = 1
        Me.NUD_BGL.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_BGL.Location = New System.Drawing.Point(370, 48)
        Me.NUD_BGL.Name = "NUD_BGL"
        Me.NUD_BGL.Size = New System.Drawing.Size(90, 21)
        Me.NUD_BGL.TabIndex = 20
        '
        'L_BGUnit
        '
        Me.L_BGUnit.AutoSize = True
        Me.L_BGUnit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_BGUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.L_BGUnit.Location = New System.Drawing.Point(480, 51)
        Me.L_BGUnit.Name = "L_BGUnit"
        Me.L_BGUnit.TabIndex = 21
        Me.L_BGUnit.Text = "L_BGUnit"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(16, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Label7"
        '
        'NUD_SysU
        '
        Me.NUD_SysU.DecimalPlaces = 1
        Me.NUD_SysU.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_SysU.Location = New System.Drawing.Point(250, 80)
        Me.NUD_SysU.Name = "NUD_SysU"
        Me.NUD_SysU.Size = New System.Drawing.Size(90, 21)
        Me.NUD_SysU.TabIndex = 23
        '
        'NUD_SysL
        '
        Me.NUD_SysL.DecimalPlaces = 1
        Me.NUD_SysL.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_SysL.Location = New System.Drawing.Point(370, 80)
        Me.NUD_SysL.Name = "NUD_SysL"
        Me.NUD_SysL.Size = New System.Drawing.Size(90, 21)
        Me.NUD_SysL.TabIndex = 24
        '
        'L_SysUnit
        '
        Me.L_SysUnit.AutoSize = True
        Me.L_SysUnit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_SysUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.L_SysUnit.Location = New System.Drawing.Point(480, 83)
        Me.L_SysUnit.Name = "L_SysUnit"
        Me.L_SysUnit.TabIndex = 25
        Me.L_SysUnit.Text = "L_SysUnit"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(16, 115)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Label8"
        '
        'NUD_DiaU
        '
        Me.NUD_DiaU.DecimalPlaces = 1
        Me.NUD_DiaU.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_DiaU.Location = New System.Drawing.Point(250, 112)
        Me.NUD_DiaU.Name = "NUD_DiaU"
        Me.NUD_DiaU.Size = New System.Drawing.Size(90, 21)
        Me.NUD_DiaU.TabIndex = 27
        '
        'NUD_DiaL
        '
        Me.NUD_DiaL.DecimalPlaces = 1
        Me.NUD_DiaL.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_DiaL.Location = New System.Drawing.Point(370, 112)
        Me.NUD_DiaL.Name = "NUD_DiaL"
        Me.NUD_DiaL.Size = New System.Drawing.Size(90, 21)
        Me.NUD_DiaL.TabIndex = 28
        '
        'L_DiaUnit
        '
        Me.L_DiaUnit.AutoSize = True
        Me.L_DiaUnit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_DiaUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.L_DiaUnit.Location = New System.Drawing.Point(480, 115)
        Me.L_DiaUnit.Name = "L_DiaUnit"
        Me.L_DiaUnit.TabIndex = 29
        Me.L_DiaUnit.Text = "L_DiaUnit"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(16, 147)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Label9"
        '
        'NUD_ThermoU
        '
        Me.NUD_ThermoU.DecimalPlaces = 1
        Me.NUD_ThermoU.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_ThermoU.Location = New System.Drawing.Point(250, 144)
        Me.NUD_ThermoU.Name = "NUD_ThermoU"
        Me.NUD_ThermoU.Size = New System.Drawing.Size(90, 21)
        Me.NUD_ThermoU.TabIndex = 31
        '
        'NUD_ThermoL
        '
        Me.NUD_ThermoL.DecimalPlaces = 1
        Me.NUD_ThermoL.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_ThermoL.Location = New System.Drawing.Point(370, 144)
        Me.NUD_ThermoL.Name = "NUD_ThermoL"
        Me.NUD_ThermoL.Size = New System.Drawing.Size(90, 21)
        Me.NUD_ThermoL.TabIndex = 32
        '
        'L_ThermoUnit
        '
        Me.L_ThermoUnit.AutoSize = True
        Me.L_ThermoUnit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_ThermoUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.L_ThermoUnit.Location = New System.Drawing.Point(480, 147)
        Me.L_ThermoUnit.Name = "L_ThermoUnit"
        Me.L_ThermoUnit.TabIndex = 33
        Me.L_ThermoUnit.Text = "L_ThermoUnit"
        '
        'L_Slot1
        '
        Me.L_Slot1.AutoSize = True
        Me.L_Slot1.Location = New System.Drawing.Point(16, 28)
        Me.L_Slot1.Name = "L_Slot1"
        Me.L_Slot1.TabIndex = 34
        '
        'DTP_Time1
        '
        Me.DTP_Time1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_Time1.ShowUpDown = True
        Me.DTP_Time1.Location = New System.Drawing.Point(220, 25)
        Me.DTP_Time1.Name = "DTP_Time1"
        Me.DTP_Time1.Size = New System.Drawing.Size(110, 21)
        Me.DTP_Time1.TabIndex = 35
        '
        'L_Slot2
        '
        Me.L_Slot2.AutoSize = True
        Me.L_Slot2.Location = New System.Drawing.Point(16, 58)
        Me.L_Slot2.Name = "L_Slot2"
        Me.L_Slot2.TabIndex = 36
        '
        'DTP_Time2
        '
        Me.DTP_Time2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_Time2.ShowUpDown = True
        Me.DTP_Time2.Location = New System.Drawing.Point(220, 55)
        Me.DTP_Time2.Name = "DTP_Time2"
        Me.DTP_Time2.Size = New System.Drawing.Size(110, 21)
        Me.DTP_Time2.TabIndex = 37
        '
        'L_Slot3
        '
        Me.L_Slot3.AutoSize = True
        Me.L_Slot3.Location = New System.Drawing.Point(16, 88)
        Me.L_Slot3.Name = "L_Slot3"
        Me.L_Slot3.TabIndex = 38
        '
        'DTP_Time3
        '
        Me.DTP_Time3.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_Time3.ShowUpDown = True
        Me.DTP_Time3.Location = New System.Drawing.Point(220, 85)
        Me.DTP_Time3.Name = "DTP_Time3"
        Me.DTP_Time3.Size = New System.Drawing.Size(110, 21)
        Me.DTP_Time3.TabIndex = 39
        '
        'L_Slot4
        '
        Me.L_Slot4.AutoSize = True
        Me.L_Slot4.Location = New System.Drawing.Point(16, 118)
        Me.L_Slot4.Name = "L_Slot4"
        Me.L_Slot4.TabIndex = 40
        '
        'DTP_Time4
        '
        Me.DTP_Time4.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_Time4.ShowUpDown = True
        Me.DTP_Time4.Location = New System.Drawing.Point(220, 115)
        Me.DTP_Time4.Name = "DTP_Time4"
        Me.DTP_Time4.Size = New System.Drawing.Size(110, 21)
        Me.DTP_Time4.TabIndex = 41
        '
        'L_Slot5
        '
        Me.L_Slot5.AutoSize = True
        Me.L_Slot5.Location = New System.Drawing.Point(360, 28)
        Me.L_Slot5.Name = "L_Slot5"
        Me.L_Slot5.TabIndex = 42
        '
        'DTP_Time5
        '
        Me.DTP_Time5.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_Time5.ShowUpDown = True
        Me.DTP_Time5.Location = New System.Drawing.Point(564, 25)
        Me.DTP_Time5.Name = "DTP_Time5"
        Me.DTP_Time5.Size = New System.Drawing.Size(110, 21)
        Me.DTP_Time5.TabIndex = 43
        '
        'L_Slot6
        '
        Me.L_Slot6.AutoSize = True
        Me.L_Slot6.Location = New System.Drawing.Point(360, 58)
        Me.L_Slot6.Name = "L_Slot6"
        Me.L_Slot6.TabIndex = 44
        '
        'DTP_Time6
        '
        Me.DTP_Time6.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_Time6.ShowUpDown = True
        Me.DTP_Time6.Location = New System.Drawing.Point(564, 55)
        Me.DTP_Time6.Name = "DTP_Time6"
        Me.DTP_Time6.Size = New System.Drawing.Size(110, 21)
        Me.DTP_Time6.TabIndex = 45
        '
        'L_Slot7
        '
        Me.L_Slot7.AutoSize = True
        Me.L_Slot7.Location = New System.Drawing.Point(360, 88)
        Me.L_Slot7.Name = "L_Slot7"
        Me.L_Slot7.TabIndex = 46
        '
        'DTP_Time7
        '
        Me.DTP_Time7.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_Time7.ShowUpDown = True
        Me.DTP_Time7.Location = New System.Drawing.Point(564, 85)
        Me.DTP_Time7.Name = "DTP_Time7"
        Me.DTP_Time7.Size = New System.Drawing.Size(110, 21)
        Me.DTP_Time7.TabIndex = 47
        '
        'PB_Save
        '
        Me.PB_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Save.BackColor = System.Drawing.Color.Transparent
        Me.PB_Save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Save.Image = Global.Teldalor.My.Resources.Resources.Button_Save
        Me.PB_Save.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Save.TabStop = False
        Me.PB_Save.Location = New System.Drawing.Point(585, 488)
        Me.PB_Save.Name = "PB_Save"
        Me.PB_Save.Size = New System.Drawing.Size(106, 59)
        Me.PB_Save.TabIndex = 48
        '
        'UserProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.PB_Save)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "UserProfile"
        Me.Size = New System.Drawing.Size(718, 555)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
