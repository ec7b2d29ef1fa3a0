' A stand-in for the outside ChartBox chart controls: the part the BG and BP scatter-with-average
' charts share. Readings are drawn as dots over category slots on the X axis, averages as a line
' with markers, target bands behind them; the picture goes to the control and to saveGraph's PNG.
Namespace Global.ChartBox
    Public MustInherit Class ScatterAVGChart
        Inherits System.Windows.Forms.UserControl

        Public Property XLabel As String = ""
        Public Property YLabel As String = ""
        Public Property Title As String = ""
        Public Property ShowTitle As Boolean
        Public Property ShowLegend As Boolean
        Public Property TitleHeight As Integer = 24
        Public Property TitleFontSize As Single = 12
        Public Property TitleBackColor As Color = Color.Black
        Public Property TitleFontColor As Color = Color.White
        Public Property PicColor As Color = Color.White
        Public Property ChartColor As Color = Color.White
        ''' <summary>Dot radius of a reading and marker radius of an average.</summary>
        Public Property PointSize As Integer = 2
        Public Property PointSize2 As Integer = 3
        ''' <summary>Distance between labelled Y grid lines, in the shown unit.</summary>
        Public Property YUnitLabel As Single = 20
        ''' <summary>Divides the 10-unit margin kept above and below the values, so the margin
        ''' follows the shown unit (1 for mmHg or mg/dL).</summary>
        Public Property MaxyDivInteger As Single = 1

        Private ReadOnly Labels As New List(Of String)
        Private ReadOnly Points As New List(Of KeyValuePair(Of Integer, Single()))
        Private ReadOnly Avgs As New List(Of Single())
        Private Sheet As Bitmap
        Private Plot As Rectangle
        Private YBottom, YTop As Single

        ''' <summary>Colour of each value of a point; the average line of value i uses AvgColors(i).</summary>
        Protected MustOverride ReadOnly Property PointColors As Color()
        Protected MustOverride ReadOnly Property AvgColors As Color()
        ''' <summary>Legend text per value: the reading legends, then the average legends.</summary>
        Protected MustOverride ReadOnly Property Legends As String()
        ''' <summary>Target values that the Y range must include.</summary>
        Protected MustOverride ReadOnly Property Targets As Single()
        Protected MustOverride Sub DrawTargets(ByVal g As Graphics)

        Public Sub clearData()
            Labels.Clear()
            Points.Clear()
            Avgs.Clear()
        End Sub

        ''' <summary>A blank sheet of the control's size in PicColor.</summary>
        Public Sub initializeGraphSheet()
            If Sheet IsNot Nothing Then Sheet.Dispose()
            Sheet = New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
            Using g As Graphics = Graphics.FromImage(Sheet)
                g.Clear(PicColor)
            End Using
            Invalidate()
        End Sub

        ''' <summary>
        ''' A label equal to the previous one shares its slot. A point with an empty time only
        ''' holds its slot and is not drawn.
        ''' </summary>
        Protected Sub AddValues(ByVal label As String, ByVal time As String, ByVal values() As Single)
            If Labels.Count = 0 OrElse Labels(Labels.Count - 1) <> label Then Labels.Add(label)
            If time <> "" Then Points.Add(New KeyValuePair(Of Integer, Single())(Labels.Count - 1, values))
        End Sub

        ''' <summary>The n-th average belongs to the n-th slot; an all-zero one only holds its place.</summary>
        Protected Sub AddAvgValues(ByVal values() As Single)
            Avgs.Add(values)
        End Sub

        Public Function saveGraph() As Byte()
            Using ms As New System.IO.MemoryStream
                Sheet.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                Return ms.ToArray()
            End Using
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Sheet IsNot Nothing Then e.Graphics.DrawImageUnscaled(Sheet, 0, 0)
        End Sub

        Protected Function YPos(ByVal v As Single) As Single
            If v < YBottom Then v = YBottom
            If v > YTop Then v = YTop
            Return Plot.Bottom - (v - YBottom) / (YTop - YBottom) * Plot.Height
        End Function

        Protected Sub FillBand(ByVal g As Graphics, ByVal low As Single, ByVal high As Single, ByVal c As Color)
            If high <= low Then Return
            Using b As New SolidBrush(c)
                g.FillRectangle(b, Plot.Left, YPos(high), Plot.Width, YPos(low) - YPos(high))
            End Using
        End Sub

        Private Function XPos(ByVal slot As Integer) As Single
            Return Plot.Left + (slot + 0.5F) * Plot.Width / Math.Max(Labels.Count, 1)
        End Function

        Public Sub DrawGraph()
            initializeGraphSheet()
            Dim font As New Font("Arial", 8)
            Using g As Graphics = Graphics.FromImage(Sheet)
                g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
                Dim top As Integer = 8
                If ShowTitle Then
                    Using b As New SolidBrush(TitleBackColor), tb As New SolidBrush(TitleFontColor), tf As New Font("Arial", TitleFontSize, FontStyle.Bold)
                        g.FillRectangle(b, 0, 0, Sheet.Width, TitleHeight)
                        Dim sz As SizeF = g.MeasureString(Title, tf)
                        g.DrawString(Title, tf, tb, (Sheet.Width - sz.Width) / 2, (TitleHeight - sz.Height) / 2)
                    End Using
                    top += TitleHeight
                End If
                If ShowLegend Then
                    DrawLegend(g, font, top)
                    top += 20
                End If
                Plot = New Rectangle(58, top, Sheet.Width - 72, Sheet.Height - top - 44)
                If Plot.Width < 10 OrElse Plot.Height < 10 Then Return
                SetYRange()
                Using b As New SolidBrush(ChartColor)
                    g.FillRectangle(b, Plot)
                End Using
                DrawTargets(g)
                DrawAxes(g, font)
                For Each p In Points
                    For i As Integer = 0 To p.Value.Length - 1
                        Using b As New SolidBrush(PointColors(i))
                            g.FillEllipse(b, XPos(p.Key) - PointSize, YPos(p.Value(i)) - PointSize, PointSize * 2, PointSize * 2)
                        End Using
                    Next
                Next
                DrawAverages(g)
            End Using
            Invalidate()
        End Sub

        Private Sub SetYRange()
            Dim vals As New List(Of Single)
            For Each p In Points
                vals.AddRange(p.Value)
            Next
            For Each a In Avgs
                vals.AddRange(a.Where(Function(v) v <> 0))
            Next
            vals.AddRange(Targets.Where(Function(v) v <> 0))
            Dim stp As Single = If(YUnitLabel > 0, YUnitLabel, 1)
            Dim margin As Single = 10 / If(MaxyDivInteger > 0, MaxyDivInteger, 1)
            If vals.Count = 0 Then
                YBottom = 0
                YTop = stp * 5
            Else
                YBottom = Math.Max(0, CSng(Math.Floor((vals.Min() - margin) / stp)) * stp)
                YTop = CSng(Math.Ceiling((vals.Max() + margin) / stp)) * stp
            End If
            If YTop <= YBottom Then YTop = YBottom + stp
        End Sub

        Private Sub DrawAxes(ByVal g As Graphics, ByVal font As Font)
            Dim stp As Single = If(YUnitLabel > 0, YUnitLabel, 1)
            Dim n As Integer = CInt((YTop - YBottom) / stp)
            Dim every As Integer = Math.Max(1, CInt(Math.Ceiling(n * 14 / Plot.Height)))
            Using grid As New Pen(Color.Gainsboro), axis As New Pen(Color.Black)
                For i As Integer = 0 To n Step every
                    Dim v As Single = YBottom + i * stp
                    g.DrawLine(grid, Plot.Left, YPos(v), Plot.Right, YPos(v))
                    Dim s As String = v.ToString("0.##")
                    g.DrawString(s, font, Brushes.Black, Plot.Left - 4 - g.MeasureString(s, font).Width, YPos(v) - 6)
                Next
                g.DrawRectangle(axis, Plot)
                If Labels.Count > 0 Then
                    Dim widest As Single = Labels.Max(Function(l) g.MeasureString(l, font).Width) + 6
                    Dim skip As Integer = Math.Max(1, CInt(Math.Ceiling(widest * Labels.Count / Plot.Width)))
                    For i As Integer = 0 To Labels.Count - 1 Step skip
                        Dim w As Single = g.MeasureString(Labels(i), font).Width
                        g.DrawLine(axis, XPos(i), Plot.Bottom, XPos(i), Plot.Bottom + 3)
                        g.DrawString(Labels(i), font, Brushes.Black, XPos(i) - w / 2, Plot.Bottom + 4)
                    Next
                End If
            End Using
            Dim xw As Single = g.MeasureString(XLabel, font).Width
            g.DrawString(XLabel, font, Brushes.Black, Plot.Left + (Plot.Width - xw) / 2, Plot.Bottom + 22)
            Dim state = g.Save()
            g.TranslateTransform(4, Plot.Top + (Plot.Height + g.MeasureString(YLabel, font).Width) / 2)
            g.RotateTransform(-90)
            g.DrawString(YLabel, font, Brushes.Black, 0, 0)
            g.Restore(state)
        End Sub

        ''' <summary>Each value's averages are joined slot to slot; a placeholder breaks the line.</summary>
        Private Sub DrawAverages(ByVal g As Graphics)
            For i As Integer = 0 To AvgColors.Length - 1
                Using pen As New Pen(AvgColors(i), 1.5F), b As New SolidBrush(AvgColors(i))
                    Dim last As PointF = PointF.Empty
                    For s As Integer = 0 To Math.Min(Avgs.Count, Labels.Count) - 1
                        If Avgs(s).All(Function(v) v = 0) Then
                            last = PointF.Empty
                            Continue For
                        End If
                        Dim pt As New PointF(XPos(s), YPos(Avgs(s)(i)))
                        If Not last.IsEmpty Then g.DrawLine(pen, last, pt)
                        g.FillRectangle(b, pt.X - PointSize2, pt.Y - PointSize2, PointSize2 * 2, PointSize2 * 2)
                        last = pt
                    Next
                End Using
            Next
        End Sub

        Private Sub DrawLegend(ByVal g As Graphics, ByVal font As Font, ByVal top As Integer)
            Dim x As Single = 58
            For i As Integer = 0 To Legends.Length - 1
                Dim isAvg As Boolean = i >= PointColors.Length
                Dim c As Color = If(isAvg, AvgColors(i - PointColors.Length), PointColors(i))
                Using b As New SolidBrush(c), pen As New Pen(c, 1.5F)
                    If isAvg Then
                        g.DrawLine(pen, x, top + 7, x + 16, top + 7)
                        g.FillRectangle(b, x + 5, top + 4, 6, 6)
                    Else
                        g.FillEllipse(b, x + 4, top + 3, 8, 8)
                    End If
                End Using
                g.DrawString(Legends(i), font, Brushes.Black, x + 19, top)
                x += 30 + g.MeasureString(Legends(i), font).Width
            Next
        End Sub
    End Class
End Namespace
