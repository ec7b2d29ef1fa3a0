' Runs SQL against a Jet OLEDB database file through one connection held in a shared field, so
' every instance works on the same connection. The first New builds that connection from a file
' name, and later instances reuse it until ClearConnect drops it. The command methods open the
' connection on demand and leave it open. Each query method shows failures in a message box titled
' from MainForm's resource manager, and returns Nothing or zero instead of throwing.
Imports System.Data.OleDb
Imports System.Data
Imports System.Windows.Forms
Public Class DBAccess_OleDB
    Protected conn As OleDbConnection
    Private connStr As String
    Private Shared iInstinct As Integer   '用來記錄被產生過幾個

    Private Shared defaultinstinct As OleDbConnection '用來產生新的OLEDB

    ''' <summary>
    ''' Only builds a connection while none is shared; otherwise the argument is ignored, so
    ''' New("a.mdb") then New("b.mdb") both use a.mdb.
    ''' </summary>
    Public Sub New(ByVal OleDbExpressDbName As String)
        If defaultinstinct Is Nothing Then
            Try
                connStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & OleDbExpressDbName & ";Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
                ' The connection is not opened here, so a missing or locked file only fails at the
                ' first command; if construction throws, the shared field stays Nothing and the
                ' next New tries again.
                conn = New OleDbConnection(connStr)
                defaultinstinct = conn
                iInstinct += 1
            Catch ex As Exception
                MsgBox("OleDB:" & ex.Message, MsgBoxStyle.Critical, MainForm.Default.rm.GetString("FormTitle"))
            End Try
        Else
            conn = defaultinstinct
        End If

    End Sub


    Public Function GetDataTable(ByVal SQL As String) As DataTable
        Try
            Dim dt As New DataTable
            Dim da As New OleDbDataAdapter(SQL, conn)
            dt.Clear()
            ' Fill opens a closed connection itself and closes it again, but leaves an already
            ' open one open.
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            MsgBox("OleDB:" & ex.Message, MsgBoxStyle.Critical, MainForm.Default.rm.GetString("FormTitle"))
            Return Nothing
        End Try
    End Function

    Public Function ExecuteCmd(ByVal SQL As String) '適用INSERT, UPDATE, 回傳值為影響到資料列數
        Return ExecuteCmd(SQL, Nothing)
    End Function

    Public Function ExecuteCmd(ByVal SQL As String, ByVal parameters As OleDbParameterCollection) As Integer
        Dim iCount As Integer
        Dim cmd As OleDbCommand
        Try
            ' Opened on demand and never closed here, so the connection stays open across calls
            ' until ClearConnect.
            If conn.State <> ConnectionState.Open Then conn.Open()
            cmd = New OleDbCommand(SQL, conn)
            If parameters IsNot Nothing Then
                cmd.Parameters.Clear()
                For Each op As OleDbParameter In parameters
                    ' Only name and value are copied, and OleDb binds parameters by position, so
                    ' the collection's order must match the placeholders.
                    cmd.Parameters.AddWithValue(op.ParameterName, op.Value)
                Next
            End If

            iCount = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("OleDB" & ex.Message, MsgBoxStyle.Critical, MainForm.Default.rm.GetString("FormTitle"))
            ' A failure returns 0, the same as a statement that matched no rows.
            iCount = 0
        End Try
        Return iCount
    End Function

    Public Function ExecuteCmdPar(ByVal SQL As String) '不設置reader的參數
        Return ExecuteCmdPar(SQL, Nothing)
    End Function

    Public Function ExecuteCmdPar(ByVal SQL As String, ByVal parameters As OleDbParameterCollection) As OleDbDataReader
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        Try
            If conn.State <> ConnectionState.Open Then conn.Open()
            cmd = New OleDbCommand(SQL, conn)
            If parameters IsNot Nothing Then
                cmd.Parameters.Clear()
                For Each op As OleDbParameter In parameters
                    cmd.Parameters.AddWithValue(op.ParameterName, op.Value)
                Next
            End If
            ' The reader is bound to the shared connection, which closing it does not close.
            reader = cmd.ExecuteReader
        Catch ex As Exception
            MsgBox("OleDB:" & ex.Message, MsgBoxStyle.Critical, MainForm.Default.rm.GetString("FormTitle"))
            reader = Nothing
        End Try
        Return reader
    End Function

    Public Function ExecuteScalar(ByVal SQL As String) As String
        Try
            If conn.State <> ConnectionState.Open Then conn.Open()
            Dim cmd As New OleDbCommand(SQL, conn)
            ' No rows gives Nothing here, and a Null field DBNull: both come back as "".
            Return Convert.ToString(cmd.ExecuteScalar())
        Catch ex As Exception
            MsgBox("OleDB:" & ex.Message, MsgBoxStyle.Critical, MainForm.Default.rm.GetString("FormTitle"))
            ' An error gives Nothing, which callers can tell apart from the "" of an empty or Null
            ' result.
            Return Nothing
        End Try
    End Function
    ''清除OLEDB
    Public Sub ClearConnect()
        ' Closes the shared connection and drops it; instances already built reopen it when they
        ' next run a command, and the next New connects to its own database name.
        If defaultinstinct IsNot Nothing Then defaultinstinct.Close()
        defaultinstinct = Nothing
    End Sub

End Class
