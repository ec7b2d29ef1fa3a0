''' <summary>
''' One entry of MainForm's left menu. Its text is LabelStr; a click opens the page of its
''' MenuItemType in MainForm's Panel2, the type's value being the OpenPanel code.
''' </summary>
Public Class MenuItem

    Public Enum MenuItemType
        DownLoadData = 1
        BGDataList = 2
        BGChar = 3
        BGReport = 4
        BPDataList = 5
        BPChar = 6
        BPReport = 7
        SetMeter = 8
        SetSoftware = 9
        SetUserProfile = 10
        ThermoDataList = 11
        ThermoChart = 12
        ThermoReport = 13
    End Enum

    Public Property ItemType As MenuItemType

    Public Property LabelStr() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal value As String)
            Label1.Text = value
        End Set
    End Property

    '滑鼠離開後的樣子
    Public Sub ClearImage()
        Label1.ForeColor = Color.LightYellow
    End Sub

    Private Sub Label1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseEnter
        Label1.ForeColor = Color.Khaki
    End Sub

    Private Sub Label1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseLeave
        ClearImage()
    End Sub

    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click
        MainForm.OpenPanel(ItemType)
    End Sub

End Class
