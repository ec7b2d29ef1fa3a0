<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BPDataCondition
    Inherits System.Windows.Forms.UserControl

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.DTP_BGFrom = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.DTP_BGTo = New System.Windows.Forms.DateTimePicker
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.BpChartGroupComboBox1 = New Teldalor.BPChartGroupComboBox
        Me.SuspendLayout()
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Size = New System.Drawing.Size(690, 66)
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(10, 6)
        Me.RadioButton1.Size = New System.Drawing.Size(150, 24)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(165, 6)
        Me.ComboBox1.Size = New System.Drawing.Size(200, 24)
        Me.RadioButton2.Location = New System.Drawing.Point(10, 36)
        Me.RadioButton2.Size = New System.Drawing.Size(150, 24)
        Me.DTP_BGFrom.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DTP_BGFrom.Location = New System.Drawing.Point(165, 36)
        Me.DTP_BGFrom.Size = New System.Drawing.Size(140, 24)
        Me.Label1.Location = New System.Drawing.Point(310, 39)
        Me.Label1.Size = New System.Drawing.Size(20, 20)
        Me.Label1.Text = "~"
        Me.DTP_BGTo.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DTP_BGTo.Location = New System.Drawing.Point(335, 36)
        Me.DTP_BGTo.Size = New System.Drawing.Size(140, 24)
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioButton1, Me.ComboBox1, Me.RadioButton2, Me.DTP_BGFrom, Me.Label1, Me.DTP_BGTo})
        Me.Panel2.Location = New System.Drawing.Point(0, 68)
        Me.Panel2.Size = New System.Drawing.Size(690, 66)
        Me.Label4.Location = New System.Drawing.Point(10, 9)
        Me.Label4.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(75, 6)
        Me.RadioButton3.Size = New System.Drawing.Size(85, 24)
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New System.Drawing.Point(165, 6)
        Me.ComboBox2.Size = New System.Drawing.Size(200, 24)
        Me.RadioButton4.Location = New System.Drawing.Point(75, 36)
        Me.RadioButton4.Size = New System.Drawing.Size(85, 24)
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker1.ShowUpDown = True
        Me.DateTimePicker1.Location = New System.Drawing.Point(165, 36)
        Me.DateTimePicker1.Size = New System.Drawing.Size(140, 24)
        Me.Label2.Location = New System.Drawing.Point(310, 39)
        Me.Label2.Size = New System.Drawing.Size(20, 20)
        Me.Label2.Text = "~"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker2.ShowUpDown = True
        Me.DateTimePicker2.Location = New System.Drawing.Point(335, 36)
        Me.DateTimePicker2.Size = New System.Drawing.Size(140, 24)
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label4, Me.RadioButton3, Me.ComboBox2, Me.RadioButton4, Me.DateTimePicker1, Me.Label2, Me.DateTimePicker2})
        Me.Label5.Location = New System.Drawing.Point(10, 142)
        Me.Label5.Size = New System.Drawing.Size(150, 20)
        Me.BpChartGroupComboBox1.Location = New System.Drawing.Point(165, 138)
        Me.BpChartGroupComboBox1.Size = New System.Drawing.Size(200, 23)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1, Me.Panel2, Me.Label5, Me.BpChartGroupComboBox1})
        Me.Name = "BPDataCondition"
        Me.Size = New System.Drawing.Size(690, 169)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents DTP_BGFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTP_BGTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BpChartGroupComboBox1 As Teldalor.BPChartGroupComboBox

End Class
