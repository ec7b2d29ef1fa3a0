' A stand-in for the meter maker's link library (TeldaLor.PcLink, a device driver): the meter
' drivers and MeterManager that DownLoadPCLinkLib calls, over a simulated meter.
'
' The simulated meter is a text file whose path is in the environment variable TELDALOR_METER.
' No variable or no file means no meter, as with nothing plugged in: Connect, GetConnectedMeter,
' SendAndReceive and every read throw, and RS232Connection.ConnectMeter returns False. Any port
' and baud rate reach the meter.
'
' Meter file: text lines; blank lines and lines starting with # are skipped (and kept on rewrite).
'   project=<project number>   e.g. TD4225 or 3261; its model code is characters 3 to 6 when it
'                              has 6 or more characters, else its first 4 (as DownLoadPCLinkLib
'                              cuts it)
'   submodel=<letter>          project 3261 with sub-model E keeps two users
'   clock=yyyy-MM-dd HH:mm:ss  the meter clock, rewritten by SetDateTime
' then one record a line, fields split by commas, each user's newest first (GetRecord index 0 is
' that user's first record line):
'   BG,<user>,<yyyy-MM-dd HH:mm>,<glucose mg/dL>,<BloodParameter1>,<BloodParameter2>
'   BP,<user>,<yyyy-MM-dd HH:mm>,<systolic mmHg>,<diastolic mmHg>,<pulse>
'   TEMP,<user>,<yyyy-MM-dd HH:mm>,<Ear|Forehead>,<object °C>,<ambient °C>
' user is 1 or 2; BloodParameter1 is Gen, AC, PC or QC; BloodParameter2 is Glucose, Hct, UA, CHOL,
' HB, Lactate or Ketone; temperatures take a point for decimals. Example:
'   project=TD4225
'   submodel=A
'   clock=2024-03-05 08:00:00
'   BG,1,2024-03-05 07:30,105,AC,Glucose
'   BP,1,2024-03-04 21:10,128,82,71
'   TEMP,1,2024-03-04 20:00,Ear,36.8,22.5
' ClearAllRecords(user) removes that user's record lines; user 0 removes all of them.
'
' The model codes each driver answers to (Connect throws on any other, as with no meter):
'   Td4243: 4243 4231 4223      Td4222: 4225 4222 4209 4207    Td4227: 4227
'   GenBgmMeter: 4225 4238 4253 4255                            Record.Td3213: 3213 3215
'   GenBpmMeter: 3128 3022 3018 3026                            Td3018_527: 3022 3018 3026
' MeterManager.GetConnectedMeter takes any code: a GenBpmMeter for codes starting with 3, else a
' GenBgmMeter. Glucose records come back as Td4222BloodGlucose from Td4222, as BloodGlucose2in1
' from Td4243, Td4227 and Td3213, else as BloodGlucose.
Namespace PcLink.Meter

    Public MustInherit Class AbstractMeter
        Private ReadOnly codes As String()

        ''' <summary>
        ''' codes: the model codes this driver answers to, split by spaces.
        ''' </summary>
        Protected Sub New(ByVal codes As String)
            Me.codes = codes.Split(" "c)
        End Sub

        Friend Shared ReadOnly Property FilePath As String
            Get
                Return Environment.GetEnvironmentVariable("TELDALOR_METER")
            End Get
        End Property

        ''' <summary>
        ''' The lines of the meter file; throws when there is no meter.
        ''' </summary>
        Friend Shared Function ReadFile() As List(Of String)
            Return New List(Of String)(System.IO.File.ReadAllLines(FilePath))
        End Function

        Friend Shared Function HeaderValue(ByVal lines As List(Of String), ByVal key As String) As String
            Dim line As String = lines.Find(Function(l) l.Trim.StartsWith(key & "=", StringComparison.OrdinalIgnoreCase))
            Return If(line Is Nothing, "", line.Substring(line.IndexOf("="c) + 1).Trim)
        End Function

        Friend Shared Function ModelCode(ByVal lines As List(Of String)) As String
            Dim projectNo As String = HeaderValue(lines, "project")
            Return If(projectNo.Length >= 6, projectNo.Substring(2, 4), projectNo.Substring(0, 4))
        End Function

        Private Shared Function IsRecord(ByVal line As String) As Boolean
            Return line.Contains(",") AndAlso Not line.Trim.StartsWith("#")
        End Function

        Private Shared Function UserOf(ByVal line As String) As Integer
            Return CInt(line.Split(","c)(1))
        End Function

        Private Shared Function UserRecords(ByVal user As Record.MeterUserNo) As List(Of String)
            Return ReadFile().FindAll(Function(l) IsRecord(l) AndAlso UserOf(l) = user)
        End Function

        ''' <summary>
        ''' The class glucose records of this driver come back as.
        ''' </summary>
        Protected Overridable Function NewGlucose() As Record.BloodGlucose
            Return New Record.BloodGlucose
        End Function

        Public Function Connect() As Boolean
            If Array.IndexOf(codes, ModelCode(ReadFile())) < 0 Then
                Throw New System.IO.IOException("No meter answers.")
            End If
            Return True
        End Function

        Public Sub Disconnect()
        End Sub

        Public Function GetMeterInfo() As Record.MeterInfo
            Dim lines As List(Of String) = ReadFile()
            Return New Record.MeterInfo(HeaderValue(lines, "project"), HeaderValue(lines, "submodel"), 1)
        End Function

        Public Function GetMemoryData(ByVal address As Integer, ByVal length As Integer) As Byte()
            ReadFile()
            Return New Byte(length - 1) {}
        End Function

        Public Function GetRecordAmount(ByVal user As Record.MeterUserNo) As Integer
            Return UserRecords(user).Count
        End Function

        Public Function GetRecord(ByVal index As Integer, ByVal user As Record.MeterUserNo) As Record.AbstractRecord
            Dim f As String() = Array.ConvertAll(UserRecords(user)(index).Split(","c), Function(s) s.Trim)
            Dim inv As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
            Dim rec As Record.AbstractRecord
            Select Case f(0).ToUpper
                Case "BG"
                    Dim bg As Record.BloodGlucose = NewGlucose()
                    bg.Glucose = Integer.Parse(f(3), inv)
                    bg.BloodPara1 = [Enum].Parse(GetType(Record.BloodParameter1), f(4), True)
                    bg.BloodPara2 = [Enum].Parse(GetType(Record.BloodParameter2), f(5), True)
                    rec = bg
                Case "BP"
                    rec = New Record.BloodPressure With {.Systolic = Integer.Parse(f(3), inv), .Diastolic = Integer.Parse(f(4), inv), .Pulse = Integer.Parse(f(5), inv)}
                Case Else
                    rec = New Record.Temperature With {.ObjectType = [Enum].Parse(GetType(Record.TemperatureType), f(3), True),
                        .ObjectTemperature = Double.Parse(f(4), inv), .AmbientTemperature = Double.Parse(f(5), inv)}
            End Select
            rec.MeasureDateTime = DateTime.ParseExact(f(2), "yyyy-MM-dd HH:mm", inv)
            Return rec
        End Function

        Public Sub SetDateTime(ByVal value As DateTime)
            Dim lines As List(Of String) = ReadFile()
            Dim i As Integer = lines.FindIndex(Function(l) l.Trim.StartsWith("clock=", StringComparison.OrdinalIgnoreCase))
            If i < 0 Then
                lines.Insert(0, "")
                i = 0
            End If
            lines(i) = "clock=" & value.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
            System.IO.File.WriteAllLines(FilePath, lines)
        End Sub

        Public Sub ClearAllRecords(ByVal user As Record.MeterUserNo)
            Dim lines As List(Of String) = ReadFile()
            lines.RemoveAll(Function(l) IsRecord(l) AndAlso (user = 0 OrElse UserOf(l) = user))
            System.IO.File.WriteAllLines(FilePath, lines)
        End Sub
    End Class

    Public NotInheritable Class MeterManager
        ''' <summary>
        ''' Finds whatever meter answers, so the caller must still check its project number.
        ''' </summary>
        Public Shared Function GetConnectedMeter(ByVal conn As Connection.AbstractConnection) As AbstractMeter
            If AbstractMeter.ModelCode(AbstractMeter.ReadFile()).StartsWith("3") Then
                Return New GenBpmMeter(conn)
            End If
            Return New GenBgmMeter(conn)
        End Function
    End Class

    ' The drivers. The four figures some take set the link's timing; the simulation needs none.

    Public Class GenBgmMeter
        Inherits AbstractMeter

        Public Sub New(ByVal conn As Connection.AbstractConnection)
            MyBase.New("4225 4238 4253 4255")
        End Sub

        Public Sub New(ByVal conn As Connection.AbstractConnection, ByVal s1 As Integer, ByVal s2 As Integer, ByVal s3 As Integer, ByVal s4 As Integer)
            Me.New(conn)
        End Sub
    End Class

    Public Class GenBpmMeter
        Inherits AbstractMeter

        Public Sub New(ByVal conn As Connection.AbstractConnection)
            MyBase.New("3128 3022 3018 3026")
        End Sub
    End Class

    Public Class Td3018_527
        Inherits AbstractMeter

        Public Sub New(ByVal conn As Connection.AbstractConnection, ByVal s1 As Integer, ByVal s2 As Integer, ByVal s3 As Integer, ByVal s4 As Integer)
            MyBase.New("3022 3018 3026")
        End Sub
    End Class

    Public Class Td4222
        Inherits AbstractMeter

        Public Sub New(ByVal conn As Connection.AbstractConnection, ByVal s1 As Integer, ByVal s2 As Integer, ByVal s3 As Integer, ByVal s4 As Integer)
            MyBase.New("4225 4222 4209 4207")
        End Sub

        Protected Overrides Function NewGlucose() As Record.BloodGlucose
            Return New Record.Td4222BloodGlucose
        End Function
    End Class

    Public Class Td4227
        Inherits AbstractMeter

        Public Sub New(ByVal conn As Connection.AbstractConnection, ByVal s1 As Integer, ByVal s2 As Integer, ByVal s3 As Integer, ByVal s4 As Integer)
            MyBase.New("4227")
        End Sub

        Protected Overrides Function NewGlucose() As Record.BloodGlucose
            Return New Record.BloodGlucose2in1
        End Function
    End Class

    Public Class Td4243
        Inherits AbstractMeter

        Public Sub New(ByVal conn As Connection.AbstractConnection, ByVal s1 As Integer, ByVal s2 As Integer, ByVal s3 As Integer, ByVal s4 As Integer)
            MyBase.New("4243 4231 4223")
        End Sub

        Protected Overrides Function NewGlucose() As Record.BloodGlucose
            Return New Record.BloodGlucose2in1
        End Function
    End Class

End Namespace
