' A stand-in for the outside ChartBox blood glucose chart (also used for temperature): one value
' per reading with its averages over the target band from FTarget to UTarget.
Namespace Global.ChartBox
    Public Class BG_ScatterAVGChart
        Inherits ScatterAVGChart

        Public Property BGLegend As String = ""
        Public Property BGAVGLegend As String = ""
        Public Property TargetColor As Color = Color.LightGray
        Public Property UTarget As Single
        Public Property FTarget As Single

        Public Sub AddPoint(ByVal label As String, ByVal time As String, ByVal value As Single)
            AddValues(label, time, New Single() {value})
        End Sub

        Public Sub AddAVGPoint(ByVal value As Single)
            AddAvgValues(New Single() {value})
        End Sub

        Protected Overrides ReadOnly Property PointColors As Color()
            Get
                Return New Color() {Color.RoyalBlue}
            End Get
        End Property

        Protected Overrides ReadOnly Property AvgColors As Color()
            Get
                Return New Color() {Color.OrangeRed}
            End Get
        End Property

        Protected Overrides ReadOnly Property Legends As String()
            Get
                Return New String() {BGLegend, BGAVGLegend}
            End Get
        End Property

        Protected Overrides ReadOnly Property Targets As Single()
            Get
                Return New Single() {FTarget, UTarget}
            End Get
        End Property

        Protected Overrides Sub DrawTargets(ByVal g As Graphics)
            FillBand(g, FTarget, UTarget, TargetColor)
        End Sub
    End Class
End Namespace
