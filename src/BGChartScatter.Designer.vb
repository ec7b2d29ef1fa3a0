<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BGChartScatter
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents BG_ScatterAVGChart1 As ChartBox.BG_ScatterAVGChart

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BgDataCondition1 = New Teldalor.BGDataCondition
        Me.Label1 = New System.Windows.Forms.Label
        Me.ChartGroupComboBox1 = New Teldalor.BPChartGroupComboBox
        Me.PB_OK = New System.Windows.Forms.PictureBox
        Me.BG_ScatterAVGChart1 = New ChartBox.BG_ScatterAVGChart
        Me.TT_BGChartScatter = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.PB_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BgDataCondition1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ChartGroupComboBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 150)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'BgDataCondition1
        '
        Me.BgDataCondition1.ConditionType = Teldalor.BGDataCondition.DataConditionType.Chart
        Me.BgDataCondition1.Location = New System.Drawing.Point(6, 14)
        Me.BgDataCondition1.Name = "BgDataCondition1"
        Me.BgDataCondition1.Size = New System.Drawing.Size(548, 99)
        Me.BgDataCondition1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.TabIndex = 1
        '
        'ChartGroupComboBox1
        '
        Me.ChartGroupComboBox1.Location = New System.Drawing.Point(171, 115)
        Me.ChartGroupComboBox1.Name = "ChartGroupComboBox1"
        Me.ChartGroupComboBox1.Size = New System.Drawing.Size(200, 24)
        Me.ChartGroupComboBox1.TabIndex = 2
        '
        'PB_OK
        '
        Me.PB_OK.BackColor = System.Drawing.Color.Transparent
        Me.PB_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_OK.Image = Global.Teldalor.My.Resources.Resources.Button_OK
        Me.PB_OK.Location = New System.Drawing.Point(595, 50)
        Me.PB_OK.Name = "PB_OK"
        Me.PB_OK.Size = New System.Drawing.Size(107, 64)
        Me.PB_OK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_OK.TabIndex = 1
        Me.PB_OK.TabStop = False
        '
        'BG_ScatterAVGChart1
        '
        Me.BG_ScatterAVGChart1.Location = New System.Drawing.Point(15, 165)
        Me.BG_ScatterAVGChart1.Name = "BG_ScatterAVGChart1"
        Me.BG_ScatterAVGChart1.Size = New System.Drawing.Size(687, 380)
        Me.BG_ScatterAVGChart1.TabIndex = 2
        '
        'BGChartScatter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.BG_ScatterAVGChart1)
        Me.Controls.Add(Me.PB_OK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "BGChartScatter"
        Me.Size = New System.Drawing.Size(718, 584)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PB_OK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BgDataCondition1 As Teldalor.BGDataCondition
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ChartGroupComboBox1 As Teldalor.BPChartGroupComboBox
    Friend WithEvents PB_OK As System.Windows.Forms.PictureBox
    Friend WithEvents TT_BGChartScatter As System.Windows.Forms.ToolTip
End Class
