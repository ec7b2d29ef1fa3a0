' Builds SQL text and parameter collections for the MResult, UserProfile, UserSystemSet,
' LanguageItem, LanguageName, MeterInfo and LiveUpdate tables and runs them through DBAccess_OleDB
' against the DataDb file, returning DataTables, single values or affected counts. Reading methods
' start from a base SELECT and then append optional clauses in a fixed order: date range, hour
' range or slot, value thresholds, and finally ORDER BY or GROUP BY. Each appended fragment
' therefore carries its own leading space and connector. Per-person reads filter on the UserID
' field set by the constructor, while profile and settings lookups take the id as an argument.
' Most methods open their own DBAccess_OleDB, catch any exception, show its message in a
' MessageBox and return Nothing, 0, an empty string or False, so callers must test for those
' results; Option Strict Off lets untyped results such as ExecuteScalar's be assigned to typed
' variables without casts.
Option Strict Off
Imports System.Data.OleDb
Imports System.Math
''' <summary>
''' Holds no connection between calls: each method creates a fresh DBAccess_OleDB on DataDb. The
''' only per-instance state is UserID, so one instance serves one person's measurement queries,
''' while lookups that take an explicit id or name work the same on any instance.
''' </summary>
Public Class GetData

    ''' <summary>
    ''' Chooses what the chart queries put in their XAis column and how they order rows: MDate uses
    ''' MR_Date, MTime uses Hour(MR_Time), MWeek joins WeekDay(MR_Date) to LanguageItem rows of type
    ''' 'WeekDayName', and MSlot joins MR_Slot to rows of type 'slot'. Only the BG chart methods
    ''' have an MSlot case; the BP and Thermo chart methods have none, so MSlot leaves their query
    ''' text empty.
    ''' </summary>
    Enum ChartGroup
        MDate
        MTime
        MWeek
        MSlot
    End Enum

    ''' <summary>
    ''' Filled only by the one-argument constructor. With the parameterless constructor it stays
    ''' Nothing, and Lit turns that into '' so every per-user query then matches only rows whose
    ''' MR_UserID is ''. Methods that declare their own UserID parameter shadow this field and
    ''' ignore it.
    ''' </summary>
    Dim UserID As String
    ''' <summary>
    ''' Appended with AND to every MR_Type 1 query. The outer parentheses keep its ORs grouped;
    ''' without them "... and MR_Type = 1 and A or B" would match B rows of any user and type. It
    ''' keeps rows whose MR_BGType is exactly '00' or '07' or begins with '1' or '2', using % as the
    ''' LIKE wildcard.
    ''' </summary>
    Dim sShowBGType As String = "( MR_BGType = '00' or  MR_BGType like '1%' or MR_BGType like '2%' or MR_BGType = '07')"
    ''' <summary>
    ''' The database file passed to every DBAccess_OleDB this class creates; no method accepts a
    ''' different database.
    ''' </summary>
    Dim DataDb As String = "TeldalorData\Result.teldalor"


    ''' <summary>
    ''' Stores the id that later per-user queries place in their MR_UserID filter. Nothing is
    ''' validated here; a Nothing argument behaves like the parameterless constructor.
    ''' </summary>
    Public Sub New(ByVal DataUser As String)
        UserID = DataUser
    End Sub
    ''' <summary>
    ''' Leaves UserID as Nothing, which suits callers that only use lookups taking explicit ids,
    ''' names or codes.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Deletes every UserProfile row whose UP_Name equals UserName, with Nothing treated as ''. The
    ''' return is 1 whenever ExecuteCmd does not throw, even when no row matched, and 0 after an
    ''' error. MResult and UserSystemSet rows for that person are not touched here.
    ''' </summary>
    Public Function DeleteUsers(ByVal UserName As String) As Integer
        Try
            Dim db As New DBAccess_OleDB(DataDb)
            Dim strCmd As String = "Delete from UserProfile where UP_Name = @UP_Name"
            ' The OleDbCommand is never executed; it only supplies an OleDbParameterCollection to
            ' hand to ExecuteCmd.
            Dim strPara As New OleDbCommand
            strPara.Parameters.AddWithValue("@UP_Name", If(UserName, ""))
            db.ExecuteCmd(strCmd, strPara.Parameters)
            Return 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the UserID's MR_Type 1 rows that pass sShowBGType, each joined with the 'slot' text
    ''' for Lang. Because the join is an inner join on MR_Slot = LI_Cde, a row whose slot has no
    ''' LanguageItem entry in Lang is dropped. The result is sorted newest first and is Nothing
    ''' after an error.
    ''' </summary>
    Public Function getBGData(ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal slot As Short, ByVal Lang As String, ByVal ifAll As Boolean) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            ' CSng converts MR_Value1 inside the query, so the returned MR_Value1 column is a
            ' single-precision number whatever type the table column has.
            Dim sel1 As String = "select MR_AutoID,MR_Date,MR_Time,MR_Slot,CSng(MR_Value1) as MR_Value1,LI_Context,MR_Note    " & _
                    "from MResult,LanguageItem  where MR_UserID = " & Lit(UserID) & "       and MR_Type = 1  and " & sShowBGType & " and  LI_Type = 'slot'    and LI_Language = " & Lit(Lang) & "       and MR_Slot =  LI_Cde  "

            ' When ifAll is True the two dates are ignored. Otherwise .Date drops the time and
            ' both ends are inclusive, so passing the same day twice returns just that day's rows.
            If Not ifAll Then
                sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & " #"
            End If
            ' A slot of 0 means every slot. Any other value is appended as a plain number, so 3
            ' adds " and MR_Slot =3".
            If slot <> 0 Then
                sel1 &= " and MR_Slot =" & slot
            End If
            ' Newest first: date descending, then time descending within a day.
            sel1 &= " Order by MR_Date Desc,MR_Time Desc"
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same rows and filters as getBGData, but MR_Value1 is converted to text with cstr and
    ''' MR_MProjCode is added, so callers receive the stored value as a string rather than a single.
    ''' </summary>
    Public Function getBGDataString(ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal slot As Short, ByVal Lang As String, ByVal ifAll As Boolean) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select MR_AutoID,MR_Date,MR_Time,MR_Slot,cstr(MR_Value1) as MR_Value1 ,LI_Context,MR_Note,MR_MProjCode    " & _
                    "from MResult,LanguageItem  where MR_UserID = " & Lit(UserID) & "       and MR_Type = 1 and " & sShowBGType & " and  LI_Type = 'slot'    and LI_Language = " & Lit(Lang) & "       and MR_Slot =  LI_Cde  "

            If Not ifAll Then
                sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & " #"
            End If
            If slot <> 0 Then
                sel1 &= " and MR_Slot =" & slot
            End If
            sel1 &= " Order by MR_Date Desc,MR_Time Desc"
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the UserID's MR_Type 2 rows with no LanguageItem join, so no row is dropped for lack
    ''' of a translation. MR_Value1 and MR_Value2 come back as singles, MR_Value3 unconverted,
    ''' newest first.
    ''' </summary>
    Public Function getBPData(ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal strTime As DateTime, ByVal endTime As DateTime, ByVal ifAllDate As Boolean, ByVal ifAllTime As Boolean) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select MR_AutoID,MR_UserID,MR_Date,MR_Time,CSng(MR_Value1) as MR_Value1,CSng(MR_Value2) as MR_Value2,MR_Value3,MR_Note,MR_MProjCode    " & _
                    "from MResult  where MR_UserID = " & Lit(UserID) & "       and MR_Type = 2 "
            ' Same inclusive, time-free date window as the BG queries; ifAllDate True skips it.
            If Not ifAllDate Then
                sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
            End If
            ' Only the hour of each bound counts, and both are inclusive. For example, 08:30 to
            ' 10:15 keeps hours 8, 9 and 10, so a reading at 10:59 is included and one at 08:05 is
            ' too. A start hour later than the end hour matches nothing, because the range does
            ' not wrap past midnight.
            If Not ifAllTime Then
                sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                "  and hour(MR_Time) <= " & endTime.Hour & " "
            End If

            sel1 &= " Order by MR_Date Desc,MR_Time Desc"
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the UserID's rows whose MR_Type is 60 or 61, newest first, including MR_AutoID so a
    ''' row can later be edited or deleted. The OR is parenthesised so the user filter applies to
    ''' both types.
    ''' </summary>
    Public Function getThermoData(ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal strTime As DateTime, ByVal endTime As DateTime, ByVal ifAllDate As Boolean, ByVal ifAllTime As Boolean) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select MR_AutoID,MR_UserID,MR_Date,MR_Time,CSng(MR_Value1) as MR_Value1,MR_Note    " & _
                    "from MResult  where MR_UserID = " & Lit(UserID) & "       and (MR_Type = 60 or MR_Type=61) "
            If Not ifAllDate Then
                sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
            End If
            If Not ifAllTime Then
                sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                "  and hour(MR_Time) <= " & endTime.Hour & " "
            End If

            sel1 &= " Order by MR_Date Desc,MR_Time Desc"
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same rows, filters and order as getThermoData, but without MR_AutoID and MR_UserID, so the
    ''' table carries only the columns shown in a report.
    ''' </summary>
    Public Function getThermoReportData(ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal strTime As DateTime, ByVal endTime As DateTime, ByVal ifAllDate As Boolean, ByVal ifAllTime As Boolean) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select MR_Date,MR_Time,CSng(MR_Value1) as MR_Value1,MR_Note    " & _
                    "from MResult  where MR_UserID = " & Lit(UserID) & "       and (MR_Type = 60 or MR_Type=61) "
            If Not ifAllDate Then
                sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
            End If
            If Not ifAllTime Then
                sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                "  and hour(MR_Time) <= " & endTime.Hour & " "
            End If

            sel1 &= " Order by MR_Date Desc,MR_Time Desc"
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns a single row of summary figures (VCOU, VAVG, VMAX, VMIN, VSD) over the UserID's type
    ''' 60 and 61 values after the date, hour and threshold filters.
    ''' </summary>
    Public Function getThermoReportSTData(ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal strTime As DateTime, ByVal endTime As DateTime, ByVal ifAllDate As Boolean, ByVal ifAllTime As Boolean, ByVal T1 As Single, ByVal T2 As Single) As DataTable
        Dim retData As New DataTable

        Try

            Dim db As New DBAccess_OleDB(DataDb)
            ' With no matching rows count(*) is 0 and each aggregate is null, which IIF replaces
            ' with 0, so the caller still gets one row of zeros instead of nulls.
            Dim sel1 As String = "select count(*) as VCOU, " & _
                                 "       IIF(IsNull(Avg(MR_Value1)),0,Avg(MR_Value1)) as VAVG, " & _
                                 "       IIF(IsNull(Max(MR_Value1)),0,Max(MR_Value1)) as VMAX, " & _
                                 "       IIF(IsNull(Min(MR_Value1)),0,Min(MR_Value1)) as VMIN, " & _
                                 "       IIF(IsNull(StDev(MR_Value1)),0,StDev(MR_Value1)) as VSD " & _
                                 "   from MResult  where MR_UserID = " & Lit(UserID) & " " & _
                                 "      and (MR_Type = 60 or MR_Type=61) "
            If Not ifAllDate Then
                sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
            End If
            If Not ifAllTime Then
                sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                "  and hour(MR_Time) <= " & endTime.Hour & " "
            End If
            ' T1 and T2 choose the value filter: only T1 set keeps values above T1; only T2 set
            ' keeps values below T2; both set keep values from T2 up to T1 inclusive; both 0 add
            ' no filter. For example, T1 = 38 and T2 = 36 keep 36 through 38, while T1 = 36 and T2
            ' = 38 keep nothing.
            If T1 <> 0.0 And T2 = 0.0 Then
                sel1 = sel1 & " and MR_Value1 > " & T1
            ElseIf T1 = 0.0 And T2 <> 0.0 Then
                sel1 = sel1 & " and MR_Value1 < " & T2
            ElseIf T1 <> 0.0 And T2 <> 0.0 Then
                ' When both thresholds are set, T1 is the upper bound and T2 the lower bound, the
                ' reverse of the single-threshold cases, and both ends are inclusive there while
                ' the single-threshold cases are strict.
                sel1 = sel1 & " and MR_Value1 <= " & T1 & " and MR_Value1 >= " & T2
            End If

            retData = db.GetDataTable(sel1)

            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Deletes the single MResult row with this MR_AutoID, whatever its MR_Type or user. Returns
    ''' ExecuteCmd's result converted to Integer, or 0 after an error.
    ''' </summary>
    Public Function delBGData(ByVal delID As Integer) As Integer
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String
            sel1 = "delete from MResult where MR_AutoID = " & delID
            Return Convert.ToInt32(db.ExecuteCmd(sel1))

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function

    Public Function AddGBData(ByVal MR_UserID As String, ByVal Para As OleDbParameterCollection) As Integer
        Try

            Dim db As New DBAccess_OleDB(DataDb)

            ' MR_UploadDate is DateTime.Now turned into text by the current culture and quoted, so
            ' the stored value depends on the machine's date format rather than on a typed
            ' parameter.
            Dim InsertStr As String = "Insert into MResult " & _
                                      "        (MR_UserID,MR_Date,MR_Time,MR_Slot,MR_Type,MR_Value1,MR_Note,MR_UploadDate) " & _
                                      "values (" & Lit(MR_UserID) & ",@MR_Date,@MR_Time,@MR_Slot,1,@MR_Value1,@MR_Note,'" & DateTime.Now & "') "
            Return db.ExecuteCmd(InsertStr, Para)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function

    Public Function AddBPData(ByVal Para As OleDbParameterCollection) As Integer
        Try

            Dim db As New DBAccess_OleDB(DataDb)

            Dim InsertStr As String = "Insert into MResult " & _
                                      "        (MR_UserID,MR_Date,MR_Time,MR_Type,MR_Value1,MR_Value2,MR_Value3,MR_Note,MR_UploadDate) " & _
                                      "values (@MR_UserID,@MR_Date,@MR_Time,@MR_Type,@MR_Value1,@MR_Value2,@MR_Value3,@MR_Note,'" & DateTime.Now & "') "
            Return db.ExecuteCmd(InsertStr, Para)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function

    Public Function EditBPData(ByVal Para As OleDbParameterCollection) As Integer
        Try

            Dim db As New DBAccess_OleDB(DataDb)

            Dim UpdateStr As String = "Update MResult  " & _
                                      "  Set MR_UserID = @MR_UserID, " & _
                                      "       MR_Date   = @MR_Date, " & _
                                      "       MR_Time   = @MR_Time, " & _
                                      "       MR_Note   = @MR_Note " & _
                                      "   Where MR_AutoID = @MR_AutoID"
            Return db.ExecuteCmd(UpdateStr, Para)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function
    Public Function EditGBData(ByVal autoid As Integer, ByVal Para As OleDbParameterCollection) As Integer
        Try

            Dim db As New DBAccess_OleDB(DataDb)

            Dim UpdateStr As String = "Update MResult   " & _
                                      " Set MR_Date = @MR_Date, MR_Time = @MR_Time," & _
                                      "       MR_Slot = @MR_Slot, MR_Note = @MR_Note " & _
                                      " Where MR_AutoID = " & autoid
            Return db.ExecuteCmd(UpdateStr, Para)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function
    Public Function EditThermoData(ByVal autoid As Integer, ByVal Para As OleDbParameterCollection) As Integer
        Try

            Dim db As New DBAccess_OleDB(DataDb)

            Dim UpdateStr As String = "Update MResult   " & _
                                      " Set MR_Date = @MR_Date, MR_Time = @MR_Time," & _
                                      "      MR_Note = @MR_Note " & _
                                      " Where MR_AutoID = " & autoid
            Return db.ExecuteCmd(UpdateStr, Para)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Lists 'slot' codes and their text for lang in code order. CBType 2 leaves out code 0, while
    ''' any other CBType keeps it, so one list can include an entry coded 0 and the other cannot.
    ''' </summary>
    Public Function getSlotItem(ByVal lang As String, ByVal CBType As Integer) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select LI_Cde, LI_Context from LanguageItem " & _
                                    " where LI_Type =  'slot'" & _
                                     "  and LI_Language = " & Lit(lang)
            If CBType = 2 Then
                sel1 &= " and LI_Cde <> 0"
            End If
            sel1 &= " order by LI_Cde"

            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Same as getSlotItem for LanguageItem rows of type 'TimeRange': CBType 2 drops code 0, and
    ''' the rest come back in ascending code order.
    ''' </summary>
    Public Function getTimeRangeItem(ByVal lang As String, ByVal CBType As Integer) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select LI_Cde, LI_Context from LanguageItem " & _
                                    " where LI_Type =  'TimeRange'" & _
                                     "  and LI_Language = " & Lit(lang)
            If CBType = 2 Then
                sel1 &= " and LI_Cde <> 0"
            End If
            sel1 &= " order by LI_Cde"

            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns the codes and texts of one LanguageItem type in one language, choosing the sort
    ''' order by type and language.
    ''' </summary>
    Public Function getLanguageItem(ByVal LIType As String, ByVal Lang As String) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select LI_Cde, LI_Context from LanguageItem " & _
                                    " where LI_Type = " & Lit(LIType) & " " & _
                                    "  And LI_Language = " & Lit(Lang) & " "
            ' Descending order is used for 'BGUnit' only when Lang is "hu", and for 'HeightUnit',
            ' 'WeightUnit' and 'ThermoUnit' in every language; all other types sort ascending. The
            ' comparisons are case-sensitive, so "HU" falls through to the other branches.
            If LIType = "BGUnit" And Lang = "hu" Then
                sel1 &= " order by LI_Cde desc"
            Else
                If LIType = "HeightUnit" Or LIType = "WeightUnit" Or LIType = "ThermoUnit" Then
                    sel1 &= " order by LI_Cde desc"
                Else
                    sel1 &= " order by LI_Cde "
                End If
            End If

            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Same query as getLanguageItem but always in ascending code order, for callers that need the
    ''' plain order even for unit types.
    ''' </summary>
    Public Function getLanguageItem2(ByVal LIType As String, ByVal Lang As String) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select LI_Cde, LI_Context from LanguageItem " & _
                                    " where LI_Type = " & Lit(LIType) & " " & _
                                    "  And LI_Language = " & Lit(Lang)

            sel1 &= " order by LI_Cde"

            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lists the visible entries of LanguageName (Visible = '1') in OrderNo order, giving each
    ''' display name and its LI_Cde.
    ''' </summary>
    Public Function getLanguageInfo() As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "Select LanguageName,LI_Cde from LanguageName where Visible='1' order by OrderNo"
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same visible languages in OrderNo order, but each name is replaced by the LanguageItem text
    ''' of type LIType in language Lang and returned under the alias LanguageName, so callers can
    ''' bind it like the parameterless overload. A language with no such text is dropped by the
    ''' join.
    ''' </summary>
    Public Function getLanguageInfo(ByVal LIType As String, ByVal Lang As String) As DataTable

        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)

            Dim sel1 As String = "Select LanguageItem.Li_context as LanguageName, LanguageName.li_cde as LI_Cde from LanguageName ,LanguageItem  where LanguageName.Li_cde=LanguageItem.Li_cde  and LanguageItem.Li_Type=" & Lit(LIType) & " and  LanguageItem.Li_language= " & Lit(Lang) & " and LanguageName.visible='1' order by OrderNo"
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lists visible meters (Visible = '1') with name, id and OrderNo, sorted by OrderNo.
    ''' </summary>
    Public Function getMeterInfo() As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "Select MeterName,MeterID,OrderNo from MeterInfo where Visible='1' order by OrderNo"
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Looks up the MeterID of a visible meter by its name. Only the first row the reader returns
    ''' is used, and "" is returned when no visible meter has that name or an error occurs.
    ''' </summary>
    Public Function getMeterID(ByVal MeterName As String) As String
        Try
            Dim db As New DBAccess_OleDB(DataDb)
            Dim strCmd As String = "Select MeterID from MeterInfo where Visible = '1' and MeterName=@MeterName"
            Dim strPara As New OleDbCommand
            strPara.Parameters.AddWithValue("@MeterName", If(MeterName, ""))
            Dim MRdr As OleDbDataReader = db.ExecuteCmdPar(strCmd, strPara.Parameters)
            Dim retData As String = ""
            If MRdr.Read Then
                retData = MRdr.GetString(0)
            End If
            Return retData
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Looks up a visible meter's MeterID by OrderNo; "" when no visible meter has that OrderNo or
    ''' after an error.
    ''' </summary>
    Public Function getMeterID(ByVal OrderNo As Integer) As String
        Try
            Dim db As New DBAccess_OleDB(DataDb)
            Dim strCmd As String = "Select MeterID from MeterInfo where Visible = '1' and OrderNo=" & OrderNo & ""
            Dim MRdr As OleDbDataReader = db.ExecuteCmdPar(strCmd)
            Dim retData As String = ""
            If MRdr.Read Then
                retData = MRdr.GetString(0)
            End If
            Return retData
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the IsHID value of the visible meter at OrderNo, read with GetBoolean, so that
    ''' column must hold a Boolean. False is returned both when no visible meter matches and after
    ''' an error.
    ''' </summary>
    Public Function getMeterType(ByVal OrderNo As Integer) As Boolean
        Try
            Dim db As New DBAccess_OleDB(DataDb)
            Dim strCmd As String
            Dim retData As Boolean = False
            strCmd = "Select IsHID from MeterInfo where Visible = '1' and OrderNo=" & OrderNo & ""
            Dim MRdr As OleDbDataReader = db.ExecuteCmdPar(strCmd)
            If MRdr.Read Then
                retData = MRdr.GetBoolean(0)
            End If
            Return retData
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the UserNo of the visible meter at OrderNo, or 0 when none matches or an error
    ''' occurs.
    ''' </summary>
    Public Function getMeterUserNo(ByVal OrderNo As Integer) As Integer
        Try
            Dim db As New DBAccess_OleDB(DataDb)
            Dim strCmd As String
            Dim retData As Integer = 0
            strCmd = "Select UserNo from MeterInfo where Visible = '1' and OrderNo=" & OrderNo & ""
            Dim MRdr As OleDbDataReader = db.ExecuteCmdPar(strCmd)
            If MRdr.Read Then
                ' GetValue plus Convert.ToInt32 accepts any numeric column type, where GetInt32
                ' would require an Integer column.
                retData = Convert.ToInt32(MRdr.GetValue(0))
            End If
            Return retData
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same as the OrderNo overload, but the meter is found by MeterID through a parameter; Nothing
    ''' is sent as ''.
    ''' </summary>
    Public Function getMeterUserNo(ByVal MeterID As String) As Integer
        Try
            Dim db As New DBAccess_OleDB(DataDb)
            Dim strCmd As String
            Dim retData As Integer = 0
            strCmd = "Select UserNo from MeterInfo where Visible = '1' and MeterID=@MeterID"
            Dim strPara As New OleDbCommand
            strPara.Parameters.AddWithValue("@MeterID", If(MeterID, ""))
            Dim MRdr As OleDbDataReader = db.ExecuteCmdPar(strCmd, strPara.Parameters)
            If MRdr.Read Then
                retData = Convert.ToInt32(MRdr.GetValue(0))
            End If
            Return retData
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the name of the visible meter at OrderNo, or "" when none matches or an error
    ''' occurs.
    ''' </summary>
    Public Function getMeterName(ByVal OrderNo As Integer) As String
        Try
            Dim db As New DBAccess_OleDB(DataDb)
            Dim strCmd As String = "Select MeterName from MeterInfo where Visible = '1' and OrderNo=" & OrderNo & ""
            Dim MRdr As OleDbDataReader = db.ExecuteCmdPar(strCmd)
            Dim retData As String = ""
            If MRdr.Read Then
                retData = MRdr.GetString(0)
            End If
            Return retData
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Finds the MeterID of the meter chosen in the user's UserSystemSet row by joining US_Meter to
    ''' MeterInfo.OrderNo. Unlike the other meter lookups it does not test Visible, so a hidden
    ''' meter still resolves. The UserID parameter shadows the field.
    ''' </summary>
    Public Function getUSSMeterID(ByVal UserID As String) As String
        Try
            Dim db As New DBAccess_OleDB(DataDb)
            Dim strCmd As String = "select MeterID from MeterInfo M, UserSystemSet U where M.OrderNO=U.US_Meter and U.US_UserID=@US_UserID"
            Dim strPara As New OleDbCommand
            strPara.Parameters.AddWithValue("@US_UserID", If(UserID, ""))
            Dim MRdr As OleDbDataReader = db.ExecuteCmdPar(strCmd, strPara.Parameters)
            Dim retData As String = ""
            If MRdr.Read Then
                retData = MRdr.GetString(0)
            End If
            Return retData
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reads the 'ShowType' text for code 1 in language 'en', whatever the caller's language; ""
    ''' when that row is absent or an error occurs.
    ''' </summary>
    Public Function getShowType() As String
        Try
            Dim db As New DBAccess_OleDB(DataDb)
            Dim strCmd As String = "Select LI_Context from LanguageItem where LI_Type='ShowType' and LI_Cde=1 and LI_Language='en' "
            Dim MRdr As OleDbDataReader = db.ExecuteCmdPar(strCmd)
            Dim retData As String = ""
            If MRdr.Read Then
                retData = MRdr.GetString(0)
            End If
            Return retData
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns every qualifying MR_Type 1 reading of UserID between the two dates (inclusive), one
    ''' row per reading, with XAis set according to GroupStr and rows ordered so equal XAis values
    ''' are next to each other.
    ''' </summary>
    Public Function getBGChartScatterData(ByVal GroupStr As ChartGroup, ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal Lang As String) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = ""
            Select Case GroupStr
                Case ChartGroup.MDate
                    sel1 = "Select MR_Date as XAis,MR_Date,MR_Time,MR_Value1  " & _
                           " From MResult " & _
                           "Where MR_Type = 1  and " & sShowBGType & _
                           " And MR_UserID = " & Lit(UserID) & " " & _
                           "  And MR_Date >= #" & GT(strDate.Date) & "#   " & _
                           " And MR_Date <= #" & GT(endDate.Date) & "#  " & _
                           "Order By MR_Date,MR_Time"
                Case ChartGroup.MTime
                    sel1 = "Select Hour(MR_Time) as XAis,MR_Date,MR_Time,MR_Value1  " & _
                           " From MResult " & _
                           "Where MR_Type = 1 and " & sShowBGType & _
                           " And MR_UserID = " & Lit(UserID) & "   " & _
                           "And MR_Date >= #" & GT(strDate.Date) & "#    " & _
                           "And MR_Date <= #" & GT(endDate.Date) & "#  " & _
                           "Order By Hour(MR_Time),MR_Date,MR_Time"
                ' WeekDay with no second argument numbers days from 1 for Sunday to 7 for
                ' Saturday, and these numbers are matched to the LI_Cde values of the
                ' 'WeekDayName' items in Lang. Sorting by the number rather than by the name keeps
                ' the week in calendar order.
                Case ChartGroup.MWeek
                    sel1 = "Select LI_Context as XAis,MR_Date,MR_Time,MR_Value1  " & _
                           " From MResult,LanguageItem " & _
                           "Where MR_Type = 1 and " & sShowBGType & _
                           " And MR_UserID = " & Lit(UserID) & "  " & _
                           " And MR_Date >= #" & GT(strDate.Date) & "#   " & _
                           " And MR_Date <= #" & GT(endDate.Date) & "#   " & _
                           " And LI_Type = 'WeekDayName'   " & _
                           " And LI_Language = " & Lit(Lang) & "   " & _
                           "And WeekDay(MR_Date) = LI_Cde " & _
                           "Order By WeekDay(MR_Date),MR_Date,MR_Time"
                ' Readings whose slot has no 'slot' text in Lang are dropped by the join, so the
                ' point count can be smaller here than for the MDate or MTime groupings over the
                ' same dates.
                Case ChartGroup.MSlot
                    sel1 = "Select LI_Context as XAis,MR_Date,MR_Time,MR_Value1  " & _
                           " From MResult,LanguageItem " & _
                           "Where MR_Type = 1 and " & sShowBGType & _
                           " And MR_UserID = " & Lit(UserID) & "   " & _
                           "And MR_Date >= #" & GT(strDate.Date) & "#    " & _
                           "And MR_Date <= #" & GT(endDate.Date) & "#    " & _
                           "And LI_Type = 'slot'    " & _
                           "And LI_Language = " & Lit(Lang) & "   " & _
                           "And MR_Slot = LI_Cde " & _
                           "Order By MR_Slot,MR_Date,MR_Time"
            End Select
            ' If GroupStr matched no case, sel1 is still "" when it is passed here.
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns one averaged row per XAis group, computed by AVG in the database over the same rows
    ''' that getBGChartScatterData returns for the same arguments.
    ''' </summary>
    Public Function getBGChartScatterAVGData(ByVal GroupStr As ChartGroup, ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal Lang As String) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = ""
            Select Case GroupStr
                Case ChartGroup.MDate
                    ' The MDate and MTime cases have GROUP BY but no ORDER BY, so the row order is
                    ' left to the database.
                    sel1 = "Select MR_Date as XAis,AVG(MR_Value1) as MR_Avg  " & _
                           " From MResult " & _
                           "Where MR_Type = 1 and " & sShowBGType & _
                           " And MR_UserID = " & Lit(UserID) & "  " & _
                           " And MR_Date >= #" & GT(strDate.Date) & "#   " & _
                           " And MR_Date <= #" & GT(endDate.Date) & "#  Group By MR_Date "
                Case ChartGroup.MTime
                    sel1 = "Select Hour(MR_Time) as XAis,AVG(MR_Value1) as MR_Avg  " & _
                           " From MResult " & _
                           "Where MR_Type = 1 and " & sShowBGType & _
                           " And MR_UserID = " & Lit(UserID) & "   " & _
                           "And MR_Date >= #" & GT(strDate.Date) & "#    " & _
                           "And MR_Date <= #" & GT(endDate.Date) & "#  Group By Hour(MR_Time)"
                Case ChartGroup.MWeek
                    ' LI_Context and WeekDay(MR_Date) are both grouped so that the ORDER BY on the
                    ' weekday number can be used in this aggregate query while XAis still shows
                    ' the text.
                    sel1 = "Select LI_Context as XAis,AVG(MR_Value1) as MR_Avg  " & _
                           " From MResult,LanguageItem" & _
                           " Where MR_Type = 1 and " & sShowBGType & _
                           " And MR_UserID = " & Lit(UserID) & "  " & _
                           " And MR_Date >= #" & GT(strDate.Date) & "#   " & _
                           " And MR_Date <= #" & GT(endDate.Date) & "#   " & _
                           " And LI_Type = 'WeekDayName'   " & _
                           " And LI_Language = " & Lit(Lang) & "  " & _
                           " And WeekDay(MR_Date) = LI_Cde " & _
                           "Group By LI_Context,WeekDay(MR_Date) " & _
                           " Order By WeekDay(MR_Date)"
                Case ChartGroup.MSlot
                    sel1 = "Select LI_Context as XAis,AVG(MR_Value1) as MR_Avg  " & _
                           " From MResult,LanguageItem " & _
                           "Where MR_Type = 1 and " & sShowBGType & _
                           " And MR_UserID = " & Lit(UserID) & "   " & _
                           "And MR_Date >= #" & GT(strDate.Date) & "#    " & _
                           "And MR_Date <= #" & GT(endDate.Date) & "#   " & _
                           " And LI_Type = 'slot'    " & _
                           " And LI_Language = " & Lit(Lang) & "   " & _
                           "And MR_Slot = LI_Cde Group By LI_Context,MR_Slot Order By MR_Slot"
            End Select
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Finds the code(s) whose text in Lang for type LIType equals Context exactly. The table may
    ''' hold zero or several rows, and callers must check Rows.Count before reading one.
    ''' </summary>
    Public Function getCDE(ByVal Lang As String, ByVal LIType As String, ByVal Context As String) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select LI_Cde    from LanguageItem  where LI_Type = " & Lit(LIType) & " " & _
                                 "      and LI_Language = " & Lit(Lang) & " " & _
                                 "      and LI_Context = " & Lit(Context)

            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reverse of getCDE: returns the text(s) for code Cde of type LIType in Lang, which may be
    ''' zero rows.
    ''' </summary>
    Public Function getContext(ByVal Lang As String, ByVal LIType As String, ByVal Cde As Integer) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select LI_Context    from LanguageItem  where LI_Type =   " & Lit(LIType) & " " & _
                                 "      and LI_Language = " & Lit(Lang) & " " & _
                                 "      and LI_Cde = " & Cde

            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same rows, filters and order as getBGData, but without MR_AutoID and the CSng conversion,
    ''' and with MR_MProjCode added for the report.
    ''' </summary>
    Public Function getBGReportData(ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal slot As Short, ByVal Lang As String, ByVal ifAll As Boolean) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select MR_Date,MR_Time,MR_Slot,MR_Value1,LI_Context,MR_Note,MR_MProjCode    " & _
                    "from MResult,LanguageItem  where MR_UserID =     " & Lit(UserID) & " and MR_Type = 1 and " & sShowBGType & " and  LI_Type =  'slot'      and LI_Language =  " & Lit(Lang) & "       and MR_Slot = LI_Cde"

            If Not ifAll Then
                sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= # " & GT(endDate.Date) & "# "
            End If
            If slot <> 0 Then
                sel1 &= " and MR_Slot =" & slot
            End If
            sel1 &= " Order by MR_Date Desc,MR_Time Desc"
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same rows and filters as getBPData, with raw MR_Value1, MR_Value2 and MR_Value3 and
    ''' MR_MProjCode but without MR_AutoID and MR_UserID.
    ''' </summary>
    Public Function getBPReportData(ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal strTime As DateTime, ByVal endTime As DateTime, ByVal ifAllDate As Boolean, ByVal ifAllTime As Boolean) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select MR_Date,MR_Time,MR_Value1,MR_Value2,MR_Value3,MR_Note,MR_MProjCode    " & _
                    "from MResult  where MR_UserID = " & Lit(UserID) & "       and MR_Type = 2 "
            If Not ifAllDate Then
                sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
            End If
            If Not ifAllTime Then
                sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                "  and hour(MR_Time) <= " & endTime.Hour & " "
            End If

            sel1 &= " Order by MR_Date Desc,MR_Time Desc"
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Like getBGChartScatterData but with an ifAll switch for the date window, an optional slot
    ''' filter (0 means all) and a value range check, and it also returns MR_MProjCode for each
    ''' point.
    ''' </summary>
    Public Function getBGChartScatterData1(ByVal GroupStr As ChartGroup, ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal Lang As String, ByVal slot As Short, ByVal ifAll As Boolean) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = ""
            Select Case GroupStr
                Case ChartGroup.MDate
                    sel1 = "Select MR_Date as XAis,MR_Date,MR_Time,MR_Value1, MR_MProjCode  " & _
                           "From MResult Where MR_Type = 1 and " & sShowBGType & _
                           " And MR_UserID = " & Lit(UserID)
                    If Not ifAll Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If slot <> 0 Then
                        sel1 &= " and MR_Slot =" & slot
                    End If
                    ' Keeps only stored values from 20 to 600 inclusive, so 19 and 601 are left
                    ' out and 20 and 600 are kept; the same bounds appear in each case.
                    sel1 &= " and MR_Value1 >= 20 and MR_Value1 <= 600"
                    sel1 &= " Order By MR_Date,MR_Time"

                Case ChartGroup.MTime
                    sel1 = "Select Hour(MR_Time) as XAis,MR_Date,MR_Time,MR_Value1, MR_MProjCode   " & _
                           "From MResult Where MR_Type = 1 and " & sShowBGType & _
                           " And MR_UserID = " & Lit(UserID)
                    If Not ifAll Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If slot <> 0 Then
                        sel1 &= " and MR_Slot =" & slot
                    End If
                    sel1 &= " and MR_Value1 >= 20 and MR_Value1 <= 600"
                    sel1 &= " Order By Hour(MR_Time),MR_Date,MR_Time"
                Case ChartGroup.MWeek
                    sel1 = "Select LI_Context as XAis,MR_Date,MR_Time,MR_Value1, MR_MProjCode   " & _
                           "From MResult,LanguageItem Where MR_Type = 1 and " & sShowBGType & _
                           " And MR_UserID = " & Lit(UserID) & _
                           "   And LI_Type = 'WeekDayName'    And LI_Language = " & Lit(Lang) & "   And WeekDay(MR_Date) = LI_Cde "
                    If Not ifAll Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If slot <> 0 Then
                        sel1 &= " and MR_Slot =" & slot
                    End If
                    sel1 &= " and MR_Value1 >= 20 and MR_Value1 <= 600"
                    sel1 &= " Order By WeekDay(MR_Date),MR_Date,MR_Time"

                Case ChartGroup.MSlot
                    sel1 = "Select LI_Context as XAis,MR_Date,MR_Time,MR_Value1, MR_MProjCode   " & _
                           "From MResult,LanguageItem Where MR_Type = 1 and " & sShowBGType & _
                           " And MR_UserID = " & Lit(UserID) & _
                           "   And LI_Type =  'slot'     And LI_Language = " & Lit(Lang) & "   And MR_Slot = LI_Cde "
                    If Not ifAll Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If slot <> 0 Then
                        sel1 &= " and MR_Slot =" & slot
                    End If
                    sel1 &= " and MR_Value1 >= 20 and MR_Value1 <= 600"
                    sel1 &= " Order By MR_Slot,MR_Date,MR_Time"

            End Select
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Computes the per-group averages in code instead of with SQL AVG, so that every value first
    ''' goes through chFormValue_BG with the flag getRoundStatus gives for its MR_MProjCode. The
    ''' result has a String XAis column and a Single MR_Avg column.
    ''' </summary>
    Public Function getBGChartScatterAVGData1(ByVal GroupStr As ChartGroup, ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal Lang As String, ByVal slot As Short, ByVal ifAll As Boolean) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim vAVG As New List(Of List(Of Single))
            Dim vXis As New List(Of String)
            Dim ToStr As String = ""
            Dim sCndStr As String = ""
            Dim sGroupStr As String = ""
            Dim rdata As New DataTable
            Dim rrow As DataRow = rdata.NewRow
            Dim rcol As DataColumn
            rcol = New DataColumn
            rcol.DataType = Type.GetType("System.String")
            rcol.ColumnName = "XAis"
            rdata.Columns.Add(rcol)
            rcol = New DataColumn
            rcol.DataType = Type.GetType("System.Single")
            rcol.ColumnName = "MR_Avg"
            rdata.Columns.Add(rcol)
            ' Each case sets only the SELECT with its join conditions in sCndStr and the ORDER BY
            ' in sGroupStr; the shared filters are appended to sCndStr afterwards so they stay
            ' before the ORDER BY.
            Select Case GroupStr
                Case ChartGroup.MDate
                    sCndStr = "Select MR_Date as XAis, MR_Value1, MR_MProjCode  " & _
                           "From MResult Where MR_Type = 1 and " & sShowBGType & _
                           " And MR_UserID = " & Lit(UserID)
                    sGroupStr = " Order By MR_Date "
                Case ChartGroup.MTime
                    sCndStr = "Select Hour(MR_Time) as XAis, MR_Value1, MR_MProjCode  " & _
                           "From MResult Where MR_Type = 1 and " & sShowBGType & _
                           " And MR_UserID = " & Lit(UserID)
                    sGroupStr = " Order By Hour(MR_Time)"
                Case ChartGroup.MWeek
                    sCndStr = "Select LI_Context as XAis,MR_Value1, MR_MProjCode   " & _
                           "From MResult,LanguageItem Where MR_Type = 1 and " & sShowBGType & _
                           " And MR_UserID = " & Lit(UserID) & _
                           "   And LI_Type = 'WeekDayName'    And LI_Language = " & Lit(Lang) & "   And WeekDay(MR_Date) = LI_Cde "
                    sGroupStr = " Order By WeekDay(MR_Date)"
                Case ChartGroup.MSlot
                    sCndStr = "Select LI_Context as XAis,MR_Value1, MR_MProjCode  " & _
                           "From MResult,LanguageItem Where MR_Type = 1 and " & sShowBGType & _
                           " And MR_UserID = " & Lit(UserID) & _
                           "   And LI_Type =  'slot'     And LI_Language = " & Lit(Lang) & "   And MR_Slot = LI_Cde "
                    sGroupStr = " Order By MR_Slot"
            End Select
            ' Date, slot and range filters are shared by all four groupings. With ifAll True the
            ' dates are ignored, and slot 0 adds no filter.
            If Not ifAll Then
                sCndStr = sCndStr & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
            End If
            If slot <> 0 Then
                sCndStr &= " and MR_Slot =" & slot
            End If
            sCndStr &= " and MR_Value1 >= 20 and MR_Value1 <= 600"
            ' The ORDER BY is what makes equal XAis values arrive in consecutive rows, which the
            ' loop below depends on.
            retData = db.GetDataTable(sCndStr + sGroupStr)
            Dim blFirst As Boolean = True
            Dim index2 As Integer = 0
            ' Walks the rows once, starting a new group whenever XAis differs from the previous
            ' row. For example, keys A, A, B give vXis = [A, B] and vAVG = [[a1, a2], [b1]]. With
            ' no rows the loop does nothing and an empty table with both columns is returned.
            For Each objRow As DataRow In retData.Rows
                If blFirst Then
                    ToStr = objRow("XAis").ToString
                    vXis.Add(ToStr)
                    vAVG.Add(New List(Of Single))
                    vAVG(0).Add(chFormValue_BG(Convert.ToSingle(objRow("MR_Value1")), getRoundStatus(objRow("MR_MProjCode").ToString)))
                Else
                    ' XAis is compared as text, so for MDate the key is the date's string form and
                    ' for MTime the hour number as text.
                    If ToStr = objRow("XAis").ToString Then
                        vAVG(index2).Add(chFormValue_BG(Convert.ToSingle(objRow("MR_Value1")), getRoundStatus(objRow("MR_MProjCode").ToString)))
                    Else
                        ' index2 always names the last list in vAVG, because a new list is added
                        ' at the same moment it is incremented.
                        index2 = index2 + 1
                        ToStr = objRow("XAis").ToString
                        vXis.Add(ToStr)
                        vAVG.Add(New List(Of Single))
                        vAVG(index2).Add(chFormValue_BG(Convert.ToSingle(objRow("MR_Value1")), getRoundStatus(objRow("MR_MProjCode").ToString)))
                    End If
                End If
                blFirst = False
            Next
            Dim Si As Integer
            ' vXis and vAVG grow together, so index Si points to a label and its list of values
            ' for the same group.
            For Si = 0 To vXis.Count - 1
                rrow = rdata.NewRow
                rrow("XAis") = vXis(Si)
                ' Every list holds at least one value, because a list is only created together
                ' with its first value.
                rrow("MR_Avg") = calStatistics(vAVG(Si)).AVG
                rdata.Rows.Add(rrow)
            Next
            Return rdata

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the UserID's MR_Type 2 readings with XAis set for MDate, MTime or MWeek, filtered by
    ''' the optional date and hour ranges and ordered so equal XAis values are adjacent. MSlot has
    ''' no case here.
    ''' </summary>
    Public Function getBPChartScatterData1(ByVal GroupStr As ChartGroup, ByVal Lang As String, ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal strTime As DateTime, ByVal endTime As DateTime, ByVal ifAllDate As Boolean, ByVal ifAllTime As Boolean) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = ""

            Select Case GroupStr
                Case ChartGroup.MDate
                    sel1 = "select MR_Date as XAis,MR_Date,MR_Time,MR_Value1,MR_Value2,MR_MProjCode    " & _
                            "from MResult  where MR_UserID = " & Lit(UserID) & "       and MR_Type = 2 "
                    If Not ifAllDate Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                        "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
                    sel1 &= " Order By MR_Date,MR_Time"

                Case ChartGroup.MTime
                    sel1 = "select Hour(MR_Time) as XAis,MR_Date,MR_Time,MR_Value1,MR_Value2,MR_MProjCode    " & _
                            "from MResult  where MR_UserID = " & Lit(UserID) & "       and MR_Type = 2 "
                    If Not ifAllDate Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                        "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
                    sel1 &= " Order By Hour(MR_Time),MR_Date,MR_Time"

                Case ChartGroup.MWeek
                    sel1 = "select LI_Context as XAis,MR_Date,MR_Time,MR_Value1,MR_Value2,MR_MProjCode    " & _
                            "from MResult,LanguageItem  where MR_UserID = " & Lit(UserID) & "   And MR_Type = 2" & _
                            "    And LI_Type = 'WeekDayName'    And LI_Language = " & Lit(Lang) & "   " & _
                            "And WeekDay(MR_Date) = LI_Cde "
                    If Not ifAllDate Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                        "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
                    sel1 &= " Order By WeekDay(MR_Date),MR_Date,MR_Time"

            End Select
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns one row per group with MR_Avg averaging MR_Value1 and MR_Avg2 averaging MR_Value2,
    ''' both computed with SQL AVG, using the same filters as getBPChartScatterData1.
    ''' </summary>
    Public Function getBPChartScatterAVGData1(ByVal GroupStr As ChartGroup, ByVal Lang As String, ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal strTime As DateTime, ByVal endTime As DateTime, ByVal ifAllDate As Boolean, ByVal ifAllTime As Boolean) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = ""

            Select Case GroupStr
                Case ChartGroup.MDate
                    sel1 = "select MR_Date as XAis,AVG(MR_Value1) as MR_Avg ,AVG(MR_Value2) as MR_Avg2   from MResult  " & _
                    "where MR_UserID = " & Lit(UserID) & "  " & _
                    "     and MR_Type = 2 "
                    If Not ifAllDate Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                        "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
                    sel1 &= " Group By MR_Date  Order By MR_Date "

                Case ChartGroup.MTime
                    sel1 = "select Hour(MR_Time) as XAis,AVG(MR_Value1) as MR_Avg,AVG(MR_Value2) as MR_Avg2    from MResult  " & _
                    "where MR_UserID = " & Lit(UserID) & "  " & _
                    "     and MR_Type = 2 "
                    If Not ifAllDate Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                        "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
                    sel1 &= " Group By Hour(MR_Time)  Order By Hour(MR_Time) "


                Case ChartGroup.MWeek
                    sel1 = "select LI_Context as XAis,AVG(MR_Value1) as MR_Avg,AVG(MR_Value2) as MR_Avg2    from MResult,LanguageItem  " & _
                            "where MR_UserID = " & Lit(UserID) & "   And MR_Type = 2" & _
                            "    And LI_Type = 'WeekDayName'    And LI_Language = " & Lit(Lang) & "   " & _
                            "And WeekDay(MR_Date) = LI_Cde "
                    If Not ifAllDate Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                        "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
                    sel1 &= " Group By LI_Context,WeekDay(MR_Date)  Order By WeekDay(MR_Date)"
            End Select
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Thermo counterpart of getBPChartScatterData1: rows whose MR_Type is 60 or 61 with only
    ''' MR_Value1, for MDate, MTime or MWeek.
    ''' </summary>
    Public Function getThermoChartScatterData1(ByVal GroupStr As ChartGroup, ByVal Lang As String, ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal strTime As DateTime, ByVal endTime As DateTime, ByVal ifAllDate As Boolean, ByVal ifAllTime As Boolean) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = ""

            Select Case GroupStr
                Case ChartGroup.MDate
                    sel1 = "select MR_Date as XAis,MR_Date,MR_Time,MR_Value1   from MResult  " & _
                    "where MR_UserID = " & Lit(UserID) & "       and (MR_Type = 60 or  MR_Type = 61) "
                    If Not ifAllDate Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                        "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
                    sel1 &= " Order By MR_Date,MR_Time"


                Case ChartGroup.MTime
                    sel1 = "select Hour(MR_Time) as XAis,MR_Date,MR_Time,MR_Value1    from MResult  " & _
                    "where MR_UserID = " & Lit(UserID) & "       and (MR_Type = 60  or MR_Type = 61) "
                    If Not ifAllDate Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                        "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
                    sel1 &= " Order By Hour(MR_Time),MR_Date,MR_Time"
                Case ChartGroup.MWeek
                    sel1 = "select LI_Context as XAis,MR_Date,MR_Time,MR_Value1    from MResult,LanguageItem  where MR_UserID = " & Lit(UserID) & _
                            "   And (MR_Type = 60  or MR_Type = 61)   " & _
                            " And LI_Type = 'WeekDayName'    And LI_Language = " & Lit(Lang) & "   " & _
                            "And WeekDay(MR_Date) = LI_Cde "
                    If Not ifAllDate Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                        "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
                    sel1 &= " Order By WeekDay(MR_Date),MR_Date,MR_Time"

            End Select
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Per-group SQL averages of MR_Value1 over MR_Type 60 and 61 rows; MR_Avg is the only value
    ''' column.
    ''' </summary>
    Public Function getThermoChartScatterAVGData1(ByVal GroupStr As ChartGroup, ByVal Lang As String, ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal strTime As DateTime, ByVal endTime As DateTime, ByVal ifAllDate As Boolean, ByVal ifAllTime As Boolean) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = ""
            Select Case GroupStr
                Case ChartGroup.MDate
                    sel1 = "select MR_Date as XAis,AVG(MR_Value1) as MR_Avg    from MResult  " & _
                    "where MR_UserID = " & Lit(UserID) & "       and (MR_Type = 60 or MR_Type = 61) "

                    If Not ifAllDate Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                        "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
                    sel1 &= " Group By MR_Date  Order By MR_Date "


                Case ChartGroup.MTime
                    sel1 = "select Hour(MR_Time) as XAis,AVG(MR_Value1) as MR_Avg    from MResult  " & _
                    "where MR_UserID = " & Lit(UserID) & "       and (MR_Type = 60  or MR_Type = 61)  "

                    If Not ifAllDate Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                        "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
                    sel1 &= " Group By Hour(MR_Time)  Order By Hour(MR_Time) "

                Case ChartGroup.MWeek
                    sel1 = "select LI_Context as XAis,AVG(MR_Value1) as MR_Avg    from MResult,LanguageItem " & _
                    " where MR_UserID = " & Lit(UserID) & "   And (MR_Type = 60  or MR_Type = 61)    And LI_Type = 'WeekDayName'   " & _
                    " And LI_Language = " & Lit(Lang) & "   And WeekDay(MR_Date) = LI_Cde "
                    If Not ifAllDate Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                        "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
                    sel1 &= " Group By LI_Context,WeekDay(MR_Date)  Order By WeekDay(MR_Date)"
            End Select
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads the target columns stored in the UserProfile row for the given id; zero rows if no
    ''' profile has it. The parameter shadows the UserID field.
    ''' </summary>
    Public Function getTarget(ByVal UserID As String) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select UP_TargetU,UP_TargetU1,UP_TargetL,UP_TargetL1,UP_Sys_TargetU,UP_Sys_TargetL,UP_Dia_TargetU,UP_Dia_TargetL ,UP_ThermoTargetU,UP_ThermoTargetL   " & _
            " from UserProfile  where UP_UserID = " & Lit(UserID)
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the whole UserProfile row for the given id via select *, so the column set follows
    ''' the table definition.
    ''' </summary>
    Public Function getUserDataTable(ByVal UserID As String) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select *    from UserProfile  where UP_UserID = " & Lit(UserID)
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds a single-row table of count, average, maximum, minimum and standard deviation for the
    ''' UserID's MR_Type 1 readings. The figures are computed in code over values passed through
    ''' chFormValue_BG rather than with SQL aggregates, so they match the chart averages from
    ''' getBGChartScatterAVGData1.
    ''' </summary>
    Public Function getBGReportSTData(ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal slot As Short, ByVal ifAll As Boolean, ByVal T1 As Integer, ByVal T2 As Integer) As DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim vAVG As New List(Of Single)
            Dim retStr As String = ""

            Dim dataAVG As DataTable
            Dim data As DataTable
            Dim statRow As DataRow
            Dim statCol As DataColumn
            '統計有效數值
            data = New DataTable
            statRow = data.NewRow
            '有效筆數
            statCol = New DataColumn
            statCol.DataType = Type.GetType("System.Single")
            statCol.ColumnName = "VCOU"
            data.Columns.Add(statCol)
            '平均
            statCol = New DataColumn
            statCol.DataType = Type.GetType("System.Single")
            statCol.ColumnName = "VAvg"
            data.Columns.Add(statCol)
            '最大
            statCol = New DataColumn
            statCol.DataType = Type.GetType("System.Single")
            statCol.ColumnName = "VMAX"
            data.Columns.Add(statCol)
            '最小
            statCol = New DataColumn
            statCol.DataType = Type.GetType("System.Single")
            statCol.ColumnName = "VMIN"
            data.Columns.Add(statCol)
            '標準差
            statCol = New DataColumn
            statCol.DataType = Type.GetType("System.Single")
            statCol.ColumnName = "VSD"
            data.Columns.Add(statCol)

            ' IIF replaces a null MR_Value1 with 0 in the selected column; the range filter added
            ' below uses the stored value.
            retStr = "select IIF(IsNull(MR_Value1),0,MR_Value1) as MR_Value1, MR_MProjCode from MResult where MR_UserID=" & Lit(UserID) & " and MR_Type=1 and " & sShowBGType
            If Not ifAll Then
                retStr = retStr & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
            End If
            If slot <> 0 Then
                retStr &= " and MR_Slot =" & slot
            End If
            ' Same threshold rules as getThermoReportSTData but with Integer bounds: T1 alone
            ' keeps values above T1, T2 alone keeps values below T2, and both keep values from T2
            ' up to T1 inclusive.
            If T1 <> 0 And T2 = 0 Then
                retStr = retStr & " and MR_Value1 > " & T1
            ElseIf T1 = 0 And T2 <> 0 Then
                retStr = retStr & " and MR_Value1 < " & T2
            ElseIf T1 <> 0 And T2 <> 0 Then
                retStr = retStr & " and MR_Value1 <= " & T1 & " and MR_Value1 >= " & T2
            End If
            ' The 20 to 600 range is applied after the thresholds, so a threshold outside that
            ' range cannot bring such values back.
            retStr &= " and MR_Value1 >= 20 and MR_Value1 <= 600"
            dataAVG = db.GetDataTable(retStr)
            ' MR_MProjCode is read with ToString, so a null code becomes "" before it reaches
            ' getRoundStatus.
            For Each objRow As DataRow In dataAVG.Rows
                vAVG.Add(chFormValue_BG(Convert.ToSingle(objRow("MR_Value1")), getRoundStatus(objRow("MR_MProjCode").ToString)))
            Next

            statRow = data.NewRow
            ' calStatistics receives the converted values, and its Count, AVG, MAX, MIN and STD
            ' fill the five columns of the single row.
            Dim s As Statistics = calStatistics(vAVG)
            statRow("VCOU") = s.Count
            ' Round4To5 is applied only to the average and the standard deviation; maximum and
            ' minimum are stored as calStatistics returns them.
            statRow("VAvg") = Round4To5(s.AVG)
            statRow("VMAX") = s.MAX
            statRow("VMIN") = s.MIN
            statRow("VSD") = Round4To5(s.STD)
            data.Rows.Add(statRow)

            Return data

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns a single row of SQL aggregates over one MR_Type 2 value column chosen by QType,
    ''' after the date and hour filters. On an empty match IIF turns the null aggregates into 0 and
    ''' VCOU is 0.
    ''' </summary>
    Public Function getBPReportSTData(ByVal strDate As DateTime, ByVal endDate As DateTime, ByVal strTime As DateTime, ByVal endTime As DateTime, ByVal ifAllDate As Boolean, ByVal ifAllTime As Boolean, ByVal T1 As Integer, ByVal T2 As Integer, ByVal QType As Short) As DataTable
        Dim retData As New DataTable

        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = ""
            ' QType 1, 2 and 3 choose MR_Value1, MR_Value2 and MR_Value3. Any other QType leaves
            ' sel1 as "", which is passed on as the query text.
            Select Case QType
                Case 1
                    sel1 = "select count(*) as VCOU, " & _
                                 "       IIF(IsNull(Avg(MR_Value1)),0,Avg(MR_Value1)) as VAVG, " & _
                                 "       IIF(IsNull(Max(MR_Value1)),0,Max(MR_Value1)) as VMAX, " & _
                                 "       IIF(IsNull(Min(MR_Value1)),0,Min(MR_Value1)) as VMIN, " & _
                                 "       IIF(IsNull(StDev(MR_Value1)),0,StDev(MR_Value1)) as VSD " & _
                                 "   from MResult  where MR_UserID = " & Lit(UserID) & " " & _
                                 "      and MR_Type = 2 "
                    If Not ifAllDate Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                        "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
                    ' Thresholds filter MR_Value1 with the same rules as elsewhere: T1 alone is a
                    ' strict lower bound, T2 alone a strict upper bound, and both give the
                    ' inclusive range from T2 to T1.
                    If T1 <> 0 And T2 = 0 Then
                        sel1 = sel1 & " and MR_Value1 > " & T1
                    ElseIf T1 = 0 And T2 <> 0 Then
                        sel1 = sel1 & " and MR_Value1 < " & T2
                    ElseIf T1 <> 0 And T2 <> 0 Then
                        sel1 = sel1 & " and MR_Value1 <= " & T1 & " and MR_Value1 >= " & T2
                    End If
                Case 2
                    sel1 = "select count(*) as VCOU, " & _
                                  "       IIF(IsNull(Avg(MR_Value2)),0,Avg(MR_Value2)) as VAVG, " & _
                                  "       IIF(IsNull(Max(MR_Value2)),0,Max(MR_Value2)) as VMAX, " & _
                                  "       IIF(IsNull(Min(MR_Value2)),0,Min(MR_Value2)) as VMIN, " & _
                                  "       IIF(IsNull(StDev(MR_Value2)),0,StDev(MR_Value2)) as VSD " & _
                                  "   from MResult  where MR_UserID = " & Lit(UserID) & " " & _
                                  "      and MR_Type = 2 "
                    If Not ifAllDate Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                        "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
                    If T1 <> 0 And T2 = 0 Then
                        sel1 = sel1 & " and MR_Value2 > " & T1
                    ElseIf T1 = 0 And T2 <> 0 Then
                        sel1 = sel1 & " and MR_Value2 < " & T2
                    ElseIf T1 <> 0 And T2 <> 0 Then
                        sel1 = sel1 & " and MR_Value2 <= " & T1 & " and MR_Value2 >= " & T2
                    End If
                ' QType 3 applies no T1 or T2 threshold, so both arguments have no effect for
                ' MR_Value3.
                Case 3
                    sel1 = "select count(*) as VCOU, " & _
                                  "       IIF(IsNull(Avg(MR_Value3)),0,Avg(MR_Value3)) as VAVG, " & _
                                  "       IIF(IsNull(Max(MR_Value3)),0,Max(MR_Value3)) as VMAX, " & _
                                  "       IIF(IsNull(Min(MR_Value3)),0,Min(MR_Value3)) as VMIN, " & _
                                  "       IIF(IsNull(StDev(MR_Value3)),0,StDev(MR_Value3)) as VSD " & _
                                  "   from MResult  where MR_UserID = " & Lit(UserID) & " " & _
                                  "      and MR_Type = 2 "
                    If Not ifAllDate Then
                        sel1 = sel1 & " and MR_Date >= #" & GT(strDate.Date) & "#  and MR_Date <= #" & GT(endDate.Date) & "# "
                    End If
                    If Not ifAllTime Then
                        sel1 = sel1 & " and hour(MR_Time) >= " & strTime.Hour & _
                        "  and hour(MR_Time) <= " & endTime.Hour & " "
                    End If
            End Select

            retData = db.GetDataTable(sel1)

            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reports whether MResult already holds a row with the same user, date, time and values, so a
    ''' caller can skip duplicate inserts. Any error is shown and reported as False, which a caller
    ''' would read as "not a duplicate".
    ''' </summary>
    Function ifExist(ByVal ValCount As Integer, ByVal Para As OleDbParameterCollection) As Boolean

        Try
            Dim db As New DBAccess_OleDB(DataDb)
            Dim SchedCmd As String = "Select Count(*) " & _
                                     "  From MResult " & _
                                     " Where MR_UserID = @MR_UserID " & _
                                     "   And MR_Date = @MR_Date " & _
                                     "   And MR_Time = @MR_Time " & _
                                     "   And MR_Value1 = @MR_Value1 "
            ' ValCount 1 compares MR_Value1 only, 2 adds MR_Value2, and 3 or more adds MR_Value3
            ' as well.
            If ValCount > 1 Then
                SchedCmd &= "   And MR_Value2 = @MR_Value2 "
            End If
            If ValCount > 2 Then
                SchedCmd &= "   And MR_Value3 = @MR_Value3 "
            End If

            ' OLE DB binds by position, so Para must hold @MR_UserID, @MR_Date, @MR_Time,
            ' @MR_Value1 and then, as needed, @MR_Value2 and @MR_Value3 in that order.
            Dim MRdr As OleDbDataReader = db.ExecuteCmdPar(SchedCmd, Para)
            Dim MRCou As Short = 0
            If MRdr.Read Then
                MRCou = Convert.ToInt16(MRdr.GetValue(0))
            End If
            MRdr.Close()
            ' Any count above zero counts as existing, so two identical stored rows still give
            ' True.
            If MRCou > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("aaa" & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Checks whether any profile already uses the trimmed name. A Nothing argument throws on Trim,
    ''' and the catch then shows the message and returns False.
    ''' </summary>
    Public Function ifUserNameExist(ByVal username As String) As Boolean
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim SchedCmd As String = "Select Count(*) " & _
                                     "  From UserProfile " & _
                                     " Where UP_Name = @UP_Name"
            Dim SchedPara As New OleDbCommand
            ' The name is trimmed before comparison, so " ab " and "ab" are treated as the same
            ' name.
            SchedPara.Parameters.AddWithValue("@UP_Name", username.Trim)

            Dim MRdr As OleDbDataReader = db.ExecuteCmdPar(SchedCmd, SchedPara.Parameters)
            Dim MRCou As Short = 0
            If MRdr.Read Then
                MRCou = Convert.ToInt16(MRdr.GetValue(0))
            End If
            If MRCou > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("check user name error: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Used when a profile is edited: returns False if the name already belongs to the profile with
    ''' this UP_AutoID, so keeping one's own name is allowed; otherwise returns whether any other
    ''' profile has it.
    ''' </summary>
    Public Function ifUserNameExist2(ByVal userautoid As Integer, ByVal username As String) As Boolean
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim SchedCmd As String = "Select Count(*) " & _
                                     "  From UserProfile " & _
                                     " Where UP_Name = @UP_Name and UP_AutoID=" & userautoid & ""
            Dim SchedPara As New OleDbCommand
            SchedPara.Parameters.AddWithValue("@UP_Name", username.Trim)

            Dim MRdr As OleDbDataReader = db.ExecuteCmdPar(SchedCmd, SchedPara.Parameters)
            Dim MRCou As Short = 0
            If MRdr.Read Then
                MRCou = Convert.ToInt16(MRdr.GetValue(0))
            End If
            ' For example, editing profile 5 while keeping its name finds a match here and returns
            ' False; renaming it to a name held by profile 7 finds no match here, so
            ' ifUserNameExist decides and returns True.
            If MRCou > 0 Then
                Return False
            Else
                If ifUserNameExist(username.Trim) Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("check edit user error: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reports whether a profile with the trimmed id exists. While UserProfile is empty
    ''' ifFirstLogin is True and the method returns False without running its own query.
    ''' </summary>
    Function ifUserIDExist(ByVal userid As String) As Boolean
        If Not ifFirstLogin() Then
            Try
                Dim db As New DBAccess_OleDB(DataDb)
                Dim SchedCmd As String = "Select Count(*) " & _
                                         "  From UserProfile " & _
                                         " Where UP_UserID = @UP_UserID"
                Dim SchedPara As New OleDbCommand
                SchedPara.Parameters.AddWithValue("@UP_UserID", userid.Trim)

                Dim MRdr As OleDbDataReader = db.ExecuteCmdPar(SchedCmd, SchedPara.Parameters)
                Dim MRCou As Short = 0
                If MRdr.Read Then
                    MRCou = Convert.ToInt16(MRdr.GetValue(0))
                End If
                If MRCou > 0 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                MessageBox.Show("aaa" & ex.Message)
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True only when UserProfile has no rows. An error returns False, which callers read
    ''' as "not the first login".
    ''' </summary>
    Public Function ifFirstLogin() As Boolean
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim SchedCmd As String = "Select Count(*) " & _
                                     "  From UserProfile "

            Dim MRdr As OleDbDataReader = db.ExecuteCmdPar(SchedCmd)
            Dim intCount As Integer = 0
            If MRdr.Read Then
                intCount = Convert.ToInt32(MRdr.GetValue(0))
            End If
            If intCount > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show("aaa" & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Counts UserProfile rows and returns the count as a Short.
    ''' </summary>
    Public Function getUserNum() As Short
        Try
            Dim db As New DBAccess_OleDB(DataDb)
            ' ClearConnect runs on a first instance, and the query then runs on a newly created
            ' second instance.
            db.ClearConnect()
            db = New DBAccess_OleDB(DataDb)

            Dim SchedCmd As String = "Select Count(*) " & _
                                     "  From UserProfile "

            Dim MRdr As OleDbDataReader = db.ExecuteCmdPar(SchedCmd)
            Dim MRCou As Short = 0
            If MRdr.Read Then
                MRCou = Convert.ToInt16(MRdr.GetValue(0))
            End If
            Return MRCou
        Catch ex As Exception
            MessageBox.Show("aaa" & ex.Message)
            ' Nothing converts to 0 for a Short, so an error looks the same to callers as an empty
            ' table.
            Return Nothing
        End Try
    End Function


    Public Function AddResult(ByVal Para As OleDbParameterCollection) As Integer
        Try

            Dim db As New DBAccess_OleDB(DataDb)

            Dim InsertStr As String = "Insert into MResult " & _
                                      "        (MR_UserID,MR_Date,MR_Time,MR_Slot,MR_Type,MR_Value1,MR_Value2,MR_Value3,MR_BGType,MR_Note,MR_UploadDate,MR_MProjCode) " & _
                                      "values (@MR_UserID,@MR_Date,@MR_Time,@MR_Slot,@MR_Type,@MR_Value1,@MR_Value2,@MR_Value3,@MR_BGType,@MR_Note,@MR_Now,@MR_MProjCode ) "
            Return db.ExecuteCmd(InsertStr, Para)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Inserts a UserProfile row from 25 positional parameters. The thermo targets come last here,
    ''' so the collection must follow this VALUES order and not the order EditUser expects.
    ''' </summary>
    Public Function AddUser(ByVal Para As OleDbParameterCollection) As Integer
        Try

            Dim db As New DBAccess_OleDB(DataDb)

            Dim InsertStr As String = "Insert into UserProfile " & _
                                      "        (UP_UserID,UP_Name,UP_Birthdat,UP_Sex,UP_Height,UP_Height1,UP_Height2,UP_Weight,UP_TargetU,UP_TargetU1,UP_TargetL,UP_TargetL1,UP_Time1,UP_Time2,UP_Time3,UP_Time4,UP_Time5,UP_Time6,UP_Time7,UP_Sys_TargetU,UP_Sys_TargetL,UP_Dia_TargetU,UP_Dia_TargetL,UP_ThermoTargetU,UP_ThermoTargetL)  " & _
                                      "values (@UP_UserID,@UP_Name,@UP_Birthdat,@UP_Sex,@UP_Height,@UP_Height1,@UP_Height2,@UP_Weight,@UP_TargetU,@UP_TargetU1,@UP_TargetL,@UP_TargetL1,@UP_Time1,@UP_Time2,@UP_Time3,@UP_Time4,@UP_Time5,@UP_Time6,@UP_Time7 ,@UP_Sys_TargetU,@UP_Sys_TargetL,@UP_Dia_TargetU,@UP_Dia_TargetL,@UP_ThermoTargetU,@UP_ThermoTargetL) "
            Return db.ExecuteCmd(InsertStr, Para)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function

    Public Function EditUser(ByVal Para As OleDbParameterCollection) As Integer
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim UpdateStr As String = "Update UserProfile  " & _
                                      "  Set UP_UserID   = @UP_UserID, " & _
                                      "       UP_Name     = @UP_Name, " & _
                                      "       UP_Birthdat = @UP_Birthdat, " & _
                                      "       UP_Sex      = @UP_Sex, " & _
                                      "       UP_Height   = @UP_Height, " & _
                                      "       UP_Height1   = @UP_Height1, " & _
                                      "       UP_Height2   = @UP_Height2, " & _
                                      "       UP_Weight   = @UP_Weight, " & _
                                      "       UP_TargetU  = @UP_TargetU, " & _
                                      "       UP_TargetU1  = @UP_TargetU1, " & _
                                      "       UP_TargetL  = @UP_TargetL, " & _
                                      "       UP_TargetL1  = @UP_TargetL1, " & _
                                      "       UP_ThermoTargetU  = @UP_ThermoTargetU, " & _
                                      "       UP_ThermoTargetL  = @UP_ThermoTargetL, " & _
                                      "       UP_Time1    = @UP_Time1, " & _
                                      "       UP_Time2    = @UP_Time2, " & _
                                      "       UP_Time3    = @UP_Time3, " & _
                                      "       UP_Time4    = @UP_Time4, " & _
                                      "       UP_Time5    = @UP_Time5, " & _
                                      "       UP_Time6    = @UP_Time6, " & _
                                      "       UP_Time7    = @UP_Time7, " & _
                                      "       UP_Sys_TargetU = @UP_Sys_TargetU, " & _
                                      "       UP_Sys_TargetL = @UP_Sys_TargetL, " & _
                                      "       UP_Dia_TargetU = @UP_Dia_TargetU, " & _
                                      "       UP_Dia_TargetL = @UP_Dia_TargetL  " & _
                                      "Where UP_AutoID   = @UP_AutoID "
            Return db.ExecuteCmd(UpdateStr, Para)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns every profile's UP_UserID, sorted by UP_Name rather than by id, so row n lines up
    ''' with row n of getUserName.
    ''' </summary>
    Public Function getUserID() As DataTable
        Dim retData As New DataTable
        Try
            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select UP_UserID from UserProfile "
            sel1 &= " order by UP_Name"

            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the id of the first profile found with exactly this name.
    ''' </summary>
    Public Function getUserID(ByVal UserName As String) As String
        Dim retData As New DataTable
        Try
            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select UP_UserID from UserProfile where UP_Name =" & Lit(UserName)

            retData = db.GetDataTable(sel1)
            ' With no matching name Rows(0) throws, and the catch shows the message and returns
            ' "". A null UP_UserID becomes "" through Convert.ToString.
            Return Convert.ToString(retData.Rows(0)("UP_UserID"))

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns every profile name in name order, matching the order of the parameterless getUserID.
    ''' </summary>
    Public Function getUserName() As DataTable
        Dim retData As New DataTable
        Try
            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select UP_Name from UserProfile "
            sel1 &= " order by UP_Name"

            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    Public Function AddUserSystemSet(ByVal Para As OleDbParameterCollection) As Integer
        Try

            Dim db As New DBAccess_OleDB(DataDb)

            Dim InsertStr As String = "Insert into UserSystemSet " & _
                                      "(US_UserID,US_Lang,US_BGUnit,US_Meter,US_UserNo,US_COM,US_BPUnit,US_HeightUnit,US_WeightUnit,US_ThermoUnit) " & _
                                      "values (@US_UserID,@US_Lang,@US_BGUnit,@US_Meter,@US_UserNo,@US_COM,@US_BPUnit,@US_HeightUnit,@US_WeightUnit,@US_ThermoUnit) "
            Return db.ExecuteCmd(InsertStr, Para)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function

    Public Function EditUserSystemSet(ByVal Para As OleDbParameterCollection) As Integer
        Try

            Dim db As New DBAccess_OleDB(DataDb)

            ' Binding is positional, so the placeholder named @US_EARUnit fills US_ThermoUnit from
            ' the eighth entry of Para. The full order is UserID, Lang, BGUnit, Meter, UserNo,
            ' COM, BPUnit, ThermoUnit, HeightUnit, WeightUnit, then AutoID for the WHERE.
            Dim UpdateStr As String = "Update UserSystemSet  " & _
                                      "  Set US_UserID   = @US_UserID, " & _
                                      "       US_Lang     = @US_Lang, " & _
                                      "       US_BGUnit   = @US_BGUnit, " & _
                                      "       US_Meter    = @US_Meter, " & _
                                      "       US_UserNo    = @US_UserNo, " & _
                                      "       US_COM      = @US_COM, " & _
                                      "       US_BPUnit   = @US_BPUnit, " & _
                                      "       US_ThermoUnit   = @US_EARUnit, " & _
                                      "       US_HeightUnit  = @US_HeightUnit, " & _
                                      "       US_WeightUnit  = @US_WeightUnit  " & _
                                      "Where US_AutoID   = @US_AutoID "
            Return db.ExecuteCmd(UpdateStr, Para)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function

    Public Function EditUSSMeter(ByVal Para As OleDbParameterCollection) As Integer
        Try

            Dim db As New DBAccess_OleDB(DataDb)

            Dim UpdateStr As String = "Update UserSystemSet " & _
                                       "Set  US_Meter    = @US_Meter,  " & _
                                       " US_COM      = @US_COM,  " & _
                                       " US_UserNo      = @US_UserNo   " & _
                                       "Where US_UserID   = @US_UserID "
            Return db.ExecuteCmd(UpdateStr, Para)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Joins the user's UserSystemSet rows to MeterInfo on the chosen meter and returns both the
    ''' user's own number (US_UserNo) and the meter's UserNo, so callers can compare them.
    ''' </summary>
    Public Function GetUserNo(ByVal UserID As String) As DataTable
        Dim retData As New DataTable
        Try

            'MeterInfo
            'UserSystemSet
            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select US_UserNo, UserNo, US_Meter   " & _
            " from MeterInfo A,UserSystemSet B  where US_UserID = " & Lit(UserID) & " and A.OrderNo=B.US_Meter"
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns the user's whole UserSystemSet row via select *; zero rows when the user has no
    ''' settings.
    ''' </summary>
    Public Function getUserSystemSetTable(ByVal UserID As String) As DataTable
        Dim retData As New DataTable
        Try

            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select *    from UserSystemSet  where US_UserID = " & Lit(UserID)
            retData = db.GetDataTable(sel1)
            Return retData

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Formats a date as year/month/day without zero padding, for the #...# literals in the
    ''' queries; for example month 3 and day 5 give a string ending in "/3/5". Year-first order
    ''' keeps the literal independent of the machine's date format.
    ''' </summary>
    Public Function GT(ByVal dDate As DateTime) As String
        Return dDate.Year.ToString + "/" + dDate.Month.ToString + "/" + dDate.Day.ToString
    End Function

    ''' <summary>
    ''' Wraps a string in single quotes and doubles any quote inside, so ab'c becomes 'ab''c';
    ''' Nothing becomes ''. Every text value built into query strings goes through here.
    ''' </summary>
    Private Function Lit(ByVal value As String) As String
        Return "'" & If(value, "").Replace("'", "''") & "'"
    End Function
    ''' <summary>
    ''' Returns UP_RemotePath from the LiveUpdate row with the lowest UP_AutoID. An empty table
    ''' makes Rows(0) throw, and the catch shows the message and returns Nothing; a null path
    ''' becomes "".
    ''' </summary>
    Public Function GetLiveUpdateRemotePath() As String
        Dim retData As New DataTable
        Try
            Dim db As New DBAccess_OleDB(DataDb)
            Dim sel1 As String = "select UP_RemotePath from LiveUpdate "
            sel1 &= " order by UP_AutoID"

            retData = db.GetDataTable(sel1)
            Return Convert.ToString(retData.Rows(0)("UP_RemotePath"))

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns True when a profile already uses this id. It has no Try block, so database errors
    ''' reach the caller, and unlike ifUserIDExist it neither trims the id nor skips the query when
    ''' UserProfile is empty.
    ''' </summary>
    Public Function CheckNewUserID(ByVal userid As String) As Boolean
        Dim db As New DBAccess_OleDB(DataDb)
        Dim SchedCmd As String = "select count(*) from UserProfile where UP_UserID=@UP_UserID"
        Dim SchedPara As New OleDbCommand
        SchedPara.Parameters.AddWithValue("@UP_UserID", If(userid, ""))
        Dim MRdr As OleDbDataReader = db.ExecuteCmdPar(SchedCmd, SchedPara.Parameters)
        Dim MRCou As Short = 0
        If MRdr.Read Then
            MRCou = Convert.ToInt16(MRdr.GetValue(0))
        End If
        If MRCou > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns the MR_MProjCode of the MResult row with the given id, or "" when ExecuteScalar
    ''' returns Nothing.
    ''' </summary>
    Public Function getMProjCode(ByVal autoID As String) As String
        Dim retStr As String = ""
        Dim db As New DBAccess_OleDB(DataDb)
        ' autoID is used as the MR_AutoID key. A non-numeric value makes Convert.ToInt64 throw,
        ' and this method has no handler, so the exception reaches the caller.
        retStr = db.ExecuteScalar("select MR_MProjCode from MResult where MR_AutoID=" & Convert.ToInt64(autoID))
        ' Nothing is mapped to "" so callers can call string methods on the result without a null
        ' check.
        If retStr Is Nothing Then
            retStr = ""
        End If
        Return retStr
    End Function

End Class
