<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DownLoadData
    Inherits System.Windows.Forms.UserControl

    'UserControl 重寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend Panel1 As System.Windows.Forms.Panel
    Friend Label1 As System.Windows.Forms.Label
    Friend Label3 As System.Windows.Forms.Label
    Friend Label4 As System.Windows.Forms.Label
    Friend PictureBox1 As System.Windows.Forms.PictureBox
    Friend Label5 As System.Windows.Forms.Label
    Friend Label6 As System.Windows.Forms.Label
    Friend CB_Meter As System.Windows.Forms.ComboBox
    Friend Label7 As System.Windows.Forms.Label
    Friend TB_Com As System.Windows.Forms.TextBox
    Friend CheckBox1 As System.Windows.Forms.CheckBox
    Friend GroupBox1 As System.Windows.Forms.GroupBox
    Friend PB_Next As System.Windows.Forms.PictureBox
    Friend TT_DownLoadData As System.Windows.Forms.ToolTip

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend Label2 As System.Windows.Forms.Label
    Friend DGView1 As System.Windows.Forms.DataGridView
    Friend DGView2 As System.Windows.Forms.DataGridView
    Friend PB_Down1 As System.Windows.Forms.PictureBox
    Friend PB_View As System.Windows.Forms.PictureBox
    Friend PB_Down2 As System.Windows.Forms.PictureBox
    Friend PB_Back As System.Windows.Forms.PictureBox
    Friend Label8 As System.Windows.Forms.Label
    Friend CBox1 As System.Windows.Forms.ComboBox
    Friend Panel3 As System.Windows.Forms.Panel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PB_Next = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TB_Com = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CB_Meter = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TT_DownLoadData = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DGView1 = New System.Windows.Forms.DataGridView()
        Me.DGView2 = New System.Windows.Forms.DataGridView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CBox1 = New System.Windows.Forms.ComboBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PB_Back = New System.Windows.Forms.PictureBox()
        Me.PB_Down2 = New System.Windows.Forms.PictureBox()
        Me.PB_View = New System.Windows.Forms.PictureBox()
        Me.PB_Down1 = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        CType(Me.PB_Next, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PB_Back, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Down2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Down1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.PB_Next)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(718, 584)
        Me.Panel1.TabIndex = 2
        '
        'PB_Next
        '
        Me.PB_Next.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PB_Next.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Next.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Next.Image = Global.Teldalor.My.Resources.Resources.Button_Next
        Me.PB_Next.Location = New System.Drawing.Point(613, 505)
        Me.PB_Next.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_Next.Name = "PB_Next"
        Me.PB_Next.Size = New System.Drawing.Size(102, 56)
        Me.PB_Next.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Next.TabIndex = 9
        Me.PB_Next.TabStop = False
        AddHandler Me.PB_Next.MouseLeave, AddressOf PB_Next_MouseLeave
        AddHandler Me.PB_Next.Click, AddressOf PB_Next_Click
        AddHandler Me.PB_Next.MouseDown, AddressOf PB_Next_MouseDown
        AddHandler Me.PB_Next.MouseUp, AddressOf PB_Next_MouseUp
        AddHandler Me.PB_Next.MouseEnter, AddressOf PB_Next_MouseEnter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TB_Com)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.CB_Meter)
        Me.GroupBox1.Location = New System.Drawing.Point(377, 166)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(335, 150)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.CheckBox1.Location = New System.Drawing.Point(137, 112)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(94, 20)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        AddHandler Me.CheckBox1.CheckedChanged, AddressOf CheckBox1_CheckedChanged
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.Label6.Location = New System.Drawing.Point(6, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 34)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Label6"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Com
        '
        Me.TB_Com.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Com.Location = New System.Drawing.Point(133, 71)
        Me.TB_Com.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_Com.MaxLength = 2
        Me.TB_Com.Name = "TB_Com"
        Me.TB_Com.Size = New System.Drawing.Size(54, 22)
        Me.TB_Com.TabIndex = 3
        AddHandler Me.TB_Com.KeyPress, AddressOf TextBox_KeyPress
        AddHandler Me.TB_Com.Validating, AddressOf TB_Com_Validating
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.Label7.Location = New System.Drawing.Point(6, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(134, 35)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Label7"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_Meter
        '
        Me.CB_Meter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_Meter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Meter.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Meter.FormattingEnabled = True
        Me.CB_Meter.Location = New System.Drawing.Point(133, 26)
        Me.CB_Meter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CB_Meter.Name = "CB_Meter"
        Me.CB_Meter.Size = New System.Drawing.Size(200, 23)
        Me.CB_Meter.TabIndex = 1
        AddHandler Me.CB_Meter.SelectedIndexChanged, AddressOf CB_Meter_SelectedIndexChanged
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.Label5.Location = New System.Drawing.Point(374, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(330, 74)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Label5"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(132, 132, 132)
        Me.PictureBox1.Location = New System.Drawing.Point(350, 29)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(5, 525)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.Label4.Location = New System.Drawing.Point(21, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(311, 264)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "text4"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 139)
        Me.Label3.Location = New System.Drawing.Point(370, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 37)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Step 2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.Label1.Location = New System.Drawing.Point(17, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 37)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Step 1"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.Label2.Location = New System.Drawing.Point(21, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(271, 31)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Label2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGView1
        '
        Me.DGView1.AllowUserToAddRows = False
        Me.DGView1.AllowUserToDeleteRows = False
        Me.DGView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGView1.BackgroundColor = System.Drawing.Color.FromArgb(192, 192, 255)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGView1.Location = New System.Drawing.Point(24, 121)
        Me.DGView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DGView1.MultiSelect = False
        Me.DGView1.Name = "DGView1"
        Me.DGView1.ReadOnly = True
        Me.DGView1.RowHeadersVisible = False
        Me.DGView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.DGView1.RowTemplate.Height = 24
        Me.DGView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGView1.Size = New System.Drawing.Size(666, 393)
        Me.DGView1.TabIndex = 5
        Me.DGView1.Visible = False
        '
        'DGView2
        '
        Me.DGView2.AllowUserToAddRows = False
        Me.DGView2.AllowUserToDeleteRows = False
        Me.DGView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGView2.BackgroundColor = System.Drawing.Color.FromArgb(192, 192, 255)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGView2.Location = New System.Drawing.Point(24, 121)
        Me.DGView2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DGView2.Name = "DGView2"
        Me.DGView2.RowHeadersVisible = False
        Me.DGView2.RowTemplate.Height = 24
        Me.DGView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGView2.Size = New System.Drawing.Size(666, 393)
        Me.DGView2.TabIndex = 7
        Me.DGView2.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.Label8.Location = New System.Drawing.Point(17, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 37)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Step 3"
        '
        'CBox1
        '
        Me.CBox1.FormattingEnabled = True
        Me.CBox1.Items.AddRange(New Object() {"1", "5", "10", "20", "30", "50", "100", "All"})
        Me.CBox1.Location = New System.Drawing.Point(298, 80)
        Me.CBox1.MaxLength = 3
        Me.CBox1.Name = "CBox1"
        Me.CBox1.Size = New System.Drawing.Size(83, 24)
        Me.CBox1.TabIndex = 13
        Me.CBox1.Text = "1"
        AddHandler Me.CBox1.Validating, AddressOf CBox1_Validating
        AddHandler Me.CBox1.KeyPress, AddressOf TextBox_KeyPress
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.CBox1)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.PB_Back)
        Me.Panel3.Controls.Add(Me.PB_Down2)
        Me.Panel3.Controls.Add(Me.PB_View)
        Me.Panel3.Controls.Add(Me.PB_Down1)
        Me.Panel3.Controls.Add(Me.DGView2)
        Me.Panel3.Controls.Add(Me.DGView1)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(718, 584)
        Me.Panel3.TabIndex = 4
        Me.Panel3.Visible = False
        AddHandler Me.Panel3.MouseDoubleClick, AddressOf Panel3_MouseDoubleClick
        '
        'PB_Back
        '
        Me.PB_Back.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PB_Back.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Back.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Back.Image = Global.Teldalor.My.Resources.Resources.Button_Back
        Me.PB_Back.Location = New System.Drawing.Point(514, 515)
        Me.PB_Back.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_Back.Name = "PB_Back"
        Me.PB_Back.Size = New System.Drawing.Size(102, 56)
        Me.PB_Back.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Back.TabIndex = 11
        Me.PB_Back.TabStop = False
        AddHandler Me.PB_Back.MouseLeave, AddressOf PB_Back_MouseLeave
        AddHandler Me.PB_Back.Click, AddressOf PB_Back_Click
        AddHandler Me.PB_Back.MouseDown, AddressOf PB_Back_MouseDown
        AddHandler Me.PB_Back.MouseUp, AddressOf PB_Back_MouseUp
        AddHandler Me.PB_Back.MouseEnter, AddressOf PB_Back_MouseEnter
        '
        'PB_Down2
        '
        Me.PB_Down2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PB_Down2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Down2.Image = Global.Teldalor.My.Resources.Resources.Button_Down
        Me.PB_Down2.Location = New System.Drawing.Point(145, 505)
        Me.PB_Down2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_Down2.Name = "PB_Down2"
        Me.PB_Down2.Size = New System.Drawing.Size(102, 56)
        Me.PB_Down2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Down2.TabIndex = 10
        Me.PB_Down2.TabStop = False
        Me.PB_Down2.Visible = False
        AddHandler Me.PB_Down2.MouseLeave, AddressOf PB_Down2_MouseLeave
        AddHandler Me.PB_Down2.Click, AddressOf PB_Down2_Click
        AddHandler Me.PB_Down2.MouseDown, AddressOf PB_Down2_MouseDown
        AddHandler Me.PB_Down2.MouseUp, AddressOf PB_Down2_MouseUp
        AddHandler Me.PB_Down2.MouseEnter, AddressOf PB_Down2_MouseEnter
        '
        'PB_View
        '
        Me.PB_View.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PB_View.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_View.Image = Global.Teldalor.My.Resources.Resources.Button_View
        Me.PB_View.Location = New System.Drawing.Point(253, 505)
        Me.PB_View.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_View.Name = "PB_View"
        Me.PB_View.Size = New System.Drawing.Size(102, 56)
        Me.PB_View.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_View.TabIndex = 9
        Me.PB_View.TabStop = False
        Me.PB_View.Visible = False
        AddHandler Me.PB_View.MouseLeave, AddressOf PB_View_MouseLeave
        AddHandler Me.PB_View.Click, AddressOf PB_View_Click
        AddHandler Me.PB_View.MouseDown, AddressOf PB_View_MouseDown
        AddHandler Me.PB_View.MouseUp, AddressOf PB_View_MouseUp
        AddHandler Me.PB_View.MouseEnter, AddressOf PB_View_MouseEnter
        '
        'PB_Down1
        '
        Me.PB_Down1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PB_Down1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Down1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Down1.Image = Global.Teldalor.My.Resources.Resources.Button_Down_Move
        Me.PB_Down1.Location = New System.Drawing.Point(613, 515)
        Me.PB_Down1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_Down1.Name = "PB_Down1"
        Me.PB_Down1.Size = New System.Drawing.Size(102, 56)
        Me.PB_Down1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Down1.TabIndex = 8
        Me.PB_Down1.TabStop = False
        AddHandler Me.PB_Down1.MouseLeave, AddressOf PB_Down1_MouseLeave
        AddHandler Me.PB_Down1.MouseClick, AddressOf PB_Down1_MouseClick
        AddHandler Me.PB_Down1.MouseDown, AddressOf PB_Down1_MouseDown
        AddHandler Me.PB_Down1.MouseUp, AddressOf PB_Down1_MouseUp
        AddHandler Me.PB_Down1.MouseEnter, AddressOf PB_Down1_MouseEnter
        '
        'DownLoadData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "DownLoadData"
        Me.Size = New System.Drawing.Size(718, 584)
        AddHandler Me.Load, AddressOf DownLoadData_Load
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PB_Next, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PB_Back, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Down2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Down1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
