<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BGDataCondition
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
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.DTP_BGFrom = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.DTP_BGTo = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.SlotComboBox1 = New Teldalor.SlotComboBox
        Me.SuspendLayout()
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(10, 8)
        Me.RadioButton1.Size = New System.Drawing.Size(150, 24)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(165, 8)
        Me.ComboBox1.Size = New System.Drawing.Size(200, 24)
        Me.RadioButton2.Location = New System.Drawing.Point(10, 38)
        Me.RadioButton2.Size = New System.Drawing.Size(150, 24)
        Me.DTP_BGFrom.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DTP_BGFrom.Location = New System.Drawing.Point(165, 38)
        Me.DTP_BGFrom.Size = New System.Drawing.Size(140, 24)
        Me.Label1.Location = New System.Drawing.Point(310, 41)
        Me.Label1.Size = New System.Drawing.Size(20, 20)
        Me.Label1.Text = "~"
        Me.DTP_BGTo.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DTP_BGTo.Location = New System.Drawing.Point(335, 38)
        Me.DTP_BGTo.Size = New System.Drawing.Size(140, 24)
        Me.Label3.Location = New System.Drawing.Point(10, 71)
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.SlotComboBox1.Location = New System.Drawing.Point(165, 68)
        Me.SlotComboBox1.Size = New System.Drawing.Size(200, 24)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioButton1, Me.ComboBox1, Me.RadioButton2, Me.DTP_BGFrom, Me.Label1, Me.DTP_BGTo, Me.Label3, Me.SlotComboBox1})
        Me.Name = "BGDataCondition"
        Me.Size = New System.Drawing.Size(675, 99)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents DTP_BGFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTP_BGTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SlotComboBox1 As Teldalor.SlotComboBox

End Class
