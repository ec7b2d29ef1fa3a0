' A stand-in for the outside ChartBox blood pressure chart: systolic and diastolic readings with
' their averages over the systolic and diastolic target bands (their overlap in Over_TargetColor).
Namespace Global.ChartBox
    Public Class BP_ScatterAVGChart
        Inherits ScatterAVGChart

        Public Property SysLegend As String = ""
        Public Property DiaLegend As String = ""
        Public Property SysAVGLegend As String = ""
        Public Property DiaAVGLegend As String = ""
        Public Property Sys_TargetColor As Color = Color.PeachPuff
        Public Property Dia_TargetColor As Color = Color.LightGray
        Public Property Over_TargetColor As Color = Color.PaleGoldenrod
        Public Property Sys_UTarget As Single
        Public Property Sys_LTarget As Single
        Public Property Dia_UTarget As Single
        Public Property Dia_LTarget As Single

        Public Sub AddPoint(ByVal label As String, ByVal time As String, ByVal sys As Single, ByVal dia As Single)
            AddValues(label, time, New Single() {sys, dia})
        End Sub

        Public Sub AddAVGPoint(ByVal sys As Single, ByVal dia As Single)
            AddAvgValues(New Single() {sys, dia})
        End Sub

        Protected Overrides ReadOnly Property PointColors As Color()
            Get
                Return New Color() {Color.Red, Color.RoyalBlue}
            End Get
        End Property

        Protected Overrides ReadOnly Property AvgColors As Color()
            Get
                Return New Color() {Color.DarkRed, Color.Navy}
            End Get
        End Property

        Protected Overrides ReadOnly Property Legends As String()
            Get
                Return New String() {SysLegend, DiaLegend, SysAVGLegend, DiaAVGLegend}
            End Get
        End Property

        Protected Overrides ReadOnly Property Targets As Single()
            Get
                Return New Single() {Sys_LTarget, Sys_UTarget, Dia_LTarget, Dia_UTarget}
            End Get
        End Property

        Protected Overrides Sub DrawTargets(ByVal g As Graphics)
            FillBand(g, Sys_LTarget, Sys_UTarget, Sys_TargetColor)
            FillBand(g, Dia_LTarget, Dia_UTarget, Dia_TargetColor)
            FillBand(g, Math.Max(Sys_LTarget, Dia_LTarget), Math.Min(Sys_UTarget, Dia_UTarget), Over_TargetColor)
        End Sub
    End Class
End Namespace
