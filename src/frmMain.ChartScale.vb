' Exports the visible chart's data to a tab-separated text file, and keeps the Y axes of the
' frequency-response and trend charts scaled to fixed tolerance bands. Several menu and combo-box
' handlers redraw whichever chart is visible, using the shared field dblUpperLimit. GetScaleLimits
' turns a limit label such as "5 %" or "3 dB" into a number. DrawLinearFrequencyRangeZone calls
' GetScaleLimits, then uses the fields intF5, intF10 and intF3dB to build a stepped band of lower
' and upper points in Series(0) of a chart. ScaleZone sets or resets the Y range of individual
' areas in the trend chart.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Math
Imports Microsoft.Reporting.WinForms
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the first visible chart is exported, checked in the order below. If none is visible,
    ''' Content stays empty and an empty file is still written. Values are joined with &amp;, so
    ''' numbers take the current culture's formatting.
    ''' </summary>
    Private Sub SaveChartAsText(ByVal Filename As String)
        Dim Encoding As System.Text.Encoding
        Dim Content As String = ""
        If msccSensortypes_FrequencyResponse.Visible = True Then
            Content = My.Resources.strReference & " " & My.Resources.strResponse & ":" & vbNewLine
            Content = Content & My.Resources.strSensortype & ": " & txtSensortypesName.Text & vbNewLine
            ' The Y-axis title may contain a line break; it is replaced by a space so the header
            ' stays on one tab-separated line.
            Content = Content & msccSensortypes_FrequencyResponse.ChartAreas(0).AxisX.Title & vbTab & msccSensortypes_FrequencyResponse.ChartAreas(0).AxisY.Title.Replace(vbNewLine, " ") & vbNewLine
            ' Only Series(1) is written for this chart, and each point gives one "X<tab>Y" line.
            For Each dpt As DataVisualization.Charting.DataPoint In msccSensortypes_FrequencyResponse.Series(1).Points
                Content = Content & dpt.XValue & vbTab & dpt.YValues(0) & vbNewLine
            Next
        ElseIf msccSensorsTrend.Visible = True Then
            ' The trend export writes up to three blocks, one for each enabled series in Series(0)
            ' to Series(2). Each block after the first is preceded by a "-----" separator.
            Content = Content & msccSensorsTrend.Titles(0).Text & vbNewLine
            If msccSensorsTrend.Series(0).Enabled = True Then
                Content = Content & My.Resources.strDate & vbTab & msccSensorsTrend.Series(0).LegendText & vbNewLine
                For Each dpt As DataVisualization.Charting.DataPoint In msccSensorsTrend.Series(0).Points
                    ' X values in the trend chart are OLE automation dates, so they are turned
                    ' back into timestamps for the file.
                    Content = Content & Format(Date.FromOADate(dpt.XValue), "dd.MM.yyyy HH:mm:ss") & vbTab & dpt.YValues(0) & vbNewLine
                Next
            End If
            If msccSensorsTrend.Series(1).Enabled = True Then
                Content = Content & "-----" & vbNewLine
                Content = Content & My.Resources.strDate & vbTab & msccSensorsTrend.Series(1).LegendText & vbNewLine
                For Each dpt As DataVisualization.Charting.DataPoint In msccSensorsTrend.Series(1).Points
                    Content = Content & Format(Date.FromOADate(dpt.XValue), "dd.MM.yyyy HH:mm:ss") & vbTab & dpt.YValues(0) & vbNewLine
                Next
            End If
            If msccSensorsTrend.Series(2).Enabled = True Then
                Content = Content & "-----" & vbNewLine
                Content = Content & My.Resources.strDate & vbTab & msccSensorsTrend.Series(2).LegendText & vbNewLine
                For Each dpt As DataVisualization.Charting.DataPoint In msccSensorsTrend.Series(2).Points
                    Content = Content & Format(Date.FromOADate(dpt.XValue), "dd.MM.yyyy HH:mm:ss") & vbTab & dpt.YValues(0) & vbNewLine
                Next
            End If
        ElseIf msccSensorsResponse.Visible = True Then
            ' Series(2) is written first under the response name from the combo box, and the
            ' reference Series(1) follows it when enabled.
            If msccSensorsResponse.Series(2).Enabled Then
                Content = Content & My.Resources.strResponse & ": " & cbxSensorsFrequencyResponses.Text & vbNewLine
                Content = Content & msccSensorsResponse.ChartAreas(0).AxisX.Title & vbTab & msccSensorsResponse.ChartAreas(0).AxisY.Title.Replace(vbNewLine, " ") & vbNewLine
                For Each dpt As DataVisualization.Charting.DataPoint In msccSensorsResponse.Series(2).Points
                    Content = Content & dpt.XValue & vbTab & dpt.YValues(0) & vbNewLine
                Next
            End If
            If msccSensorsResponse.Series(1).Enabled Then
                Content = Content & "-----" & vbNewLine
                Content = Content & My.Resources.strReference & " " & My.Resources.strResponse & ":" & vbNewLine
                Content = Content & msccSensorsResponse.ChartAreas(0).AxisX.Title & vbTab & msccSensorsResponse.ChartAreas(0).AxisY.Title.Replace(vbNewLine, " ") & vbNewLine
                For Each dpt As DataVisualization.Charting.DataPoint In msccSensorsResponse.Series(1).Points
                    Content = Content & dpt.XValue & vbTab & dpt.YValues(0) & vbNewLine
                Next
            End If
        ElseIf msccDevicesSweep.Visible = True Then
            Content = msccDevicesSweep.Titles(0).Text & vbNewLine
            Content = Content & msccDevicesSweep.ChartAreas(0).AxisX.Title & vbTab & msccDevicesSweep.ChartAreas(0).AxisY.Title.Replace(vbNewLine, " ") & vbNewLine
            For Each dpt As DataVisualization.Charting.DataPoint In msccDevicesSweep.Series(1).Points
                Content = Content & dpt.XValue & vbTab & dpt.YValues(0) & vbNewLine
            Next
        End If

        ' Code page 1252 is used for the file rather than UTF-8.
        Encoding = System.Text.Encoding.GetEncoding(1252)
        Try
            ' Passing False as the append flag overwrites any existing file.
            Using Stream As New System.IO.StreamWriter(Filename, False, Encoding)
                Stream.Write(Content)
            End Using
        Catch ex As Exception
            ' Write errors are reported in a message box and not passed on to the caller.
            MessageBox.Show(ex.Message, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The scale choice only affects the trend chart, so the handler returns early when that chart
    ''' is hidden.
    ''' </summary>
    Private Sub tscbxChartsScale_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscbxChartsScale.SelectedIndexChanged
        'Sichergellen, dass der Ablaufbefehl die Größe der Diagramme verändert...
        '...und nicht beim (Ver-)ankern des Kontextmenüs.
        If msccSensorsTrend.Visible = False Then Exit Sub
        ' The context menu is closed before the redraw, because otherwise it would stay open while
        ' the trend chart is rebuilt.
        cmsCharts.Hide()
        '...die Grenzen der Diagramme werden automatisch geändert.
        UpdateTrendChart()
    End Sub
    ''' <summary>
    ''' Returns its result through the ByRef value. In dB mode it returns a level offset, which is
    ''' negated for a lower limit. In linear mode the label's factor is applied to FirstValue, for
    ''' example "5 %" with FirstValue 2 gives 2.1 as the upper limit and 1.9 as the lower.
    ''' </summary>
    Private Sub GetScaleLimits(ByRef value As Double, ByVal dB As Boolean, ByVal Limitstring As String, Optional ByVal LowerLimit As Boolean = False, Optional ByVal FirstValue As Double = 0)
        'Diese Funktion dient der Zuweisung des Wertes der Skalierungsbegrenzung
        'Durch Einbeziehen des FirstYValue werden die Grenzen für die Toleranz korrekt gesetzt.
        If dB = True Then
            Select Case Limitstring
                Case "1 %"
                    ' Percent tolerances become dB offsets rounded to two places: 1 % gives 0.09,
                    ' 5 % gives 0.42 and 10 % gives 0.83.
                    value = Round(20 * Log10(1.01), 2)
                Case "5 %"
                    value = Round(20 * Log10(1.05), 2)
                Case "10 %"
                    value = Round(20 * Log10(1.1), 2)
                Case "3 dB"
                    value = 3
                Case "10 dB"
                    value = 10
                Case "20 dB"
                    value = 20
                Case "40 dB"
                    value = 40
                Case "60 dB"
                    value = 60
                Case Else
                    ' An unknown label sets value to NaN.
                    value = Double.NaN
            End Select
            If LowerLimit = True Then
                If value <> Double.NaN Then value = -value
            End If
        Else
            Select Case Limitstring
                Case "1 %"
                    value = 0.01
                Case "5 %"
                    value = 0.05
                Case "10 %"
                    value = 0.1
                Case "3 dB"
                    ' This is the amplitude ratio for the labelled dB value, 10^(dB/20), minus one.
                    ' In this branch it is used as a relative tolerance on FirstValue.
                    value = 0.41253754462275443
                Case "10 dB"
                    value = 3.1622776601683795
                Case "20 dB"
                    value = 10
                Case "40 dB"
                    value = 100
                Case "60 dB"
                    value = 1000
                Case Else
                    value = Double.NaN
            End Select
            If value <> Double.NaN Then
                ' The limit is relative to FirstValue, so a FirstValue of 0 gives 0 for both the
                ' upper and the lower limit.
                If LowerLimit = False Then value = FirstValue + FirstValue * value Else value = FirstValue - FirstValue * value
            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends points with two Y values (lower, upper) to Series(0) of the given chart, and returns
    ''' True when a zone was drawn. A field among intF5, intF10 and intF3dB that is 0 counts as not
    ''' set. The band starts at 50 and widens in steps: ±5 % up to intF5, ±10 % up to intF10, and ±3
    ''' dB up to intF3dB.
    ''' </summary>
    Friend Function DrawLinearFrequencyRangeZone(ByVal MSChart As DataVisualization.Charting.Chart, ByVal FirstYValue As Double) As Boolean
        'Für den Fall, dass die Sensortypen für Geschwindigkeit, Beschleunigung oder Weg gezeichnet werden sollen:
        'Der Pegelzug muss als Funktion gezeichnet werden, damit eine Skalierung des Frequenzbereichs möglich ist.
        'Die Fläche der von Y1 geschnittenen Zone liegt dann zwischen Y1 und Y3. Y2 und Y4 liegen außerhalb.
        'X1 und X2 liegen dann bei 5 bzw. 10% der Dynamik über Y1 (±1 Oktav (5%) oder ±0,5 Oktavband (10%))

        Try
            'Initialisieren der Variablen:
            Dim FrequencyAxleX1 As Double = 50 'X1ist immer 50 
            ' Names starting with pc are the 5 %/10 % band limits and names starting with db are
            ' the 3 dB limits. Names ending in Up are upper bounds and names ending in Lw are
            ' lower bounds.
            Dim pcUp1, pcUp2, pcLw1, pcLw2, dbUp1, dbLw1 As Double
            pcUp1 = 0 : pcUp2 = 0 : dbUp1 = 0 : pcLw1 = 0 : pcLw2 = 0 : dbLw1 = 0

            With MSChart
                ' The axis unit is read from the Y-axis title. In dB the limits are fixed offsets
                ' around 0, and in percent they are fixed percentages; only the linear case below
                ' depends on FirstYValue.
                If .ChartAreas(0).AxisY.Title.Contains("[dB]") Then 'Die dB-Werte für die Pegel sind unabhängig vom SchalldruckPegel aus dem Drehzahlsignal!!!
                    pcUp1 = Round(20 * Log10(1.05), 2)
                    pcUp2 = Round(20 * Log10(1.1), 2)
                    dbUp1 = 3
                    pcLw1 = -pcUp1
                    pcLw2 = -pcUp2
                    dbLw1 = -dbUp1
                ElseIf .ChartAreas(0).AxisY.Title.Contains("[%]") Then
                    pcUp1 = 5
                    pcUp2 = 10
                    ' 41.25 is the 3 dB amplitude ratio expressed as a percentage deviation, 100 ×
                    ' (10^(3/20) − 1).
                    dbUp1 = 41.25375446227544
                    pcLw1 = -5
                    pcLw2 = -10
                    dbLw1 = -41.25375446227544
                Else
                    'Nun die tatsächlichen Werte ermitteln:
                    GetScaleLimits(pcUp1, False, "5 %", False, FirstYValue)
                    GetScaleLimits(pcUp2, False, "10 %", False, FirstYValue)
                    GetScaleLimits(dbUp1, False, "3 dB", False, FirstYValue)
                    GetScaleLimits(pcLw1, False, "5 %", True, FirstYValue)
                    GetScaleLimits(pcLw2, False, "10 %", True, FirstYValue)
                    GetScaleLimits(dbLw1, False, "3 dB", True, FirstYValue)
                End If

                ' Select Case True takes the first case that is true, so the order matters. The
                ' single-field cases come first, then the cases where exactly one field is 0, and
                ' the ordering check is reached only when all three fields are set.
                Select Case True
                    Case intF5 = 0 And intF10 = 0 And intF3dB = 0
                        DrawLinearFrequencyRangeZone = False
                    ' Only intF10 is set: the ±10 % band ends at intF10.
                    Case intF5 = 0 And intF3dB = 0
                        ' Two points at the same Y range, placed at 50 and at intF10, give one
                        ' flat band.
                        .Series(0).Points.AddXY(FrequencyAxleX1, pcLw2, pcUp2)
                        .Series(0).Points.AddXY(intF10, pcLw2, pcUp2)
                        DrawLinearFrequencyRangeZone = True
                    ' Only intF3dB is set: the ±3 dB band ends at intF3dB.
                    Case intF5 = 0 And intF10 = 0
                        .Series(0).Points.AddXY(FrequencyAxleX1, dbLw1, dbUp1)
                        .Series(0).Points.AddXY(intF3dB, dbLw1, dbUp1)
                        DrawLinearFrequencyRangeZone = True
                    Case intF3dB = 0
                        'Es wurden die kritischsten Grenzen angezeigt:
                        If intF5 > intF10 Then 'die Eingabe war fehlerhaft. 
                            DrawLinearFrequencyRangeZone = False
                            Exit Function
                            'Funktion verlassen
                        End If
                        'Linien zeichnen
                        'Zone abschließen:
                        .Series(0).Points.AddXY(FrequencyAxleX1, pcLw1, pcUp1)
                        .Series(0).Points.AddXY(intF5, pcLw1, pcUp1)
                        ' Two points at X = intF5 create a vertical step from the ±5 % band to the
                        ' ±10 % band.
                        .Series(0).Points.AddXY(intF5, pcLw2, pcUp2)
                        .Series(0).Points.AddXY(intF10, pcLw2, pcUp2)
                        DrawLinearFrequencyRangeZone = True
                    Case intF10 = 0
                        If intF5 > intF3dB Then 'die Eingabe war fehlerhaft. 
                            DrawLinearFrequencyRangeZone = False
                            Exit Function
                            'Funktion verlassen
                        End If
                        'Linien zeichnen
                        'Zone abschließen:
                        .Series(0).Points.AddXY(FrequencyAxleX1, pcLw1, pcUp1)
                        .Series(0).Points.AddXY(intF5, pcLw1, pcUp1)
                        .Series(0).Points.AddXY(intF5, dbLw1, dbUp1)
                        .Series(0).Points.AddXY(intF3dB, dbLw1, dbUp1)
                        DrawLinearFrequencyRangeZone = True
                    Case intF5 = 0
                        If intF10 > intF3dB Then 'die Eingabe war fehlerhaft. 
                            DrawLinearFrequencyRangeZone = False
                            Exit Function
                        End If
                        'Linie zeichnen
                        'Zone abschließen:
                        .Series(0).Points.AddXY(FrequencyAxleX1, pcLw2, pcUp2)
                        .Series(0).Points.AddXY(intF10, pcLw2, pcUp2)
                        .Series(0).Points.AddXY(intF10, dbLw1, dbUp1)
                        .Series(0).Points.AddXY(intF3dB, dbLw1, dbUp1)
                        DrawLinearFrequencyRangeZone = True
                    ' Reached only with all three fields set. The frequencies must rise in the
                    ' order intF5, intF10, intF3dB, otherwise nothing is drawn.
                    Case intF5 > intF10 Or intF5 > intF3dB Or intF10 > intF3dB
                        DrawLinearFrequencyRangeZone = False
                        Exit Function
                    Case Else
                        'Werte übernehmen, Zeichnung der Zonen vorbereiten.
                        'Linie zeichnen
                        'Zone abschließen:
                        .Series(0).Points.AddXY(FrequencyAxleX1, pcLw1, pcUp1)
                        .Series(0).Points.AddXY(intF5, pcLw1, pcUp1)
                        .Series(0).Points.AddXY(intF5, pcLw2, pcUp2)
                        .Series(0).Points.AddXY(intF10, pcLw2, pcUp2)
                        .Series(0).Points.AddXY(intF10, dbLw1, dbUp1)
                        .Series(0).Points.AddXY(intF3dB, dbLw1, dbUp1)
                        DrawLinearFrequencyRangeZone = True
                End Select
            End With
        Catch ex As Exception
            ' Any exception returns False, but points added before the exception stay in
            ' Series(0).
            DrawLinearFrequencyRangeZone = False
        End Try
    End Function

    Private Sub tsmiReferenceFrequencyResponse_CheckedChanged(sender As Object, e As EventArgs) Handles tsmiReferenceFrequencyResponse.CheckedChanged
        ' Toggling the reference curve rebuilds the sensor response chart so that Series(1) is
        ' shown or hidden.
        UpdateSensorResponse()
    End Sub

    Private Sub tsmiScaleChart_CheckedChanged(sender As Object, e As EventArgs) Handles tsmiScaleChart.CheckedChanged
        'Konstante Pegel-Achse für Schwingungsprüfung und Frequenzgang:
        'Zunächst die Auswirkung auf das Kontextmenü
        'Die Kontextmenüeinträge für das Diagramm "Geschwindigkeitsverlauf"
        'sind von Anfang enabled.
        UpperLimitToolStripMenuItem.Enabled = tsmiScaleChart.Checked
        ' The limit menu items are usable only while fixed scaling is checked.
        LowerLimitToolStripMenuItem.Enabled = tsmiScaleChart.Checked

        Select Case True
            Case msccDevicesSweep.Visible = True
                ' When no upper limit has been set yet (0), the current automatic axis maximum is
                ' taken as its starting value, so turning scaling on does not make the chart jump.
                ' Only the first visible chart is redrawn.
                If dblUpperLimit = 0 Then dblUpperLimit = msccDevicesSweep.ChartAreas(0).AxisY.Maximum
                UpdateDeviceResponse()
            Case msccSensortypes_FrequencyResponse.Visible = True
                If dblUpperLimit = 0 Then dblUpperLimit = msccSensortypes_FrequencyResponse.ChartAreas(0).AxisY.Maximum
                DrawSensortypeReferenceResponse()
            Case msccSensorsResponse.Visible = True
                If dblUpperLimit = 0 Then dblUpperLimit = msccSensorsResponse.ChartAreas(0).AxisY.Maximum
                UpdateSensorResponse()
        End Select
    End Sub

    ''' <summary>
    ''' Works together with the CheckedChanged handler above: toggling Checked here on Mono raises
    ''' that handler.
    ''' </summary>
    Private Sub tsmiScaleChart_Click(sender As Object, e As EventArgs) Handles tsmiScaleChart.Click
        ' Mono's ToolStripMenuItem with a submenu only opens it on a click and leaves CheckOnClick
        ' undone, where Windows checks the item before the click.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then tsmiScaleChart.Checked = Not tsmiScaleChart.Checked
    End Sub
    ''' <summary>
    ''' Sets the Y range of one trend-chart area to Setvalue ± Setvalue × Tolerance. For example,
    ''' Setvalue 3.33 with Tolerance 0.1 gives 3.0 to 3.7 after rounding. With NextZone set, area
    ''' AreaNo + 1 gets the same range, so that area must exist.
    ''' </summary>
    Private Sub ScaleZone(ByVal AreaNo As Integer, ByVal Setvalue As Decimal, ByVal Tolerance As Decimal, Optional ByVal NextZone As Boolean = False)
        'Achtung: das Ergebnis wird gerundet auf eine Genauigkeit von einer Nachkommastelle

        If Tolerance = -1 Then 'Reset
            ' A Tolerance of −1 sets both bounds to NaN, which returns the axis to automatic
            ' scaling.
            msccSensorsTrend.ChartAreas(AreaNo).AxisY.Minimum = Double.NaN
            msccSensorsTrend.ChartAreas(AreaNo).AxisY.Maximum = Double.NaN
        Else
            ' A Setvalue of −1 leaves the current bounds unchanged.
            If Setvalue <> -1 Then
                msccSensorsTrend.ChartAreas(AreaNo).AxisY.Minimum = Round(Setvalue - Setvalue * Tolerance, 1)
                msccSensorsTrend.ChartAreas(AreaNo).AxisY.Maximum = Round(Setvalue + Setvalue * Tolerance, 1)
                If NextZone Then
                    msccSensorsTrend.ChartAreas(AreaNo + 1).AxisY.Minimum = Round(Setvalue - Setvalue * Tolerance, 1)
                    msccSensorsTrend.ChartAreas(AreaNo + 1).AxisY.Maximum = Round(Setvalue + Setvalue * Tolerance, 1)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Bound to CheckStateChanged. Each chart is checked on its own, so both are redrawn if both
    ''' are visible.
    ''' </summary>
    Private Sub tsmiFrequencyRange_CheckedChanged(sender As Object, e As EventArgs) Handles tsmiFrequencyRange.CheckStateChanged
        If msccSensorsResponse.Visible = True Then UpdateSensorResponse()
        If msccSensortypes_FrequencyResponse.Visible = True Then DrawSensortypeReferenceResponse()
    End Sub
End Class
