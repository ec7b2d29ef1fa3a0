<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThermoDataList
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides Dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BpDataCondition1 = New Teldalor.BPDataCondition()
        Me.PB_OK = New System.Windows.Forms.PictureBox()
        Me.DGView1 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DTP_Edit = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_Note = New System.Windows.Forms.TextBox()
        Me.BT_Save = New System.Windows.Forms.Button()
        Me.BT_Delete = New System.Windows.Forms.Button()
        Me.TT_ThermoDataList = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PB_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BpDataCondition1
        '
        Me.BpDataCondition1.BackColor = System.Drawing.Color.Transparent
        Me.BpDataCondition1.ConditionType = Teldalor.BPDataCondition.DataConditionType.DataList
        Me.BpDataCondition1.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BpDataCondition1.Location = New System.Drawing.Point(3, 5)
        Me.BpDataCondition1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.BpDataCondition1.Name = "BpDataCondition1"
        Me.BpDataCondition1.Size = New System.Drawing.Size(712, 138)
        Me.BpDataCondition1.TabIndex = 0
        '
        'PB_OK
        '
        Me.PB_OK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_OK.Image = Global.Teldalor.My.Resources.Resources.Button_OK
        Me.PB_OK.Location = New System.Drawing.Point(599, 72)
        Me.PB_OK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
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
        Me.DGView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGView1.Location = New System.Drawing.Point(13, 148)
        Me.DGView1.MultiSelect = False
        Me.DGView1.Name = "DGView1"
        Me.DGView1.ReadOnly = True
        Me.DGView1.RowHeadersVisible = False
        Me.DGView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGView1.Size = New System.Drawing.Size(690, 340)
        Me.DGView1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.Label1.Location = New System.Drawing.Point(13, 502)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "a"
        '
        'DTP_Edit
        '
        Me.DTP_Edit.Location = New System.Drawing.Point(90, 498)
        Me.DTP_Edit.Name = "DTP_Edit"
        Me.DTP_Edit.Size = New System.Drawing.Size(180, 23)
        Me.DTP_Edit.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(0, 70, 139)
        Me.Label2.Location = New System.Drawing.Point(13, 535)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "b"
        '
        'TB_Note
        '
        Me.TB_Note.Location = New System.Drawing.Point(90, 531)
        Me.TB_Note.Name = "TB_Note"
        Me.TB_Note.Size = New System.Drawing.Size(300, 23)
        Me.TB_Note.TabIndex = 6
        '
        'BT_Save
        '
        Me.BT_Save.Location = New System.Drawing.Point(500, 518)
        Me.BT_Save.Name = "BT_Save"
        Me.BT_Save.Size = New System.Drawing.Size(97, 28)
        Me.BT_Save.TabIndex = 7
        Me.BT_Save.UseVisualStyleBackColor = True
        '
        'BT_Delete
        '
        Me.BT_Delete.Location = New System.Drawing.Point(606, 518)
        Me.BT_Delete.Name = "BT_Delete"
        Me.BT_Delete.Size = New System.Drawing.Size(97, 28)
        Me.BT_Delete.TabIndex = 8
        Me.BT_Delete.UseVisualStyleBackColor = True
        '
        'ThermoDataList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 15!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.PB_OK)
        Me.Controls.Add(Me.BpDataCondition1)
        Me.Controls.Add(Me.DGView1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DTP_Edit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TB_Note)
        Me.Controls.Add(Me.BT_Save)
        Me.Controls.Add(Me.BT_Delete)
        Me.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "ThermoDataList"
        Me.Size = New System.Drawing.Size(718, 584)
        CType(Me.PB_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BpDataCondition1 As Teldalor.BPDataCondition
    Friend WithEvents PB_OK As System.Windows.Forms.PictureBox
    Friend WithEvents DGView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTP_Edit As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TB_Note As System.Windows.Forms.TextBox
    Friend WithEvents BT_Save As System.Windows.Forms.Button
    Friend WithEvents BT_Delete As System.Windows.Forms.Button
    Friend WithEvents TT_ThermoDataList As System.Windows.Forms.ToolTip
End Class
