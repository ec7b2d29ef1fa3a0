<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MeterSet
    Inherits System.Windows.Forms.UserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.label8 = New System.Windows.Forms.Label()
        Me.PB_Next = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Lab_Meter = New System.Windows.Forms.Label()
        Me.TB_Com = New System.Windows.Forms.TextBox()
        Me.Lab_Comport = New System.Windows.Forms.Label()
        Me.CB_Meter = New System.Windows.Forms.ComboBox()
        Me.Lab_Step2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Lab_Step1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PB_Back2 = New System.Windows.Forms.PictureBox()
        Me.PB_Next2 = New System.Windows.Forms.PictureBox()
        Me.Lab_Step3 = New System.Windows.Forms.Label()
        Me.Lab_Step3Title = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TPB_Next = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.TLab_Meter = New System.Windows.Forms.Label()
        Me.TTB_Com = New System.Windows.Forms.TextBox()
        Me.TLab_Comport = New System.Windows.Forms.Label()
        Me.TCB_Meter = New System.Windows.Forms.ComboBox()
        Me.TLab_Step2 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.TLab_Step1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RB_SysTime = New System.Windows.Forms.RadioButton()
        Me.RB_SetTime = New System.Windows.Forms.RadioButton()
        Me.DTP_Date = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DTP_Time = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TPB_Back = New System.Windows.Forms.PictureBox()
        Me.TPB_Next2 = New System.Windows.Forms.PictureBox()
        Me.TLab_Step3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TT_MeterSet = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PB_Next, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PB_Back2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Next2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.TPB_Next, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.TPB_Back, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TPB_Next2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(718, 555)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage1.Size = New System.Drawing.Size(710, 526)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.UseVisualStyleBackColor = True
        AddHandler Me.TabPage1.Paint, AddressOf Me.TabPage1_Paint
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.label8)
        Me.Panel1.Controls.Add(Me.PB_Next)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Lab_Step2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Lab_Step1)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 4)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(704, 518)
        Me.Panel1.TabIndex = 7
        '
        'label8
        '
        Me.label8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label8.ForeColor = System.Drawing.Color.Red
        Me.label8.Location = New System.Drawing.Point(346, 296)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(289, 96)
        Me.label8.TabIndex = 11
        Me.label8.Text = "label8"
        '
        'PB_Next
        '
        Me.PB_Next.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Next.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Next.Image = My.Resources.Button_Next_Gif2
        Me.PB_Next.Location = New System.Drawing.Point(580, 456)
        Me.PB_Next.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_Next.Name = "PB_Next"
        Me.PB_Next.Size = New System.Drawing.Size(102, 56)
        Me.PB_Next.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Next.TabIndex = 9
        Me.PB_Next.TabStop = False
        AddHandler Me.PB_Next.MouseLeave, AddressOf Me.PB_Next_MouseLeave
        AddHandler Me.PB_Next.Click, AddressOf Me.PB_Next_Click
        AddHandler Me.PB_Next.MouseDown, AddressOf Me.PB_Next_MouseDown
        AddHandler Me.PB_Next.MouseUp, AddressOf Me.PB_Next_MouseUp
        AddHandler Me.PB_Next.MouseEnter, AddressOf Me.PB_Next_MouseEnter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Lab_Meter)
        Me.GroupBox1.Controls.Add(Me.TB_Com)
        Me.GroupBox1.Controls.Add(Me.Lab_Comport)
        Me.GroupBox1.Controls.Add(Me.CB_Meter)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox1.Location = New System.Drawing.Point(335, 160)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(352, 119)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox1.Location = New System.Drawing.Point(127, 82)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(94, 20)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        AddHandler Me.CheckBox1.CheckedChanged, AddressOf Me.CheckBox1_CheckedChanged
        '
        'Lab_Meter
        '
        Me.Lab_Meter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Meter.ForeColor = System.Drawing.Color.Navy
        Me.Lab_Meter.Location = New System.Drawing.Point(4, 14)
        Me.Lab_Meter.Name = "Lab_Meter"
        Me.Lab_Meter.Size = New System.Drawing.Size(115, 34)
        Me.Lab_Meter.TabIndex = 0
        Me.Lab_Meter.Text = "Label1"
        Me.Lab_Meter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Com
        '
        Me.TB_Com.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Com.Location = New System.Drawing.Point(127, 52)
        Me.TB_Com.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_Com.MaxLength = 2
        Me.TB_Com.Name = "TB_Com"
        Me.TB_Com.Size = New System.Drawing.Size(54, 22)
        Me.TB_Com.TabIndex = 3
        AddHandler Me.TB_Com.KeyPress, AddressOf Me.TTB_Com_KeyPress
        '
        'Lab_Comport
        '
        Me.Lab_Comport.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Comport.ForeColor = System.Drawing.Color.Navy
        Me.Lab_Comport.Location = New System.Drawing.Point(4, 48)
        Me.Lab_Comport.Name = "Lab_Comport"
        Me.Lab_Comport.Size = New System.Drawing.Size(134, 35)
        Me.Lab_Comport.TabIndex = 2
        Me.Lab_Comport.Text = "Label4"
        Me.Lab_Comport.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_Meter
        '
        Me.CB_Meter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_Meter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Meter.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Meter.FormattingEnabled = True
        Me.CB_Meter.Location = New System.Drawing.Point(127, 20)
        Me.CB_Meter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CB_Meter.Name = "CB_Meter"
        Me.CB_Meter.Size = New System.Drawing.Size(220, 23)
        Me.CB_Meter.TabIndex = 1
        AddHandler Me.CB_Meter.SelectedIndexChanged, AddressOf Me.CB_Meter_SelectedIndexChanged
        AddHandler Me.CB_Meter.DropDownClosed, AddressOf Me.CB_Meter_DropDownClosed
        '
        'Lab_Step2
        '
        Me.Lab_Step2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Step2.ForeColor = System.Drawing.Color.Navy
        Me.Lab_Step2.Location = New System.Drawing.Point(349, 88)
        Me.Lab_Step2.Name = "Lab_Step2"
        Me.Lab_Step2.Size = New System.Drawing.Size(316, 68)
        Me.Lab_Step2.TabIndex = 6
        Me.Lab_Step2.Text = "Label5"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(132, 132, 132)
        Me.PictureBox1.Location = New System.Drawing.Point(325, 16)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(5, 490)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'Lab_Step1
        '
        Me.Lab_Step1.BackColor = System.Drawing.Color.Transparent
        Me.Lab_Step1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Step1.ForeColor = System.Drawing.Color.Navy
        Me.Lab_Step1.Location = New System.Drawing.Point(21, 88)
        Me.Lab_Step1.Name = "Lab_Step1"
        Me.Lab_Step1.Size = New System.Drawing.Size(292, 262)
        Me.Lab_Step1.TabIndex = 4
        Me.Lab_Step1.Text = "text4"
        AddHandler Me.Lab_Step1.Click, AddressOf Me.Lab_Step1_Click
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.Label12.Location = New System.Drawing.Point(351, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(113, 37)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Step 2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.Label13.Location = New System.Drawing.Point(17, 30)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(113, 37)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Step 1"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.PB_Back2)
        Me.Panel3.Controls.Add(Me.PB_Next2)
        Me.Panel3.Controls.Add(Me.Lab_Step3)
        Me.Panel3.Controls.Add(Me.Lab_Step3Title)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 4)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(704, 518)
        Me.Panel3.TabIndex = 6
        Me.Panel3.Visible = False
        '
        'PB_Back2
        '
        Me.PB_Back2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Back2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Back2.Image = My.Resources.Button_Back_Gif2
        Me.PB_Back2.Location = New System.Drawing.Point(484, 456)
        Me.PB_Back2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_Back2.Name = "PB_Back2"
        Me.PB_Back2.Size = New System.Drawing.Size(102, 56)
        Me.PB_Back2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Back2.TabIndex = 11
        Me.PB_Back2.TabStop = False
        AddHandler Me.PB_Back2.MouseLeave, AddressOf Me.PB_Back2_MouseLeave
        AddHandler Me.PB_Back2.Click, AddressOf Me.PB_Back2_Click
        AddHandler Me.PB_Back2.MouseDown, AddressOf Me.PB_Back2_MouseDown
        AddHandler Me.PB_Back2.MouseUp, AddressOf Me.PB_Back2_MouseUp
        AddHandler Me.PB_Back2.MouseEnter, AddressOf Me.PB_Back2_MouseEnter
        '
        'PB_Next2
        '
        Me.PB_Next2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Next2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Next2.Image = My.Resources.Button_Next_Gif2
        Me.PB_Next2.Location = New System.Drawing.Point(580, 456)
        Me.PB_Next2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_Next2.Name = "PB_Next2"
        Me.PB_Next2.Size = New System.Drawing.Size(102, 56)
        Me.PB_Next2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Next2.TabIndex = 10
        Me.PB_Next2.TabStop = False
        AddHandler Me.PB_Next2.MouseLeave, AddressOf Me.PB_Next2_MouseLeave
        AddHandler Me.PB_Next2.Click, AddressOf Me.PB_Next2_Click
        AddHandler Me.PB_Next2.MouseDown, AddressOf Me.PB_Next2_MouseDown
        AddHandler Me.PB_Next2.MouseUp, AddressOf Me.PB_Next2_MouseUp
        AddHandler Me.PB_Next2.MouseEnter, AddressOf Me.PB_Next2_MouseEnter
        '
        'Lab_Step3
        '
        Me.Lab_Step3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Step3.ForeColor = System.Drawing.Color.Navy
        Me.Lab_Step3.Location = New System.Drawing.Point(21, 88)
        Me.Lab_Step3.Name = "Lab_Step3"
        Me.Lab_Step3.Size = New System.Drawing.Size(638, 111)
        Me.Lab_Step3.TabIndex = 6
        Me.Lab_Step3.Text = "text4"
        '
        'Lab_Step3Title
        '
        Me.Lab_Step3Title.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Step3Title.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.Lab_Step3Title.Location = New System.Drawing.Point(17, 30)
        Me.Lab_Step3Title.Name = "Lab_Step3Title"
        Me.Lab_Step3Title.Size = New System.Drawing.Size(631, 103)
        Me.Lab_Step3Title.TabIndex = 5
        Me.Lab_Step3Title.Text = "Step3"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Controls.Add(Me.Panel6)
        Me.TabPage2.Controls.Add(Me.Panel4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage2.Size = New System.Drawing.Size(710, 526)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.UseVisualStyleBackColor = True
        AddHandler Me.TabPage2.Paint, AddressOf Me.TabPage2_Paint
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.TPB_Next)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.TLab_Step2)
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Controls.Add(Me.TLab_Step1)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 4)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(704, 518)
        Me.Panel2.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(346, 296)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 18)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Label1"
        '
        'TPB_Next
        '
        Me.TPB_Next.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TPB_Next.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TPB_Next.Image = My.Resources.Button_Next_Gif2
        Me.TPB_Next.Location = New System.Drawing.Point(580, 456)
        Me.TPB_Next.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TPB_Next.Name = "TPB_Next"
        Me.TPB_Next.Size = New System.Drawing.Size(102, 56)
        Me.TPB_Next.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TPB_Next.TabIndex = 9
        Me.TPB_Next.TabStop = False
        AddHandler Me.TPB_Next.MouseLeave, AddressOf Me.TPB_Next_MouseLeave
        AddHandler Me.TPB_Next.Click, AddressOf Me.TPB_Next_Click_1
        AddHandler Me.TPB_Next.MouseDown, AddressOf Me.TPB_Next_MouseDown
        AddHandler Me.TPB_Next.MouseUp, AddressOf Me.TPB_Next_MouseUp
        AddHandler Me.TPB_Next.MouseEnter, AddressOf Me.TPB_Next_MouseEnter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Controls.Add(Me.TLab_Meter)
        Me.GroupBox2.Controls.Add(Me.TTB_Com)
        Me.GroupBox2.Controls.Add(Me.TLab_Comport)
        Me.GroupBox2.Controls.Add(Me.TCB_Meter)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox2.Location = New System.Drawing.Point(335, 160)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(352, 119)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox2.Location = New System.Drawing.Point(127, 82)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(94, 20)
        Me.CheckBox2.TabIndex = 4
        Me.CheckBox2.Text = "CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        AddHandler Me.CheckBox2.CheckedChanged, AddressOf Me.CheckBox2_CheckedChanged
        '
        'TLab_Meter
        '
        Me.TLab_Meter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TLab_Meter.ForeColor = System.Drawing.Color.Navy
        Me.TLab_Meter.Location = New System.Drawing.Point(4, 14)
        Me.TLab_Meter.Name = "TLab_Meter"
        Me.TLab_Meter.Size = New System.Drawing.Size(120, 34)
        Me.TLab_Meter.TabIndex = 0
        Me.TLab_Meter.Text = "Label1"
        Me.TLab_Meter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TTB_Com
        '
        Me.TTB_Com.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TTB_Com.Location = New System.Drawing.Point(127, 52)
        Me.TTB_Com.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TTB_Com.MaxLength = 2
        Me.TTB_Com.Name = "TTB_Com"
        Me.TTB_Com.Size = New System.Drawing.Size(54, 22)
        Me.TTB_Com.TabIndex = 3
        AddHandler Me.TTB_Com.KeyPress, AddressOf Me.TTB_Com_KeyPress
        '
        'TLab_Comport
        '
        Me.TLab_Comport.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TLab_Comport.ForeColor = System.Drawing.Color.Navy
        Me.TLab_Comport.Location = New System.Drawing.Point(4, 48)
        Me.TLab_Comport.Name = "TLab_Comport"
        Me.TLab_Comport.Size = New System.Drawing.Size(134, 35)
        Me.TLab_Comport.TabIndex = 2
        Me.TLab_Comport.Text = "Label4"
        Me.TLab_Comport.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TCB_Meter
        '
        Me.TCB_Meter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TCB_Meter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TCB_Meter.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TCB_Meter.FormattingEnabled = True
        Me.TCB_Meter.Location = New System.Drawing.Point(127, 20)
        Me.TCB_Meter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TCB_Meter.Name = "TCB_Meter"
        Me.TCB_Meter.Size = New System.Drawing.Size(220, 23)
        Me.TCB_Meter.TabIndex = 1
        AddHandler Me.TCB_Meter.SelectedIndexChanged, AddressOf Me.TCB_Meter_SelectedIndexChanged
        AddHandler Me.TCB_Meter.DropDownClosed, AddressOf Me.TCB_Meter_DropDownClosed
        '
        'TLab_Step2
        '
        Me.TLab_Step2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TLab_Step2.ForeColor = System.Drawing.Color.Navy
        Me.TLab_Step2.Location = New System.Drawing.Point(349, 88)
        Me.TLab_Step2.Name = "TLab_Step2"
        Me.TLab_Step2.Size = New System.Drawing.Size(315, 68)
        Me.TLab_Step2.TabIndex = 6
        Me.TLab_Step2.Text = "Label5"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.FromArgb(132, 132, 132)
        Me.PictureBox3.Location = New System.Drawing.Point(325, 16)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(5, 490)
        Me.PictureBox3.TabIndex = 5
        Me.PictureBox3.TabStop = False
        '
        'TLab_Step1
        '
        Me.TLab_Step1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TLab_Step1.ForeColor = System.Drawing.Color.Navy
        Me.TLab_Step1.Location = New System.Drawing.Point(21, 88)
        Me.TLab_Step1.Name = "TLab_Step1"
        Me.TLab_Step1.Size = New System.Drawing.Size(292, 262)
        Me.TLab_Step1.TabIndex = 4
        Me.TLab_Step1.Text = "text4"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.Label5.Location = New System.Drawing.Point(351, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 37)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Step 2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.Label6.Location = New System.Drawing.Point(17, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 37)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Step 1"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.GroupBox3)
        Me.Panel6.Controls.Add(Me.TPB_Back)
        Me.Panel6.Controls.Add(Me.TPB_Next2)
        Me.Panel6.Controls.Add(Me.TLab_Step3)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 4)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(704, 518)
        Me.Panel6.TabIndex = 2
        Me.Panel6.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RB_SysTime)
        Me.GroupBox3.Controls.Add(Me.RB_SetTime)
        Me.GroupBox3.Controls.Add(Me.DTP_Date)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.DTP_Time)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(21, 160)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(643, 190)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        '
        'RB_SysTime
        '
        Me.RB_SysTime.AutoSize = True
        Me.RB_SysTime.Checked = True
        Me.RB_SysTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_SysTime.ForeColor = System.Drawing.Color.Navy
        Me.RB_SysTime.Location = New System.Drawing.Point(25, 26)
        Me.RB_SysTime.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RB_SysTime.Name = "RB_SysTime"
        Me.RB_SysTime.Size = New System.Drawing.Size(69, 20)
        Me.RB_SysTime.TabIndex = 0
        Me.RB_SysTime.TabStop = True
        Me.RB_SysTime.Text = "system"
        Me.RB_SysTime.UseVisualStyleBackColor = True
        AddHandler Me.RB_SysTime.CheckedChanged, AddressOf Me.RB_SysTime_CheckedChanged
        '
        'RB_SetTime
        '
        Me.RB_SetTime.AutoSize = True
        Me.RB_SetTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_SetTime.ForeColor = System.Drawing.Color.Navy
        Me.RB_SetTime.Location = New System.Drawing.Point(25, 61)
        Me.RB_SetTime.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RB_SetTime.Name = "RB_SetTime"
        Me.RB_SetTime.Size = New System.Drawing.Size(65, 20)
        Me.RB_SetTime.TabIndex = 1
        Me.RB_SetTime.Text = "setting"
        Me.RB_SetTime.UseVisualStyleBackColor = True
        AddHandler Me.RB_SetTime.CheckedChanged, AddressOf Me.RB_SetTime_CheckedChanged
        '
        'DTP_Date
        '
        Me.DTP_Date.Enabled = False
        Me.DTP_Date.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_Date.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DTP_Date.Location = New System.Drawing.Point(128, 98)
        Me.DTP_Date.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Date.Name = "DTP_Date"
        Me.DTP_Date.ShowUpDown = True
        Me.DTP_Date.Size = New System.Drawing.Size(146, 22)
        Me.DTP_Date.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(41, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Label4"
        '
        'DTP_Time
        '
        Me.DTP_Time.CustomFormat = "tt HH:mm"
        Me.DTP_Time.Enabled = False
        Me.DTP_Time.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTP_Time.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Time.Location = New System.Drawing.Point(128, 139)
        Me.DTP_Time.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTP_Time.Name = "DTP_Time"
        Me.DTP_Time.ShowUpDown = True
        Me.DTP_Time.Size = New System.Drawing.Size(146, 22)
        Me.DTP_Time.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(41, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Label3"
        '
        'TPB_Back
        '
        Me.TPB_Back.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TPB_Back.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TPB_Back.Image = My.Resources.Button_Back_Gif2
        Me.TPB_Back.Location = New System.Drawing.Point(484, 456)
        Me.TPB_Back.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TPB_Back.Name = "TPB_Back"
        Me.TPB_Back.Size = New System.Drawing.Size(102, 56)
        Me.TPB_Back.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TPB_Back.TabIndex = 12
        Me.TPB_Back.TabStop = False
        AddHandler Me.TPB_Back.MouseLeave, AddressOf Me.TPB_Back_MouseLeave
        AddHandler Me.TPB_Back.Click, AddressOf Me.TPB_Back_Click
        AddHandler Me.TPB_Back.MouseDown, AddressOf Me.TPB_Back_MouseDown
        AddHandler Me.TPB_Back.MouseUp, AddressOf Me.TPB_Back_MouseUp
        AddHandler Me.TPB_Back.MouseEnter, AddressOf Me.TPB_Back_MouseEnter
        '
        'TPB_Next2
        '
        Me.TPB_Next2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TPB_Next2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TPB_Next2.Image = My.Resources.Button_Next_Gif2
        Me.TPB_Next2.Location = New System.Drawing.Point(580, 456)
        Me.TPB_Next2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TPB_Next2.Name = "TPB_Next2"
        Me.TPB_Next2.Size = New System.Drawing.Size(102, 56)
        Me.TPB_Next2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TPB_Next2.TabIndex = 10
        Me.TPB_Next2.TabStop = False
        AddHandler Me.TPB_Next2.MouseLeave, AddressOf Me.TPB_Next2_MouseLeave
        AddHandler Me.TPB_Next2.Click, AddressOf Me.TPB_Next2_Click
        AddHandler Me.TPB_Next2.MouseDown, AddressOf Me.TPB_Next2_MouseDown
        AddHandler Me.TPB_Next2.MouseUp, AddressOf Me.TPB_Next2_MouseUp
        AddHandler Me.TPB_Next2.MouseEnter, AddressOf Me.TPB_Next2_MouseEnter
        '
        'TLab_Step3
        '
        Me.TLab_Step3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TLab_Step3.ForeColor = System.Drawing.Color.Navy
        Me.TLab_Step3.Location = New System.Drawing.Point(21, 88)
        Me.TLab_Step3.Name = "TLab_Step3"
        Me.TLab_Step3.Size = New System.Drawing.Size(638, 55)
        Me.TLab_Step3.TabIndex = 6
        Me.TLab_Step3.Text = "text4"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.Label2.Location = New System.Drawing.Point(17, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 37)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Step 3"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 4)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(704, 518)
        Me.Panel4.TabIndex = 9
        Me.Panel4.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.Label7.Location = New System.Drawing.Point(17, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 29)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Step 1"
        '
        'MeterSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "MeterSet"
        Me.Size = New System.Drawing.Size(718, 555)
        AddHandler Me.Load, AddressOf Me.MeterSet_Load
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PB_Next, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.PB_Back2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Next2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.TPB_Next, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.TPB_Back, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TPB_Next2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer
    Friend TabControl1 As System.Windows.Forms.TabControl
    Friend TabPage1 As System.Windows.Forms.TabPage
    Friend TabPage2 As System.Windows.Forms.TabPage
    Friend Panel3 As System.Windows.Forms.Panel
    Friend Panel6 As System.Windows.Forms.Panel
    Friend RB_SetTime As System.Windows.Forms.RadioButton
    Friend RB_SysTime As System.Windows.Forms.RadioButton
    Friend DTP_Time As System.Windows.Forms.DateTimePicker
    Friend DTP_Date As System.Windows.Forms.DateTimePicker
    Friend Panel1 As System.Windows.Forms.Panel
    Friend PB_Next As System.Windows.Forms.PictureBox
    Friend GroupBox1 As System.Windows.Forms.GroupBox
    Friend CheckBox1 As System.Windows.Forms.CheckBox
    Friend Lab_Meter As System.Windows.Forms.Label
    Friend TB_Com As System.Windows.Forms.TextBox
    Friend Lab_Comport As System.Windows.Forms.Label
    Friend CB_Meter As System.Windows.Forms.ComboBox
    Friend Lab_Step2 As System.Windows.Forms.Label
    Friend PictureBox1 As System.Windows.Forms.PictureBox
    Friend Lab_Step1 As System.Windows.Forms.Label
    Friend Label12 As System.Windows.Forms.Label
    Friend Label13 As System.Windows.Forms.Label
    Friend Lab_Step3 As System.Windows.Forms.Label
    Friend Lab_Step3Title As System.Windows.Forms.Label
    Friend PB_Next2 As System.Windows.Forms.PictureBox
    Friend PB_Back2 As System.Windows.Forms.PictureBox
    Friend Panel2 As System.Windows.Forms.Panel
    Friend TPB_Next As System.Windows.Forms.PictureBox
    Friend GroupBox2 As System.Windows.Forms.GroupBox
    Friend CheckBox2 As System.Windows.Forms.CheckBox
    Friend TLab_Meter As System.Windows.Forms.Label
    Friend TTB_Com As System.Windows.Forms.TextBox
    Friend TLab_Comport As System.Windows.Forms.Label
    Friend TCB_Meter As System.Windows.Forms.ComboBox
    Friend TLab_Step2 As System.Windows.Forms.Label
    Friend PictureBox3 As System.Windows.Forms.PictureBox
    Friend TLab_Step1 As System.Windows.Forms.Label
    Friend Label5 As System.Windows.Forms.Label
    Friend Label6 As System.Windows.Forms.Label
    Friend Label1 As System.Windows.Forms.Label
    Friend TLab_Step3 As System.Windows.Forms.Label
    Friend Label2 As System.Windows.Forms.Label
    Friend Label4 As System.Windows.Forms.Label
    Friend Label3 As System.Windows.Forms.Label
    Friend TPB_Back As System.Windows.Forms.PictureBox
    Friend TPB_Next2 As System.Windows.Forms.PictureBox
    Friend Panel4 As System.Windows.Forms.Panel
    Friend Label7 As System.Windows.Forms.Label
    Friend GroupBox3 As System.Windows.Forms.GroupBox
    Friend TT_MeterSet As System.Windows.Forms.ToolTip
    Friend label8 As System.Windows.Forms.Label

End Class
