' A stand-in for the Crystal Reports Windows Forms viewer. It shows the report plainly: the parameter
' fields with their values on the left, the chart image from the data set's picture column on top
' of the rest, and the data rows in a grid below it.
Namespace Global.CrystalDecisions.Windows.Forms
    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Private ReadOnly Chart As New PictureBox
        Private ReadOnly Parameters As New DataGridView
        Private ReadOnly Rows As New DataGridView
        Private Source As Object

        Public Sub New()
            Chart.Dock = DockStyle.Top
            Chart.Height = 0
            Chart.SizeMode = PictureBoxSizeMode.Zoom
            Parameters.Dock = DockStyle.Left
            Parameters.Width = 330
            Parameters.Columns.Add("Field", "Parameter")
            Parameters.Columns.Add("Value", "Value")
            Parameters.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            Rows.Dock = DockStyle.Fill
            AddHandler Rows.DataBindingComplete, Sub() Rows.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            For Each grid As DataGridView In New DataGridView() {Parameters, Rows}
                grid.ReadOnly = True
                grid.AllowUserToAddRows = False
                grid.RowHeadersVisible = False
                grid.BackgroundColor = Color.White
            Next
            Controls.Add(Rows)
            Controls.Add(Chart)
            Controls.Add(Parameters)
        End Sub

        Public Property ReportSource As Object
            Get
                Return Source
            End Get
            Set(ByVal value As Object)
                Source = value
                ' This stub takes only a ReportDocument. A report file path, which the Crystal
                ' Reports viewer also accepts as ReportSource, fails this conversion.
                Dim report As CrystalDecisions.CrystalReports.Engine.ReportDocument = value
                Parameters.Rows.Clear()
                For Each name As String In report.ParameterFields
                    Parameters.Rows.Add(name, If(report.ParameterValues.ContainsKey(name), report.ParameterValues(name), ""))
                Next
                Chart.Image = Nothing
                If report.DataSource Is Nothing Then Return
                For Each table As DataTable In report.DataSource.Tables
                    Dim pic As DataColumn = table.Columns.Cast(Of DataColumn).FirstOrDefault(Function(c) c.DataType Is GetType(Byte()))
                    If pic Is Nothing Then
                        Rows.DataSource = table
                    ElseIf table.Rows.Count > 0 AndAlso Not IsDBNull(table.Rows(0)(pic)) Then
                        Chart.Image = Image.FromStream(New System.IO.MemoryStream(CType(table.Rows(0)(pic), Byte())))
                    End If
                Next
                Chart.Height = If(Chart.Image Is Nothing, 0, Chart.Image.Height)
            End Set
        End Property
    End Class
End Namespace
