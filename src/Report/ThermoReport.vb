Namespace Report
    ''' <summary>
    ''' The temperature report, laid out as BPReport for one value: the chart (table Images), the
    ''' reading list (table DataResult), profile details, the target and the temperature (T_)
    ''' statistics of all, above, within and below target.
    ''' </summary>
    Public Class ThermoReport
        Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

        Public Sub New()
            MyBase.New("ReportTitle UserName Birthday Sex Height Weight LTraget UTraget Thermo_Unit Thermo_UnitType
                T_N1 T_AVG1 T_Max1 T_Min1 T_SD1 T_N2 T_AVG2 T_Max2 T_Min2 T_SD2
                T_N3 T_AVG3 T_Max3 T_Min3 T_SD3 T_N4 T_AVG4 T_Max4 T_Min4 T_SD4
                TName TBirthday TSex THeight TWeight TTarget TRange TNumber TPercent TMax TMin
                TAverage TSD TAll TAbove TWithin TBelow TDate TTime TValue TNote NowDate NowTime")
        End Sub
    End Class
End Namespace
