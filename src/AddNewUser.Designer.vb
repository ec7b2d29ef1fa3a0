<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddNewUser
    Inherits System.Windows.Forms.Form

    'Form overrides Dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PB_Back As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Next As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Save As System.Windows.Forms.PictureBox
    Friend WithEvents TT_AddNewUser As System.Windows.Forms.ToolTip
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddNewUser))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PB_Back = New System.Windows.Forms.PictureBox()
        Me.PB_Next = New System.Windows.Forms.PictureBox()
        Me.PB_Save = New System.Windows.Forms.PictureBox()
        Me.TT_AddNewUser = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(718, 555)
        Me.Panel1.TabIndex = 0
        '
        'PB_Back
        '
        Me.PB_Back.BackColor = System.Drawing.Color.Transparent
        Me.PB_Back.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Back.Image = Global.Teldalor.My.Resources.Resources.Button_Back
        Me.PB_Back.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Back.TabStop = False
        Me.PB_Back.Location = New System.Drawing.Point(370, 560)
        Me.PB_Back.Name = "PB_Back"
        Me.PB_Back.Size = New System.Drawing.Size(106, 59)
        Me.PB_Back.TabIndex = 1
        '
        'PB_Next
        '
        Me.PB_Next.BackColor = System.Drawing.Color.Transparent
        Me.PB_Next.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Next.Image = Global.Teldalor.My.Resources.Resources.Button_Next
        Me.PB_Next.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Next.TabStop = False
        Me.PB_Next.Location = New System.Drawing.Point(485, 560)
        Me.PB_Next.Name = "PB_Next"
        Me.PB_Next.Size = New System.Drawing.Size(106, 59)
        Me.PB_Next.TabIndex = 2
        '
        'PB_Save
        '
        Me.PB_Save.BackColor = System.Drawing.Color.Transparent
        Me.PB_Save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Save.Image = Global.Teldalor.My.Resources.Resources.Button_Save
        Me.PB_Save.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Save.TabStop = False
        Me.PB_Save.Location = New System.Drawing.Point(600, 560)
        Me.PB_Save.Name = "PB_Save"
        Me.PB_Save.Size = New System.Drawing.Size(106, 59)
        Me.PB_Save.TabIndex = 3
        '
        'AddNewUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(718, 630)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PB_Back)
        Me.Controls.Add(Me.PB_Next)
        Me.Controls.Add(Me.PB_Save)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddNewUser"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AddNewUser"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
