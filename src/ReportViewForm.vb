''' <summary>
''' Dialog showing one built report in the report viewer.
''' </summary>
Public Class ReportViewForm

    Public Sub New(ByVal report As CrystalDecisions.CrystalReports.Engine.ReportDocument)
        InitializeComponent()
        CrystalReportViewer1.ReportSource = report
    End Sub

End Class
