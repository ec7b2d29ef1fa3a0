' A stand-in for the Jet OLE DB reader and data adapter (System.Data.OleDb.OleDbDataReader,
' OleDbDataAdapter). The reader holds its rows already read, so a reader the caller never closes
' keeps no lock on the database file.
Namespace Global.System.Data.OleDb

    Public Class OleDbDataReader

        Private ReadOnly Table As DataTable
        Private Row As Integer = -1

        Friend Sub New(ByVal dt As DataTable)
            Table = dt
        End Sub

        Public Function Read() As Boolean
            Row += 1
            Return Row < Table.Rows.Count
        End Function

        Public Function GetValue(ByVal i As Integer) As Object
            Return Table.Rows(Row)(i)
        End Function

        Public Function GetString(ByVal i As Integer) As String
            Return CStr(Table.Rows(Row)(i))
        End Function

        Public Function GetBoolean(ByVal i As Integer) As Boolean
            Return CBool(Table.Rows(Row)(i))
        End Function

        ''' <summary>Holds nothing open: the rows were read when the reader was made.</summary>
        Public Sub Close()
        End Sub

    End Class

    Public Class OleDbDataAdapter
        Implements Global.System.IDisposable

        Private ReadOnly SelectCommand As OleDbCommand

        Public Sub New(ByVal SQL As String, ByVal conn As OleDbConnection)
            SelectCommand = New OleDbCommand(SQL, conn)
        End Sub

        ''' <summary>
        ''' Adds the rows (and any missing columns) to dt. A closed connection is opened for the
        ''' query and closed again; an open one stays open.
        ''' </summary>
        Public Function Fill(ByVal dt As DataTable) As Integer
            Dim conn As OleDbConnection = SelectCommand.Connection
            Dim wasClosed As Boolean = conn.State <> ConnectionState.Open
            If wasClosed Then conn.Open()
            Try
                Return JetSql.Fill(SelectCommand.ToSqlite(), dt)
            Finally
                If wasClosed Then conn.Close()
            End Try
        End Function

        Public Sub Dispose() Implements Global.System.IDisposable.Dispose
        End Sub
    End Class

End Namespace
