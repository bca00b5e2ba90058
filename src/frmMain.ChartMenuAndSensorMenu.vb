' Handles the main form's chart context menu and the sensor grid's context menu. The chart
' handlers first update the check marks for marker display, linear or logarithmic X axis, Y-axis
' mode (normal, dB, percent) and upper or lower limit. They then redraw one chart: the first
' visible one in the order msccDevicesSweep, msccSensortypes_FrequencyResponse,
' msccSensorsResponse. The tooltip handler reads the same Y-mode check marks and each chart's axis
' title or legend text to build its hover text. CalculateBorders and Borders round a minimum and
' maximum to axis bounds, using a step chosen from the width of the range. When the sensor menu
' opens it fills its combo boxes from the SQL CE Customers and Sensortypes tables; picking an item
' writes it to every selected sensor and then refills the data set, grid and tree view.
Imports System.Data.SqlServerCe
Imports VC1xxCDB.VC1xx
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.ComponentModel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One tooltip handler serves all four charts, and only a hit on a data point produces text.
    ''' The branch follows the first visible chart in the Select Case True order, not the chart that
    ''' raised the event. When no Y-mode item is checked, or the series is not one that gets a
    ''' tooltip, e.Text is left unchanged.
    ''' </summary>
    Private Sub Charts_GetToolTipText(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ToolTipEventArgs) Handles msccSensortypes_FrequencyResponse.GetToolTipText, msccSensorsTrend.GetToolTipText, msccSensorsResponse.GetToolTipText, msccDevicesSweep.GetToolTipText
        If e.HitTestResult.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint Then
            Dim i As Integer = e.HitTestResult.PointIndex
            Dim dp As DataVisualization.Charting.DataPoint = e.HitTestResult.Series.Points(i)

            Dim arrData() As String
            Dim arrDeviation() As String
            Dim arrCleanDeviation() As String

            Select Case True
                Case msccSensortypes_FrequencyResponse.Visible
                    Select Case e.HitTestResult.Series.Name
                        ' In the sensortype chart only the series at index 1 gets a tooltip; hits
                        ' on any other series fall through without text.
                        Case msccSensortypes_FrequencyResponse.Series(1).Name
                            arrData = msccSensortypes_FrequencyResponse.ChartAreas(0).AxisY.Title.Split(vbCr)
                            Select Case True
                                Case tsmiYNormal.Checked
                                    ' Normal mode shows the value in the axis unit. The dB and
                                    ' percent modes replace the label with the deviation resource
                                    ' string and use a fixed unit. All three modes format Y with
                                    ' "0.###", so 1.23456 shows as 1.235.
                                    e.Text = My.Resources.strFrequency & ": " & dp.XValue & " Hz | " & arrData(0) & ": " & Format(dp.YValues(0), "0.###") & " " & arrData(1).Substring(arrData(1).IndexOf("["))
                                Case tsmiYdB.Checked
                                    e.Text = My.Resources.strFrequency & ": " & dp.XValue & " Hz | " & My.Resources.strDeviation & ": " & Format(dp.YValues(0), "0.###") & " dB"
                                Case tsmiYProzent.Checked
                                    e.Text = My.Resources.strFrequency & ": " & dp.XValue & " Hz | " & My.Resources.strDeviation & ": " & Format(dp.YValues(0), "0.###") & " %"
                            End Select
                    End Select
                Case msccSensorsTrend.Visible
                    ' The legend text must look like "Name [unit]". The part before the space
                    ' ahead of "[" becomes the name, and the part after "[" with "]" removed
                    ' becomes the unit. X holds an OLE Automation date shown as "dd.MM.yyyy
                    ' HH:mm". Example: legend "Temp [°C]" with Y 3.5 gives "Temp (<time>): 3.5
                    ' °C".
                    e.Text = e.HitTestResult.Series.LegendText.Remove(e.HitTestResult.Series.LegendText.IndexOf("[") - 1) & " (" & Format(Date.FromOADate(dp.XValue), "dd.MM.yyyy HH:mm") & "): " & dp.YValues(0) & " " & e.HitTestResult.Series.LegendText.Substring(e.HitTestResult.Series.LegendText.IndexOf("[") + 1).Replace("]", "")
                Case msccSensorsResponse.Visible
                    Select Case e.HitTestResult.Series.Name
                        ' The empty case means series 0 of the sensor response chart never gets a
                        ' tooltip; every other series uses the axis-title format below.
                        Case msccSensorsResponse.Series(0).Name
                        Case Else
                            ' Same rule as the sensortype chart: the title needs a vbCr-separated
                            ' second line that contains "[".
                            arrDeviation = msccSensorsResponse.ChartAreas(0).AxisY.Title.Split(vbCr)
                            Select Case True
                                Case tsmiYNormal.Checked
                                    e.Text = My.Resources.strFrequency & ": " & dp.XValue & " Hz | " & arrDeviation(0) & ": " & Format(dp.YValues(0), "0.###") & " " & arrDeviation(1).Substring(arrDeviation(1).IndexOf("["))
                                Case tsmiYdB.Checked
                                    e.Text = My.Resources.strFrequency & ": " & dp.XValue & " Hz | " & My.Resources.strDeviation & ": " & Format(dp.YValues(0), "0.###") & " dB"
                                Case tsmiYProzent.Checked
                                    e.Text = My.Resources.strFrequency & ": " & dp.XValue & " Hz | " & My.Resources.strDeviation & ": " & Format(dp.YValues(0), "0.###") & " %"
                            End Select
                    End Select

                Case msccDevicesSweep.Visible
                    ' Unlike the two response charts, the sweep chart formats a tooltip for every
                    ' series.
                    arrCleanDeviation = msccDevicesSweep.ChartAreas(0).AxisY.Title.Split(vbCr)
                    Select Case True
                        Case tsmiYNormal.Checked
                            e.Text = My.Resources.strFrequency & ": " & dp.XValue & " Hz | " & arrCleanDeviation(0) & ": " & Format(dp.YValues(0), "0.###") & " " & arrCleanDeviation(1).Substring(arrCleanDeviation(1).IndexOf("["))
                        Case tsmiYdB.Checked
                            e.Text = My.Resources.strFrequency & ": " & dp.XValue & " Hz | " & My.Resources.strDeviation & ": " & Format(dp.YValues(0), "0.###") & " dB"
                        Case tsmiYProzent.Checked
                            e.Text = My.Resources.strFrequency & ": " & dp.XValue & " Hz | " & My.Resources.strDeviation & ": " & Format(dp.YValues(0), "0.###") & " %"
                    End Select
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The check mark is flipped here, then applied to the visible chart. Only on the sweep chart
    ''' is series 1 restyled directly: hidden points mean no markers and a 2-pixel line, shown
    ''' points mean Star4 markers and a 1-pixel line. The other charts are redrawn by their own
    ''' routines, and this is the only chart handler that also redraws the trend chart.
    ''' </summary>
    Private Sub tsmiHideDataPonits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiHideDataPonits.Click
        If tsmiHideDataPonits.Checked Then
            tsmiHideDataPonits.Checked = False
        Else
            tsmiHideDataPonits.Checked = True
        End If

        Select Case True
            Case msccDevicesSweep.Visible
                If tsmiHideDataPonits.Checked = True Then
                    msccDevicesSweep.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.None
                    msccDevicesSweep.Series(1).BorderWidth = 2
                Else
                    msccDevicesSweep.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Star4
                    msccDevicesSweep.Series(1).BorderWidth = 1
                End If
            Case msccSensortypes_FrequencyResponse.Visible
                DrawSensortypeReferenceResponse()
            Case msccSensorsResponse.Visible
                UpdateSensorResponse()
            Case msccSensorsTrend.Visible
                UpdateTrendChart()
        End Select
    End Sub

    ''' <summary>
    ''' Logarithmic and Linear behave as a pair: after either handler runs, exactly one of them is
    ''' checked. Clicking the item that is already checked switches to the other one. The trend
    ''' chart is not redrawn by the axis handlers.
    ''' </summary>
    Private Sub tsmiLogaritmic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiLogaritmic.Click

        If tsmiLogaritmic.Checked Then
            tsmiLinear.Checked = True
            tsmiLogaritmic.Checked = False
        Else
            tsmiLogaritmic.Checked = True
            tsmiLinear.Checked = False
        End If

        Select Case True
            Case msccDevicesSweep.Visible
                UpdateDeviceResponse()
            Case msccSensortypes_FrequencyResponse.Visible
                DrawSensortypeReferenceResponse()
            Case msccSensorsResponse.Visible
                UpdateSensorResponse()
        End Select
    End Sub

    ''' <summary>
    ''' Mirror image of the logarithmic handler, with the two items swapped, so both menu items keep
    ''' the same exclusive state.
    ''' </summary>
    Private Sub tsmiLinear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiLinear.Click

        If tsmiLinear.Checked Then
            tsmiLinear.Checked = False
            tsmiLogaritmic.Checked = True
        Else
            tsmiLinear.Checked = True
            tsmiLogaritmic.Checked = False
        End If

        Select Case True
            Case msccDevicesSweep.Visible
                UpdateDeviceResponse()
            Case msccSensortypes_FrequencyResponse.Visible
                DrawSensortypeReferenceResponse()
            Case msccSensorsResponse.Visible
                UpdateSensorResponse()
        End Select
    End Sub

    ''' <summary>
    ''' The three Y-mode items behave like radio buttons. The clicked item is found by comparing
    ''' Name, and the other two are unchecked. Clicking the item that is already checked returns
    ''' before any redraw, so at least one mode stays checked once one has been chosen.
    ''' </summary>
    Private Sub tsmiYAchse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiYNormal.Click, tsmiYdB.Click, tsmiYProzent.Click
        Dim objMenuItem As ToolStripMenuItem = sender
        If objMenuItem.Checked Then Exit Sub
        objMenuItem.Checked = True
        Select Case True
            Case objMenuItem.Name = tsmiYNormal.Name
                tsmiYdB.Checked = False
                tsmiYProzent.Checked = False
            Case objMenuItem.Name = tsmiYdB.Name
                tsmiYNormal.Checked = False
                tsmiYProzent.Checked = False
            Case objMenuItem.Name = tsmiYProzent.Name
                tsmiYNormal.Checked = False
                tsmiYdB.Checked = False
        End Select

        ' Aktualisiere Diagramm
        Select Case True
            Case msccDevicesSweep.Visible
                UpdateDeviceResponse()
            Case msccSensortypes_FrequencyResponse.Visible
                DrawSensortypeReferenceResponse()
            Case msccSensorsResponse.Visible
                UpdateSensorResponse()
        End Select
    End Sub

    Private Sub UpperLimitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpperLimitToolStripMenuItem.Click
        ' Leaving through Exit Sub on Cancel still disposes the dialog, because the Using block
        ' ends either way.
        Using InputForm As New frmInputBox(My.Resources.frmMainStrings.strInputUpperBorder, 20, False, "", "")

        If InputForm.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Try
            ' The entered value is stored in the form field dblUpperLimit before the visible chart
            ' is redrawn. Any exception raised while reading the value or redrawing is caught and
            ' ignored, and no message is shown.
            dblUpperLimit = InputForm.Value
            Select Case True
                Case msccDevicesSweep.Visible
                    UpdateDeviceResponse()
                Case msccSensortypes_FrequencyResponse.Visible
                    DrawSensortypeReferenceResponse()
                Case msccSensorsResponse.Visible
                    UpdateSensorResponse()
            End Select
        Catch ex As Exception

        End Try
        End Using
    End Sub

    Private Sub LowerLimitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LowerLimitToolStripMenuItem.Click
        Using InputForm As New frmInputBox(My.Resources.frmMainStrings.strInputLowerBorder, 20, False, "", "")

        If InputForm.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Try
            ' Same flow as the upper limit, but it stores dblLowerLimit.
            dblLowerLimit = InputForm.Value
            Select Case True
                Case msccDevicesSweep.Visible
                    UpdateDeviceResponse()
                Case msccSensortypes_FrequencyResponse.Visible
                    DrawSensortypeReferenceResponse()
                Case msccSensorsResponse.Visible
                    UpdateSensorResponse()
            End Select
        Catch ex As Exception

        End Try
        End Using
    End Sub

    ''' <summary>
    ''' Widens MaxValue and MinValue in place to rounded axis bounds, with the step set by the range
    ''' width. A bound that is already on a step boundary still moves one step outward, which leaves
    ''' headroom. A zero range returns NaN for both values.
    ''' </summary>
    Friend Sub CalculateBorders(ByRef MaxValue As Double, ByRef MinValue As Double)
        Dim dblMaxRangeLength As Double = MaxValue - MinValue

        Select Case True

            Case dblMaxRangeLength = 0
                MaxValue = Double.NaN
                MinValue = Double.NaN

            ' For a range of 1 or more, the maximum is truncated and raised by 1, and the minimum
            ' is floored. Example: 12.3 and 4.7 become 13 and 4, and a maximum of exactly 12
            ' becomes 13.
            Case dblMaxRangeLength >= 1

                MaxValue = Math.Truncate(MaxValue) + 1
                MinValue = Math.Floor(MinValue)

            ' For ranges from 0.1 to under 1, both values are rounded to one decimal. If rounding
            ' did not move the maximum above itself, it is raised by 0.1; if rounding did not move
            ' the minimum below itself, it is lowered by 0.1. Example: max 0.74 rounds to 0.7 and
            ' becomes 0.8, and min 0.27 rounds to 0.3 and becomes 0.2.
            Case dblMaxRangeLength >= 0.1

                Dim dblRoundedMaxValue As Double = Math.Round(MaxValue, 1)
                If dblRoundedMaxValue <= MaxValue Then
                    MaxValue = dblRoundedMaxValue + 0.1
                Else
                    MaxValue = dblRoundedMaxValue
                End If
                Dim dblRoundedMinValue As Double = Math.Round(MinValue, 1)
                If dblRoundedMinValue >= MinValue Then
                    MinValue = dblRoundedMinValue - 0.1
                Else
                    MinValue = dblRoundedMinValue
                End If
            ' Same rule at two decimals with a 0.01 step. Example: max 0.054 rounds to 0.05 and
            ' becomes 0.06.
            Case dblMaxRangeLength >= 0.01
                Dim dblRoundedMaxValue As Double = Math.Round(MaxValue, 2)
                If dblRoundedMaxValue <= MaxValue Then
                    MaxValue = dblRoundedMaxValue + 0.01
                Else
                    MaxValue = dblRoundedMaxValue
                End If
                Dim dblRoundedMinValue As Double = Math.Round(MinValue, 2)
                If dblRoundedMinValue >= MinValue Then
                    MinValue = dblRoundedMinValue - 0.01
                Else
                    MinValue = dblRoundedMinValue
                End If
            ' Same rule at three decimals with a 0.001 step. This case also catches a negative
            ' range, where MaxValue is below MinValue.
            Case dblMaxRangeLength < 0.01
                Dim dblRoundedMaxValue As Double = Math.Round(MaxValue, 3)
                If dblRoundedMaxValue <= MaxValue Then
                    MaxValue = dblRoundedMaxValue + 0.001
                Else
                    MaxValue = dblRoundedMaxValue
                End If
                Dim dblRoundedMinValue As Double = Math.Round(MinValue, 3)
                If dblRoundedMinValue >= MinValue Then
                    MinValue = dblRoundedMinValue - 0.001
                Else
                    MinValue = dblRoundedMinValue
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Applies the same rounding rules as CalculateBorders but returns only one bound, chosen by
    ''' UpperBorder, and returns it as Object: a Double, or the string "Auto" when the range is
    ''' zero. Callers must therefore handle both types.
    ''' </summary>
    Friend Function Borders(ByVal Maximum As Double, ByVal Minimum As Double, ByVal UpperBorder As Boolean) As Object
        Dim dblMaxRangeLength As Double = Maximum - Minimum
        Dim dblTemp As Double

        Select Case True

            Case dblMaxRangeLength = 0
                Return "Auto"

            Case dblMaxRangeLength >= 1
                If UpperBorder Then
                    Return Math.Truncate(Maximum) + 1
                Else
                    Return Math.Floor(Minimum)
                End If

            Case dblMaxRangeLength >= 0.1
                If UpperBorder Then
                    dblTemp = Math.Round(Maximum, 1)
                    If dblTemp <= Maximum Then
                        Return dblTemp + 0.1
                    Else
                        Return dblTemp
                    End If
                Else
                    dblTemp = Math.Round(Minimum, 1)
                    If dblTemp >= Minimum Then
                        Return dblTemp - 0.1
                    Else
                        Return dblTemp
                    End If
                End If
            Case dblMaxRangeLength >= 0.01
                If UpperBorder Then
                    dblTemp = Math.Round(Maximum, 2)
                    If dblTemp <= Maximum Then
                        Return dblTemp + 0.01
                    Else
                        Return dblTemp
                    End If
                Else
                    dblTemp = Math.Round(Minimum, 2)
                    If dblTemp >= Minimum Then
                        Return dblTemp - 0.01
                    Else
                        Return dblTemp
                    End If
                End If
            Case dblMaxRangeLength < 0.01
                If UpperBorder Then
                    dblTemp = Math.Round(Maximum, 3)
                    If dblTemp <= Maximum Then
                        Return dblTemp + 0.001
                    Else
                        Return dblTemp
                    End If
                Else
                    dblTemp = Math.Round(Minimum, 3)
                    If dblTemp >= Minimum Then
                        Return dblTemp - 0.001
                    Else
                        Return dblTemp
                    End If
                End If
        End Select
        ' Reached only when no case matches, which happens when the range is NaN, because every
        ' comparison with NaN is false.
        Return "Auto"
    End Function

