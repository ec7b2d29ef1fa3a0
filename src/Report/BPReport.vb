Namespace Report
    ''' <summary>
    ''' The blood pressure report: the chart (table Images), the reading list (table DataResult),
    ''' profile details, targets and the systolic (S_), diastolic (D_) and pulse (H_) statistics.
    ''' </summary>
    Public Class BPReport
        Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

        Public Sub New()
            MyBase.New("ReportTitle UserName Birthday Sex Height Weight
                Sys_LTraget Sys_UTraget Dia_LTraget Dia_UTraget BP_Unit BP_UnitType
                S_N1 S_AVG1 S_Max1 S_Min1 S_SD1 S_N2 S_AVG2 S_Max2 S_Min2 S_SD2
                S_N3 S_AVG3 S_Max3 S_Min3 S_SD3 S_N4 S_AVG4 S_Max4 S_Min4 S_SD4
                D_N1 D_AVG1 D_Max1 D_Min1 D_SD1 D_N2 D_AVG2 D_Max2 D_Min2 D_SD2
                D_N3 D_AVG3 D_Max3 D_Min3 D_SD3 D_N4 D_AVG4 D_Max4 D_Min4 D_SD4
                H_N H_AVG H_Max H_Min H_SD
                TName TBirthday TSex THeight TWeight TSysTarget TDiaTarget TRange TNumber TPercent TMax TMin
                TAverage TSD TAll TAbove TWithin TBelow TDate TTime TSys TDia TPulse TNote NowDate NowTime")
        End Sub
    End Class
End Namespace
