' Stand-in for ChartArea, Axis and their parts in System.Windows.Forms.DataVisualization.Charting
' (Microsoft's chart control): only the members VC1xxCDB uses. A chart area draws its grid, its enabled
' series (lines with markers, or range bands), its axes with labels and titles.
Imports System.Drawing.Drawing2D

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Class ChartArea
        Public Property Name As String = ""
        Public ReadOnly Property AxisX As New Axis()
        Public ReadOnly Property AxisY As New Axis()
        Public ReadOnly Property AxisX2 As New Axis()
        Public ReadOnly Property AxisY2 As New Axis()
        Public Property Position As New ElementPosition()
        Public Property InnerPlotPosition As New ElementPosition()
        Public Property BackColor As Color
        Public Property BorderColor As Color
        ''' <summary>
        ''' CursorX and CursorY only store their settings in this stub; no cursor or selection is
        ''' drawn or handled by mouse, unlike the library, where IsUserEnabled and
        ''' IsUserSelectionEnabled let the user place a cursor and select a range.
        ''' </summary>
        Public ReadOnly Property CursorX As New Cursor()
        Public ReadOnly Property CursorY As New Cursor()

        ' The plot rectangle of the last drawing, for hit testing.
        Private plot As RectangleF

        Friend Function ToPixel(x As Double, y As Double) As PointF
            Return New PointF(CSng(plot.Left + AxisX.Fraction(x) * plot.Width), CSng(plot.Bottom - AxisY.Fraction(y) * plot.Height))
        End Function

        Friend Sub Draw(g As Graphics, rect As RectangleF, series As List(Of Series))
            AxisX.Scale(series.SelectMany(Function(s) s.Points.Select(Function(p) p.XValue)), False)
            AxisY.Scale(series.SelectMany(Function(s) s.Points.SelectMany(Function(p) p.YValues.Take(If(s.ChartType = SeriesChartType.Range, 2, 1)))), AxisY.IsStartedFromZero)
            Dim dates As Boolean = series.Any(Function(s) s.XValuesAreDates)
            Dim xLabels As List(Of String) = AxisX.Ticks().Select(Function(t) AxisX.Label(t, dates)).ToList()
            Dim yLabels As List(Of String) = AxisY.Ticks().Select(Function(t) AxisY.Label(t, False)).ToList()

            If InnerPlotPosition.Auto Then
                Dim labelHeight As Single = AxisX.LabelStyle.Font.GetHeight(g)
                Dim left As Single = 8 + AxisY.TextSize(g, AxisY.Title, AxisY.TitleFont).Height
                If AxisY.LabelStyle.Enabled Then left += yLabels.Select(Function(l) g.MeasureString(l, AxisY.LabelStyle.Font).Width).DefaultIfEmpty(0).Max()
                Dim bottom As Single = 10 + labelHeight + AxisX.TextSize(g, AxisX.Title, AxisX.TitleFont).Height
                Dim right As Single = 8 + xLabels.Select(Function(l) g.MeasureString(l, AxisX.LabelStyle.Font).Width / 2).DefaultIfEmpty(0).Last()
                plot = New RectangleF(rect.Left + left, rect.Top + labelHeight, rect.Width - left - right, rect.Height - labelHeight - bottom)
            Else
                plot = InnerPlotPosition.Scale(rect)
            End If
            If plot.Width <= 1 OrElse plot.Height <= 1 Then Return

            If Not BackColor.IsEmpty Then
                Using brush As New SolidBrush(BackColor)
                    g.FillRectangle(brush, plot)
                End Using
            End If
            For Each t As Double In AxisX.MinorTicks()
                AxisX.MinorGrid.DrawLine(g, ToPixel(AxisX.Unscale(t), 0).X, plot.Top, ToPixel(AxisX.Unscale(t), 0).X, plot.Bottom)
            Next
            For Each t As Double In AxisY.MinorTicks()
                AxisY.MinorGrid.DrawLine(g, plot.Left, ToPixel(0, AxisY.Unscale(t)).Y, plot.Right, ToPixel(0, AxisY.Unscale(t)).Y)
            Next
            For Each t As Double In AxisX.Ticks()
                AxisX.MajorGrid.DrawLine(g, ToPixel(AxisX.Unscale(t), 0).X, plot.Top, ToPixel(AxisX.Unscale(t), 0).X, plot.Bottom)
            Next
            For Each t As Double In AxisY.Ticks()
                AxisY.MajorGrid.DrawLine(g, plot.Left, ToPixel(0, AxisY.Unscale(t)).Y, plot.Right, ToPixel(0, AxisY.Unscale(t)).Y)
            Next

            Dim state As GraphicsState = g.Save()
            g.SetClip(plot)
            For Each s As Series In series
                Dim points As List(Of PointF) = s.Points.Select(Function(p) ToPixel(p.XValue, p.YValues(0))).ToList()
                ' Every chart type other than Range is drawn here as a line with markers, unlike
                ' the library, which draws columns, points, areas and the rest each in their own
                ' way.
                If s.ChartType = SeriesChartType.Range Then
                    Dim band As PointF() = points.Concat(s.Points.Select(Function(p) ToPixel(p.XValue, p.YValues(1))).Reverse()).Where(AddressOf IsFinite).ToArray()
                    If band.Length > 2 Then
                        Using brush As New SolidBrush(s.Color)
                            g.FillPolygon(brush, band)
                        End Using
                    End If
                Else
                    Using pen As New Pen(s.Color, s.BorderWidth)
                        For i As Integer = 1 To points.Count - 1
                            If IsFinite(points(i - 1)) AndAlso IsFinite(points(i)) Then g.DrawLine(pen, points(i - 1), points(i))
                        Next
                    End Using
                    For Each p As PointF In points.Where(AddressOf IsFinite)
                        Chart.DrawMarker(g, s, p)
                    Next
                End If
            Next
            g.Restore(state)

            AxisX.DrawX(g, plot, xLabels, AxisX.Ticks().Select(Function(t) ToPixel(AxisX.Unscale(t), 0).X).ToList())
            AxisY.DrawY(g, plot, yLabels, AxisY.Ticks().Select(Function(t) ToPixel(0, AxisY.Unscale(t)).Y).ToList())
        End Sub

        Private Shared Function IsFinite(p As PointF) As Boolean
            Return Not (Single.IsNaN(p.X) OrElse Single.IsNaN(p.Y) OrElse Single.IsInfinity(p.X) OrElse Single.IsInfinity(p.Y))
        End Function
    End Class

    Public Class ChartAreaCollection
        Inherits Collection(Of ChartArea)

        Default Public Overloads ReadOnly Property Item(name As String) As ChartArea
            Get
                ' A name with no chart area throws InvalidOperationException from First here,
                ' unlike the library, which throws ArgumentException.
                Return Items.First(Function(a) a.Name = name)
            End Get
        End Property

        Public Overloads Function Add(name As String) As ChartArea
            Dim area As New ChartArea With {.Name = name}
            ' Duplicate names are accepted here, unlike the library, which throws
            ' ArgumentException when a second chart area takes a name already in the collection.
            Add(area)
            Return area
        End Function
    End Class

    ' Minimum and Maximum are NaN for "from the data"; read back, they give the range last drawn. On a
    ' logarithmic axis the grid interval counts decades.
    Public Class Axis
        Private minimumValue As Double = Double.NaN
        Private maximumValue As Double = Double.NaN
        ' The range last drawn, in scale units (decades on a logarithmic axis), and its grid step.
        Private low As Double = Double.NaN
        Private high As Double = Double.NaN
        Private interval As Double

        Public Property Title As String = ""
        Public Property TitleFont As Font = Control.DefaultFont
        Public Property IsLogarithmic As Boolean
        ''' <summary>
        ''' Crossing is stored but never read, so the axes are always drawn along the plot's left
        ''' and bottom edges, unlike the library, where it sets where the other axis crosses this
        ''' one.
        ''' </summary>
        Public Property Crossing As Double = Double.NaN
        Public Property Enabled As AxisEnabled
        Public Property IsStartedFromZero As Boolean = True
        Public Property IntervalAutoMode As IntervalAutoMode
        ''' <summary>
        ''' IsLabelAutoFit is ignored, so labels are always drawn in LabelStyle.Font and unturned,
        ''' unlike the library, which may shrink or turn them so they do not overlap.
        ''' </summary>
        Public Property IsLabelAutoFit As Boolean = True
        Public Property TextOrientation As TextOrientation
        Public Property InterlacedColor As Color
        Public Property LineWidth As Integer = 1
        Public ReadOnly Property MajorGrid As New Grid(True)
        Public ReadOnly Property MinorGrid As New Grid(False)
        Public ReadOnly Property MajorTickMark As New TickMark(True)
        Public ReadOnly Property MinorTickMark As New TickMark(False)
        Public ReadOnly Property LabelStyle As New LabelStyle()

        Public Property Minimum As Double
            Get
                Return If(Double.IsNaN(minimumValue), Unscale(low), minimumValue)
            End Get
            Set(value As Double)
                minimumValue = value
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return If(Double.IsNaN(maximumValue), Unscale(high), maximumValue)
            End Get
            Set(value As Double)
                maximumValue = value
            End Set
        End Property

        Private Function ToScale(value As Double) As Double
            Return If(IsLogarithmic, Math.Log10(value), value)
        End Function

        Friend Function Unscale(value As Double) As Double
            Return If(IsLogarithmic, Math.Pow(10, value), value)
        End Function

        Friend Function Fraction(value As Double) As Double
            Return Math.Max(-100, Math.Min(100, (ToScale(value) - low) / (high - low)))
        End Function

        ' The range drawn: Minimum and Maximum where set, else the data's range widened to whole grid
        ' steps (whole decades on a logarithmic axis), taking in zero where asked.
        Friend Sub Scale(values As IEnumerable(Of Double), fromZero As Boolean)
            ' On a logarithmic axis, zero and negative values become NaN or negative infinity here
            ' and are quietly dropped, unlike the library, which throws InvalidOperationException
            ' for them.
            Dim data As List(Of Double) = values.Select(AddressOf ToScale).Where(Function(v) Not Double.IsNaN(v) AndAlso Not Double.IsInfinity(v)).ToList()
            Dim lo As Double = If(data.Count > 0, data.Min(), 0)
            Dim hi As Double = If(data.Count > 0, data.Max(), 1)
            If fromZero AndAlso Not IsLogarithmic Then
                lo = Math.Min(lo, 0)
                hi = Math.Max(hi, 0)
            End If
            If Not Double.IsNaN(minimumValue) Then lo = ToScale(minimumValue)
            If Not Double.IsNaN(maximumValue) Then hi = ToScale(maximumValue)
            If Not hi > lo Then hi = lo + If(lo = 0, 1, Math.Abs(lo) / 10)
            Dim autoStep As Double = If(IsLogarithmic, 1, NiceStep(hi - lo))
            If Double.IsNaN(minimumValue) Then lo = Math.Floor(lo / autoStep) * autoStep
            If Double.IsNaN(maximumValue) Then hi = Math.Ceiling(hi / autoStep) * autoStep
            low = lo
            high = hi
            interval = MajorGrid.Interval
            If Double.IsNaN(interval) OrElse interval <= 0 OrElse (hi - lo) / interval > 100 Then interval = autoStep
        End Sub

        Private Shared Function NiceStep(span As Double) As Double
            Dim magnitude As Double = Math.Pow(10, Math.Floor(Math.Log10(span / 5)))
            Dim n As Double = span / 5 / magnitude
            Return magnitude * If(n <= 1, 1, If(n <= 2, 2, If(n <= 5, 5, 10)))
        End Function

        ' Grid and label positions, in scale units.
        Friend Function Ticks() As List(Of Double)
            Dim result As New List(Of Double)
            For k As Long = CLng(Math.Ceiling(low / interval - 0.000001)) To CLng(Math.Floor(high / interval + 0.000001))
                result.Add(k * interval)
            Next
            Return result
        End Function

        ' On a logarithmic axis the minor grid marks 2 to 9 of each decade; else its interval, or a
        ' fifth of the major one.
        Friend Function MinorTicks() As List(Of Double)
            Dim result As New List(Of Double)
            If Not MinorGrid.Enabled Then Return result
            If IsLogarithmic Then
                For decade As Double = Math.Floor(low) To high
                    For m As Integer = 2 To 9
                        If decade + Math.Log10(m) > low AndAlso decade + Math.Log10(m) < high Then result.Add(decade + Math.Log10(m))
                    Next
                Next
                Return result
            End If
            Dim minor As Double = MinorGrid.Interval
            If Double.IsNaN(minor) OrElse minor <= 0 OrElse (high - low) / minor > 500 Then minor = interval / 5
            For k As Long = CLng(Math.Ceiling(low / minor)) To CLng(Math.Floor(high / minor))
                result.Add(k * minor)
            Next
            Return result
        End Function

        Friend Function Label(tick As Double, dates As Boolean) As String
            If dates Then Return If(interval < 1, Date.FromOADate(tick).ToString("g"), Date.FromOADate(tick).ToShortDateString())
            Return Math.Round(Unscale(tick), 10).ToString("G10")
        End Function

        Friend Function TextSize(g As Graphics, text As String, font As Font) As SizeF
            Return If(text = "" OrElse Enabled = AxisEnabled.False, SizeF.Empty, g.MeasureString(text, font))
        End Function

        Friend Sub DrawX(g As Graphics, plot As RectangleF, labels As List(Of String), positions As List(Of Single))
            If Enabled = AxisEnabled.False Then Return
            DrawLine(g, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
            Dim labelHeight As Single = LabelStyle.Font.GetHeight(g)
            Using brush As New SolidBrush(LabelStyle.ForeColor), centre As New StringFormat With {.Alignment = StringAlignment.Center}
                For i As Integer = 0 To positions.Count - 1
                    If MajorTickMark.Enabled Then MajorTickMark.DrawLine(g, positions(i), plot.Bottom, positions(i), plot.Bottom + 5)
                    If LabelStyle.Enabled Then g.DrawString(labels(i), LabelStyle.Font, brush, positions(i), plot.Bottom + 6, centre)
                Next
                g.DrawString(Title, TitleFont, Brushes.Black, plot.Left + plot.Width / 2, plot.Bottom + 8 + labelHeight, centre)
            End Using
        End Sub

        Friend Sub DrawY(g As Graphics, plot As RectangleF, labels As List(Of String), positions As List(Of Single))
            If Enabled = AxisEnabled.False Then Return
            DrawLine(g, plot.Left, plot.Top, plot.Left, plot.Bottom)
            Dim labelWidth As Single = 0
            Using brush As New SolidBrush(LabelStyle.ForeColor), right As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
                For i As Integer = 0 To positions.Count - 1
                    If MajorTickMark.Enabled Then MajorTickMark.DrawLine(g, plot.Left - 5, positions(i), plot.Left, positions(i))
                    If LabelStyle.Enabled Then
                        g.DrawString(labels(i), LabelStyle.Font, brush, plot.Left - 6, positions(i), right)
                        labelWidth = Math.Max(labelWidth, g.MeasureString(labels(i), LabelStyle.Font).Width)
                    End If
                Next
            End Using
            Dim state As GraphicsState = g.Save()
            g.TranslateTransform(plot.Left - 8 - labelWidth - TextSize(g, Title, TitleFont).Height, plot.Top + plot.Height / 2)
            g.RotateTransform(-90)
            Using centre As New StringFormat With {.Alignment = StringAlignment.Center}
                g.DrawString(Title, TitleFont, Brushes.Black, 0, 0, centre)
            End Using
            g.Restore(state)
        End Sub

        Private Sub DrawLine(g As Graphics, x1 As Single, y1 As Single, x2 As Single, y2 As Single)
            If LineWidth = 0 Then Return
            Using pen As New Pen(Color.Black, LineWidth)
                g.DrawLine(pen, x1, y1, x2, y2)
            End Using
        End Sub
    End Class

    Public Class Grid
        Friend Sub New(enabled As Boolean)
            Me.Enabled = enabled
        End Sub

        Public Property Enabled As Boolean
        Public Property Interval As Double = Double.NaN
        ''' <summary>
        ''' IntervalOffset, IntervalOffsetType and IntervalType are stored but never read, so grid
        ''' lines and tick marks always fall on whole multiples of Interval, unlike the library,
        ''' which shifts them by the offset and counts date intervals in the given unit.
        ''' </summary>
        Public Property IntervalOffset As Double
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property IntervalType As DateTimeIntervalType
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle

        Friend Sub DrawLine(g As Graphics, x1 As Single, y1 As Single, x2 As Single, y2 As Single)
            If Not Enabled Then Return
            Using pen As New Pen(LineColor)
                ' DashDot and DashDotDot are drawn as solid lines here, unlike the library, which
                ' draws them with their own dash patterns.
                pen.DashStyle = If(LineDashStyle = ChartDashStyle.Dash, DashStyle.Dash, If(LineDashStyle = ChartDashStyle.Dot, DashStyle.Dot, DashStyle.Solid))
                g.DrawLine(pen, x1, y1, x2, y2)
            End Using
        End Sub
    End Class

    Public Class TickMark
        Inherits Grid

        Friend Sub New(enabled As Boolean)
            MyBase.New(enabled)
        End Sub
    End Class

    Public Class LabelStyle
        Public Property Font As Font = Control.DefaultFont
        Public Property ForeColor As Color = Color.Black
        Public Property Enabled As Boolean = True
    End Class

    Public Class Cursor
        Public Property Interval As Double = 1
        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
    End Class

    ' A position in percent of the chart (Position) or of the chart area (InnerPlotPosition); Auto
    ' until set.
    Public Class ElementPosition
        Private xValue, yValue, widthValue, heightValue As Single

        Public Sub New()
            Auto = True
        End Sub

        Public Sub New(x As Single, y As Single, width As Single, height As Single)
            FromRectangleF(New RectangleF(x, y, width, height))
        End Sub

        Public Property Auto As Boolean

        Public Property X As Single
            Get
                Return xValue
            End Get
            Set(value As Single)
                xValue = value
                Auto = False
            End Set
        End Property

        Public Sub FromRectangleF(rect As RectangleF)
            xValue = rect.X
            yValue = rect.Y
            widthValue = rect.Width
            heightValue = rect.Height
            Auto = False
        End Sub

        Public Function ToRectangleF() As RectangleF
            Return New RectangleF(xValue, yValue, widthValue, heightValue)
        End Function

        Friend Function Scale(rect As RectangleF) As RectangleF
            Return New RectangleF(rect.Left + xValue * rect.Width / 100, rect.Top + yValue * rect.Height / 100, widthValue * rect.Width / 100, heightValue * rect.Height / 100)
        End Function
    End Class

End Namespace
