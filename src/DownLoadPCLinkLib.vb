' Downloads measurement records from a meter over a USB HID link or a serial port and turns them
' into a DataTable for the rest of the program. The constructor reduces a looked-up meter ID to a
' four-character model code. ComWithMeter uses that code to choose a meter class, connection and
' baud rate, retries with fallbacks for some models, and then, for most classes, checks the
' meter's reported project number against the code. Once connected, clearMemory, setTime and
' getLastNRecord act on the meter object held in myMeter, and their failure paths call disConnect.
' For serial use, connectRS232 must run first, because it records the port name and the baud rate
' that ComWithMeter later reads; the HID and serial connection fields are Shared, so all instances
' of the class use the same connection objects.
Imports TeldaLor.PcLink
Imports TeldaLor.PcLink.Connection
Imports TeldaLor.PcLink.Meter
Imports TeldaLor.PcLink.Meter.Record


''' <summary>
''' Holds one meter session at a time: myMeter is replaced by each ComWithMeter call and is not
''' cleared by disConnect, so later calls act on the last meter object even after disconnection.
''' </summary>
Public Class DownLoadPCLinkLib
    ''' <summary>
    ''' Vendor and product IDs passed to every SiliconLabHIDConnection created in ComWithMeter; all
    ''' HID models are reached through this one pair, so the model is told apart by MeterID and not
    ''' by the USB IDs.
    ''' </summary>
    Private Const MeterVID As UInt16 = &H10C4 'use single-chip product id
    Private Const MeterPID As UInt16 = &HEA80
    ''' <summary>
    ''' Shared, so a connection created by one instance replaces the one held by any other;
    ''' disConnect releases only this HID field.
    ''' </summary>
    Private Shared myConn As TeldaLor.PcLink.Connection.SiliconLabHIDConnection
    ''' <summary>
    ''' Also Shared; connectRS232 opens a probe connection here and sets it back to Nothing before
    ''' returning, and the serial branch of ComWithMeter then assigns its own.
    ''' </summary>
    Private Shared myRSConn As TeldaLor.PcLink.Connection.RS232Connection
    Private myMeter As TeldaLor.PcLink.Meter.AbstractMeter
    ''' <summary>
    ''' Port name recorded by connectRS232 whether or not its probe succeeded; it stays String.Empty
    ''' until that method has run, and every serial connection in ComWithMeter is opened on it.
    ''' </summary>
    Private RS232_COM As String = String.Empty
    ''' <summary>
    ''' Holds a four-character model code after the constructor when the looked-up ID has six or
    ''' more characters; shorter IDs are kept whole.
    ''' </summary>
    Private MeterID As String
    ''' <summary>
    ''' Baud rate that worked in connectRS232's probe; Unknown means the next probe must search
    ''' again, and connectRS232 sets it back to Unknown when a later connection at the remembered
    ''' rate fails.
    ''' </summary>
    Private connectBaudRateType As TeldaLor.PcLink.Connection.BaudRateType
    ''' <summary>
    ''' Looks up the ID for the given name through GetData and keeps the four characters starting at
    ''' index 2. For example an ID of XY4243Z becomes 4243; an ID of five or fewer characters is
    ''' left as it is, and ComWithMeter then uses its first four.
    ''' </summary>
    Public Sub New(ByVal MName As String)
        Dim getMData As New GetData
        MeterID = getMData.getMeterID(MName)
        If MeterID.Length >= 6 Then
            MeterID = MeterID.Substring(2, 4)
        End If
    End Sub

    ''' <summary>
    ''' Opens a session with the meter and returns True when it is ready. bHID selects the USB HID
    ''' path; otherwise the serial path uses the port and rate found by connectRS232. Both paths
    ''' pick a meter class and rate from the model code, try fallbacks for some models, then, for
    ''' most classes, confirm that the meter's project number matches MeterID. Any exception that
    ''' escapes a case is caught at the end of its path and gives False.
    ''' </summary>
    Public Function ComWithMeter(ByVal bHID As Boolean) As Boolean
        Dim bIsConnected As Boolean = False
        If bHID Then '是HID則操作
            Try
                ' The first four characters of MeterID select the case below; Substring throws for
                ' an ID under four characters, and the outer Catch turns that into False.
                Dim s As String = MeterID.Substring(0, 4)
                If MeterID.Length > 6 Then
                    s = MeterID.Substring(2, 4)
                End If
                Select Case s '區分不同機種
                    Case "4243" '全合一
                        ' Td4243 is built directly at a fixed 9600 rate with no fallback, and its
                        ' Connect result alone decides success, since Td4243 is also skipped by
                        ' the project-number check after the Select.
                        myConn = New TeldaLor.PcLink.Connection.SiliconLabHIDConnection(MeterVID, MeterPID, 9600) '9600
                        myMeter = New TeldaLor.PcLink.Meter.Td4243(myConn, 7, 50, 500, 3)
                        bIsConnected = myMeter.Connect '4243可能為低速鎖定
                    Case "4231" '全合一
                        ' flag records whether GetConnectedMeter succeeded at 9600. Three attempts
                        ' follow in order: detection at 9600 followed by a fixed command sent with
                        ' SendAndReceive; detection again at 19200, only if the first detection
                        ' threw; and a Td4243 at 9600 if still not connected. For example, when
                        ' the meter is detected at 9600 but the command throws, the 19200 attempt
                        ' is skipped and Td4243 is tried next.
                        Dim flag As Boolean = False
                        myConn = TeldaLor.PcLink.Connection.ConnectionManager.CreateSiliconLabHIDConnection(MeterVID, MeterPID, 9600)
                        Try
                            myMeter = TeldaLor.PcLink.Meter.MeterManager.GetConnectedMeter(myConn)
                            flag = True
                        Catch
                            bIsConnected = False
                            myConn.DisconnectMeter()
                        End Try
                        If flag Then
                            Try
                                ' The bytes are sent unchanged; success here means only that
                                ' SendAndReceive returned without an exception, since its reply is
                                ' not inspected.
                                Dim cmd As Byte() = {81, 36, 0, 0, 0, 0, 163}
                                myConn.SendAndReceive(cmd, 8)
                                bIsConnected = True
                            Catch
                                bIsConnected = False
                                myConn.DisconnectMeter()
                            End Try
                        End If
                        ' Runs only when the 9600 detection threw; a meter that was detected but
                        ' failed the command goes straight to the Td4243 attempt below.
                        If Not bIsConnected AndAlso Not flag Then
                            myConn = TeldaLor.PcLink.Connection.ConnectionManager.CreateSiliconLabHIDConnection(MeterVID, MeterPID, 19200)
                            Try
                                myMeter = TeldaLor.PcLink.Meter.MeterManager.GetConnectedMeter(myConn)
                                bIsConnected = True
                            Catch
                                bIsConnected = False
                                myConn.DisconnectMeter()
                            End Try
                        End If
                        ' Last fallback for 4231, reached after either earlier path fails; the
                        ' connection is rebuilt with New, not through ConnectionManager.
                        If Not bIsConnected Then
                            myConn = New TeldaLor.PcLink.Connection.SiliconLabHIDConnection(MeterVID, MeterPID, 9600)
                            Try
                                myMeter = New TeldaLor.PcLink.Meter.Td4243(myConn, 7, 50, 500, 3)
                                bIsConnected = myMeter.Connect
                            Catch
                                bIsConnected = False
                                myConn.DisconnectMeter()
                            End Try
                        End If
                    Case "4223" '全合一
                        myConn = New TeldaLor.PcLink.Connection.SiliconLabHIDConnection(MeterVID, MeterPID, 9600) '9600
                        myMeter = New TeldaLor.PcLink.Meter.Td4243(myConn, 7, 50, 500, 3)
                        bIsConnected = myMeter.Connect '4223可能為低速鎖定
                    Case "4225" '全合一
                        myConn = New TeldaLor.PcLink.Connection.SiliconLabHIDConnection(MeterVID, MeterPID, 19200)
                        ' GenBgmMeter at 19200 is tried first; a False result from Connect or an
                        ' exception falls through to a Td4222 attempt at 9600 below.
                        Try
                            myMeter = New TeldaLor.PcLink.Meter.GenBgmMeter(myConn)
                            bIsConnected = myMeter.Connect
                        Catch
                            myMeter.Disconnect()
                            bIsConnected = False
                        End Try
                        If Not bIsConnected Then
                            myConn = New TeldaLor.PcLink.Connection.SiliconLabHIDConnection(MeterVID, MeterPID, 9600)
                            ' Td4222 is among the classes skipped by the project-number check
                            ' after the Select, so success on this fallback rests on Connect
                            ' alone.
                            myMeter = New TeldaLor.PcLink.Meter.Td4222(myConn, 1, 50, 1000, 1)
                            Try
                                ' Connect returning False or throwing marks this fallback as failed.
                                bIsConnected = myMeter.Connect
                            Catch
                                bIsConnected = False
                                myConn.DisconnectMeter()
                            End Try
                        End If
                    Case "4227" '全合一
                        myConn = New TeldaLor.PcLink.Connection.SiliconLabHIDConnection(MeterVID, MeterPID, 9600) '9600
                        ' Td4227 is not among the skipped classes, so a connected 4227 still has
                        ' its project number compared with MeterID below.
                        myMeter = New TeldaLor.PcLink.Meter.Td4227(myConn, 7, 50, 500, 3)
                        bIsConnected = myMeter.Connect
                    Case "4222", "4209", "4207" '全合一
                        myConn = New TeldaLor.PcLink.Connection.SiliconLabHIDConnection(MeterVID, MeterPID, 9600) '9600
                        ' Three model codes share the Td4222 class at 9600; as with every Td4222,
                        ' no project-number check follows.
                        myMeter = New TeldaLor.PcLink.Meter.Td4222(myConn, 1, 50, 1000, 1)
                        bIsConnected = myMeter.Connect
                    Case "4238", "4253", "4255"
                        ' These codes use GenBgmMeter at 19200 with explicit parameters and no
                        ' fallback rate; the project-number check below still applies.
                        myConn = New TeldaLor.PcLink.Connection.SiliconLabHIDConnection(MeterVID, MeterPID, 19200)
                        myMeter = New TeldaLor.PcLink.Meter.GenBgmMeter(myConn, 1, 50, 500, 2)
                        bIsConnected = myMeter.Connect
                    Case "3213", "3215" '全合一
                        myConn = New TeldaLor.PcLink.Connection.SiliconLabHIDConnection(MeterVID, MeterPID, 19200)
                        ' Td3213 is tried at 19200 and then, with a fresh connection, at 9600;
                        ' each attempt is judged by Connect, and an exception counts as a failure.
                        Try
                            myMeter = New TeldaLor.PcLink.Meter.Record.Td3213(myConn, 7, 50, 500, 3)
                            bIsConnected = myMeter.Connect
                        Catch
                            bIsConnected = False
                            myConn.DisconnectMeter()
                        End Try
                        If Not bIsConnected Then
                            myConn = New TeldaLor.PcLink.Connection.SiliconLabHIDConnection(MeterVID, MeterPID, 9600)
                            Try
                                myMeter = New TeldaLor.PcLink.Meter.Record.Td3213(myConn, 7, 50, 500, 3)
                                bIsConnected = myMeter.Connect
                            Catch
                                bIsConnected = False
                                myConn.DisconnectMeter()
                            End Try
                        End If
                    Case "3128"
                        myConn = New TeldaLor.PcLink.Connection.SiliconLabHIDConnection(MeterVID, MeterPID, 19200)
                        ' GenBpmMeter at 19200 only, with no fallback; the project-number check
                        ' below decides whether the session is kept.
                        myMeter = New TeldaLor.PcLink.Meter.GenBpmMeter(myConn)
                        bIsConnected = myMeter.Connect '3128可能為低速鎖定
                    Case "3022", "3018", "3026"
                        myConn = TeldaLor.PcLink.Connection.ConnectionManager.CreateSiliconLabHIDConnection(MeterVID, MeterPID, 19200)
                        ' GenBpmMeter at 19200 is tried first; if it does not connect, a
                        ' Td3018_527 at 9600 is tried.
                        Try
                            myMeter = New TeldaLor.PcLink.Meter.GenBpmMeter(myConn)
                            bIsConnected = myMeter.Connect
                        Catch
                            myMeter.Disconnect()
                            bIsConnected = False
                        End Try
                        If Not bIsConnected Then
                            myConn = New TeldaLor.PcLink.Connection.SiliconLabHIDConnection(MeterVID, MeterPID, 9600)
                            myMeter = New TeldaLor.PcLink.Meter.Td3018_527(myConn, 10, 50, 500, 1)
                            Try
                                ' For the Td3018_527 fallback the Connect result is overwritten:
                                ' success means GetMemoryData(0, 0) returned without throwing.
                                bIsConnected = myMeter.Connect
                                myMeter.GetMemoryData(0, 0)
                                bIsConnected = True
                            Catch
                                bIsConnected = False
                                myConn.DisconnectMeter()
                            End Try
                        End If
                    Case Else
                        ' Unlisted model codes rely on MeterManager to detect the meter at 19200.
                        ' A Nothing connection leaves the result False; an exception from
                        ' detection reaches the outer Catch and gives False.
                        myConn = TeldaLor.PcLink.Connection.ConnectionManager.CreateSiliconLabHIDConnection(MeterVID, MeterPID, 19200)
                        If myConn IsNot Nothing Then
                            myMeter = TeldaLor.PcLink.Meter.MeterManager.GetConnectedMeter(myConn)
                            bIsConnected = True
                        End If
                End Select
                ' Meters built as Td3018_527, Td4222 or Td4243 skip the check below and keep the
                ' result of their own attempt. For every other class a connected meter must report
                ' a project number whose four-character code, cut as in the constructor, equals
                ' MeterID ignoring case; for example ProjectNo XY4225 gives 4225. A mismatch
                ' disconnects and returns False, and a ProjectNo under four characters throws into
                ' the outer Catch.
                If TypeOf (myMeter) Is Td3018_527 Then

                ElseIf TypeOf (myMeter) Is Td4222 Then

                ElseIf TypeOf (myMeter) Is Td4243 Then

                Else
                    If bIsConnected = True Then
                        Dim metInfo As Record.MeterInfo = myMeter.GetMeterInfo()
                        Dim strProjNo As String = String.Empty
                        If metInfo.ProjectNo.Length >= 6 Then
                            strProjNo = metInfo.ProjectNo.Substring(2, 4)
                        Else
                            strProjNo = metInfo.ProjectNo.Substring(0, 4)
                        End If
                        Console.WriteLine(strProjNo.ToLower)
                        Console.WriteLine(MeterID.ToLower)
                        If strProjNo.ToLower = MeterID.ToLower Then
                            bIsConnected = True
                        Else
                            bIsConnected = False
                            disConnect()
                        End If
                    End If
                End If

                Return bIsConnected
            Catch
                Return False
            End Try
        Else '不是HID則操作RS232 Start
            ' Serial path: mirrors the HID cases above case for case, but opens RS232Connection
            ' objects on the port saved by connectRS232; before that method has run the port name
            ' is String.Empty.
            Try
                Dim s As String = MeterID.Substring(0, 4)
                If MeterID.Length > 6 Then
                    s = MeterID.Substring(2, 4)
                End If
                Select Case s '區分不同機種
                    Case "4243" '全合一
                        ' Only this case uses connectBaudRateType, the rate that connectRS232's
                        ' probe found; every other serial case names its rate.
                        myRSConn = New TeldaLor.PcLink.Connection.RS232Connection(RS232_COM, connectBaudRateType)
                        myMeter = New TeldaLor.PcLink.Meter.Td4243(myRSConn, 7, 50, 500, 3)
                        bIsConnected = myMeter.Connect '4243可能為低速鎖定
                    Case "4231" '全合一
                        Dim flag As Boolean = False
                        ' Same three-step sequence as the HID 4231 case, on the serial port:
                        ' detection at 9600 plus the fixed command, detection at 19200 only if the
                        ' first detection threw, then Td4243 at 9600.
                        myRSConn = TeldaLor.PcLink.Connection.ConnectionManager.CreateRS232Connection(RS232_COM, BaudRateType._9600)
                        Try
                            myMeter = TeldaLor.PcLink.Meter.MeterManager.GetConnectedMeter(myRSConn)
                            flag = True
                        Catch
                            bIsConnected = False
                            myRSConn.DisconnectMeter()
                        End Try
                        If flag Then
                            Try
                                Dim cmd As Byte() = {81, 36, 0, 0, 0, 0, 163}
                                myRSConn.SendAndReceive(cmd, 8)
                                bIsConnected = True
                            Catch
                                bIsConnected = False
                                myRSConn.DisconnectMeter()
                            End Try
                        End If
                        If Not bIsConnected AndAlso Not flag Then
                            myRSConn = TeldaLor.PcLink.Connection.ConnectionManager.CreateRS232Connection(RS232_COM, BaudRateType._19200)
                            Try
                                myMeter = TeldaLor.PcLink.Meter.MeterManager.GetConnectedMeter(myRSConn)
                                bIsConnected = True
                            Catch
                                bIsConnected = False
                                myRSConn.DisconnectMeter()
                            End Try
                        End If
                        If Not bIsConnected Then
                            myRSConn = New TeldaLor.PcLink.Connection.RS232Connection(RS232_COM, BaudRateType._9600)
                            Try
                                myMeter = New TeldaLor.PcLink.Meter.Td4243(myRSConn, 7, 50, 500, 3)
                                bIsConnected = myMeter.Connect
                            Catch
                                bIsConnected = False
                                myRSConn.DisconnectMeter()
                            End Try
                        End If
                    Case "4223" '全合一
                        myRSConn = New TeldaLor.PcLink.Connection.RS232Connection(RS232_COM, BaudRateType._9600)
                        myMeter = New TeldaLor.PcLink.Meter.Td4243(myRSConn, 7, 50, 500, 3)
                        bIsConnected = myMeter.Connect '4223可能為低速鎖定
                    Case "4225" '全合一
                        ' As on HID: GenBgmMeter at 19200, falling back to Td4222 at 9600, which
                        ' is then not checked against MeterID.
                        myRSConn = New TeldaLor.PcLink.Connection.RS232Connection(RS232_COM, BaudRateType._19200)
                        Try
                            myMeter = New TeldaLor.PcLink.Meter.GenBgmMeter(myRSConn)
                            bIsConnected = myMeter.Connect
                        Catch
                            myMeter.Disconnect()
                            bIsConnected = False
                        End Try
                        If Not bIsConnected Then
                            myRSConn = New TeldaLor.PcLink.Connection.RS232Connection(RS232_COM, BaudRateType._9600)
                            myMeter = New TeldaLor.PcLink.Meter.Td4222(myRSConn, 1, 50, 1000, 1)
                            Try
                                bIsConnected = myMeter.Connect
                            Catch
                                bIsConnected = False
                                myRSConn.DisconnectMeter()
                            End Try
                        End If
                    Case "4227" '全合一
                        myRSConn = New TeldaLor.PcLink.Connection.RS232Connection(RS232_COM, BaudRateType._9600)
                        myMeter = New TeldaLor.PcLink.Meter.Td4227(myRSConn, 7, 50, 500, 3)
                        bIsConnected = myMeter.Connect
                    Case "4222", "4209", "4207" '全合一
                        myRSConn = New TeldaLor.PcLink.Connection.RS232Connection(RS232_COM, BaudRateType._9600)
                        myMeter = New TeldaLor.PcLink.Meter.Td4222(myRSConn, 1, 50, 1000, 1)
                        bIsConnected = myMeter.Connect
                    Case "4238", "4253", "4255"
                        myRSConn = New TeldaLor.PcLink.Connection.RS232Connection(RS232_COM, BaudRateType._19200)
                        myMeter = New TeldaLor.PcLink.Meter.GenBgmMeter(myRSConn, 1, 50, 500, 2)
                        bIsConnected = myMeter.Connect
                    Case "3213", "3215" '全合一
                        myRSConn = New TeldaLor.PcLink.Connection.RS232Connection(RS232_COM, BaudRateType._19200)
                        Try
                            myMeter = New TeldaLor.PcLink.Meter.Record.Td3213(myRSConn, 7, 50, 500, 3)
                            bIsConnected = myMeter.Connect
                        Catch
                            bIsConnected = False
                            myRSConn.DisconnectMeter()
                        End Try
                        If Not bIsConnected Then
                            myRSConn = New TeldaLor.PcLink.Connection.RS232Connection(RS232_COM, BaudRateType._9600)
                            Try
                                myMeter = New TeldaLor.PcLink.Meter.Record.Td3213(myRSConn, 7, 50, 500, 3)
                                bIsConnected = myMeter.Connect
                            Catch
                                bIsConnected = False
                                myRSConn.DisconnectMeter()
                            End Try
                        End If
                    Case "3128"
                        myRSConn = New TeldaLor.PcLink.Connection.RS232Connection(RS232_COM, BaudRateType._19200)
                        myMeter = New TeldaLor.PcLink.Meter.GenBpmMeter(myRSConn)
                        bIsConnected = myMeter.Connect '3128可能為低速鎖定
                    Case "3022", "3018", "3026"
                        ' As on HID: GenBpmMeter at 19200, then Td3018_527 at 9600, judged by
                        ' GetMemoryData(0, 0) not throwing.
                        myRSConn = TeldaLor.PcLink.Connection.ConnectionManager.CreateRS232Connection(RS232_COM, BaudRateType._19200)
                        Try
                            myMeter = New TeldaLor.PcLink.Meter.GenBpmMeter(myRSConn)
                            bIsConnected = myMeter.Connect
                        Catch
                            myMeter.Disconnect()
                            bIsConnected = False
                        End Try
                        If Not bIsConnected Then
                            myRSConn = New TeldaLor.PcLink.Connection.RS232Connection(RS232_COM, BaudRateType._9600)
                            myMeter = New TeldaLor.PcLink.Meter.Td3018_527(myRSConn, 10, 50, 500, 1)
                            Try
                                bIsConnected = myMeter.Connect
                                myMeter.GetMemoryData(0, 0)
                                bIsConnected = True
                            Catch
                                bIsConnected = False
                                myRSConn.DisconnectMeter()
                            End Try
                        End If
                    Case Else
                        ' Unlisted codes: MeterManager detection at 19200; a Nothing connection
                        ' gives False and a detection exception gives False through the outer
                        ' Catch.
                        myRSConn = TeldaLor.PcLink.Connection.ConnectionManager.CreateRS232Connection(RS232_COM, BaudRateType._19200)
                        If myRSConn IsNot Nothing Then
                            myMeter = TeldaLor.PcLink.Meter.MeterManager.GetConnectedMeter(myRSConn)
                            bIsConnected = True
                        End If
                End Select
                ' Same project-number check as on the HID path, skipped for Td3018_527, Td4222 and
                ' Td4243.
                If TypeOf (myMeter) Is Td3018_527 Then

                ElseIf TypeOf (myMeter) Is Td4222 Then

                ElseIf TypeOf (myMeter) Is Td4243 Then

                Else
                    If bIsConnected = True Then
                        Dim metInfo As Record.MeterInfo = myMeter.GetMeterInfo()
                        Dim strProjNo As String = String.Empty
                        If metInfo.ProjectNo.Length >= 6 Then
                            strProjNo = metInfo.ProjectNo.Substring(2, 4)
                        Else
                            strProjNo = metInfo.ProjectNo.Substring(0, 4)
                        End If
                        Console.WriteLine(strProjNo.ToLower)
                        Console.WriteLine(MeterID.ToLower)
                        If strProjNo.ToLower = MeterID.ToLower Then
                            bIsConnected = True
                        Else
                            bIsConnected = False
                            disConnect()
                        End If
                    End If
                End If

                Return bIsConnected
            Catch
                Return False
            End Try
        End If
    End Function


    ''' <summary>
    ''' Ends the session on the meter, then on the HID connection; either may be Nothing. The serial
    ''' connection field is not touched here. Exceptions are written to the console and swallowed,
    ''' so failure paths elsewhere can call this without a further Try.
    ''' </summary>
    Public Sub disConnect()
        Try
            If myMeter IsNot Nothing Then
                myMeter.Disconnect()
            End If

            If myConn IsNot Nothing Then
                myConn.DisconnectMeter()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Erases stored records for one user; extendID is converted to MeterUserNo. For a meter whose
    ''' full ProjectNo is 3261 with sub-model E, both users' records are cleared regardless of
    ''' extendID. Any exception, including a Nothing myMeter, disconnects and gives False; True
    ''' means every ClearAllRecords call returned.
    ''' </summary>
    Public Function clearMemory(ByVal extendID As Byte) As Boolean
        Dim userNo As Record.MeterUserNo = extendID
        Try
            Dim metInfo As Record.MeterInfo = myMeter.GetMeterInfo()
            If metInfo.ProjectNo = "3261" AndAlso metInfo.SubModel.ToUpper = "E" Then
                myMeter.ClearAllRecords(Record.MeterUserNo.User_1)
                myMeter.ClearAllRecords(Record.MeterUserNo.User_2)
            Else
                myMeter.ClearAllRecords(userNo)
            End If
            Return True
        Catch
            disConnect()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends mDT to the meter as its clock setting. An exception, including the one raised when
    ''' myMeter is Nothing, disconnects the session and returns False.
    ''' </summary>
    Public Function setTime(ByVal mDT As DateTime) As Boolean
        Try
            myMeter.SetDateTime(mDT)
            Return True
        Catch
            disConnect()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads up to N records, passing 1 as the user number.
    ''' </summary>
    Public Function getLastNRecord(ByVal N As Short) As DataTable
        Return getLastNRecord(N, 1)
    End Function

    ''' <summary>
    ''' Downloads up to N of the meter's records into a table of eight string columns. Every return
    ''' first calls disConnect. Returns Nothing, after a message box, when the memory is empty, the
    ''' count is negative or an exception occurs. A Nothing or unrecognised record stops reading
    ''' after a message but keeps the rows already added.
    ''' </summary>
    Public Function getLastNRecord(ByVal N As Short, ByVal userNo As Short) As DataTable
        Dim i As Integer
        Dim time As Date
        ' Set to False on an unrecognised record and never set back to True within the call.
        Dim needDownload As Boolean = True
        Dim dls As Teldalor.DownLoadState = New Teldalor.DownLoadState
        Dim user As Record.MeterUserNo = userNo
        Dim hasDoubleUser As Boolean = False
        ' Column order: date, time, measurement type code, three values, blood-glucose type code
        ' in hex and a localised label. Rows are filled by index, so reordering these Add calls
        ' changes what each column holds.
        Dim dt As DataTable = New DataTable
        dt.Columns.Add("MDate")
        dt.Columns.Add("MTime")
        dt.Columns.Add("MType")
        dt.Columns.Add("MValue1")
        dt.Columns.Add("MValue2")
        dt.Columns.Add("MValue3")
        dt.Columns.Add("MBGType")
        dt.Columns.Add("MNote")
        Dim dr As DataRow
        Try
            Dim metInfo As Record.MeterInfo
            ' These three classes are not asked for meter info; they get a fixed MeterInfo with
            ' ProjectNo 0000, which never matches the two-user model, so they always take the
            ' single-user path.
            If TypeOf (myMeter) Is Td3018_527 OrElse TypeOf (myMeter) Is Td4222 OrElse TypeOf (myMeter) Is Td4243 Then
                metInfo = New Record.MeterInfo("0000", "X", 1)
            Else
                metInfo = myMeter.GetMeterInfo()
            End If

            Dim RecordAmount As Integer = 0
            Dim RecordAmount_U1 As Integer = 0
            Dim RecordAmount_U2 As Integer = 0
            ' Two-user model: both users' counts are read and summed for the empty check and the
            ' progress bar, then each count is capped at N. For example, with 30 records for user
            ' 1, 5 for user 2 and N = 10, the bar maximum is 35 and 10 plus 5 records are read.
            If (metInfo.ProjectNo = "3261" AndAlso metInfo.SubModel.ToUpper = "E") Then
                hasDoubleUser = True
                RecordAmount_U1 = myMeter.GetRecordAmount(Record.MeterUserNo.User_1)
                RecordAmount_U2 = myMeter.GetRecordAmount(Record.MeterUserNo.User_2)
                ' A count of 65535 marks that user's memory as empty.
                If RecordAmount_U1 = 65535 Then RecordAmount_U1 = 0
                If RecordAmount_U2 = 65535 Then RecordAmount_U2 = 0
                RecordAmount = RecordAmount_U1 + RecordAmount_U2
                ' A count of 0 or 65535 is treated as an empty memory. These returns close the meter
                ' session as the end of a download does; the progress form was never shown.
                If RecordAmount = 0 Or RecordAmount = 65535 Then
                    MsgBox(MainForm.Default.rm.GetString("Msg_NoDataInMeter"), , MainForm.Default.rm.GetString("FormTitle"))
                    disConnect()
                    Return Nothing
                Else
                    ' A negative total is reported as a library error.
                    If RecordAmount < 0 Then
                        MsgBox(MainForm.Default.rm.GetString("Msg_DllError"), , MainForm.Default.rm.GetString("FormTitle"))
                        disConnect()
                        Return Nothing
                    Else
                        RecordAmount_U1 = Math.Min(RecordAmount_U1, N)
                        RecordAmount_U2 = Math.Min(RecordAmount_U2, N)
                    End If
                End If

                ' The progress form is owned by the active window and sized to the uncapped total;
                ' setContent is called once per record with the same resource string.
                dls.Owner = Form.ActiveForm
                dls.Label1.Text = "abc"
                dls.ProgressBar1.Maximum = RecordAmount
                dls.Show()
                ' From here RecordAmount counts the records requested across both users.
                RecordAmount = 0
                ' Pass j = 1 reads user 1 and pass j = 2 reads user 2. RecordAmount_U1 is the loop
                ' bound for both passes, so it is overwritten with the user-2 count before the
                ' second pass. j is passed straight to GetRecord as the user argument.
                For j As Integer = 1 To 2
                    If j = 2 Then
                        RecordAmount_U1 = RecordAmount_U2
                    End If

                    For i = 0 To RecordAmount_U1 - 1
                        RecordAmount += 1
                        If i > RecordAmount_U1 - 1 Then
                            Exit For
                        End If
                        dls.setContent(MainForm.Default.rm.GetString("MainForm_MI1_1"))
                        dr = dt.NewRow
                        ' Records are fetched by index from 0 up to the capped count for the
                        ' current user.
                        Dim meterRecord As Record.AbstractRecord = myMeter.GetRecord(i, j)
                        If meterRecord IsNot Nothing Then
                            ' Record kinds are told apart by type-name substrings, so the order
                            ' matters: Td4222BloodGlucose and BloodGlucose2in1 both contain
                            ' BloodGlucose and must be tested before it. Every glucose kind writes
                            ' type 1, the glucose value, zeros in the other two value columns, the
                            ' hex code from jBGType and the label from findBGType_lenght.
                            If meterRecord.GetType().ToString().Contains("Td4222BloodGlucose") Then
                                Dim rec As Td4222BloodGlucose = meterRecord
                                time = rec.MeasureDateTime
                                ' Date and time parts are not zero-padded: a reading at 9 hours 5
                                ' minutes is stored as 9:5.
                                dr(0) = time.Year.ToString() + "/" + time.Month.ToString() + "/" + time.Day.ToString()
                                dr(1) = time.Hour.ToString() + ":" + time.Minute.ToString()
                                dr(2) = "1"
                                dr(3) = rec.Glucose.ToString()
                                dr(4) = "0"
                                dr(5) = "0"
                                dr(6) = jBGType(rec.BloodPara1, rec.BloodPara2)
                                dr(7) = findBGType_lenght(System.Enum.GetName(GetType(Record.BloodParameter1), rec.BloodPara1), System.Enum.GetName(GetType(Record.BloodParameter2), rec.BloodPara2))
                            ElseIf meterRecord.GetType().ToString().Contains("BloodGlucose2in1") Then
                                Dim rec As BloodGlucose2in1 = meterRecord
                                time = rec.MeasureDateTime
                                dr(0) = time.Year.ToString() + "/" + time.Month.ToString() + "/" + time.Day.ToString()
                                dr(1) = time.Hour.ToString() + ":" + time.Minute.ToString()
                                dr(2) = "1"
                                dr(3) = rec.Glucose.ToString()
                                dr(4) = "0"
                                dr(5) = "0"
                                dr(6) = jBGType(rec.BloodPara1, rec.BloodPara2)
                                dr(7) = findBGType_lenght(System.Enum.GetName(GetType(Record.BloodParameter1), rec.BloodPara1), System.Enum.GetName(GetType(Record.BloodParameter2), rec.BloodPara2))
                            ElseIf meterRecord.GetType().ToString().Contains("BloodGlucose") Then
                                Dim rec As BloodGlucose = meterRecord
                                time = rec.MeasureDateTime
                                dr(0) = time.Year.ToString() + "/" + time.Month.ToString() + "/" + time.Day.ToString()
                                dr(1) = time.Hour.ToString() + ":" + time.Minute.ToString()
                                dr(2) = "1"
                                dr(3) = rec.Glucose.ToString()
                                dr(4) = "0"
                                dr(5) = "0"
                                dr(6) = jBGType(rec.BloodPara1, rec.BloodPara2)
                                dr(7) = findBGType_lenght(System.Enum.GetName(GetType(Record.BloodParameter1), rec.BloodPara1), System.Enum.GetName(GetType(Record.BloodParameter2), rec.BloodPara2))
                            ElseIf meterRecord.GetType().ToString().Contains("BloodPressure") Then
                                ' Blood pressure rows use type 2 and store systolic, diastolic and
                                ' pulse in the three value columns, with no glucose code or label.
                                Dim rec As Record.BloodPressure = meterRecord
                                time = rec.MeasureDateTime
                                dr(0) = time.Year.ToString() + "/" + time.Month.ToString() + "/" + time.Day.ToString()
                                dr(1) = time.Hour.ToString() + ":" + time.Minute.ToString()
                                dr(2) = "2"
                                dr(3) = rec.Systolic.ToString()
                                dr(4) = rec.Diastolic.ToString()
                                dr(5) = rec.Pulse.ToString()
                                dr(6) = "0"
                                dr(7) = ""
                            ElseIf meterRecord.GetType().ToString().Contains("Temperature") Then
                                ' Temperature rows use type 61 for forehead and 60 for ear or any
                                ' other site; both temperatures are stored as rounded tenths, so
                                ' 36.6 becomes 366.
                                Dim rec As Temperature = meterRecord
                                time = rec.MeasureDateTime
                                dr(0) = time.Year.ToString() + "/" + time.Month.ToString() + "/" + time.Day.ToString()
                                dr(1) = time.Hour.ToString() + ":" + time.Minute.ToString()
                                Select Case rec.ObjectType
                                    Case TemperatureType.Ear
                                        dr(2) = "60"
                                    Case TemperatureType.Forehead
                                        dr(2) = "61"
                                    Case Else
                                        dr(2) = "60"
                                End Select
                                dr(3) = Convert.ToInt32(rec.ObjectTemperature * 10).ToString()
                                dr(4) = Convert.ToInt32(rec.AmbientTemperature * 10).ToString()
                                dr(5) = "0"
                                dr(6) = "0"
                                dr(7) = ""
                            Else
                                ' An unrecognised record ends only the inner loop; in two-user
                                ' mode the outer loop still moves on to user 2, where
                                ' needDownload, still False, ends that loop at its first record.
                                needDownload = False
                            End If
                            If needDownload Then
                                dt.Rows.Add(dr)
                            Else
                                MsgBox(MainForm.Default.rm.GetString("Msg_ReadMeterData"), , MainForm.Default.rm.GetString("FormTitle"))
                                Exit For
                            End If
                        Else
                            ' A Nothing record also ends the current loop after a message, keeping
                            ' rows already added.
                            MsgBox(MainForm.Default.rm.GetString("Msg_ReadMeterData"), , MainForm.Default.rm.GetString("FormTitle"))
                            Exit For
                        End If
                    Next

                Next
            End If


            ' Single-user path, also taken by the three classes given the fixed MeterInfo above.
            If Not hasDoubleUser Then
                RecordAmount = myMeter.GetRecordAmount(user)


                If RecordAmount = 0 Or RecordAmount = 65535 Then
                    MsgBox(MainForm.Default.rm.GetString("Msg_NoDataInMeter"), , MainForm.Default.rm.GetString("FormTitle"))
                    disConnect()
                    Return Nothing
                End If
                If RecordAmount < 0 Then
                    MsgBox(MainForm.Default.rm.GetString("Msg_DllError"), , MainForm.Default.rm.GetString("FormTitle"))
                    disConnect()
                    Return Nothing
                End If


                ' Caps the download at N; with 120 records stored and N = 50, indexes 0 to 49 are
                ' read.
                RecordAmount = Math.Min(RecordAmount, N)

                dls.Owner = Form.ActiveForm
                dls.Label1.Text = "abc"
                dls.ProgressBar1.Maximum = RecordAmount
                dls.Show()
                For i = 0 To RecordAmount - 1
                    If i > RecordAmount - 1 Then
                        Exit For
                    End If
                    dls.setContent(MainForm.Default.rm.GetString("MainForm_MI1_1"))
                    dr = dt.NewRow
                    ' user is the MeterUserNo converted from the userNo argument.
                    Dim meterRecord As Record.AbstractRecord = myMeter.GetRecord(i, user)
                    If meterRecord IsNot Nothing Then
                        If meterRecord.GetType().ToString().Contains("Td4222BloodGlucose") Then
                            Dim rec As Td4222BloodGlucose = meterRecord
                            time = rec.MeasureDateTime
                            dr(0) = time.Year.ToString() + "/" + time.Month.ToString() + "/" + time.Day.ToString()
                            dr(1) = time.Hour.ToString() + ":" + time.Minute.ToString()
                            dr(2) = "1"
                            dr(3) = rec.Glucose.ToString()
                            dr(4) = "0"
                            dr(5) = "0"
                            dr(6) = jBGType(rec.BloodPara1, rec.BloodPara2)
                            dr(7) = findBGType_lenght(System.Enum.GetName(GetType(Record.BloodParameter1), rec.BloodPara1), System.Enum.GetName(GetType(Record.BloodParameter2), rec.BloodPara2))
                        ElseIf meterRecord.GetType().ToString().Contains("BloodGlucose2in1") Then
                            Dim rec As BloodGlucose2in1 = meterRecord
                            time = rec.MeasureDateTime
                            dr(0) = time.Year.ToString() + "/" + time.Month.ToString() + "/" + time.Day.ToString()
                            dr(1) = time.Hour.ToString() + ":" + time.Minute.ToString()
                            dr(2) = "1"
                            dr(3) = rec.Glucose.ToString()
                            dr(4) = "0"
                            dr(5) = "0"
                            dr(6) = jBGType(rec.BloodPara1, rec.BloodPara2)
                            dr(7) = findBGType_lenght(System.Enum.GetName(GetType(Record.BloodParameter1), rec.BloodPara1), System.Enum.GetName(GetType(Record.BloodParameter2), rec.BloodPara2))
                        ElseIf meterRecord.GetType().ToString().Contains("BloodGlucose") Then
                            Dim rec As BloodGlucose = meterRecord
                            time = rec.MeasureDateTime
                            dr(0) = time.Year.ToString() + "/" + time.Month.ToString() + "/" + time.Day.ToString()
                            dr(1) = time.Hour.ToString() + ":" + time.Minute.ToString()
                            dr(2) = "1"
                            dr(3) = rec.Glucose.ToString()
                            dr(4) = "0"
                            dr(5) = "0"
                            dr(6) = jBGType(rec.BloodPara1, rec.BloodPara2)
                            dr(7) = findBGType_lenght(System.Enum.GetName(GetType(Record.BloodParameter1), rec.BloodPara1), System.Enum.GetName(GetType(Record.BloodParameter2), rec.BloodPara2))
                        ElseIf meterRecord.GetType().ToString().Contains("BloodPressure") Then
                            Dim rec As BloodPressure = meterRecord
                            time = rec.MeasureDateTime
                            dr(0) = time.Year.ToString() + "/" + time.Month.ToString() + "/" + time.Day.ToString()
                            dr(1) = time.Hour.ToString() + ":" + time.Minute.ToString()
                            dr(2) = "2"
                            dr(3) = rec.Systolic.ToString()
                            dr(4) = rec.Diastolic.ToString()
                            dr(5) = rec.Pulse.ToString()
                            dr(6) = "0"
                            dr(7) = ""
                        ElseIf meterRecord.GetType().ToString().Contains("Temperature") Then
                            Dim rec As Temperature = meterRecord
                            time = rec.MeasureDateTime
                            dr(0) = time.Year.ToString() + "/" + time.Month.ToString() + "/" + time.Day.ToString()
                            dr(1) = time.Hour.ToString() + ":" + time.Minute.ToString()
                            Select Case rec.ObjectType
                                Case TemperatureType.Ear
                                    dr(2) = "60"
                                Case TemperatureType.Forehead
                                    dr(2) = "61"
                                Case Else
                                    dr(2) = "60"
                            End Select
                            dr(3) = Convert.ToInt32(rec.ObjectTemperature * 10).ToString()
                            dr(4) = Convert.ToInt32(rec.AmbientTemperature * 10).ToString()
                            dr(5) = "0"
                            dr(6) = "0"
                            dr(7) = ""
                        Else
                            needDownload = False
                        End If
                        If needDownload Then
                            dt.Rows.Add(dr)
                        Else
                            MsgBox(MainForm.Default.rm.GetString("Msg_ReadMeterData"), , MainForm.Default.rm.GetString("FormTitle"))
                            Exit For
                        End If
                    Else
                        MsgBox(MainForm.Default.rm.GetString("Msg_ReadMeterData"), , MainForm.Default.rm.GetString("FormTitle"))
                        Exit For
                    End If
                Next
            End If


            ' Normal end: the session is closed and the progress form dismissed before the table,
            ' possibly holding fewer than N rows, is returned.
            disConnect()
            dls.Close()
            Return dt
        Catch
            ' Any exception, including from GetMeterInfo, GetRecord or the label lookup, gives a
            ' message, disconnects and returns Nothing, dropping rows already read.
            MsgBox(MainForm.Default.rm.GetString("Msg_ReadMeterData"), , MainForm.Default.rm.GetString("FormTitle"))
            disConnect()
            dls.Close()
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Packs the two blood parameters into one code: parameter 1 in the high four bits and
    ''' parameter 2 in the low four, written in lowercase hex and padded to two digits. For example
    ''' values 2 and 3 give 0x23, written 23; 0 and 5 give 05; 10 and 11 give ab. A parameter 1 of
    ''' 16 or more gives three or more digits.
    ''' </summary>
    Private Function jBGType(ByVal bloodParameter1 As Record.BloodParameter1, ByVal bloodParameter2 As Record.BloodParameter2) As String
        Dim bgType As String = ""
        Dim bgTypeI As Integer
        bgTypeI = bloodParameter1 << 4
        bgTypeI += bloodParameter2
        bgType = Convert.ToString(bgTypeI, 16)
        bgType = bgType.PadLeft(2, Chr(48)) 'Chr(48)='0'
        Return bgType
    End Function

    ''' <summary>
    ''' Maps the enum names of the two blood parameters, compared case-insensitively, to localised
    ''' labels from MainForm's resource manager. For gen and qc the label depends on parameter 2,
    ''' while ac and pc ignore it; for example QC with Ketone yields the Ketone_QC resource. Any
    ''' unmatched pair returns String.Empty. Enum.GetName returns Nothing for an undefined value,
    ''' and ToLower on it throws, which getLastNRecord's Catch handles.
    ''' </summary>
    Private Function findBGType_lenght(ByVal BloodParameter_1 As String, ByVal BloodParameter_2 As String) As String
        Dim strBGType_lenght As String = String.Empty
        Select Case BloodParameter_1.ToLower 'BloodParameter1在pclink內定義
            Case "gen"
                Select Case BloodParameter_2.ToLower 'BloodParameter2在pclink內定義
                    Case "glucose"
                        strBGType_lenght = MainForm.Default.rm.GetString("Gen")
                    Case "ketone"
                        strBGType_lenght = MainForm.Default.rm.GetString("Ketone")
                    Case "ua"
                        strBGType_lenght = MainForm.Default.rm.GetString("UA")
                    Case "chol"
                        strBGType_lenght = MainForm.Default.rm.GetString("CHOL")
                    Case "hb"
                        strBGType_lenght = MainForm.Default.rm.GetString("HB")
                    Case "lactate"
                        strBGType_lenght = MainForm.Default.rm.GetString("LACTATE")
                End Select
            Case "ac"
                strBGType_lenght = MainForm.Default.rm.GetString("AC")
            Case "pc"
                strBGType_lenght = MainForm.Default.rm.GetString("PC")
            Case "qc"
                Select Case BloodParameter_2.ToLower 'BloodParameter2在pclink內定義
                    Case "glucose"
                        strBGType_lenght = MainForm.Default.rm.GetString("QC")
                    Case "hct"
                        strBGType_lenght = MainForm.Default.rm.GetString("HCT")
                    Case "ketone"
                        strBGType_lenght = MainForm.Default.rm.GetString("Ketone_QC")
                    Case "ua"
                        strBGType_lenght = MainForm.Default.rm.GetString("UA_QC")
                    Case "chol"
                        strBGType_lenght = MainForm.Default.rm.GetString("CHOL_QC")
                    Case "hb"
                        strBGType_lenght = MainForm.Default.rm.GetString("HB_QC")
                    Case "lactate"
                        strBGType_lenght = MainForm.Default.rm.GetString("LACTATE_QC")
                End Select
        End Select
        Return strBGType_lenght
    End Function

    ''' <summary>
    ''' Single-name variant: maps one name, case-insensitively, to a localised label, including
    ''' combined names such as ketone_qc; any other name gives String.Empty.
    ''' </summary>
    Private Function findBGType_lenght(ByVal p As String) As String
        Dim strBGType_lenght As String = String.Empty
        Select Case p.ToLower 'BloodParameter1在pclink內定義
            Case "gen"
                strBGType_lenght = MainForm.Default.rm.GetString("Gen")
            Case "ac"
                strBGType_lenght = MainForm.Default.rm.GetString("AC")
            Case "pc"
                strBGType_lenght = MainForm.Default.rm.GetString("PC")
            Case "qc"
                strBGType_lenght = MainForm.Default.rm.GetString("QC")
            Case "hct"
                strBGType_lenght = MainForm.Default.rm.GetString("HCT")
            Case "ketone"
                strBGType_lenght = MainForm.Default.rm.GetString("Ketone")
            Case "ketone_qc"
                strBGType_lenght = MainForm.Default.rm.GetString("Ketone_QC")
            Case "ua"
                strBGType_lenght = MainForm.Default.rm.GetString("UA")
            Case "ua_qc"
                strBGType_lenght = MainForm.Default.rm.GetString("UA_QC")
            Case "chol"
                strBGType_lenght = MainForm.Default.rm.GetString("CHOL")
            Case "chol_qc"
                strBGType_lenght = MainForm.Default.rm.GetString("CHOL_QC")
        End Select
        Return strBGType_lenght
    End Function

    ''' <summary>
    ''' Probes the serial port to learn a working baud rate, then closes the probe: the connection
    ''' is disconnected and the field cleared before returning, and ComWithMeter(False) opens its
    ''' own connection later. portName is saved in RS232_COM whatever the outcome.
    ''' </summary>
    Friend Function connectRS232(ByVal portName As String) As Boolean
        Dim connected As Boolean = False
        Try
            ' No rate known yet: rates are tried in index order and the first that connects is
            ' kept. With the bounds 0 To 0, only index 0, mapped to 19200, is attempted.
            If connectBaudRateType = TeldaLor.PcLink.Connection.BaudRateType.Unknown Then
                Dim bRType As BaudRateType = BaudRateType.Unknown
                For i As Integer = 0 To 0

                    If i = 0 OrElse i = 1 Then
                        bRType = BaudRateType._19200
                    ElseIf i = 2 Then
                        bRType = BaudRateType._9600
                    ElseIf i = 3 Then
                        bRType = BaudRateType._115200
                    ElseIf i = 4 Then
                        bRType = BaudRateType._38400
                    ElseIf i = 5 Then
                        bRType = BaudRateType._57600
                    ElseIf i = 6 Then
                        bRType = BaudRateType.Unknown
                    End If

                    myRSConn = TeldaLor.PcLink.Connection.ConnectionManager.CreateRS232Connection(portName, bRType)
                    If myRSConn Is Nothing Then
                        connected = False
                    Else
                        connected = myRSConn.ConnectMeter()
                        If connected = True Then
                            ' The rate that connected is kept for the 4243 serial branch.
                            connectBaudRateType = bRType
                            Exit For
                        End If
                    End If
                Next
            Else
                ' A rate is already known: it is reused, and forgotten on failure so that the next
                ' call probes again.
                myRSConn = TeldaLor.PcLink.Connection.ConnectionManager.CreateRS232Connection(portName, connectBaudRateType)
                If myRSConn Is Nothing Then
                    connected = False
                Else
                    connected = myRSConn.ConnectMeter()
                    If connected = False Then
                        connectBaudRateType = BaudRateType.Unknown
                    End If
                End If
            End If
        Catch
            ' On an exception the partial connection is released and the result is False; the
            ' remembered rate is left unchanged.
            connected = False
            If myRSConn IsNot Nothing Then
                myRSConn.DisconnectMeter()
            End If
            myRSConn = Nothing
        End Try
        RS232_COM = portName
        If myRSConn IsNot Nothing Then
            myRSConn.DisconnectMeter()
        End If
        myRSConn = Nothing
        Return connected
    End Function
End Class
