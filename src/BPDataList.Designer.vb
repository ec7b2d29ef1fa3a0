<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BPDataList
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
        Me.BpDataCondition1 = New Teldalor.BPDataCondition
        Me.PB_OK = New System.Windows.Forms.PictureBox
        Me.DGView1 = New System.Windows.Forms.DataGridView
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.DTP_Date = New System.Windows.Forms.DateTimePicker
        Me.DTP_Time = New System.Windows.Forms.DateTimePicker
        Me.TB_Sys = New System.Windows.Forms.TextBox
        Me.TB_Dia = New System.Windows.Forms.TextBox
        Me.TB_Pulse = New System.Windows.Forms.TextBox
        Me.TB_Note = New System.Windows.Forms.TextBox
        Me.BT_Add = New System.Windows.Forms.Button
        Me.BT_Save = New System.Windows.Forms.Button
        Me.BT_Delete = New System.Windows.Forms.Button
        Me.TT_BPDataList = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.PB_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BpDataCondition1)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 152)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'BpDataCondition1
        '
        Me.BpDataCondition1.ConditionType = Teldalor.BPDataCondition.DataConditionType.DataList
        Me.BpDataCondition1.Location = New System.Drawing.Point(6, 12)
        Me.BpDataCondition1.Name = "BpDataCondition1"
        Me.BpDataCondition1.Size = New System.Drawing.Size(548, 136)
        Me.BpDataCondition1.TabIndex = 0
        '
        'PB_OK
        '
        Me.PB_OK.BackColor = System.Drawing.Color.Transparent
        Me.PB_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_OK.Image = Global.Teldalor.My.Resources.Resources.Button_OK
        Me.PB_OK.Location = New System.Drawing.Point(595, 45)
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
        Me.DGView1.BackgroundColor = System.Drawing.Color.White
        Me.DGView1.Location = New System.Drawing.Point(15, 158)
        Me.DGView1.MultiSelect = False
        Me.DGView1.Name = "DGView1"
        Me.DGView1.ReadOnly = True
        Me.DGView1.RowHeadersVisible = False
        Me.DGView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGView1.Size = New System.Drawing.Size(687, 284)
        Me.DGView1.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.DTP_Date, Me.DTP_Time, Me.TB_Sys, Me.TB_Dia, Me.TB_Pulse, Me.TB_Note, Me.BT_Add, Me.BT_Save, Me.BT_Delete})
        Me.GroupBox2.Location = New System.Drawing.Point(15, 448)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(687, 114)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'Label1 .. Label6: captions over the editors
        '
        Me.Label1.Location = New System.Drawing.Point(10, 16)
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        Me.Label2.Location = New System.Drawing.Point(140, 16)
        Me.Label2.Size = New System.Drawing.Size(100, 18)
        Me.Label3.Location = New System.Drawing.Point(250, 16)
        Me.Label3.Size = New System.Drawing.Size(90, 18)
        Me.Label4.Location = New System.Drawing.Point(350, 16)
        Me.Label4.Size = New System.Drawing.Size(90, 18)
        Me.Label5.Location = New System.Drawing.Point(450, 16)
        Me.Label5.Size = New System.Drawing.Size(70, 18)
        Me.Label6.Location = New System.Drawing.Point(530, 16)
        Me.Label6.Size = New System.Drawing.Size(150, 18)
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
        'TB_Sys, TB_Dia, TB_Pulse: values of a reading added by hand
        '
        Me.TB_Sys.Location = New System.Drawing.Point(250, 36)
        Me.TB_Sys.Name = "TB_Sys"
        Me.TB_Sys.Size = New System.Drawing.Size(90, 23)
        Me.TB_Sys.TabIndex = 2
        Me.TB_Dia.Location = New System.Drawing.Point(350, 36)
        Me.TB_Dia.Name = "TB_Dia"
        Me.TB_Dia.Size = New System.Drawing.Size(90, 23)
        Me.TB_Dia.TabIndex = 3
        Me.TB_Pulse.Location = New System.Drawing.Point(450, 36)
        Me.TB_Pulse.Name = "TB_Pulse"
        Me.TB_Pulse.Size = New System.Drawing.Size(70, 23)
        Me.TB_Pulse.TabIndex = 4
        '
        'TB_Note
        '
        Me.TB_Note.Location = New System.Drawing.Point(530, 36)
        Me.TB_Note.Name = "TB_Note"
        Me.TB_Note.Size = New System.Drawing.Size(150, 23)
        Me.TB_Note.TabIndex = 5
        '
        'BT_Add, BT_Save, BT_Delete
        '
        Me.BT_Add.Location = New System.Drawing.Point(10, 74)
        Me.BT_Add.Name = "BT_Add"
        Me.BT_Add.Size = New System.Drawing.Size(110, 32)
        Me.BT_Add.TabIndex = 6
        Me.BT_Save.Location = New System.Drawing.Point(130, 74)
        Me.BT_Save.Name = "BT_Save"
        Me.BT_Save.Size = New System.Drawing.Size(110, 32)
        Me.BT_Save.TabIndex = 7
        Me.BT_Delete.Location = New System.Drawing.Point(250, 74)
        Me.BT_Delete.Name = "BT_Delete"
        Me.BT_Delete.Size = New System.Drawing.Size(110, 32)
        Me.BT_Delete.TabIndex = 8
        '
        'BPDataList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.DGView1)
        Me.Controls.Add(Me.PB_OK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "BPDataList"
        Me.Size = New System.Drawing.Size(718, 584)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PB_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BpDataCondition1 As Teldalor.BPDataCondition
    Friend WithEvents PB_OK As System.Windows.Forms.PictureBox
    Friend WithEvents DGView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DTP_Date As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Time As System.Windows.Forms.DateTimePicker
    Friend WithEvents TB_Sys As System.Windows.Forms.TextBox
    Friend WithEvents TB_Dia As System.Windows.Forms.TextBox
    Friend WithEvents TB_Pulse As System.Windows.Forms.TextBox
    Friend WithEvents TB_Note As System.Windows.Forms.TextBox
    Friend WithEvents BT_Add As System.Windows.Forms.Button
    Friend WithEvents BT_Save As System.Windows.Forms.Button
    Friend WithEvents BT_Delete As System.Windows.Forms.Button
    Friend WithEvents TT_BPDataList As System.Windows.Forms.ToolTip
End Class
