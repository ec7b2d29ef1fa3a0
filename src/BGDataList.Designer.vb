<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BGDataList
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BgDataCondition1 = New Teldalor.BGDataCondition
        Me.PB_OK = New System.Windows.Forms.PictureBox
        Me.DGView1 = New System.Windows.Forms.DataGridView
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.DTP_Date = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time = New System.Windows.Forms.DateTimePicker
        Me.CB_Slot = New System.Windows.Forms.ComboBox
        Me.TB_Value = New System.Windows.Forms.TextBox
        Me.CB_Note = New System.Windows.Forms.ComboBox
        Me.BT_Add = New System.Windows.Forms.Button
        Me.BT_Save = New System.Windows.Forms.Button
        Me.BT_Delete = New System.Windows.Forms.Button
        Me.TT_BGDataList = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.PB_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BgDataCondition1)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 118)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'BgDataCondition1
        '
        Me.BgDataCondition1.ConditionType = Teldalor.BGDataCondition.DataConditionType.DataList
        Me.BgDataCondition1.Location = New System.Drawing.Point(6, 14)
        Me.BgDataCondition1.Name = "BgDataCondition1"
        Me.BgDataCondition1.Size = New System.Drawing.Size(548, 99)
        Me.BgDataCondition1.TabIndex = 0
        '
        'PB_OK
        '
        Me.PB_OK.BackColor = System.Drawing.Color.Transparent
        Me.PB_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_OK.Image = Global.Teldalor.My.Resources.Resources.Button_OK
        Me.PB_OK.Location = New System.Drawing.Point(595, 35)
        Me.PB_OK.Name = "PB_OK"
        Me.PB_OK.Size = New System.Drawing.Size(107, 64)
        Me.PB_OK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_OK.TabIndex = 1
        Me.PB_OK.TabStop = False
        '
        'DGView1
        '
        Me.DGView1.AllowUserToAddRows = False
        Me.DGView1.AllowUserToDeleteRows = False
        Me.DGView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGView1.BackgroundColor = System.Drawing.Color.White
        Me.DGView1.Location = New System.Drawing.Point(15, 130)
        Me.DGView1.MultiSelect = False
        Me.DGView1.Name = "DGView1"
        Me.DGView1.ReadOnly = True
        Me.DGView1.RowHeadersVisible = False
        Me.DGView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGView1.Size = New System.Drawing.Size(687, 300)
        Me.DGView1.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.DTP_Date, Me.DTP_Time, Me.CB_Slot, Me.TB_Value, Me.CB_Note, Me.BT_Add, Me.BT_Save, Me.BT_Delete})
        Me.GroupBox2.Location = New System.Drawing.Point(15, 436)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(687, 110)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'Label1 .. Label5: captions over the editors
        '
        Me.Label1.Location = New System.Drawing.Point(10, 16)
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        Me.Label2.Location = New System.Drawing.Point(140, 16)
        Me.Label2.Size = New System.Drawing.Size(100, 18)
        Me.Label3.Location = New System.Drawing.Point(250, 16)
        Me.Label3.Size = New System.Drawing.Size(160, 18)
        Me.Label4.Location = New System.Drawing.Point(420, 16)
        Me.Label4.Size = New System.Drawing.Size(110, 18)
        Me.Label5.Location = New System.Drawing.Point(540, 16)
        Me.Label5.Size = New System.Drawing.Size(140, 18)
        '
        'DTP_Date
        '
        Me.DTP_Date.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DTP_Date.Location = New System.Drawing.Point(10, 36)
        Me.DTP_Date.Name = "DTP_Date"
        Me.DTP_Date.Size = New System.Drawing.Size(120, 23)
        Me.DTP_Date.TabIndex = 0
        '
        'DTP_Time
        '
        Me.DTP_Time.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_Time.Location = New System.Drawing.Point(140, 36)
        Me.DTP_Time.Name = "DTP_Time"
        Me.DTP_Time.ShowUpDown = True
        Me.DTP_Time.Size = New System.Drawing.Size(100, 23)
        Me.DTP_Time.TabIndex = 1
        '
        'CB_Slot
        '
        Me.CB_Slot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Slot.Location = New System.Drawing.Point(250, 36)
        Me.CB_Slot.Name = "CB_Slot"
        Me.CB_Slot.Size = New System.Drawing.Size(160, 23)
        Me.CB_Slot.TabIndex = 2
        '
        'TB_Value
        '
        Me.TB_Value.Location = New System.Drawing.Point(420, 36)
        Me.TB_Value.Name = "TB_Value"
        Me.TB_Value.Size = New System.Drawing.Size(110, 23)
        Me.TB_Value.TabIndex = 3
        '
        'CB_Note
        '
        Me.CB_Note.Location = New System.Drawing.Point(540, 36)
        Me.CB_Note.Name = "CB_Note"
        Me.CB_Note.Size = New System.Drawing.Size(140, 23)
        Me.CB_Note.TabIndex = 4
        '
        'BT_Add, BT_Save, BT_Delete
        '
        Me.BT_Add.Location = New System.Drawing.Point(10, 68)
        Me.BT_Add.Name = "BT_Add"
        Me.BT_Add.Size = New System.Drawing.Size(110, 32)
        Me.BT_Add.TabIndex = 5
        Me.BT_Save.Location = New System.Drawing.Point(130, 68)
        Me.BT_Save.Name = "BT_Save"
        Me.BT_Save.Size = New System.Drawing.Size(110, 32)
        Me.BT_Save.TabIndex = 6
        Me.BT_Delete.Location = New System.Drawing.Point(250, 68)
        Me.BT_Delete.Name = "BT_Delete"
        Me.BT_Delete.Size = New System.Drawing.Size(110, 32)
        Me.BT_Delete.TabIndex = 7
        '
        'BGDataList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.DGView1)
        Me.Controls.Add(Me.PB_OK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "BGDataList"
        Me.Size = New System.Drawing.Size(718, 584)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PB_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BgDataCondition1 As Teldalor.BGDataCondition
    Friend WithEvents PB_OK As System.Windows.Forms.PictureBox
    Friend WithEvents DGView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DTP_Date As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time As System.Windows.Forms.DateTimePicker
    Friend WithEvents CB_Slot As System.Windows.Forms.ComboBox
    Friend WithEvents TB_Value As System.Windows.Forms.TextBox
    Friend WithEvents CB_Note As System.Windows.Forms.ComboBox
    Friend WithEvents BT_Add As System.Windows.Forms.Button
    Friend WithEvents BT_Save As System.Windows.Forms.Button
    Friend WithEvents BT_Delete As System.Windows.Forms.Button
    Friend WithEvents TT_BGDataList As System.Windows.Forms.ToolTip
End Class
