' A stand-in for the record part of the meter maker's link library (TeldaLor.PcLink.Meter.Record):
' the meter info, the reading classes and their enums, filled from the meter file (see PcLink.vb).
Namespace PcLink.Meter.Record

    Public Enum MeterUserNo
        User_1 = 1
        User_2 = 2
    End Enum

    ''' <summary>
    ''' The high digit of the project's BG type code: 0x plain, 1x before a meal, 2x after, 3x control.
    ''' </summary>
    Public Enum BloodParameter1
        Gen = 0
        AC = 1
        PC = 2
        QC = 3
    End Enum

    ''' <summary>
    ''' The low digit of the BG type code: what the strip measured ("07" is ketone).
    ''' </summary>
    Public Enum BloodParameter2
        Glucose = 0
        Hct = 1
        UA = 2
        CHOL = 3
        HB = 4
        Lactate = 5
        Ketone = 7
    End Enum

    Public Enum TemperatureType
        Ear
        Forehead
    End Enum

    Public Class MeterInfo
        Public ReadOnly Property ProjectNo As String
        Public ReadOnly Property SubModel As String

        ''' <summary>
        ''' The third figure is kept by no caller.
        ''' </summary>
        Public Sub New(ByVal projectNo As String, ByVal subModel As String, ByVal other As Integer)
            Me.ProjectNo = projectNo
            Me.SubModel = subModel
        End Sub
    End Class

    Public MustInherit Class AbstractRecord
        Public Property MeasureDateTime As DateTime
    End Class

    Public Class BloodGlucose
        Inherits AbstractRecord
        Public Property Glucose As Integer
        Public Property BloodPara1 As BloodParameter1
        Public Property BloodPara2 As BloodParameter2
    End Class

    Public Class BloodGlucose2in1
        Inherits BloodGlucose
    End Class

    Public Class Td4222BloodGlucose
        Inherits BloodGlucose
    End Class

    Public Class BloodPressure
        Inherits AbstractRecord
        Public Property Systolic As Integer
        Public Property Diastolic As Integer
        Public Property Pulse As Integer
    End Class

    Public Class Temperature
        Inherits AbstractRecord
        Public Property ObjectType As TemperatureType
        Public Property ObjectTemperature As Double
        Public Property AmbientTemperature As Double
    End Class

    ''' <summary>
    ''' The one driver the callers name under Record.
    ''' </summary>
    Public Class Td3213
        Inherits AbstractMeter

        Public Sub New(ByVal conn As Connection.AbstractConnection, ByVal s1 As Integer, ByVal s2 As Integer, ByVal s3 As Integer, ByVal s4 As Integer)
            MyBase.New("3213 3215")
        End Sub

        Protected Overrides Function NewGlucose() As BloodGlucose
            Return New BloodGlucose2in1
        End Function
    End Class

End Namespace
