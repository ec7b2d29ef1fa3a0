' A stand-in for the connection part of the meter maker's link library (TeldaLor.PcLink.Connection):
' the USB-HID and serial connections DownLoadPCLinkLib opens. They carry nothing; the simulated
' meter is the file described in PcLink.vb, and a connection only asks whether it is there.
Namespace PcLink.Connection

    Public Enum BaudRateType
        Unknown = 0
        _9600 = 9600
        _19200 = 19200
        _38400 = 38400
        _57600 = 57600
        _115200 = 115200
    End Enum

    ''' <summary>
    ''' What both connections share, so a meter driver takes either.
    ''' </summary>
    Public MustInherit Class AbstractConnection
        Public Sub DisconnectMeter()
        End Sub

        ''' <summary>
        ''' Answers any command with a reply of zeros; throws when no meter is there.
        ''' </summary>
        Public Function SendAndReceive(ByVal command As Byte(), ByVal replyLength As Integer) As Byte()
            Meter.AbstractMeter.ReadFile()
            Return New Byte(replyLength - 1) {}
        End Function
    End Class

    Public Class SiliconLabHIDConnection
        Inherits AbstractConnection

        Public Sub New(ByVal vendorID As UInt16, ByVal productID As UInt16, ByVal baudRate As Integer)
        End Sub
    End Class

    Public Class RS232Connection
        Inherits AbstractConnection

        Public Sub New(ByVal portName As String, ByVal baudRate As BaudRateType)
        End Sub

        ''' <summary>
        ''' True when the meter file is there, whatever the port and rate.
        ''' </summary>
        Public Function ConnectMeter() As Boolean
            Return System.IO.File.Exists(Meter.AbstractMeter.FilePath)
        End Function
    End Class

    Public NotInheritable Class ConnectionManager
        Public Shared Function CreateSiliconLabHIDConnection(ByVal vendorID As UInt16, ByVal productID As UInt16, ByVal baudRate As Integer) As SiliconLabHIDConnection
            Return New SiliconLabHIDConnection(vendorID, productID, baudRate)
        End Function

        Public Shared Function CreateRS232Connection(ByVal portName As String, ByVal baudRate As BaudRateType) As RS232Connection
            Return New RS232Connection(portName, baudRate)
        End Function
    End Class

End Namespace
