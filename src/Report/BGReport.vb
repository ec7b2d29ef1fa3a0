Namespace Report
    ''' <summary>
    ''' The blood glucose report: the chart (table Images), the reading list (table DataResult),
    ''' profile details, targets and the statistics of all, above, within and below target.
    ''' </summary>
    Public Class BGReport
        Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

        Public Sub New()
            MyBase.New("ReportTitle UserName Birthday Sex Height Weight UTraget LTraget BG_Unit BG_UnitType
                N1 AVG1 Max1 Min1 SD1 N2 AVG2 Max2 Min2 SD2 N3 AVG3 Max3 Min3 SD3 N4 AVG4 Max4 Min4 SD4
                TName TBirthday TSex THeight TWeight TTarget TRange TNumber TPercent TMax TMin TAverage TSD
                TAll TAboveTarget TWithinTarget TBelowTarget TDate TTime TSlot TValue TNote NowDate NowTime")
        End Sub
    End Class
End Namespace
