' A stand-in for the Jet OLE DB command and its parameters (System.Data.OleDb.OleDbCommand,
' OleDbParameter, OleDbParameterCollection). The Jet SQL is handed to SQLite as written, except that
' JetSql.Translate rewrites what SQLite reads differently, and the parameters bind by position.
Namespace Global.System.Data.OleDb

    Public Class OleDbCommand

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        ''' <summary>
        ''' Also used only to hold a parameter collection for another command.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal SQL As String, ByVal conn As OleDbConnection)
            CommandText = SQL
            Connection = conn
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using cmd As Mono.Data.Sqlite.SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim dt As New DataTable
            JetSql.Fill(ToSqlite(), dt)
            Return New OleDbDataReader(dt)
        End Function

        ''' <summary>
        ''' The first column of the first row, or Nothing when there is no row.
        ''' </summary>
        Public Function ExecuteScalar() As Object
            Dim dt As New DataTable
            JetSql.Fill(ToSqlite(), dt)
            If dt.Rows.Count = 0 Then Return Nothing
            Return dt.Rows(0)(0)
        End Function

        ''' <summary>
        ''' Every @name or ? placeholder takes the next parameter of the collection, whatever its
        ''' name, as OLE DB does; a placeholder left without a value fails as it does under Jet.
        ''' </summary>
        Friend Function ToSqlite() As Mono.Data.Sqlite.SqliteCommand
            Dim count As Integer = 0
            Dim cmd As New Mono.Data.Sqlite.SqliteCommand(JetSql.Translate(CommandText, count), Connection.Inner)
            If count > Parameters.Count Then Throw New InvalidOperationException("No value given for one or more required parameters.")
            For i As Integer = 0 To count - 1
                cmd.Parameters.AddWithValue("@p" & i, JetSql.Stored(Parameters(i).Value))
            Next
            Return cmd
        End Function
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits Global.System.Collections.Generic.List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter(parameterName, value)
            Add(p)
            Return p
        End Function
    End Class

End Namespace
