' Draws a sensor's frequency response on the msccSensorsResponse chart and keeps the sensor's
' measurement grid filtered. UpdateSensorResponse runs when a frequency response is picked: it
' reads that response's rows from the SQL Server Compact database into series 2, optionally loads
' the sensor type's reference response into series 1, stores the type's border values in intF5,
' intF10 and intF3dB, then styles, scales and labels the chart from the checked menu items. The
' chart's EnabledChanged handler ties all three series and a label to the chart's own enabled
' state, so the order in which the chart and its series are enabled matters. SetMeasurementFilter
' narrows the grid's binding source by date range and measuring type whenever a date picker or the
' type combo box changes. CreateYAxis is a standalone helper that stacks extra chart areas over an
' existing one to give a series its own Y axis.
Option Strict Off
Option Explicit On

Imports System.Data.SqlServerCe
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.DataVisualization

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives a series its own Y axis by stacking two transparent areas exactly over area: one draws
    ''' the series with every axis element hidden, the other holds an invisible copy of the points
    ''' so its Y axis scales to the same values and shows labels. The label area is then moved left
    ''' by axisOffset and its plot pushed right by labelsSize, both in the chart's percentage
    ''' coordinates, so its axis sits beside the original plot.
    ''' </summary>
    Public Sub CreateYAxis(chart As Chart, area As ChartArea, series As Series, axisOffset As Single, labelsSize As Single)
        'This method creates the extra chart area for the labels for the 'VisibleForX' series
        Dim extraArea As ChartArea = chart.ChartAreas.Add(String.Concat("ChartArea_", series.Name))
        extraArea.BackColor = Color.Transparent
        extraArea.BorderColor = Color.Transparent
        ' Copying both the outer and inner plot positions makes the new plot coincide with the
        ' original, so the series lines up with the other data.
        extraArea.Position.FromRectangleF(area.Position.ToRectangleF())
        extraArea.InnerPlotPosition.FromRectangleF(area.InnerPlotPosition.ToRectangleF())
        extraArea.AxisX.MajorGrid.Enabled = False
        extraArea.AxisX.MajorTickMark.Enabled = False
        extraArea.AxisX.LabelStyle.Enabled = False
        extraArea.AxisY.MajorGrid.Enabled = False
        extraArea.AxisY.MajorTickMark.Enabled = False
        extraArea.AxisY.LabelStyle.Enabled = False
        extraArea.AxisY.IsStartedFromZero = area.AxisY.IsStartedFromZero
        ' From here series.ChartArea is the new area's name, so the next area is named
        ' "AxisY_ChartArea_" plus the series name; a series "Temp" gives "AxisY_ChartArea_Temp".
        series.ChartArea = extraArea.Name

        Dim yArea As ChartArea = chart.ChartAreas.Add(String.Concat("AxisY_", series.ChartArea))
        yArea.BackColor = Color.Transparent
        yArea.BorderColor = Color.Transparent
        ' This looks up the area just assigned to the series, i.e. extraArea, so both overlays
        ' share the original geometry.
        yArea.Position.FromRectangleF(chart.ChartAreas(series.ChartArea).Position.ToRectangleF())
        yArea.InnerPlotPosition.FromRectangleF(chart.ChartAreas(series.ChartArea).InnerPlotPosition.ToRectangleF())

        'Add invisible dataseries with 'VisibleForY' points, use them for the extra labels.
        Dim yAxesSeries As Series = chart.Series.Add(String.Concat(series.Name, "_Copy"))
        yAxesSeries.ChartType = series.ChartType

        ' Only the first Y value of each point is copied; that is enough for yArea to get the same
        ' Y range as the visible series.
        For Each Point As DataPoint In series.Points
            yAxesSeries.Points.AddXY(Point.XValue, Point.YValues(0))
        Next

        ' Transparent colours and no legend entry keep the copy invisible; it exists only so
        ' yArea's Y axis has data to scale and label.
        yAxesSeries.IsVisibleInLegend = False
        yAxesSeries.Color = Color.Transparent
        yAxesSeries.BorderColor = Color.Transparent
        yAxesSeries.ChartArea = yArea.Name

        'Set Y axis
        yArea.AxisX.LineWidth = 0
        yArea.AxisX.MajorGrid.Enabled = False
        yArea.AxisX.MajorTickMark.Enabled = False
        yArea.AxisX.LabelStyle.Enabled = False
        yArea.AxisY.MajorGrid.Enabled = False
        yArea.AxisY.IsStartedFromZero = area.AxisY.IsStartedFromZero
        yArea.AxisY.InterlacedColor = Color.Red

        'Resize the y axis and the area
        yArea.Position.X -= axisOffset
        yArea.InnerPlotPosition.X += labelsSize
    End Sub

    ''' <summary>
    ''' Rebuilds the chart from scratch on each call; any exception is caught and leaves the chart
    ''' disabled, hidden and on a linear X axis.
    ''' </summary>
    Private Sub UpdateSensorResponse()
        Try
            'Update the sensor response only whenn the sensor response tab is selected.
            If Not tcSensors.SelectedTab.Name = tpSensorsFrequencyResponse.Name Then
                Exit Sub
            End If

            'Reset the response each time.
            msccSensorsResponse.ChartAreas(0).AxisX.IsLogarithmic = False
            msccSensorsResponse.Series(0).Points.Clear()
            msccSensorsResponse.Series(1).Points.Clear()
            msccSensorsResponse.Series(2).Points.Clear()

            If Not cbxSensorsFrequencyResponses.SelectedIndex = -1 Then
                ' Enabling the chart here, before any series is configured, matters: if it was
                ' disabled, EnabledChanged turns all three series on, and the later steps switch
                ' series 0 and 1 off again where needed.
                msccSensorsResponse.Enabled = True
                msccSensorsResponse.Visible = True

                'Update the result from the measurement.
                Dim blnHasRows As Boolean = False
                ' Starts at 1 as a neutral divisor; once rows are found it holds the first
                ' measurement and is the basis for dB and percent values.
                Dim decMeasurementResult As Decimal = 1
                Dim strYAxisTitle As String = ""
                Dim msReader As SqlCeResultSet = Nothing

                Dim msConnection As New System.Data.SqlServerCe.SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
                ' The Finally block disposes the last result set and the connection even when a
                ' query throws; the outer Catch then disables the chart.
                Try
                Using msCommand As New System.Data.SqlServerCe.SqlCeCommand
                    msCommand.Connection = msConnection
                    msConnection.Open()

                    msCommand.CommandText = "SELECT * FROM Measurements WHERE FrequencyResponseID = @FrequencyResponseID ORDER BY Frequency"
                    ' Rows come back in ascending frequency, so the first row is the lowest
                    ' frequency and its value becomes the basis named in the axis title.
                    msCommand.Parameters.AddWithValue("@FrequencyResponseID", cbxSensorsFrequencyResponses.SelectedValue)
                    msReader = msCommand.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Scrollable)

                    If msReader.HasRows Then
                        msReader.ReadFirst()

                        'Get the result value.
                        decMeasurementResult = CDec(msReader("Measurement"))

                        ' Select Case True takes the first checked item in the order normal, dB,
                        ' percent; if none is checked the title stays empty and no points are
                        ' added.
                        Select Case True
                            Case tsmiYNormal.Checked
                                strYAxisTitle = My.Resources.strSensitivity & vbNewLine & "[" & msReader("Unit") & "]"
                            Case tsmiYdB.Checked
                                strYAxisTitle = My.Resources.strDeviation & " [dB]" & vbNewLine & "Basis: " & msReader("Frequency") & " Hz"
                            Case tsmiYProzent.Checked
                                strYAxisTitle = My.Resources.strDeviation & " [%]" & vbNewLine & "Basis: " & msReader("Frequency") & " Hz"
                        End Select

                        ' Do...Loop While handles the row already positioned by ReadFirst before
                        ' Read moves on, so the first row is plotted too; rows without a frequency
                        ' are skipped, but the basis is still taken from the first row.
                        Do
                            Select Case True
                                Case tsmiYNormal.Checked
                                    If Not System.DBNull.Value.Equals(msReader("Frequency")) Then
                                        msccSensorsResponse.Series(2).Points.AddXY(msReader("Frequency"), msReader("Measurement"))
                                    End If
                                Case tsmiYdB.Checked
                                    If Not System.DBNull.Value.Equals(msReader("Frequency")) Then
                                        ' Reader fields come back as Object; Option Strict Off
                                        ' lets them be divided and passed to Log10 through late
                                        ' binding. A value of 200 against a basis of 100 gives 20
                                        ' × log10(2) ≈ 6.02 dB.
                                        msccSensorsResponse.Series(2).Points.AddXY(msReader("Frequency"), 20 * Log10(msReader("Measurement") / decMeasurementResult))
                                    End If
                                Case tsmiYProzent.Checked
                                    If Not System.DBNull.Value.Equals(msReader("Frequency")) Then
                                        ' Ratio minus one as a percentage: 95 against a basis of
                                        ' 100 gives (0.95 − 1) × 100 = −5.
                                        msccSensorsResponse.Series(2).Points.AddXY(msReader("Frequency"), (msReader("Measurement") / decMeasurementResult - 1) * 100)
                                    End If
                            End Select
                        Loop While msReader.Read

                        ' The result set is closed and the parameter list cleared before the
                        ' command object is reused for the sensor type lookups below.
                        msReader.Close()
                        msCommand.Parameters.Clear()

                        'Scale the chartarea.
                        Dim bseCurrent As DataRowView = CType(bsSensors.Current, DataRowView)
                        Dim rowSensors As VC1xxCDBDataSet.SensorsRow = bseCurrent.Row

                        If Not System.DBNull.Value.Equals(rowSensors("SensortypeID")) Then
                            msCommand.CommandText = "SELECT * FROM Sensortypes WHERE No = " & rowSensors.SensortypeID
                            msReader = msCommand.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Scrollable)

                            If msReader.HasRows Then
                                msReader.ReadFirst()

                                ' Each border falls back to 0 when its column is null, and all
                                ' three do when the sensor has no type or the type row is missing;
                                ' this method only writes these fields.
                                If Not System.DBNull.Value.Equals(msReader("FivePBorder")) Then
                                    intF5 = CInt(msReader("FivePBorder"))
                                Else
                                    intF5 = 0
                                End If

                                If Not System.DBNull.Value.Equals(msReader("TenPBorder")) Then
                                    intF10 = CInt(msReader("TenPBorder"))
                                Else
                                    intF10 = 0
                                End If

                                If Not System.DBNull.Value.Equals(msReader("ThreeDBBorder")) Then
                                    intF3dB = CInt(msReader("ThreeDBBorder"))
                                Else
                                    intF3dB = 0
                                End If
                            Else
                                intF5 = 0
                                intF10 = 0
                                intF3dB = 0
                            End If

                            msReader.Close()
                        Else
                            intF5 = 0
                            intF10 = 0
                            intF3dB = 0
                        End If

                        'Add the reference measurements if wanted.
                        If tsmiReferenceFrequencyResponse.Checked Then
                            Dim blnUpdated As Boolean = False
                            bseCurrent = CType(bsSensors.Current, DataRowView)
                            rowSensors = bseCurrent.Row

                            If Not System.DBNull.Value.Equals(rowSensors("SensortypeID")) Then
                                msCommand.CommandText = "SELECT * FROM Sensortypes WHERE No = " & rowSensors.SensortypeID
                                msReader = msCommand.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Scrollable)

                                If msReader.HasRows Then
                                    msReader.ReadFirst()

                                    Dim intRefFRID As Integer = -1

                                    ' -1 marks the absence of a reference response.
                                    If Not System.DBNull.Value.Equals(msReader("RefernceFRID")) Then
                                        intRefFRID = CInt(msReader("RefernceFRID"))
                                    Else
                                        intRefFRID = -1
                                    End If

                                    msReader.Close()

                                    If Not intRefFRID = -1 Then
                                        ' Ordered by No rather than Frequency, so the reference
                                        ' basis is its first row by No, not necessarily its lowest
                                        ' frequency.
                                        msCommand.CommandText = "SELECT * FROM Measurements WHERE FrequencyResponseID = " & intRefFRID & " ORDER BY No"
                                        msReader = msCommand.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Scrollable)

                                        If msReader.HasRows Then
                                            msReader.ReadFirst()

                                            'Get the result value.
                                            decMeasurementResult = CDec(msReader("Measurement"))

                                            Do
                                                Select Case True
                                                    Case tsmiYNormal.Checked
                                                        If Not System.DBNull.Value.Equals(msReader("Frequency")) Then
                                                            msccSensorsResponse.Series(1).Points.AddXY(msReader("Frequency"), msReader("Measurement"))
                                                        End If
                                                    Case tsmiYdB.Checked
                                                        If Not System.DBNull.Value.Equals(msReader("Frequency")) Then
                                                            msccSensorsResponse.Series(1).Points.AddXY(msReader("Frequency"), 20 * Log10(msReader("Measurement") / decMeasurementResult))
                                                        End If
                                                    Case tsmiYProzent.Checked
                                                        If Not System.DBNull.Value.Equals(msReader("Frequency")) Then
                                                            msccSensorsResponse.Series(1).Points.AddXY(msReader("Frequency"), (msReader("Measurement") / decMeasurementResult - 1) * 100)
                                                        End If
                                                End Select
                                            Loop While msReader.Read

                                            msReader.Close()

                                            blnUpdated = True
                                        End If
                                    End If
                                End If
                            End If

                            ' Set after the chart was enabled near the top, so the EnabledChanged
                            ' handler does not override this choice.
                            msccSensorsResponse.Series(1).Enabled = blnUpdated
                        Else
                            msccSensorsResponse.Series(1).Enabled = False
                        End If

                    Else
                        ' No measurement rows: disabling the chart raises EnabledChanged, which
                        ' turns every series off and hides the label, and the styling block below
                        ' is skipped.
                        msccSensorsResponse.Enabled = False
                    End If
                End Using
                Finally
                    If msReader IsNot Nothing Then msReader.Dispose()
                    msConnection.Dispose()
                End Try

                'Set the chart axes titles.
                Dim Font As New Drawing.Font("Arial", 9, FontStyle.Bold)

                If msccSensorsResponse.Enabled Then
                    'Set the style of the series.
                    If tsmiHideDataPonits.Checked Then
                        msccSensorsResponse.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.None
                        msccSensorsResponse.Series(1).BorderWidth = 2
                        msccSensorsResponse.Series(2).MarkerStyle = DataVisualization.Charting.MarkerStyle.None
                        msccSensorsResponse.Series(2).BorderWidth = 2
                    Else
                        msccSensorsResponse.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Triangle
                        msccSensorsResponse.Series(1).BorderWidth = 1
                        msccSensorsResponse.Series(2).MarkerStyle = DataVisualization.Charting.MarkerStyle.Cross
                        msccSensorsResponse.Series(2).BorderWidth = 1
                    End If

                    ' The logarithmic X axis is fixed from 10 to 100000 Hz; on a logarithmic axis
                    ' an interval of 1 means one decade, so grid lines fall at 10, 100, 1000 and
                    ' so on. The linear axis starts at 0, and NaN leaves the maximum and grid
                    ' intervals to the chart's automatic calculation.
                    If tsmiLogaritmic.Checked Then
                        msccSensorsResponse.ChartAreas(0).AxisX.IsLogarithmic = True
                        msccSensorsResponse.ChartAreas(0).AxisX.Minimum = 10
                        msccSensorsResponse.ChartAreas(0).AxisX.Maximum = 100000
                        msccSensorsResponse.ChartAreas(0).AxisX.MajorGrid.Interval = 1
                        msccSensorsResponse.ChartAreas(0).AxisX.MinorGrid.Interval = 1
                    Else
                        msccSensorsResponse.ChartAreas(0).AxisX.IsLogarithmic = False
                        msccSensorsResponse.ChartAreas(0).AxisX.Minimum = 0
                        msccSensorsResponse.ChartAreas(0).AxisX.Maximum = Double.NaN
                        msccSensorsResponse.ChartAreas(0).AxisX.MajorGrid.Interval = Double.NaN
                        msccSensorsResponse.ChartAreas(0).AxisX.MinorGrid.Interval = Double.NaN
                    End If

                    msccSensorsResponse.ChartAreas(0).AxisX.TitleFont = Font
                    msccSensorsResponse.ChartAreas(0).AxisY.TitleFont = Font

                    msccSensorsResponse.ChartAreas(0).AxisY.Title = strYAxisTitle

                    'Scale the chart.
                    If tsmiScaleChart.Checked Then
                        ' dblUpperLimit and dblLowerLimit are form fields; this method only reads
                        ' them.
                        msccSensorsResponse.ChartAreas(0).AxisY.Maximum = dblUpperLimit
                        msccSensorsResponse.ChartAreas(0).AxisY.Minimum = dblLowerLimit
                    Else
                        ' Only for plain values do the highest and lowest Y of the measured series
                        ' pass through CalculateBorders and become the axis limits; dB and percent
                        ' views use NaN, i.e. automatic scaling.
                        If tsmiYNormal.Checked Then
                            Dim dpUpperLimit As DataPoint = msccSensorsResponse.Series(2).Points.FindMaxByValue
                            Dim dpLowerLimit As DataPoint = msccSensorsResponse.Series(2).Points.FindMinByValue
                            Dim dblUpper As Double = dpUpperLimit.YValues(0)
                            Dim dblLower As Double = dpLowerLimit.YValues(0)

                            CalculateBorders(dblUpper, dblLower)

                            msccSensorsResponse.ChartAreas(0).AxisY.Maximum = dblUpper
                            msccSensorsResponse.ChartAreas(0).AxisY.Minimum = dblLower
                        Else
                            msccSensorsResponse.ChartAreas(0).AxisY.Maximum = Double.NaN
                            msccSensorsResponse.ChartAreas(0).AxisY.Minimum = Double.NaN
                        End If
                    End If

                    'Add the percentage tolerance zone borders.
                    If tsmiFrequencyRange.Checked Then
                        ' Series 0 is turned on only here; its content comes from
                        ' DrawLinearFrequencyRangeZone, which gets the current basis value as
                        ' Double.
                        DrawLinearFrequencyRangeZone(msccSensorsResponse, Decimal.ToDouble(decMeasurementResult))
                        msccSensorsResponse.Series(0).Enabled = True
                    Else
                        msccSensorsResponse.Series(0).Enabled = False
                    End If

                    msccSensorsResponse.ChartAreas(0).AxisX.Title = My.Resources.ChartStrings.strFrequency
                    msccSensorsResponse.Series(0).LegendText = My.Resources.ChartStrings.strToleranceZone
                    msccSensorsResponse.Series(1).LegendText = My.Resources.ChartStrings.strReferenceFrequencyResponse
                    msccSensorsResponse.Series(2).LegendText = My.Resources.ChartStrings.strFrequencyResponse

                    ' The chart is already enabled at this point, so this assignment raises no
                    ' EnabledChanged and the series states chosen above stay as they are.
                    msccSensorsResponse.Enabled = True
                End If
            Else
                ' Nothing selected: with an empty list the chart is only disabled and stays
                ' visible, otherwise it is disabled and hidden.
                If cbxSensorsFrequencyResponses.Items.Count = 0 Then
                    'This is a temporarily solution to get the correct numbers in the Report 24-05-2011.
                    msccSensorsResponse.ChartAreas(0).AxisX.IsLogarithmic = False
                    msccSensorsResponse.Enabled = False
                Else
                    msccSensorsResponse.ChartAreas(0).AxisX.IsLogarithmic = False
                    msccSensorsResponse.Enabled = False
                    msccSensorsResponse.Visible = False
                End If
            End If
        Catch ex As Exception
            ' Any failure while reading or drawing ends here, leaving a hidden, disabled chart on
            ' a linear axis.
            msccSensorsResponse.ChartAreas(0).AxisX.IsLogarithmic = False
            msccSensorsResponse.Enabled = False
            msccSensorsResponse.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Keeps lblSensorsChartCM2 and all three series in step with the chart; UpdateSensorResponse
    ''' relies on this firing whenever the chart's enabled state changes.
    ''' </summary>
    Private Sub msccSensorsResponse_EnabledChanged(sender As Object, e As EventArgs) Handles msccSensorsResponse.EnabledChanged
        lblSensorsChartCM2.Visible = msccSensorsResponse.Enabled

        'There is always a series, just invisible.
        msccSensorsResponse.Series(0).Enabled = msccSensorsResponse.Enabled
        msccSensorsResponse.Series(1).Enabled = msccSensorsResponse.Enabled
        msccSensorsResponse.Series(2).Enabled = msccSensorsResponse.Enabled
    End Sub

    Private Sub cbxSensorsFrequencyResponses_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbxSensorsFrequencyResponses.SelectedValueChanged
        ' Each new selection redraws the chart, subject to the tab check inside
        ' UpdateSensorResponse.
        UpdateSensorResponse()
    End Sub

    Private Sub cbxSensorsMeasuringType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxSensorsMeasuringType.SelectedIndexChanged
        SetMeasurementFilter()
    End Sub

    ''' <summary>
    ''' Both pickers share this handler. A start later than the end is pulled back to the end;
    ''' setting a picker's value raises ValueChanged again, so the filter is applied once for the
    ''' correction and once for the original change.
    ''' </summary>
    Private Sub dtpSensors_ValueChanged(sender As Object, e As EventArgs) Handles dtpEnd.ValueChanged, dtpStart.ValueChanged
        If dtpStart.Value > dtpEnd.Value Then
            dtpStart.Value = dtpEnd.Value
        End If

        If dtpEnd.Value < dtpStart.Value Then
            dtpEnd.Value = dtpStart.Value
        End If

        SetMeasurementFilter()
    End Sub

    ''' <summary>
    ''' Runs only while the grid is visible, so a change made while it is hidden is not applied
    ''' until another change calls this again.
    ''' </summary>
    Private Sub SetMeasurementFilter()
        'Update the filters.
        If dgvSensorsMeasurements.Visible Then
            ' Start is taken at 00:00:00 and end at 23:59:59, so both boundary days are included
            ' whole.
            Dim dtStart As DateTime = New DateTime(dtpStart.Value.Year, dtpStart.Value.Month, dtpStart.Value.Day, 0, 0, 0)
            Dim dtEnd As DateTime = New DateTime(dtpEnd.Value.Year, dtpEnd.Value.Month, dtpEnd.Value.Day, 23, 59, 59)
            dgvSensorMeasurements_txtFrequency.Visible = True
            dgvSensorsMeasurements_cbxResponse.Visible = True

            ' Index 0 filters by date only; indices 1 to 4 add MeasuringTypeID 0 to 3. Both extra
            ' columns are shown first and then hidden per type: sensitivities hide both,
            ' temperature hides the response column. Any other index keeps the previous filter.
            ' Dates enter the filter as text made by concatenation, so their format follows the
            ' current culture.
            Select Case cbxSensorsMeasuringType.SelectedIndex
                Case 0 'All results.
                    bsSensors_Measurements.Filter = "Date >= '" & dtStart & "' AND Date <= '" & dtEnd & "'"
                Case 1 'Only sensitivities.
                    bsSensors_Measurements.Filter = "MeasuringTypeID = 0 AND Date >= '" & dtStart & "' AND Date <= '" & dtEnd & "'"
                    dgvSensorsMeasurements_cbxResponse.Visible = False
                    dgvSensorMeasurements_txtFrequency.Visible = False
                Case 2 'Only temperature measurements.
                    bsSensors_Measurements.Filter = "MeasuringTypeID = 1 AND Date >= '" & dtStart & "' AND Date <= '" & dtEnd & "'"
                    dgvSensorsMeasurements_cbxResponse.Visible = False
                Case 3 'Only frequency measurements.
                    bsSensors_Measurements.Filter = "MeasuringTypeID = 2 AND Date >= '" & dtStart & "' AND Date <= '" & dtEnd & "'"
                Case 4 'Only grou calibrations.
                    bsSensors_Measurements.Filter = "MeasuringTypeID = 3 AND Date >= '" & dtStart & "' AND Date <= '" & dtEnd & "'"
            End Select
        End If
    End Sub

    Private Sub dgvSensorsMeasurements_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSensorsMeasurements.CellMouseEnter
        'Update the cursor.
        If e.RowIndex >= 0 Then
            ' Column 6 gets a text cursor on data rows; header cells report row index -1 and keep
            ' the default cursor.
            If e.ColumnIndex = 6 Then
                Me.Cursor = Cursors.IBeam
            Else
                Me.Cursor = Cursors.Default
            End If
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
