<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThermoChartScatter
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides Dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BG_ScatterAVGChart1 = New ChartBox.BG_ScatterAVGChart()
        Me.PB_OK = New System.Windows.Forms.PictureBox()
        Me.TT_ThermoChartScatter = New System.Windows.Forms.ToolTip(Me.components)
        Me.BpDataCondition1 = New Teldalor.BPDataCondition()
        CType(Me.PB_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BG_ScatterAVGChart1
        '
        Me.BG_ScatterAVGChart1.Location = New System.Drawing.Point(29, 242)
        Me.BG_ScatterAVGChart1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BG_ScatterAVGChart1.Name = "BG_ScatterAVGChart1"
        Me.BG_ScatterAVGChart1.Size = New System.Drawing.Size(635, 295)
        Me.BG_ScatterAVGChart1.TabIndex = 2
        '
        'PB_OK
        '
        Me.PB_OK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_OK.Image = Global.Teldalor.My.Resources.Resources.Button_OK
        Me.PB_OK.Location = New System.Drawing.Point(599, 160)
        Me.PB_OK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PB_OK.Name = "PB_OK"
        Me.PB_OK.Size = New System.Drawing.Size(107, 64)
        Me.PB_OK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_OK.TabIndex = 8
        Me.PB_OK.TabStop = False
        '
        'BpDataCondition1
        '
        Me.BpDataCondition1.BackColor = System.Drawing.Color.Transparent
        Me.BpDataCondition1.ConditionType = Teldalor.BPDataCondition.DataConditionType.Chart
        Me.BpDataCondition1.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BpDataCondition1.Location = New System.Drawing.Point(3, 5)
        Me.BpDataCondition1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.BpDataCondition1.Name = "BpDataCondition1"
        Me.BpDataCondition1.Size = New System.Drawing.Size(712, 180)
        Me.BpDataCondition1.TabIndex = 3
        '
        'ThermoChartScatter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 15!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.PB_OK)
        Me.Controls.Add(Me.BpDataCondition1)
        Me.Controls.Add(Me.BG_ScatterAVGChart1)
        Me.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "ThermoChartScatter"
        Me.Size = New System.Drawing.Size(718, 584)
        CType(Me.PB_OK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PB_OK As System.Windows.Forms.PictureBox
    Friend WithEvents TT_ThermoChartScatter As System.Windows.Forms.ToolTip
    Friend WithEvents BpDataCondition1 As Teldalor.BPDataCondition
End Class