#Region "Sensoren"
    ''' <summary>
    ''' Sensortypänderungsoptionen müssen angepasst werden, wenn Sensortypänderung für mehrere/einzelne Sensoren möglich ist
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmsSensors_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsSensors.Opening
        ' The customer-change item takes its caption from the InternalUse setting.
        If My.Settings.InternalUse Then
            tsmiSensorsChangeCustomer.Text = My.Resources.frmMainStrings.strChangeDevision
        Else
            tsmiSensorsChangeCustomer.Text = My.Resources.frmMainStrings.strChangeCustomer
        End If

        ' Both combo boxes are emptied and rebuilt every time the menu opens, so they always show
        ' the current table contents.
        tscbxSensorsNewCustomer.Items.Clear()
        tscbxSensorsNewSensortype.Items.Clear()

        ' This enable state set from the selection count is overwritten by the Try block below,
        ' which inspects the first selected row.
        If dgvSensors.SelectedRows.Count > 1 Then
            tsmiSensorsChangeSensortype.Enabled = False
        Else
            tsmiSensorsChangeSensortype.Enabled = True
        End If

        Try
            ' The item is enabled only when the first selected sensor has no sensortype. A
            ' typed-row column property throws when its field is null, so a sensor without a type
            ' reaches the Catch, which also enables the item. Having no selected row reaches the
            ' Catch as well.
            Dim SensorsRow As VC1xxCDBDataSet.SensorsRow = CType(CType(dgvSensors.SelectedRows.Item(0).DataBoundItem, DataRowView).Row, VC1xxCDBDataSet.SensorsRow)
            If DBNull.Value.Equals(SensorsRow.SensortypeID) Then
                tsmiSensorsChangeSensortype.Enabled = True
            Else
                tsmiSensorsChangeSensortype.Enabled = False
            End If
        Catch ex As Exception
            tsmiSensorsChangeSensortype.Enabled = True
        End Try

        ' The connection stays open while the command runs and is closed only after the Using
        ' block. The same dr variable holds both result sets in turn.
        Dim cn As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Dim dr As SqlCeResultSet

        Using cmd As New SqlCeCommand
            cmd.Connection = cn
            cn.Open()

            ' Liest die verfügbaren Auftraggeber
            cmd.CommandText = "SELECT * FROM Customers"
            ' A scrollable result set is requested so that ReadFirst can position on the first
            ' row.
            dr = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
            With dr
                If dr.HasRows = True Then

                    ' The "-" entry with number -1 comes first and stands for "no customer";
                    ' choosing it writes NULL in the change handler.
                    Dim objSimpleComboBoxItem As New SimpleComboboxItem(-1, "-")
                    tscbxSensorsNewCustomer.Items.Add(objSimpleComboBoxItem)

                    ' ReadFirst moves to row one, and the Do...Loop While adds the row before
                    ' calling Read, so the first row is not skipped.
                    dr.ReadFirst()
                    Do
                        objSimpleComboBoxItem = New SimpleComboboxItem(dr("No"), dr("Name"))
                        tscbxSensorsNewCustomer.Items.Add(objSimpleComboBoxItem)
                    Loop While dr.Read
                    tsmiSensorsChangeCustomer.Enabled = True
                Else
                    tsmiSensorsChangeCustomer.Enabled = False
                End If
            End With
            dr.Close()

            ' Sensortypes are loaded only when the item is still enabled. An empty Sensortypes
            ' table then disables the item.
            If tsmiSensorsChangeSensortype.Enabled = True Then
                cmd.CommandText = "SELECT * FROM Sensortypes"

                dr = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
                With dr
                    If dr.HasRows = True Then
                        dr.ReadFirst()
                        Do
                            Dim objSimpleComboBoxItem As New SimpleComboboxItem(dr("No"), dr("Name"))
                            tscbxSensorsNewSensortype.Items.Add(objSimpleComboBoxItem)
                        Loop While dr.Read
                        tsmiSensorsChangeSensortype.Enabled = True
                    Else
                        tsmiSensorsChangeSensortype.Enabled = False
                    End If
                End With
                dr.Close()
            End If
        End Using

        ' Disposes the last result set assigned to dr. The first one was already closed above.
        dr.Dispose()
        cn.Close()
        cn.Dispose()
    End Sub

    ''' <summary>
    ''' Collects the key in column 0 of each selected row, updates CustomerID for each sensor with
    ''' one reused command, then refills the data and restores the grid position by its former
    ''' index.
    ''' </summary>
    Private Sub tscbxSensorsNewCustomer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscbxSensorsNewCustomer.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        Dim intSensorsIndex As Integer = bsSensors.Position
        Dim objSimpleComboBoxItem As SimpleComboboxItem = CType(tscbxSensorsNewCustomer.SelectedItem, SimpleComboboxItem)
        ' The array upper bound is the selection count minus 1, so with no selected rows the array
        ' is empty and no update runs.
        Dim intSensors(dgvSensors.SelectedRows.Count - 1) As Integer

        Dim objSensors_DataRow As DataRow
        For index As Integer = 0 To dgvSensors.SelectedRows.Count - 1
            objSensors_DataRow = CType(dgvSensors.SelectedRows(index).DataBoundItem, DataRowView).Row
            intSensors(index) = CType(objSensors_DataRow(0), Integer)
        Next

        ' Speichert Änderungen in der Datenbank und aktualisiert die Anzeige
        Dim cn As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Using cmd As New SqlCeCommand
            cmd.Connection = cn
            cn.Open()

            For Index As Integer = 0 To intSensors.Length - 1
                ' The parameters are cleared on every pass because the command is reused and the
                ' -1 case uses a statement without @CustomerID.
                cmd.Parameters.Clear()
                If objSimpleComboBoxItem.Number = -1 Then
                    cmd.CommandText = "UPDATE Sensors SET CustomerID = NULL WHERE No = @No"
                Else
                    cmd.CommandText = "UPDATE Sensors SET CustomerID = @CustomerID WHERE No = @No"
                    cmd.Parameters.AddWithValue("@CustomerID", objSimpleComboBoxItem.Number)
                End If
                cmd.Parameters.AddWithValue("@No", intSensors(Index))
                cmd.ExecuteResultSet(ResultSetOptions.Updatable)
            Next
        End Using
        cn.Close()
        cn.Dispose()

        ' The grid is unbound while Sensors, Measurements and FrequencyResponses are refilled,
        ' then bound again, and the tree view is rebuilt from the new data.
        dgvSensors.DataSource = Nothing
        taSensors.Fill(Me.VC1xxCDBDataSet.Sensors)
        taMeasurements.Fill(Me.VC1xxCDBDataSet.Measurements)
        taFrequencyResponses.Fill(Me.VC1xxCDBDataSet.FrequencyResponses)
        dgvSensors.DataSource = bsSensors
        FillTreeView()

        ' Restores the same row index, which points to the same sensor only if the row order did
        ' not change during the refill.
        bsSensors.Position = intSensorsIndex

        Me.Cursor = Cursors.Default
        cmsSensors.Close()
    End Sub

    ''' <summary>
    ''' Same flow as the customer change, but there is no "-" entry, so a sensortype number is
    ''' always written.
    ''' </summary>
    Private Sub tscbxSensorsNewSensortype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscbxSensorsNewSensortype.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor

        ' The grid is sorted by sensortype, so the changed sensor is found again by its No.
        Dim intCurrentSensorNo As Integer = CInt(CType(bsSensors.Current, DataRowView)("No"))

        ' Finds IDs of SelectedSensors
        Dim intSensors() As Integer
        Dim objSensors_DataRow As DataRow
        Dim objSimpleComboBoxItem As SimpleComboboxItem = CType(tscbxSensorsNewSensortype.SelectedItem, SimpleComboboxItem)
        ReDim intSensors(dgvSensors.SelectedRows.Count - 1)
        For index As Integer = 0 To dgvSensors.SelectedRows.Count - 1
            objSensors_DataRow = CType(dgvSensors.SelectedRows(index).DataBoundItem, DataRowView).Row
            intSensors(index) = CType(objSensors_DataRow(0), Integer)
        Next

        ' Updates database and sensor type overview
        Dim cn As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Using cmd As New SqlCeCommand
            cmd.Connection = cn
            cn.Open()

            ' Parameters are cleared and re-added for each sensor because the same command object
            ' is reused on every pass.
            For Index As Integer = 0 To intSensors.Length - 1
                cmd.Parameters.Clear()
                cmd.CommandText = "UPDATE Sensors SET SensortypeID = @SensortypeID WHERE No = @No"
                cmd.Parameters.AddWithValue("@SensortypeID", objSimpleComboBoxItem.Number)
                cmd.Parameters.AddWithValue("@No", intSensors(Index))
                cmd.ExecuteResultSet(ResultSetOptions.Updatable)
            Next
        End Using
        cn.Close()
        cn.Dispose()

        dgvSensors.DataSource = Nothing
        taSensors.Fill(Me.VC1xxCDBDataSet.Sensors)
        taMeasurements.Fill(Me.VC1xxCDBDataSet.Measurements)
        taFrequencyResponses.Fill(Me.VC1xxCDBDataSet.FrequencyResponses)
        dgvSensors.DataSource = bsSensors
        FillTreeView()

        ' Find returns -1 when the sensor number is no longer present.
        bsSensors.Position = bsSensors.Find("No", intCurrentSensorNo)

        Me.Cursor = Cursors.Default
        cmsSensors.Close()
    End Sub

    Private Sub tsmiSensorsDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiSensorsDelete.Click
        ' All deletion work is done in DeleteSensors.
        DeleteSensors()
    End Sub
#End Region

    ''' <summary>
    ''' The sweep chart is shown and redrawn only when its series 1 already holds points; otherwise
    ''' it is hidden. Properties are refreshed only while the details group box is hidden.
    ''' </summary>
    Private Sub tpDevices_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpDevices.Enter
        If msccDevicesSweep.Series(1).Points.Count > 0 Then
            msccDevicesSweep.Visible = True
            UpdateDeviceResponse()
        Else
            msccDevicesSweep.Visible = False
        End If

        If Not gbDevicesDetails.Visible Then RefreshProperties()
    End Sub

    ''' <summary>
    ''' Every tick of the tWatchUSB timer calls UpdateDevice.
    ''' </summary>
    Private Sub tTime_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tWatchUSB.Tick
        UpdateDevice()
    End Sub
End Class
