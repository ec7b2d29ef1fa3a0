' A stand-in for the Jet OLE DB connection (System.Data.OleDb.OleDbConnection): it opens the SQLite
' file that Data Source names through Mono.Data.Sqlite, with "\" turned into "/". Provider, Persist
' Security Info and the database password are ignored. A missing file fails as it does under Jet.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements Global.System.IDisposable

        Friend Inner As Mono.Data.Sqlite.SqliteConnection

        Shared Sub New()
            JetSql.Register()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Dim source As String = Global.System.Text.RegularExpressions.Regex.Match(connectionString, "Data Source=([^;]*)", Global.System.Text.RegularExpressions.RegexOptions.IgnoreCase).Groups(1).Value
            Inner = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & source.Replace("\", "/") & ";FailIfMissing=True")
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements Global.System.IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

End Namespace
