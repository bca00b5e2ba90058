' Rebuilds the sensor trend chart for the sensor whose number is in txtSensorsNo. It reads the
' sensor and its sensor type from the SQL Server Compact database, then loads dated measurements
' into the three fixed series of msccSensorsTrend. Series 0 takes operation-point readings
' (measuring type 0) when there are any, and the remaining slots are filled in order with
' reference-sensitivity readings (measuring type 1) at the type's frequencies A and B. The legend
' text written while loading, with its "1." and "2." prefixes, is read back later to choose which
' reference value each axis is scaled against, so loading must finish before scaling. Extra Y axes
' come from CreateYAxis and scaling from ScaleZone, both driven by the scale chosen in
' tscbxChartsScale.
Imports System.Data.SqlTypes
Imports System.Data.SqlServerCe

Imports System.IO.Ports

Imports System.Windows.Forms.DataVisualization.Charting

Imports Microsoft.Reporting.WinForms

Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments: its inputs are form controls (txtSensorsNo, txtSensorsSerialnumber,
    ''' tscbxChartsScale, tsmiHideDataPonits), and its results go only to msccSensorsTrend and
    ''' lblSensorsChartCM1.
    ''' </summary>
    Private Sub UpdateTrendChart()
        ' Old points are cleared first, so a series that finds no rows this time shows nothing
        ' left over from the previously selected sensor.
        msccSensorsTrend.Series(0).Points.Clear()
        msccSensorsTrend.Series(1).Points.Clear()
        msccSensorsTrend.Series(2).Points.Clear()

        ' Series 1 and 2 are pointed back at the first area before the extra areas are removed
        ' below, so no series is left naming an area that no longer exists.
        msccSensorsTrend.Series(1).ChartArea = "ChartArea1"
        msccSensorsTrend.Series(2).ChartArea = "ChartArea1"

        ' Anything beyond the three fixed series and the first chart area is dropped, so every
        ' call starts from the same layout however many axes an earlier call built.
        While msccSensorsTrend.Series.Count > 3
            msccSensorsTrend.Series.RemoveAt(3)
        End While

        While msccSensorsTrend.ChartAreas.Count > 1
            msccSensorsTrend.ChartAreas.RemoveAt(1)
        End While

        ' Assigning an ElementPosition further down switches the area to manual layout. Turning
        ' Auto back on here lets a call with fewer axes return to the default layout.
        msccSensorsTrend.ChartAreas(0).Position.Auto = True
        msccSensorsTrend.ChartAreas(0).InnerPlotPosition.Auto = True

        ' With no sensor selected, the chart is disabled, hidden and untitled, and the method
        ' returns before any database work.
        If txtSensorsNo.Text = "" Then
            msccSensorsTrend.Visible = False
            msccSensorsTrend.Enabled = False
            lblSensorsChartCM1.Visible = False

            msccSensorsTrend.Titles(0).Visible = False

            Exit Sub
        End If

        lblSensorsChartCM1.Visible = True

        msccSensorsTrend.Visible = True
        msccSensorsTrend.Enabled = True

        msccSensorsTrend.Titles(0).Visible = True

        Dim cntMTrends As SqlCeConnection
        Dim rstMTrends As SqlCeResultSet
        Dim rstSTypes As SqlCeResultSet

        Dim intScale As Double

        ' -1 marks "not available" for every sensor-type property below. It remains when the
        ' column is DBNull, when there is no sensor-type row, or when the type lookup throws.
        Dim decOP As Decimal = -1
        Dim decRefSensA As Decimal = -1
        Dim decRefSensB As Decimal = -1

        Dim fntArial8Regular As Font

        Dim intSeries As Integer

        Dim intClass As Integer = -1
        Dim intFreqA As Integer = -1
        Dim intFreqB As Integer = -1

        Dim strAxis As String = ""
        Dim strUnit As String = ""

        ' One connection and one command serve every query. The @SensorNo parameter is added here,
        ' cleared for the type query, then added again and reused by all measurement queries.
        cntMTrends = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Using cmdReader As New SqlCeCommand
            'Prendo le caratteristiche del sensore
            cmdReader.Connection = cntMTrends
            cntMTrends.Open()
            cmdReader.Parameters.AddWithValue("@SensorNo", txtSensorsNo.Text)
            cmdReader.CommandText = "SELECT * FROM Sensors WHERE No = @SensorNo"
            ' A scrollable result set allows ReadFirst. Every query below uses the same option and
            ' the same read pattern.
            rstMTrends = cmdReader.ExecuteResultSet(ResultSetOptions.Scrollable)
            ' Only the first matching sensor row is used.
            rstMTrends.ReadFirst()

            ' AxisID 0, 1 and 2 put an X-, Y- or Z- prefix before the axis resource text, and any
            ' other value shows as "-". The result appears in brackets at the end of the chart
            ' title.
            Select Case rstMTrends.Item("AxisID")
                Case 0
                    strAxis = "X-" + My.Resources.strAxis
                Case 1
                    strAxis = "Y-" + My.Resources.strAxis
                Case 2
                    strAxis = "Z-" + My.Resources.strAxis
                Case Else
                    strAxis = "-"
            End Select

            ' Errors in the sensor-type lookup are swallowed. The -1 defaults then remain, and if
            ' the title assignment was not reached, the title keeps its earlier text.
            Try
                ' Parameters are cleared because this query uses none. That is why @SensorNo must
                ' be added again before the measurement queries.
                cmdReader.Parameters.Clear()
                cmdReader.CommandText = "SELECT * FROM Sensortypes WHERE No = " & rstMTrends.Item("SensortypeID")
                rstSTypes = cmdReader.ExecuteResultSet(ResultSetOptions.Scrollable)
                ' Without a type row nothing in this block runs. The frequencies then stay -1, so
                ' no reference-sensitivity query is made later.
                If rstSTypes.HasRows Then
                    rstSTypes.ReadFirst()

                    ' A type with a null name still gets a title, using the unknown-type resource
                    ' text in place of the name.
                    If Not DBNull.Value.Equals(rstSTypes.Item("Name")) Then
                        msccSensorsTrend.Titles(0).Text = My.Resources.frmMainStrings.strTrendChart & " " & rstSTypes.Item("Name") & " #" & txtSensorsSerialnumber.Text & " (" & strAxis & ")"
                    Else
                        msccSensorsTrend.Titles(0).Text = My.Resources.frmMainStrings.strTrendChart & " " & My.Resources.frmMainStrings.strUnknownSensortype & " #" & txtSensorsSerialnumber.Text & " (" & strAxis & ")"
                    End If

                    If Not DBNull.Value.Equals(rstSTypes.Item("ClassID")) Then
                        ' Column values are converted to Integer or Decimal on assignment. The
                        ' DBNull test before each one keeps a null from reaching that conversion.
                        intClass = rstSTypes.Item("ClassID")
                    Else
                        intClass = -1
                    End If

                    ' Frequencies A and B decide which reference-sensitivity series are queried at
                    ' all; -1 means that frequency is skipped.
                    If Not DBNull.Value.Equals(rstSTypes.Item("ReferenceFrequencyA")) Then
                        intFreqA = rstSTypes.Item("ReferenceFrequencyA")
                    Else
                        intFreqA = -1
                    End If

                    If Not DBNull.Value.Equals(rstSTypes.Item("ReferenceFrequencyB")) Then
                        intFreqB = rstSTypes.Item("ReferenceFrequencyB")
                    Else
                        intFreqB = -1
                    End If

                    ' These three values are only passed on to ScaleZone further down: OP for an
                    ' OP series, A for a "1." series and B for a "2." series.
                    If Not DBNull.Value.Equals(rstSTypes.Item("OperationPoint")) Then
                        decOP = rstSTypes.Item("OperationPoint")
                    Else
                        decOP = -1
                    End If

                    If Not DBNull.Value.Equals(rstSTypes.Item("ReferenceSensitivityA")) Then
                        decRefSensA = rstSTypes.Item("ReferenceSensitivityA")
                    Else
                        decRefSensA = -1
                    End If

                    If Not DBNull.Value.Equals(rstSTypes.Item("ReferenceSensitivityB")) Then
                        decRefSensB = rstSTypes.Item("ReferenceSensitivityB")
                    Else
                        decRefSensB = -1
                    End If
                End If

                rstSTypes.Close()
            Catch ex As Exception

            End Try

            ' The sensor result set is closed before rstMTrends is reused for the measurement
            ' queries.
            rstMTrends.Close()

            'Prendo le osservazioni di OP
            cmdReader.Parameters.Clear()
            cmdReader.Parameters.AddWithValue("@SensorNo", txtSensorsNo.Text)
            ' Rows with MeasuringTypeID 0 are the OP readings. ORDER BY Date adds the points in
            ' time order along the X axis.
            cmdReader.CommandText = "SELECT * FROM Measurements WHERE MeasuringTypeID = 0 AND SensorID = @SensorNo ORDER BY Date"
            rstMTrends = cmdReader.ExecuteResultSet(ResultSetOptions.Scrollable)

            ' With OP rows, series 0 is the OP curve and the references go to series 1 and 2.
            ' Without them (the Else further down), the references move down to series 0 and 1 and
            ' series 2 stays disabled.
            If rstMTrends.HasRows Then
                'Leggo le osservazioni
                rstMTrends.ReadFirst()

                ' The unit comes from the first row only and is shown in the legend; units of
                ' later rows are not read.
                strUnit = rstMTrends("Unit")

                Do
                    ' Rows without a date are skipped, so a series can have fewer points than the
                    ' query returned rows.
                    If Not DBNull.Value.Equals(rstMTrends.Item("Date")) Then
                        msccSensorsTrend.Series(0).Points.AddXY(rstMTrends.Item("Date"), rstMTrends.Item("Measurement"))
                    End If
                Loop While rstMTrends.Read

                msccSensorsTrend.Series(0).Enabled = True
                ' The legend starts with the OP resource text, which the scaling step later
                ' searches for to recognise this series as OP.
                msccSensorsTrend.Series(0).LegendText = My.Resources.Resources.strOP & " [" & strUnit & "]"

                ' Closed here because each reference query below assigns a new result set to
                ' rstMTrends.
                rstMTrends.Close()

                ' Four cases follow. With neither frequency, only OP is shown. With only B, B goes
                ' to series 1. With A that has rows, A goes to series 1 and, if B is set, B goes
                ' to series 2. With A that has no rows and B set, B goes to series 1.
                If intFreqA = -1 Then
                    If intFreqB = -1 Then
                        msccSensorsTrend.Series(1).Enabled = False
                        msccSensorsTrend.Series(2).Enabled = False
                    Else
                        ' Only CommandText changes; the @SensorNo parameter added for the OP query
                        ' is still attached to the command.
                        cmdReader.CommandText = "SELECT * FROM Measurements WHERE MeasuringTypeID = 1 AND SensorID = @SensorNo AND Frequency = " & intFreqB & " ORDER BY Date"
                        rstMTrends = cmdReader.ExecuteResultSet(ResultSetOptions.Scrollable)

                        If rstMTrends.HasRows Then
                            'Leggo le osservazioni
                            rstMTrends.ReadFirst()

                            strUnit = rstMTrends("Unit")

                            Do
                                If Not DBNull.Value.Equals(rstMTrends.Item("Date")) Then
                                    msccSensorsTrend.Series(1).Points.AddXY(rstMTrends.Item("Date"), rstMTrends.Item("Measurement"))
                                End If
                            Loop While rstMTrends.Read

                            msccSensorsTrend.Series(1).Enabled = True
                            ' The "2." prefix marks a frequency-B series, and the scaling step
                            ' maps it to decRefSensB. A frequency of 80, for example, ends the
                            ' legend with "@ 80 Hz".
                            msccSensorsTrend.Series(1).LegendText = "2. " & My.Resources.Resources.strReference & " " & My.Resources.Resources.strSensitivity & " [" & strUnit & "] @ " & intFreqB & " Hz"

                            'Disabilita la terza serie
                            msccSensorsTrend.Series(2).Enabled = False
                        Else
                            'Disabilita le serie delle grandezze
                            msccSensorsTrend.Series(1).Enabled = False
                            msccSensorsTrend.Series(2).Enabled = False
                        End If

                        rstMTrends.Close()
                    End If
                Else
                    'Prendo le osservazioni della costante di taratura
                    cmdReader.CommandText = "SELECT * FROM Measurements WHERE MeasuringTypeID = 1 AND SensorID = @SensorNo AND Frequency = " & intFreqA & " ORDER BY Date"
                    rstMTrends = cmdReader.ExecuteResultSet(ResultSetOptions.Scrollable)

                    If rstMTrends.HasRows Then
                        'Leggo le osservazioni
                        rstMTrends.ReadFirst()

                        strUnit = rstMTrends("Unit")

                        Do
                            If Not DBNull.Value.Equals(rstMTrends.Item("Date")) Then
                                msccSensorsTrend.Series(1).Points.AddXY(rstMTrends.Item("Date"), rstMTrends.Item("Measurement"))
                            End If
                        Loop While rstMTrends.Read

                        msccSensorsTrend.Series(1).Enabled = True
                        ' A frequency-A series always carries the "1." prefix, which the scaling
                        ' step maps to decRefSensA.
                        msccSensorsTrend.Series(1).LegendText = "1. " & My.Resources.Resources.strReference & " " & My.Resources.Resources.strSensitivity & " [" & strUnit & "] @ " & intFreqA & " Hz"

                        ' Series 2 is filled only on this path, when OP rows, frequency-A rows and
                        ' a frequency B are all present.
                        If intFreqB = -1 Then
                            msccSensorsTrend.Series(2).Enabled = False
                        Else
                            ' The A result set is closed before rstMTrends is reassigned to the B
                            ' query.
                            rstMTrends.Close()

                            'Prendo le osservazioni della costante di taratura
                            cmdReader.CommandText = "SELECT * FROM Measurements WHERE MeasuringTypeID = 1 AND SensorID = @SensorNo AND Frequency = " & intFreqB & " ORDER BY Date"
                            rstMTrends = cmdReader.ExecuteResultSet(ResultSetOptions.Scrollable)

                            If rstMTrends.HasRows Then
                                'Leggo le osservazioni
                                rstMTrends.ReadFirst()

                                strUnit = rstMTrends("Unit")

                                Do
                                    If Not DBNull.Value.Equals(rstMTrends.Item("Date")) Then
                                        msccSensorsTrend.Series(2).Points.AddXY(rstMTrends.Item("Date"), rstMTrends.Item("Measurement"))
                                    End If
                                Loop While rstMTrends.Read

                                msccSensorsTrend.Series(2).Enabled = True
                                msccSensorsTrend.Series(2).LegendText = "2. " & My.Resources.Resources.strReference & " " & My.Resources.Resources.strSensitivity & " [" & strUnit & "] @ " & intFreqB & " Hz"
                            Else
                                'Disabilita le serie delle grandezze
                                msccSensorsTrend.Series(2).Enabled = False
                            End If

                            rstMTrends.Close()
                        End If
                    ElseIf intFreqB = -1 Then
                        'Disabilita le serie delle grandezze
                        msccSensorsTrend.Series(1).Enabled = False
                        msccSensorsTrend.Series(2).Enabled = False
                    Else
                        ' A is set but returned no rows while B is set, so B takes series 1 with
                        ' its "2." label, as in the B-only case.
                        rstMTrends.Close()

                        'Prendo le osservazioni della costante di taratura
                        cmdReader.CommandText = "SELECT * FROM Measurements WHERE MeasuringTypeID = 1 AND SensorID = @SensorNo AND Frequency = " & intFreqB & " ORDER BY Date"
                        rstMTrends = cmdReader.ExecuteResultSet(ResultSetOptions.Scrollable)

                        If rstMTrends.HasRows Then
                            'Leggo le osservazioni
                            rstMTrends.ReadFirst()

                            strUnit = rstMTrends("Unit")

                            Do
                                If Not DBNull.Value.Equals(rstMTrends.Item("Date")) Then
                                    msccSensorsTrend.Series(1).Points.AddXY(rstMTrends.Item("Date"), rstMTrends.Item("Measurement"))
                                End If
                            Loop While rstMTrends.Read

                            msccSensorsTrend.Series(1).Enabled = True
                            msccSensorsTrend.Series(1).LegendText = "2. " & My.Resources.Resources.strReference & " " & My.Resources.Resources.strSensitivity & " [" & strUnit & "] @ " & intFreqB & " Hz"

                            'Disabilita la terza serie
                            msccSensorsTrend.Series(2).Enabled = False
                        Else
                            'Disabilita le serie delle grandezze
                            msccSensorsTrend.Series(1).Enabled = False
                            msccSensorsTrend.Series(2).Enabled = False
                        End If

                        rstMTrends.Close()
                    End If

                    ' This close covers the paths inside the A branch that did not close the A
                    ' result set themselves.
                    rstMTrends.Close()
                End If
            Else
                ' Without OP rows, the first available reference series moves into series 0.
                ' Series 0 therefore stays the slot that decides at the end whether the chart is
                ' shown.
                rstMTrends.Close()

                If intFreqA = -1 Then
                    If intFreqB = -1 Then
                        'Disabilita tutte le serie
                        msccSensorsTrend.Series(0).Enabled = False
                        msccSensorsTrend.Series(1).Enabled = False
                        msccSensorsTrend.Series(2).Enabled = False
                    Else
                        'Prendo le osservazioni della costante di taratura
                        cmdReader.CommandText = "SELECT * FROM Measurements WHERE MeasuringTypeID = 1 AND SensorID = @SensorNo AND Frequency = " & intFreqB & " ORDER BY Date"
                        ' With neither OP rows nor frequency A, frequency B alone can fill series
                        ' 0.
                        rstMTrends = cmdReader.ExecuteResultSet(ResultSetOptions.Scrollable)

                        If rstMTrends.HasRows Then
                            'Leggo le osservazioni
                            rstMTrends.ReadFirst()

                            strUnit = rstMTrends("Unit")

                            Do
                                If Not DBNull.Value.Equals(rstMTrends.Item("Date")) Then
                                    msccSensorsTrend.Series(0).Points.AddXY(rstMTrends.Item("Date"), rstMTrends.Item("Measurement"))
                                End If
                            Loop While rstMTrends.Read

                            msccSensorsTrend.Series(0).Enabled = True
                            ' The "2." label stays even in slot 0, so scaling still pairs this
                            ' series with decRefSensB.
                            msccSensorsTrend.Series(0).LegendText = "2. " & My.Resources.Resources.strReference & " " & My.Resources.Resources.strSensitivity & " [" & strUnit & "] @ " & intFreqB & " Hz"

                            'Disabilita le serie delle grandezze
                            msccSensorsTrend.Series(1).Enabled = False
                            msccSensorsTrend.Series(2).Enabled = False
                        Else
                            'Disabilita tutte le serie
                            msccSensorsTrend.Series(0).Enabled = False
                            msccSensorsTrend.Series(1).Enabled = False
                            msccSensorsTrend.Series(2).Enabled = False
                        End If

                        rstMTrends.Close()
                    End If
                Else
                    'Prendo le osservazioni della costante di taratura
                    cmdReader.CommandText = "SELECT * FROM Measurements WHERE MeasuringTypeID = 1 AND SensorID = @SensorNo AND Frequency = " & intFreqA & " ORDER BY Date"
                    rstMTrends = cmdReader.ExecuteResultSet(ResultSetOptions.Scrollable)

                    If rstMTrends.HasRows Then
                        'Leggo le osservazioni
                        rstMTrends.ReadFirst()

                        strUnit = rstMTrends("Unit")

                        Do
                            If Not DBNull.Value.Equals(rstMTrends.Item("Date")) Then
                                msccSensorsTrend.Series(0).Points.AddXY(rstMTrends.Item("Date"), rstMTrends.Item("Measurement"))
                            End If
                        Loop While rstMTrends.Read

                        msccSensorsTrend.Series(0).Enabled = True
                        ' The "1." label on series 0 makes the scaling step choose decRefSensA for
                        ' the main area.
                        msccSensorsTrend.Series(0).LegendText = "1. " & My.Resources.Resources.strReference & " " & My.Resources.Resources.strSensitivity & " [" & strUnit & "] @ " & intFreqA & " Hz"

                        ' When B is set, it goes to series 1; series 2 is never used on the path
                        ' without OP rows.
                        If intFreqB = -1 Then
                            'Disabilita le serie delle grandezze
                            msccSensorsTrend.Series(1).Enabled = False
                            msccSensorsTrend.Series(2).Enabled = False
                        Else
                            rstMTrends.Close()

                            'Prendo le osservazioni della costante di taratura
                            cmdReader.CommandText = "SELECT * FROM Measurements WHERE MeasuringTypeID = 1 AND SensorID = @SensorNo AND Frequency = " & intFreqB & " ORDER BY Date"
                            rstMTrends = cmdReader.ExecuteResultSet(ResultSetOptions.Scrollable)

                            If rstMTrends.HasRows Then
                                'Leggo le osservazioni
                                rstMTrends.ReadFirst()

                                strUnit = rstMTrends("Unit")

                                Do
                                    If Not DBNull.Value.Equals(rstMTrends.Item("Date")) Then
                                        msccSensorsTrend.Series(1).Points.AddXY(rstMTrends.Item("Date"), rstMTrends.Item("Measurement"))
                                    End If
                                Loop While rstMTrends.Read

                                msccSensorsTrend.Series(1).Enabled = True
                                msccSensorsTrend.Series(1).LegendText = "2. " & My.Resources.Resources.strReference & " " & My.Resources.Resources.strSensitivity & " [" & strUnit & "] @ " & intFreqB & " Hz"

                                'Disabilita la terza serie
                                msccSensorsTrend.Series(2).Enabled = False
                            Else
                                'Disabilita le serie delle grandezze
                                msccSensorsTrend.Series(1).Enabled = False
                                msccSensorsTrend.Series(2).Enabled = False
                            End If

                            rstMTrends.Close()
                        End If
                    ElseIf intFreqB = -1 Then
                        'Disabilita tutte le serie
                        msccSensorsTrend.Series(0).Enabled = False
                        msccSensorsTrend.Series(1).Enabled = False
                        msccSensorsTrend.Series(2).Enabled = False
                    Else
                        'Prendo le osservazioni della costante di taratura
                        cmdReader.CommandText = "SELECT * FROM Measurements WHERE MeasuringTypeID = 1 AND SensorID = @SensorNo AND Frequency = " & intFreqB & " ORDER BY Date"
                        ' A is set but returned no rows, so B is loaded into series 0 and keeps
                        ' its "2." label.
                        rstMTrends = cmdReader.ExecuteResultSet(ResultSetOptions.Scrollable)

                        If rstMTrends.HasRows Then
                            'Leggo le osservazioni
                            rstMTrends.ReadFirst()

                            strUnit = rstMTrends("Unit")

                            Do
                                If Not DBNull.Value.Equals(rstMTrends.Item("Date")) Then
                                    msccSensorsTrend.Series(0).Points.AddXY(rstMTrends.Item("Date"), rstMTrends.Item("Measurement"))
                                End If
                            Loop While rstMTrends.Read

                            msccSensorsTrend.Series(0).Enabled = True
                            msccSensorsTrend.Series(0).LegendText = "2. " & My.Resources.Resources.strReference & " " & My.Resources.Resources.strSensitivity & " [" & strUnit & "] @ " & intFreqB & " Hz"

                            'Disabilita le serie delle grandezze
                            msccSensorsTrend.Series(1).Enabled = False
                            msccSensorsTrend.Series(2).Enabled = False
                        Else
                            'Disabilita tutte le serie
                            msccSensorsTrend.Series(0).Enabled = False
                            msccSensorsTrend.Series(1).Enabled = False
                            msccSensorsTrend.Series(2).Enabled = False
                        End If

                        rstMTrends.Close()
                    End If

                    ' This close covers the A-branch paths that did not close the last result set
                    ' themselves.
                    rstMTrends.Close()
                End If
            End If
        End Using
        cntMTrends.Dispose()
        cntMTrends.Close()

        rstMTrends.Dispose()

        'Imposta la scala
        intScale = (tscbxChartsScale.SelectedIndex * 5) / 100

        'Prepare il font per gli assi y delle grandezze
        fntArial8Regular = New Font("Arial", 8, FontStyle.Regular)

        ' SelectedIndex becomes a fraction in steps of 5 percent: index 3 gives 3 * 5 / 100 =
        ' 0.15. Index 0 is passed to ScaleZone as -1 instead of 0.
        If tscbxChartsScale.SelectedIndex = 0 Then
            intScale = -1
        End If

        'Imposta i valori massimo e minimo dei vari intervalli
        If msccSensorsTrend.Series(2).Enabled Then
            'Entrambe le grandezze sono visualizzate

            'Imposta gli assi y delle grandezze
            'Area 0
            msccSensorsTrend.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Red

            ' Series 2 is enabled only when OP, A and B were all loaded. Series 0 is then
            ' certainly OP and is scaled against decOP without checking the legend.
            ScaleZone(0, decOP, intScale, False)

            'Dimensiona l'area del grafico dei parametri
            msccSensorsTrend.ChartAreas(0).Position = New ElementPosition(25, 15, 58, 85)
            msccSensorsTrend.ChartAreas(0).InnerPlotPosition = New ElementPosition(15, 15, 90, 70)

            'Area 1
            CreateYAxis(msccSensorsTrend, msccSensorsTrend.ChartAreas(0), msccSensorsTrend.Series(1), 13, 8)

            'Area 2
            msccSensorsTrend.ChartAreas(2).AxisY.LabelStyle.ForeColor = Color.Blue
            ' ChartAreas(2) exists only after the first CreateYAxis call above. Its labels are
            ' drawn in blue with Arial 8, while area 0's labels are red.
            msccSensorsTrend.ChartAreas(2).AxisY.LabelStyle.Font = fntArial8Regular

            ' The zone numbers passed to ScaleZone here are 0, 1 and 3, not the area indexes 0, 2
            ' and 4. The last argument is False only for the main area.
            ScaleZone(1, decRefSensA, intScale, True)

            'Area 3
            CreateYAxis(msccSensorsTrend, msccSensorsTrend.ChartAreas(0), msccSensorsTrend.Series(2), 22, 8)

            'Area 4
            msccSensorsTrend.ChartAreas(4).AxisY.LabelStyle.ForeColor = Color.Green
            ' ChartAreas(4) likewise depends on the second CreateYAxis call. It gets green labels
            ' and is scaled against decRefSensB.
            msccSensorsTrend.ChartAreas(4).AxisY.LabelStyle.Font = fntArial8Regular

            ScaleZone(3, decRefSensB, intScale, True)
        Else
            ' With exactly two series, series 0 is OP or reference A and series 1 is reference A
            ' or B. Each area's reference value is therefore read from its legend instead of being
            ' fixed.
            If msccSensorsTrend.Series(1).Enabled Then
                msccSensorsTrend.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Red

                ' Select Case True runs the first Case whose test is True, and the OP text is
                ' tested before the "1." and "2." prefixes. If nothing matches, ScaleZone is not
                ' called for area 0.
                Select Case True
                    Case msccSensorsTrend.Series(0).LegendText.Contains(My.Resources.Resources.strOP)
                        ScaleZone(0, decOP, intScale, False)
                    Case msccSensorsTrend.Series(0).LegendText.Contains("1.")
                        ScaleZone(0, decRefSensA, intScale, False)
                    Case msccSensorsTrend.Series(0).LegendText.Contains("2.")
                        ScaleZone(0, decRefSensB, intScale, False)
                End Select

                'Dimensiona l'area del grafico dei parametri
                msccSensorsTrend.ChartAreas(0).Position = New ElementPosition(15, 15, 58, 85)
                ' Only one extra axis is built in this case, so the main area starts at 15 percent
                ' across instead of 25.
                msccSensorsTrend.ChartAreas(0).InnerPlotPosition = New ElementPosition(15, 15, 90, 70)

                CreateYAxis(msccSensorsTrend, msccSensorsTrend.ChartAreas(0), msccSensorsTrend.Series(1), 13, 8)

                msccSensorsTrend.ChartAreas(2).AxisY.LabelStyle.ForeColor = Color.Blue
                msccSensorsTrend.ChartAreas(2).AxisY.LabelStyle.Font = fntArial8Regular

                ' Series 1 can only carry a "1." or "2." label, so no OP test is needed; its area
                ' 2 is scaled against the matching reference value.
                Select Case True
                    Case msccSensorsTrend.Series(1).LegendText.Contains("1.")
                        ScaleZone(1, decRefSensA, intScale, True)
                    Case msccSensorsTrend.Series(1).LegendText.Contains("2.")
                        ScaleZone(1, decRefSensB, intScale, True)
                End Select
            Else
                ' At most series 0 is loaded here. Area 0 is scaled from series 0's legend as
                ' above, and no extra axis is created.
                msccSensorsTrend.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Red

                Select Case True
                    Case msccSensorsTrend.Series(0).LegendText.Contains(My.Resources.Resources.strOP)
                        ScaleZone(0, decOP, intScale, False)
                    Case msccSensorsTrend.Series(0).LegendText.Contains("1.")
                        ScaleZone(0, decRefSensA, intScale, False)
                    Case msccSensorsTrend.Series(0).LegendText.Contains("2.")
                        ScaleZone(0, decRefSensB, intScale, False)
                End Select
            End If
        End If

        'Seleziona gli indicatori delle serie
        intSeries = 1
        ' MarkerStyle is set from a running counter, so series 0, 1 and 2 get enum values 1, 2 and
        ' 3 (Square, Circle, Diamond), and any further series continue the sequence. When
        ' tsmiHideDataPonits is checked, every series gets no marker instead.
        For Each csCurrentSeries As Series In msccSensorsTrend.Series
            If tsmiHideDataPonits.Checked Then
                csCurrentSeries.MarkerStyle = DataVisualization.Charting.MarkerStyle.None
            Else
                csCurrentSeries.MarkerStyle = intSeries
            End If

            intSeries = intSeries + 1
        Next

        'Visualizza il grafico solo se attivo
        msccSensorsTrend.Enabled = msccSensorsTrend.Series(0).Enabled
        ' Series 0 is always the first slot filled, so when it is disabled nothing was loaded. The
        ' chart is then disabled and its title and label hidden, while the chart control itself
        ' stays visible.
        msccSensorsTrend.Titles(0).Visible = msccSensorsTrend.Series(0).Enabled
        lblSensorsChartCM1.Visible = msccSensorsTrend.Series(0).Enabled
    End Sub

End Class
