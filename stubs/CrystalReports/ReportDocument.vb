' A stand-in for the Crystal Reports engine's report document. A report here is its parameter
' fields (the names its definition holds, in the order it shows them) and the data set it is given;
' CrystalReportViewer shows both.
Namespace Global.CrystalDecisions.CrystalReports.Engine
    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Friend ReadOnly ParameterFields As New List(Of String)
        Friend ReadOnly ParameterValues As New Dictionary(Of String, Object)
        Friend DataSource As DataSet

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            DataSource = dataSet
        End Sub

        ''' <summary>Like the renderer, a name the report does not define is refused.</summary>
        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            If Not ParameterFields.Contains(name) Then Throw New ArgumentException("The report has no parameter field named " & name & ".")
            ParameterValues(name) = val
        End Sub
    End Class

    ''' <summary>Base of a project's report class; fields lists its parameter field names.</summary>
    Public Class ReportClass
        Inherits ReportDocument

        Protected Sub New(ByVal fields As String)
            ParameterFields.AddRange(fields.Split(New Char() {" "c, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries))
        End Sub
    End Class
End Namespace
