''' <summary>
''' User control wrapping ComboBox1, which its Load handler stretches to fill the control.
''' addBPChartGroupData resolves the language from the saved setting and binds the "BPChartGroup"
''' language items, showing LI_Context and returning LI_Cde as the selected value. addChartGroupData
''' calls it first and then replaces the list with the "chartgroup" items. The second call therefore
''' relies on the Lang and ChartGroupData left behind by the first.
''' </summary>
Public Class BPChartGroupComboBox
    ''' <summary>
    ''' Language resolved in addBPChartGroupData and reused by addChartGroupData.
    ''' </summary>
    Dim Lang As String
    Dim ChartGroupData As GetData
#Region "Constructor Sub"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub BPChartGroupComboBox_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs)
        ComboBox1.Top = 0
        ComboBox1.Left = 0
        ComboBox1.Width = Me.Width
        ComboBox1.Height = Me.Height
    End Sub
    ''' <summary>
    ''' Pins ComboBox1 to the control's top-left corner with the control's own size.
    ''' </summary>
    Private Sub BPChartGroupComboBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.Top = 0
        ComboBox1.Left = 0
        ComboBox1.Width = Me.Width
        ComboBox1.Height = Me.Height
    End Sub
#End Region


#Region "addBPChartGroupData"
    Public Sub addBPChartGroupData()
        Lang = getGroupContext("en", "Language", My.Settings.SLang)
        ChartGroupData = New GetData
        ComboBox1.DataSource = ChartGroupData.getLanguageItem("BPChartGroup", Lang)
        ComboBox1.DisplayMember = "LI_Context"
        ComboBox1.ValueMember = "LI_Cde"
    End Sub
#End Region

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' The glucose pages' grouping: date, time, weekday and slot (LanguageItem type chartgroup).
    ''' </summary>
    Friend Sub addChartGroupData()
        addBPChartGroupData()
        ' The DisplayMember and ValueMember set above stay in place, so this list is shown through
        ' the same LI_Context and LI_Cde members.
        ComboBox1.DataSource = ChartGroupData.getLanguageItem("chartgroup", Lang)
    End Sub
End Class
