' Stand-in for Series, DataPoint and their collections of System.Windows.Forms.DataVisualization.Charting
' (Microsoft's chart control): only the members VC1xxCDB uses. Strings default to "" as in the real control.

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Class Series
        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub

        Public Property Name As String = ""
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType
        Public Property YValuesPerPoint As Integer = 1
        Public Property Enabled As Boolean = True
        Public Property Legend As String = ""
        Public Property LegendText As String = ""
        Public Property IsVisibleInLegend As Boolean = True
        Public Property Color As Color
        Public Property BorderColor As Color
        Public Property BorderWidth As Integer = 1
        Public Property MarkerStyle As MarkerStyle
        Public Property MarkerSize As Integer = 5
        Public Property MarkerColor As Color
        Public Property MarkerBorderColor As Color
        Public Property Font As Font = Control.DefaultFont
        Public Property ShadowColor As Color
        Public ReadOnly Property Points As DataPointCollection

        ' Set once a point is added with a date as X, so the X axis labels show dates.
        Friend XValuesAreDates As Boolean
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Public Overloads Function Add(name As String) As Series
            Dim series As New Series With {.Name = name}
            Add(series)
            Return series
        End Function
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Private ReadOnly series As Series

        Friend Sub New(series As Series)
            Me.series = series
        End Sub

        Public Function AddXY(xValue As Double, yValue As Double) As Integer
            Return AddXY(CObj(xValue), CObj(yValue))
        End Function

        ' A date X is stored as an OLE Automation date, which the program reads back with
        ' Date.FromOADate. DBNull gives NaN, an empty point that is not drawn. Y values missing up to
        ' YValuesPerPoint are 0.
        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            If TypeOf xValue Is Date Then series.XValuesAreDates = True
            Dim yValues(Math.Max(series.YValuesPerPoint, yValue.Length) - 1) As Double
            For i As Integer = 0 To yValue.Length - 1
                yValues(i) = ToDouble(yValue(i))
            Next
            Add(New DataPoint With {.XValue = ToDouble(xValue), .YValues = yValues})
            Return Count - 1
        End Function

        Private Shared Function ToDouble(value As Object) As Double
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return Double.NaN
            If TypeOf value Is Date Then Return CDate(value).ToOADate()
            Return Convert.ToDouble(value)
        End Function

        ' The point with the largest (smallest) first Y value; Nothing when there are no points.
        Public Function FindMaxByValue() As DataPoint
            Return Items.OrderByDescending(Function(p) p.YValues(0)).FirstOrDefault()
        End Function

        Public Function FindMinByValue() As DataPoint
            Return Items.OrderBy(Function(p) p.YValues(0)).FirstOrDefault()
        End Function
    End Class

End Namespace
