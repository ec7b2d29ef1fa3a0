' Part of the stand-in for Jet OLE DB: what Jet's SQL means that SQLite reads otherwise. Dates and
' times are stored as text yyyy-MM-dd HH:mm:ss (a time of day on 1899-12-30, as Jet keeps it), which
' sorts and compares as Jet's dates do and comes back as DateTime from DATETIME columns. The Jet
' functions the program's SQL calls are SQLite functions here; IIF is SQLite's own.
Namespace Global.System.Data.OleDb

    Friend NotInheritable Class JetSql

        Friend Shared Sub Register()
            For Each t As Type In {GetType(JetCSng), GetType(JetCStr), GetType(JetHour), GetType(JetWeekDay), GetType(JetIsNull), GetType(JetStDev)}
                Mono.Data.Sqlite.SqliteFunction.RegisterFunction(t)
            Next
        End Sub

        Friend Shared Function Stamp(ByVal d As DateTime) As String
            If d.Year = 1 Then d = New DateTime(1899, 12, 30).Add(d.TimeOfDay)
            Return d.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        End Function

        Friend Shared Function ToDate(ByVal value As Object) As DateTime
            Return DateTime.Parse(CStr(value), Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' A parameter value as it is stored: dates as Stamp text, Nothing as Null.
        ''' </summary>
        Friend Shared Function Stored(ByVal value As Object) As Object
            If TypeOf value Is DateTime Then Return Stamp(CDate(value))
            Return If(value, DBNull.Value)
        End Function

        ''' <summary>
        ''' Rewrites Jet SQL for SQLite and counts its placeholders: #y/m/d# literals and quoted
        ''' date-times in the current culture's general form (as VB writes a Date into a string)
        ''' become Stamp text, IsNull( becomes JetIsNull( (ISNULL is an operator in SQLite), each
        ''' @name or ? becomes @p0, @p1 ... in order, and a number followed straight by a word gets a
        ''' space between them (Jet reads "=1and" as "=1 and"; SQLite refuses it). Other quoted text
        ''' is left as it is.
        ''' </summary>
        Friend Shared Function Translate(ByVal sql As String, ByRef count As Integer) As String
            Dim n As Integer = 0
            Dim result As String = Text.RegularExpressions.Regex.Replace(sql, "'(?:[^']|'')*'|#[^#]*#|@\w+|\?|\bIsNull\s*\(|\b\d+(?=[a-z_])",
                Function(m As Text.RegularExpressions.Match) As String
                    Dim t As String = m.Value
                    Dim d As DateTime
                    If t.StartsWith("'") Then
                        If DateTime.TryParseExact(t.Trim("'"c), "G", Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, d) Then Return "'" & Stamp(d) & "'"
                        Return t
                    ElseIf t.StartsWith("#") Then
                        Return "'" & Stamp(DateTime.Parse(t.Trim("#"c, " "c), Globalization.CultureInfo.InvariantCulture)) & "'"
                    ElseIf t.StartsWith("@") OrElse t = "?" Then
                        n += 1
                        Return "@p" & (n - 1)
                    ElseIf Char.IsDigit(t(0)) Then
                        Return t & " "
                    End If
                    Return "JetIsNull("
                End Function, Text.RegularExpressions.RegexOptions.IgnoreCase)
            count = n
            Return result
        End Function

        ''' <summary>
        ''' Runs the query and adds its rows to dt with Jet's types: whole numbers as Integer, a
        ''' column the table declares with its declared type, a computed one with its values' type
        ''' (Double when they mix). Missing columns are added by name.
        ''' </summary>
        Friend Shared Function Fill(ByVal cmd As Mono.Data.Sqlite.SqliteCommand, ByVal dt As DataTable) As Integer
            Dim rows As New List(Of Object())
            Using cmd
                Using r As Mono.Data.Sqlite.SqliteDataReader = cmd.ExecuteReader()
                    Dim types(r.FieldCount - 1) As Type
                    For i As Integer = 0 To r.FieldCount - 1
                        If r.GetDataTypeName(i) <> "" Then types(i) = r.GetFieldType(i)
                        If types(i) Is GetType(Long) Then types(i) = GetType(Integer)
                    Next
                    While r.Read()
                        Dim v(r.FieldCount - 1) As Object
                        For i As Integer = 0 To r.FieldCount - 1
                            v(i) = r.GetValue(i)
                            If TypeOf v(i) Is Long Then v(i) = CInt(v(i))
                            If r.GetDataTypeName(i) = "" AndAlso Not Convert.IsDBNull(v(i)) Then
                                If types(i) Is Nothing Then
                                    types(i) = v(i).GetType()
                                ElseIf types(i) IsNot v(i).GetType() Then
                                    types(i) = GetType(Double)
                                End If
                            End If
                        Next
                        rows.Add(v)
                    End While
                    For i As Integer = 0 To r.FieldCount - 1
                        If Not dt.Columns.Contains(r.GetName(i)) Then dt.Columns.Add(r.GetName(i), If(types(i), GetType(Object)))
                    Next
                    For Each v As Object() In rows
                        Dim row As DataRow = dt.NewRow()
                        For i As Integer = 0 To r.FieldCount - 1
                            row(r.GetName(i)) = v(i)
                        Next
                        dt.Rows.Add(row)
                    Next
                End Using
            End Using
            Return rows.Count
        End Function
    End Class

    <Mono.Data.Sqlite.SqliteFunctionAttribute(Name:="CSng", Arguments:=1, FuncType:=Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class JetCSng
        Inherits Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(Convert.IsDBNull(args(0)), args(0), CDbl(args(0)))
        End Function
    End Class

    <Mono.Data.Sqlite.SqliteFunctionAttribute(Name:="CStr", Arguments:=1, FuncType:=Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class JetCStr
        Inherits Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return Convert.ToString(args(0))
        End Function
    End Class

    <Mono.Data.Sqlite.SqliteFunctionAttribute(Name:="Hour", Arguments:=1, FuncType:=Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class JetHour
        Inherits Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(Convert.IsDBNull(args(0)), args(0), JetSql.ToDate(args(0)).Hour)
        End Function
    End Class

    ''' <summary>
    ''' Sunday is 1 through Saturday 7, Jet's default first day of the week.
    ''' </summary>
    <Mono.Data.Sqlite.SqliteFunctionAttribute(Name:="WeekDay", Arguments:=1, FuncType:=Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class JetWeekDay
        Inherits Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(Convert.IsDBNull(args(0)), args(0), CInt(JetSql.ToDate(args(0)).DayOfWeek) + 1)
        End Function
    End Class

    <Mono.Data.Sqlite.SqliteFunctionAttribute(Name:="JetIsNull", Arguments:=1, FuncType:=Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class JetIsNull
        Inherits Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(Convert.IsDBNull(args(0)), 1, 0)
        End Function
    End Class

    ''' <summary>
    ''' The sample standard deviation; Null under two values, as Jet's StDev.
    ''' </summary>
    <Mono.Data.Sqlite.SqliteFunctionAttribute(Name:="StDev", Arguments:=1, FuncType:=Mono.Data.Sqlite.FunctionType.Aggregate)>
    Friend Class JetStDev
        Inherits Mono.Data.Sqlite.SqliteFunction
        Public Overrides Sub [Step](ByVal args() As Object, ByVal stepNumber As Integer, ByRef contextData As Object)
            If contextData Is Nothing Then contextData = New List(Of Double)
            If Not Convert.IsDBNull(args(0)) Then DirectCast(contextData, List(Of Double)).Add(CDbl(args(0)))
        End Sub

        Public Overrides Function Final(ByVal contextData As Object) As Object
            Dim v As List(Of Double) = TryCast(contextData, List(Of Double))
            If v Is Nothing OrElse v.Count < 2 Then Return DBNull.Value
            Dim avg As Double = v.Average()
            Return Math.Sqrt(v.Sum(Function(x) (x - avg) * (x - avg)) / (v.Count - 1))
        End Function
    End Class

End Namespace
