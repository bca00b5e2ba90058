' Stand-in for the Chart control of System.Windows.Forms.DataVisualization.Charting (Microsoft's chart
' control), whose Mono build throws NotImplementedException from ChartAreas.Add. Only the members VC1xxCDB
' uses. It draws plainly with System.Drawing: the visible titles, a legend row or column of the series'
' LegendText, then each chart area with its enabled series; chart areas with a set Position are laid over
' the chart in their order. It has no child controls.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly toolTip As New ToolTip()
        Private toolTipText As String = ""
        Private WithEvents repaintTimer As New Timer With {.Interval = 250}

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
            Printing = New PrintingManager(Me)
        End Sub

        Public ReadOnly Property ChartAreas As New ChartAreaCollection()
        Public ReadOnly Property Series As New SeriesCollection()
        Public ReadOnly Property Titles As New Collection(Of Title)()
        Public ReadOnly Property Legends As New Collection(Of Legend)()
        Public Property Palette As ChartColorPalette
        Public Property SuppressExceptions As Boolean
        Public ReadOnly Property Printing As PrintingManager

        Public Event GetToolTipText As EventHandler(Of ToolTipEventArgs)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(300, 300)
            End Get
        End Property

        ' libgdiplus has no EMF encoder, so an Emf image is written PNG-encoded.
        Public Sub SaveImage(imageFileName As String, format As ImageFormat)
            ' Written through a managed stream, so the runtime's path mapping (MONO_IOMAP) applies to the name.
            Using image As Bitmap = ToBitmap(), file As New IO.FileStream(imageFileName, IO.FileMode.Create)
                image.Save(file, If(format.Equals(ImageFormat.Emf), ImageFormat.Png, format))
            End Using
        End Sub

        Friend Function ToBitmap() As Bitmap
            Dim image As New Bitmap(Width, Height)
            Using g As Graphics = Graphics.FromImage(image)
                Draw(g, New Rectangle(0, 0, Width, Height))
            End Using
            Return image
        End Function

        ' The chart's parts hold no link back to it, so a chart on screen is repainted four times a second
        ' to show what the program has changed.
        Private Sub repaintTimer_Tick(sender As Object, e As EventArgs) Handles repaintTimer.Tick
            If Visible Then Invalidate()
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            repaintTimer.Start()
        End Sub

        Protected Overrides Sub OnHandleDestroyed(e As EventArgs)
            repaintTimer.Stop()
            MyBase.OnHandleDestroyed(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Try
                Draw(e.Graphics, ClientRectangle)
            Catch ex As Exception When SuppressExceptions
            End Try
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim args As New ToolTipEventArgs(HitTest(e.X, e.Y))
            RaiseEvent GetToolTipText(Me, args)
            If args.Text <> toolTipText Then
                toolTipText = args.Text
                If toolTipText = "" Then toolTip.Hide(Me) Else toolTip.Show(toolTipText, Me, e.X + 12, e.Y + 16)
            End If
        End Sub

        ' The visible data point whose position lies within 5 pixels of (x, y), the nearest one winning.
        ' Transparent series, such as the trend chart's axis copies, are not seen.
        Private Function HitTest(x As Integer, y As Integer) As HitTestResult
            Dim result As New HitTestResult()
            Dim distance As Single = 5
            For Each s As Charting.Series In Series.Where(Function(item) item.Enabled AndAlso item.Color.A > 0)
                Dim area As ChartArea = ChartAreas.FirstOrDefault(Function(a) a.Name = s.ChartArea)
                If area Is Nothing Then Continue For
                For i As Integer = 0 To s.Points.Count - 1
                    Dim p As PointF = area.ToPixel(s.Points(i).XValue, s.Points(i).YValues(0))
                    Dim d As Single = Math.Max(Math.Abs(p.X - x), Math.Abs(p.Y - y))
                    If d <= distance Then
                        distance = d
                        result = New HitTestResult With {.ChartElementType = ChartElementType.DataPoint, .PointIndex = i, .Series = s}
                    End If
                Next
            Next
            Return result
        End Function

        Friend Sub Draw(g As Graphics, bounds As Rectangle)
            g.SmoothingMode = SmoothingMode.AntiAlias
            Using brush As New SolidBrush(BackColor)
                g.FillRectangle(brush, bounds)
            End Using
            Dim top As Single = bounds.Top + 4
            Using centre As New StringFormat With {.Alignment = StringAlignment.Center}
                For Each t As Title In Titles.Where(Function(item) item.Visible AndAlso item.Text <> "")
                    g.DrawString(t.Text, t.Font, Brushes.Black, bounds.Left + bounds.Width / 2.0F, top, centre)
                    top += g.MeasureString(t.Text, t.Font).Height + 2
                Next
            End Using
            For Each legend As Legend In Legends
                top = DrawLegend(g, legend, bounds, top)
            Next
            Dim free As New RectangleF(bounds.Left, top, bounds.Width, bounds.Bottom - top)
            For Each area As ChartArea In ChartAreas
                area.Draw(g, If(area.Position.Auto, free, area.Position.Scale(bounds)), Series.Where(Function(s) s.Enabled AndAlso s.ChartArea = area.Name).ToList())
            Next
        End Sub

        ' Each enabled series of the legend with its symbol and LegendText (its Name when that is
        ' empty), side by side and centred, or one a line for LegendStyle.Column.
        Private Function DrawLegend(g As Graphics, legend As Legend, bounds As Rectangle, top As Single) As Single
            Dim rows As New List(Of List(Of Charting.Series))
            Dim widths As New Dictionary(Of Charting.Series, Single)
            For Each s As Charting.Series In Series.Where(Function(item) item.Enabled AndAlso item.IsVisibleInLegend AndAlso item.Legend = legend.Name)
                widths(s) = 30 + g.MeasureString(LegendLabel(s), legend.Font).Width
                If rows.Count = 0 OrElse legend.LegendStyle = LegendStyle.Column OrElse rows.Last().Sum(Function(r) widths(r)) + widths(s) > bounds.Width Then
                    rows.Add(New List(Of Charting.Series))
                End If
                rows.Last().Add(s)
            Next
            Dim height As Single = legend.Font.GetHeight(g) + 4
            For Each row As List(Of Charting.Series) In rows
                Dim x As Single = bounds.Left + (bounds.Width - row.Sum(Function(r) widths(r))) / 2
                For Each s As Charting.Series In row
                    Dim middle As Single = top + height / 2
                    If s.ChartType = SeriesChartType.Range Then
                        Using brush As New SolidBrush(s.Color)
                            g.FillRectangle(brush, x + 2, middle - 4, 20, 8)
                        End Using
                    Else
                        Using pen As New Pen(s.Color, s.BorderWidth)
                            g.DrawLine(pen, x + 2, middle, x + 22, middle)
                        End Using
                        DrawMarker(g, s, New PointF(x + 12, middle))
                    End If
                    g.DrawString(LegendLabel(s), legend.Font, Brushes.Black, x + 26, top + 2)
                    x += widths(s)
                Next
                top += height
            Next
            Return top + If(rows.Count > 0, 4, 0)
        End Function

        Private Shared Function LegendLabel(s As Charting.Series) As String
            Return If(s.LegendText = "", s.Name, s.LegendText)
        End Function

        ' The marker is filled with MarkerColor (the series colour when that is empty) and edged with
        ' MarkerBorderColor.
        Friend Shared Sub DrawMarker(g As Graphics, s As Charting.Series, p As PointF)
            Dim r As Single = s.MarkerSize / 2.0F
            Dim shape As PointF()
            Select Case s.MarkerStyle
                Case MarkerStyle.None
                    Return
                Case MarkerStyle.Circle
                    shape = Star(p, 24, r, 1, 0)
                Case MarkerStyle.Square
                    shape = Star(p, 4, r * 1.41F, 1, 45)
                Case MarkerStyle.Diamond
                    shape = Star(p, 4, r * 1.3F, 1, 0)
                Case MarkerStyle.Triangle
                    shape = Star(p, 3, r * 1.3F, 1, 0)
                Case MarkerStyle.Cross
                    shape = Star(p, 4, r * 1.3F, 0.3F, 45)
                Case MarkerStyle.Star4
                    shape = Star(p, 4, r * 1.3F, 0.4F, 0)
                Case Else
                    shape = Star(p, 6, r * 1.3F, 0.5F, 0)
            End Select
            Using brush As New SolidBrush(If(s.MarkerColor.IsEmpty, s.Color, s.MarkerColor))
                g.FillPolygon(brush, shape)
            End Using
            If Not s.MarkerBorderColor.IsEmpty Then
                Using pen As New Pen(s.MarkerBorderColor)
                    g.DrawPolygon(pen, shape)
                End Using
            End If
        End Sub

        ' A polygon of n corners at radius r, pointing up when turned by 0 degrees; with an inner ratio
        ' below 1 a star, whose notches lie at that fraction of r.
        Private Shared Function Star(p As PointF, n As Integer, r As Single, inner As Single, turn As Single) As PointF()
            Dim corners As Integer = If(inner < 1, 2 * n, n)
            Return Enumerable.Range(0, corners).Select(Function(i)
                                                           Dim radius As Single = If(inner < 1 AndAlso i Mod 2 = 1, r * inner, r)
                                                           Dim angle As Double = (turn - 90 + 360.0 * i / corners) * Math.PI / 180
                                                           Return New PointF(CSng(p.X + radius * Math.Cos(angle)), CSng(p.Y + radius * Math.Sin(angle)))
                                                       End Function).ToArray()
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                repaintTimer.Dispose()
                toolTip.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ' Prints the chart, as drawn on screen and as wide as the page's margins, through a PrintDocument. It
    ' is printed as an image because Mono's printer graphics place text and lines at different scales.
    Public Class PrintingManager
        Private ReadOnly chart As Chart

        Friend Sub New(chart As Chart)
            Me.chart = chart
        End Sub

        Public Sub Print(showPrintDialog As Boolean)
            Using document As New PrintDocument(), image As Bitmap = chart.ToBitmap()
                AddHandler document.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                                   Dim m As Rectangle = e.MarginBounds
                                                   e.Graphics.DrawImage(image, m.Left, m.Top, m.Width, m.Width * image.Height \ image.Width)
                                               End Sub
                If showPrintDialog Then
                    Using dialog As New PrintDialog With {.Document = document}
                        If dialog.ShowDialog() <> DialogResult.OK Then Return
                    End Using
                End If
                document.Print()
            End Using
        End Sub
    End Class

    Public Class Title
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Font As Font = Control.DefaultFont
        Public Property Visible As Boolean = True
    End Class

    Public Class Legend
        Public Property Name As String = ""
        Public Property Docking As Docking
        Public Property LegendStyle As LegendStyle = LegendStyle.Table
        Public Property DockedToChartArea As String = ""
        Public Property IsDockedInsideChartArea As Boolean = True
        Public Property Alignment As StringAlignment
        Public Property Font As Font = Control.DefaultFont
        Public Property IsTextAutoFit As Boolean = True
        Public Property MaximumAutoSize As Single = 50
        Public Property BackColor As Color
    End Class

    Public Class ToolTipEventArgs
        Inherits EventArgs

        Friend Sub New(result As HitTestResult)
            HitTestResult = result
        End Sub

        Public ReadOnly Property HitTestResult As HitTestResult
        Public Property Text As String = ""
    End Class

    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType
        Public Property PointIndex As Integer = -1
        Public Property Series As Series
    End Class

End Namespace
