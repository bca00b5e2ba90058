' Draws the sensor's frequency response into the msSweep chart and redraws it whenever a display
' option on the form changes. UpdateFrequencyResponse is the single entry point. It clears the
' four series and fills series 3 from either the sweep lists or the fixed-frequency lists. It can
' also add the reference and last curves to series 1 and 2, then sets markers, the X-axis scale,
' the Y-axis title and the Y range. The tolerance band in series 0 comes from
' DrawLinearFrequencyRangeZone, which reads the Y-axis title to pick its units and, in normal
' mode, asks GetScaleLimits for absolute limits. The checkbox, radio button and limit button
' handlers each end by calling UpdateFrequencyResponse with rbDisplaySweep's state, and the
' calibration limits in My.Settings are shared between the limit buttons and the Y-axis scaling.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles
Imports System.Globalization.CultureInfo
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing
Imports System.IO.Ports
Imports System.Threading
Imports System.Timers 'naming conflict with threading.timer
Imports VC1xxCDB.VC1xx
Partial Public Class frmNewSensor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole chart from scratch on each call, so it can be called after any option
    ''' change. Sweep True shows SweepFrequencies and SweepSensitivities, and False shows
    ''' MeasuredFixedFrequencies and FixedSensitivities. Any exception inside hides the chart
    ''' instead of showing a partial one.
    ''' </summary>
    Friend Sub UpdateFrequencyResponse(ByVal Sweep As Boolean)
        Dim UseDB As Boolean
        Dim APSBoldFont As Font
        Dim DisplayFrequencies As List(Of Integer)
        Dim DisplaySensitivities As List(Of Double)
        Dim strYAxistitle As String
        Dim i As Integer, j As Integer, k As Integer
        Dim dblUpperBorder As Double, dblLowerBorder As Double
        Dim decSens0dB As Decimal
        Try
            With msSweep
                'Clearing the MSChart'
                .ChartAreas(0).AxisX.IsLogarithmic = False
                ' Series roles follow the legend texts set at the end: 0 is the tolerance zone, 1
                ' the reference curve, 2 the last curve and 3 the current measurement. All four
                ' are cleared so a series that gets disabled below keeps no stale points.
                .Series(0).Points.Clear()
                .Series(1).Points.Clear()
                .Series(2).Points.Clear()
                .Series(3).Points.Clear()
                .Visible = True
            End With

            'Setting new values
            'Changes in the serieses automatically update the chart
            DisplayFrequencies = New List(Of Integer)
            DisplaySensitivities = New List(Of Double)
            ' The chosen lists are used by reference, not copied, and frequencies and
            ' sensitivities are read pairwise by the same index.
            If Sweep Then
                DisplayFrequencies = SweepFrequencies
                DisplaySensitivities = SweepSensitivities
            Else
                DisplayFrequencies = MeasuredFixedFrequencies
                DisplaySensitivities = FixedSensitivities
            End If
            ' With no measured points there is nothing to draw, and the basis index 0 used below
            ' would not exist, so the chart is hidden and the method returns.
            If DisplayFrequencies.Count = 0 Then
                msSweep.Visible = False
                Exit Sub
            End If
            UseDB = False
            strYAxistitle = "" 'init to avoid warning'
            ' Select Case True takes the first checked option. If no option is checked, the title
            ' stays empty and the loops below add no points.
            Select Case True
                Case rbNormal.Checked
                    strYAxistitle = My.Forms.frmMain.msccDevicesSweep.ChartAreas(0).AxisY.Title
                Case rbDB.Checked
                    ' In dB and percent modes every value is relative to the first point, so the
                    ' title names that point's frequency as the basis.
                    strYAxistitle = My.Resources.strDeviation & " [dB]" & vbNewLine & "Basis: " & DisplayFrequencies(0) & " Hz"
                Case rbProzent.Checked
                    strYAxistitle = My.Resources.strDeviation & " [%]" & vbNewLine & "Basis: " & DisplayFrequencies(0) & " Hz"
            End Select
            ' Example with a basis sensitivity of 10 and a point of 12: dB mode plots
            ' 20*log10(1.2) = 1.58, percent mode plots (1.2 - 1)*100 = 20, and normal mode plots
            ' 12. The first point is always 0 in both relative modes.
            For i = 0 To DisplayFrequencies.Count - 1
                Select Case True
                    Case rbNormal.Checked
                        msSweep.Series(3).Points.AddXY(DisplayFrequencies(i), DisplaySensitivities(i))
                    Case rbDB.Checked
                        msSweep.Series(3).Points.AddXY(DisplayFrequencies(i), 20 * Math.Log10(DisplaySensitivities(i) / DisplaySensitivities(0)))
                    Case rbProzent.Checked
                        msSweep.Series(3).Points.AddXY(DisplayFrequencies(i), (DisplaySensitivities(i) / DisplaySensitivities(0) - 1) * 100)
                End Select
            Next i


            ' The reference curve is normalised to its own first sensitivity, not to the measured
            ' curve's. Its series is enabled only when the checkbox is set and data exist.
            If chbxReferenceFR.Checked Then
                If RFGFrequencies.Count > 0 Then
                    For j = 0 To RFGFrequencies.Count - 1
                        Select Case True
                            Case rbNormal.Checked
                                msSweep.Series(1).Points.AddXY(RFGFrequencies(j), RFGSensitivities(j))
                            Case rbDB.Checked
                                msSweep.Series(1).Points.AddXY(RFGFrequencies(j), 20 * Math.Log10(RFGSensitivities(j) / RFGSensitivities(0)))
                            Case rbProzent.Checked
                                msSweep.Series(1).Points.AddXY(RFGFrequencies(j), (RFGSensitivities(j) / RFGSensitivities(0) - 1) * 100)
                        End Select
                    Next j
                    msSweep.Series(1).Enabled = True
                Else
                    msSweep.Series(1).Enabled = False
                End If
            Else
                msSweep.Series(1).Enabled = False
            End If
            ' Same handling as the reference curve, using the last frequency response lists and
            ' series 2.
            If chbxLastFR.Checked Then
                If LastFGFrequencies.Count > 0 Then
                    For k = 0 To LastFGFrequencies.Count - 1
                        Select Case True
                            Case rbNormal.Checked
                                msSweep.Series(2).Points.AddXY(LastFGFrequencies(k), LastFGSensitivities(k))
                            Case rbDB.Checked
                                msSweep.Series(2).Points.AddXY(LastFGFrequencies(k), 20 * Math.Log10(LastFGSensitivities(k) / LastFGSensitivities(0)))
                            Case rbProzent.Checked
                                msSweep.Series(2).Points.AddXY(LastFGFrequencies(k), (LastFGSensitivities(k) / LastFGSensitivities(0) - 1) * 100)
                        End Select
                    Next k
                    msSweep.Series(2).Enabled = True
                Else
                    msSweep.Series(2).Enabled = False
                End If
            Else
                msSweep.Series(2).Enabled = False
            End If

            'definiere formatierungen'
            APSBoldFont = New Font("Arial", 9, FontStyle.Bold)


            ' The formatting, scaling and zone drawing run only while the chart control is
            ' enabled. Only the point data above are refreshed otherwise.
            If msSweep.Enabled Then
                'formating the datapoint-serieses
                If chbxHideDataPoints.Checked = True Then
                    ' Without markers, thicker lines keep the three curves readable. The else
                    ' branch gives each curve its own marker shape and a thin line.
                    msSweep.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.None 'hide datapoints'
                    msSweep.Series(1).BorderWidth = 2 'increase line thickness'

                    msSweep.Series(2).MarkerStyle = DataVisualization.Charting.MarkerStyle.None 'hide datapoints'
                    msSweep.Series(2).BorderWidth = 2 'increase line thickness'

                    msSweep.Series(3).MarkerStyle = DataVisualization.Charting.MarkerStyle.None 'hide datapoints'
                    msSweep.Series(3).BorderWidth = 2 'increase line thickness'

                Else
                    msSweep.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Triangle
                    msSweep.Series(1).BorderWidth = 1

                    msSweep.Series(2).MarkerStyle = DataVisualization.Charting.MarkerStyle.Cross
                    msSweep.Series(2).BorderWidth = 1

                    msSweep.Series(3).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
                    msSweep.Series(3).BorderWidth = 1

                End If
                'switch to logarithmic scale or not'
                If rbLogarithmic.Checked = True Then
                    ' The logarithmic axis is fixed to 10 Hz to 100 kHz. A grid interval of 1 on a
                    ' log axis means one grid line per decade.
                    msSweep.ChartAreas(0).AxisX.IsLogarithmic = True
                    msSweep.ChartAreas(0).AxisX.Minimum = 10
                    msSweep.ChartAreas(0).AxisX.Maximum = 100000
                    msSweep.ChartAreas(0).AxisX.MajorGrid.Interval = 1 'exponent will be raised by 1'
                    msSweep.ChartAreas(0).AxisX.MinorGrid.Interval = 1
                Else
                    ' NaN returns the maximum and the grid intervals to the chart's automatic
                    ' values, and the axis starts at 0 Hz.
                    msSweep.ChartAreas(0).AxisX.IsLogarithmic = False
                    msSweep.ChartAreas(0).AxisX.Minimum = 0
                    msSweep.ChartAreas(0).AxisX.Maximum = Double.NaN
                    msSweep.ChartAreas(0).AxisX.MajorGrid.Interval = Double.NaN
                    msSweep.ChartAreas(0).AxisX.MinorGrid.Interval = Double.NaN
                End If
                'Formatting the axes'
                msSweep.ChartAreas(0).AxisX.TitleFont = APSBoldFont
                msSweep.ChartAreas(0).AxisY.TitleFont = APSBoldFont
                ' The title must be set before DrawLinearFrequencyRangeZone is called, because
                ' that method chooses dB, percent or absolute limits by searching this title text.
                msSweep.ChartAreas(0).AxisY.Title = strYAxistitle

                'scale Y area to min and max'
                With msSweep
                    Dim dpMax As DataPoint
                    Dim dpMin As DataPoint
                    ' The range is taken from the current measurement only, so the reference and
                    ' last curves can extend beyond the visible Y range.
                    dpMax = msSweep.Series(3).Points.FindMaxByValue()
                    dpMin = msSweep.Series(3).Points.FindMinByValue()
                    dblUpperBorder = dpMax.YValues(0)
                    dblLowerBorder = dpMin.YValues(0)
                    ' The measured extremes are passed to frmMain.CalculateBorders before they are
                    ' used as axis limits.
                    My.Forms.frmMain.CalculateBorders(dblUpperBorder, dblLowerBorder)
                    If chbxScaleYAxis.Checked Then
                        ' When the two stored limits are equal they give no usable range, so they
                        ' are first seeded from the computed borders and saved in the settings.
                        If My.Settings.CalibrationUpperLimit = My.Settings.CalibrationLowerLimit Then
                            My.Settings.CalibrationUpperLimit = dblUpperBorder
                            My.Settings.CalibrationLowerLimit = dblLowerBorder
                        End If
                        msSweep.ChartAreas(0).AxisY.Maximum = My.Settings.CalibrationUpperLimit
                        msSweep.ChartAreas(0).AxisY.Minimum = My.Settings.CalibrationLowerLimit
                    Else
                        If rbNormal.Checked Then 'autoscale'
                            msSweep.ChartAreas(0).AxisY.Maximum = dblUpperBorder
                            msSweep.ChartAreas(0).AxisY.Minimum = dblLowerBorder
                        Else 'unused feature in this specific case'
                            ' NaN lets the chart autoscale the relative dB and percent curves.
                            msSweep.ChartAreas(0).AxisY.Maximum = Double.NaN
                            msSweep.ChartAreas(0).AxisY.Minimum = Double.NaN
                        End If
                    End If
                End With

                ' The first displayed sensitivity is the basis that the tolerance zone is built
                ' around in normal mode.
                decSens0dB = Convert.ToDecimal(DisplaySensitivities(0))

                If chbxLimitsFR.Checked Then
                    ' Series 0 was cleared at the top of this method, so the zone points are added
                    ' fresh on each redraw.
                    DrawLinearFrequencyRangeZone(msSweep, decSens0dB)
                    msSweep.Series(0).Enabled = True
                Else
                    msSweep.Series(0).Enabled = False
                End If

                'Setting translated strings'

                msSweep.ChartAreas(0).AxisX.Title = My.Resources.ChartStrings.strFrequency

                ' Legend texts come from resources on every redraw, so they follow the current
                ' resource language.
                msSweep.Series(0).LegendText = My.Resources.ChartStrings.strToleranceZone
                msSweep.Series(1).LegendText = My.Resources.ChartStrings.strReferenceFrequencyResponse
                msSweep.Series(2).LegendText = My.Resources.ChartStrings.strLastFrequencyResponse
                msSweep.Series(3).LegendText = My.Resources.ChartStrings.strActualFrequencyResponse

                'Enable chart
                msSweep.Enabled = True
            End If
        Catch ex As Exception
            'Show nothing'
            msSweep.Visible = False

        End Try

    End Sub
    ''' <summary>
    ''' Adds a stepped band to series 0 as points with a lower and an upper Y value, starting at 50
    ''' Hz. Returns False when no cutoff is set, the cutoffs are out of order, or an exception
    ''' occurs, and True after drawing.
    ''' </summary>
    Private Function DrawLinearFrequencyRangeZone(ByVal MSChart As DataVisualization.Charting.Chart, ByVal FirstYValue As Double) As Boolean
        Dim d5p, d10p, d3dBp, d5n, d10n, d3dBn As Double
        Dim F0dB As Double

        Try
            F0dB = 50
            d5p = 0
            d10p = 0
            d3dBp = 0
            d5n = 0
            d10n = 0
            d3dBn = 0
            'Calculate borders'
            Select Case True
                ' The dB limits are 20*log10(1.05) = 0.42 and 20*log10(1.1) = 0.83 after rounding
                ' to two places, with 3 dB used directly.
                Case MSChart.ChartAreas(0).AxisY.Title.Contains("[dB]") 'decibels'
                    d5p = Math.Round(20 * Math.Log10(1.05), 2)
                    d10p = Math.Round(20 * Math.Log10(1.1), 2)
                    d3dBp = 3
                    d5n = -d5p
                    d10n = -d10p
                    d3dBn = -d3dBp
                Case MSChart.ChartAreas(0).AxisY.Title.Contains("[%]") 'percent
                    d5p = 5
                    d10p = 10
                    ' This is GetScaleLimits' non-dB 3 dB fraction of 0.4125375446227544 expressed
                    ' in percent.
                    d3dBp = 41.25375446227544 ' = +41.25375446227544 %'
                    d5n = -5
                    d10n = -10
                    d3dBn = -41.25375446227544
                Case Else 'auto scale, add base to percent'
                    ' In normal mode the limits are absolute values around the basis. For example,
                    ' a basis of 10 gives 10.5 and 9.5 for 5 %, and 14.125 and 5.875 for 3 dB.
                    GetScaleLimits(d5p, False, "5 %", False, FirstYValue)
                    GetScaleLimits(d10p, False, "10 %", False, FirstYValue)
                    GetScaleLimits(d3dBp, False, "3 dB", False, FirstYValue)
                    GetScaleLimits(d5n, False, "5 %", True, FirstYValue)
                    GetScaleLimits(d10n, False, "10 %", True, FirstYValue)
                    GetScaleLimits(d3dBn, False, "3 dB", True, FirstYValue)
            End Select

            'draw new lines according to the selected cutoff frequency'
            Select Case True
                ' The cases are tested in order, so the single-cutoff cases must come before the
                ' cases that test only one cutoff for zero.
                Case (intF5 = 0) And (intF10 = 0) And (intF3dB = 0)
                    Return False
                ' Only intF10 is set: band of ±10 % ends at intF10.
                Case (intF5 = 0) And (intF3dB = 0)
                    ' Each band is drawn as two points sharing the same limits, so the zone is
                    ' flat between them.
                    MSChart.Series(0).Points.AddXY(F0dB, d10n, d10p)
                    MSChart.Series(0).Points.AddXY(intF10, d10n, d10p)
                ' Only intF3dB is set: band of ±3 dB ends at intF3dB.
                Case (intF5 = 0) And (intF10 = 0)
                    MSChart.Series(0).Points.AddXY(F0dB, d3dBn, d3dBp)
                    MSChart.Series(0).Points.AddXY(intF3dB, d3dBn, d3dBp)
                Case intF3dB = 0
                    If Not intF5 <= intF10 Then Return False 'abort if the frequencies are not in increasing order'
                    ' Where two bands meet, two points at the same frequency make a vertical step
                    ' to the wider band. For example, intF5 = 1000 and intF10 = 2000 give ±5 %
                    ' from 50 to 1000 Hz, then ±10 % from 1000 to 2000 Hz.
                    MSChart.Series(0).Points.AddXY(F0dB, d5n, d5p)
                    MSChart.Series(0).Points.AddXY(intF5, d5n, d5p)
                    MSChart.Series(0).Points.AddXY(intF5, d10n, d10p)
                    MSChart.Series(0).Points.AddXY(intF10, d10n, d10p)
                Case intF10 = 0
                    If Not intF5 <= intF3dB Then Return False 'abort if the frequencies are not in increasing order'
                    MSChart.Series(0).Points.AddXY(F0dB, d5n, d5p)
                    MSChart.Series(0).Points.AddXY(intF5, d5n, d5p)
                    MSChart.Series(0).Points.AddXY(intF5, d3dBn, d3dBp)
                    MSChart.Series(0).Points.AddXY(intF3dB, d3dBn, d3dBp)
                Case intF5 = 0
                    If Not intF10 <= intF3dB Then Return False 'abort if the frequencies are not in increasing order'
                    MSChart.Series(0).Points.AddXY(F0dB, d10n, d10p)
                    MSChart.Series(0).Points.AddXY(intF10, d10n, d10p)
                    MSChart.Series(0).Points.AddXY(intF10, d3dBn, d3dBp)
                    MSChart.Series(0).Points.AddXY(intF3dB, d3dBn, d3dBp)
                Case Else
                    ' All three cutoffs are set, so they must be non-decreasing, in the order 5 %,
                    ' then 10 %, then 3 dB. Otherwise no band is drawn.
                    If (intF5 > intF10) Or (intF5 > intF3dB) Or (intF10 > intF3dB) Then Return False 'abort if the frequencies are not in increasing order'
                    MSChart.Series(0).Points.AddXY(F0dB, d5n, d5p)
                    MSChart.Series(0).Points.AddXY(intF5, d5n, d5p)
                    MSChart.Series(0).Points.AddXY(intF5, d10n, d10p)
                    MSChart.Series(0).Points.AddXY(intF10, d10n, d10p)
                    MSChart.Series(0).Points.AddXY(intF10, d3dBn, d3dBp)
                    MSChart.Series(0).Points.AddXY(intF3dB, d3dBn, d3dBp)
            End Select
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Writes a limit into the ByRef value for a limit name such as "5 %" or "3 dB". An
    ''' unrecognised name gives NaN. With dB True the result is a dB magnitude, negated for the
    ''' lower limit. With dB False it is the basis FirstValue scaled by a fraction.
    ''' DrawLinearFrequencyRangeZone calls it with dB False.
    ''' </summary>
    Private Sub GetScaleLimits(ByRef value As Double, ByVal dB As Boolean, ByVal Limitstring As String, Optional ByVal LowerLimit As Boolean = False, Optional ByVal FirstValue As Double = 0)
        If dB Then 'take care of the dimension'
            Select Case True
                Case Limitstring = "1 %"
                    value = Math.Round(20 * Math.Log10(1.01), 2)
                Case Limitstring = "5 %"
                    ' 20*log10(1.05) rounds to 0.42. The other percent entries follow the same
                    ' rule.
                    value = Math.Round(20 * Math.Log10(1.05), 2)
                Case Limitstring = "10 %"
                    value = Math.Round(20 * Math.Log10(1.1), 2)
                Case Limitstring = "3 dB"
                    value = 3
                Case Limitstring = "10 dB"
                    value = 10
                Case Limitstring = "20 dB"
                    value = 20
                Case Limitstring = "40 dB"
                    value = 40
                Case Limitstring = "60 dB"
                    value = 60

                Case Else
                    value = Double.NaN 'default value if not valid'
            End Select
            If LowerLimit Then
                If value <> Double.NaN Then value = -value
            End If
        Else 'put their value back in the comparion curve'
            Select Case True
                Case Limitstring = "1 %"
                    value = 0.01
                Case Limitstring = "5 %"
                    value = 0.05
                Case Limitstring = "10 %"
                    value = 0.1
                Case Limitstring = "3 dB" 'g(3dB) = 1 / sqrt(2) =  0.7071067811865475244008443621049 = Sens_0 * (Y_3dB/100+1) = Sens_0 + Sens_0*Y_3dB/100'
                    value = 0.4125375446227544
                Case Limitstring = "10 dB" 'g(10 dB) = 1 / sqrt(10) =  0.31622776601683795 = Sens_0 + Sens_0*Y_10dB/100'
                    value = 3.1622776601683795
                Case Limitstring = "20 dB" 'g(20 dB) = 1 / sqrt(100) = 0.1 = Sens_0 + Sens_0*Y_20dB/100'
                    value = 10
                Case Limitstring = "40 dB" 'g(40 dB) = 1 / sqrt(10000) = 0.01 = Sens_0 + Sens_0*Y_40dB/100'
                    value = 100
                Case Limitstring = "60 dB" 'g(60 dB) = 1 / sqrt(1000000) = 0.001 = Sens_0 + Sens_0*Y_60dB/100'
                    value = 1000
                Case Else
                    value = Double.NaN 'default value if not valid'
            End Select
            If value <> Double.NaN Then
                If LowerLimit = False Then
                    ' For example, FirstValue 10 and "10 %" give 10 + 10*0.1 = 11 as the upper
                    ' limit. The lower branch gives 10 - 1 = 9.
                    value = FirstValue + FirstValue * value
                Else
                    value = FirstValue - FirstValue * value
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A checkbox change in either direction changes the display, so the chart is redrawn on every
    ''' change.
    ''' </summary>
    Private Sub chbxReferenceFR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbxReferenceFR.CheckedChanged, chbxLastFR.CheckedChanged, chbxLimitsFR.CheckedChanged, chbxHideDataPoints.CheckedChanged

        UpdateFrequencyResponse(rbDisplaySweep.Checked)
    End Sub

    Private Sub rbDisplaySweep_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbNormal.CheckedChanged, _
        rbDB.CheckedChanged, _
        rbProzent.CheckedChanged, _
        rbLogarithmic.CheckedChanged, _
        rbLinear.CheckedChanged, _
        rbDisplayFixedSweep.CheckedChanged, _
        rbDisplaySweep.CheckedChanged

        Dim AssociatedButton As RadioButton
        AssociatedButton = CType(sender, RadioButton)

        ' CheckedChanged fires both for the button that loses the check and for the one that gains
        ' it. Redrawing only for the checked one avoids drawing twice per click.
        If AssociatedButton.Checked Then
            UpdateFrequencyResponse(rbDisplaySweep.Checked)
        End If
    End Sub

    Private Sub chbxScaleYAxis_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbxScaleYAxis.CheckedChanged
        ' The limit buttons are usable only while manual Y scaling is both checked and available.
        btnLowerLimit.Enabled = chbxScaleYAxis.Checked And chbxScaleYAxis.Enabled
        btnUpperLimit.Enabled = chbxScaleYAxis.Checked And chbxScaleYAxis.Enabled
        UpdateFrequencyResponse(rbDisplaySweep.Checked)
    End Sub
    Private Sub btnUpperLimit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpperLimit.Click
        ' Using disposes the dialog on every path, including the Exit Sub on Cancel.
        Using inputbox As New frmInputBox(My.Resources.frmMainStrings.strInputUpperBorder, 20, False, "", "")
        If inputbox.ShowDialog = DialogResult.Cancel Then
            Exit Sub
        Else
            Try
                ' If storing the entered value throws, the exception is swallowed and the previous
                ' limit and chart stay as they were.
                My.Settings.CalibrationUpperLimit = inputbox.Value
                UpdateFrequencyResponse(rbDisplaySweep.Checked)
            Catch ex As Exception
                'user entry did not match the required format'

            End Try
        End If
        End Using
    End Sub
    Private Sub btnLowerLimit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLowerLimit.Click
        Using inputbox As New frmInputBox(My.Resources.frmMainStrings.strInputLowerBorder, 20, False, "", "")
        If inputbox.ShowDialog = DialogResult.Cancel Then
            Exit Sub
        Else
            Try
                ' Same as the upper limit. The new value takes effect through
                ' UpdateFrequencyResponse, which reads CalibrationLowerLimit when manual scaling
                ' is on.
                My.Settings.CalibrationLowerLimit = inputbox.Value

                UpdateFrequencyResponse(rbDisplaySweep.Checked)
            Catch ex As Exception
                'user entry did not match the required format'

            End Try
        End If
        End Using
    End Sub
    Private Sub gbSweep_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbSweep.EnabledChanged
        ' Any change of the group's enabled state hides the chart. It becomes visible again only
        ' when UpdateFrequencyResponse next runs.
        msSweep.Visible = False
    End Sub
End Class
