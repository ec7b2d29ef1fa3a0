''' <summary>
''' Holds the slot choice of BGDataCondition in ComboBox1; the items come from GetData.getSlotItem.
''' </summary>
Public Class SlotComboBox
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents ComboBox1 As New System.Windows.Forms.ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Fill}

    Public Sub New()
        Controls.Add(ComboBox1)
    End Sub

End Class
