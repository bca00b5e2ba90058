' Runs the sensor page of the main form. Leaving its tabs clears dead sweeps and refreshes the
' sensor view. The template-measurement button reads several things from the local SQL Server
' Compact database: the selected sensor's newest frequency response, its sensor type's limits and
' reference response, and the chosen template. It copies them into fields of frmNewSensor and
' sends a command chain to the device, then shows that form modally. The sensor-type lookup must
' succeed before the template is read, and if either row is missing the dialog form is disposed
' without being shown.
Imports System.Data.SqlServerCe

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region


#Region "Properties"



#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Returns the pointer to the default shape once it leaves a cell of the measurements grid.
    ''' </summary>
    Private Sub dgvSensorsMeasurements_CellMouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSensorsMeasurements.CellMouseLeave

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Remembers the current row, cancels the pending edit, reloads the Measurements table and then
    ''' restores the row, so the grid stays on the same record after the reload.
    ''' </summary>
    Private Sub btnSensorsMeasurementsCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim intPos As Integer = bsSensors_Measurements.Position

        bsSensors_Measurements.CancelEdit()
        ' Refilling replaces the in-memory rows with the database contents, discarding any unsaved
        ' changes.
        taMeasurements.Fill(VC1xxCDBDataSet.Measurements)
        bsSensors_Measurements.Position = intPos

    End Sub

    ''' <summary>
    ''' Handling DataError, even with an empty body, keeps the grid from showing its default error
    ''' dialog when a cell value cannot be formatted or committed.
    ''' </summary>
    Private Sub dgvSensors_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvSensors.DataError

    End Sub

    Private Sub dgvSensorsMeasurements_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvSensorsMeasurements.DataError


    End Sub

    ''' <summary>
    ''' Dead sweeps are cleared each time the all-measurements tab loses focus.
    ''' </summary>
    Private Sub tpSensorsAllMeasurements_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpSensorsAllMeasurements.Leave

        ClearDeadSweeps()

    End Sub

    ''' <summary>
    ''' Shows a wait cursor while the chart is reset and the sensor data is refreshed, then restores
    ''' the default cursor.
    ''' </summary>
    Private Sub tpSensors_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpSensors.Leave

        Me.Cursor = Cursors.WaitCursor

        ' Puts the response chart's X axis back on a linear scale before the sensor view is
        ' rebuilt.
        msccSensorsResponse.ChartAreas(0).AxisX.IsLogarithmic = False

        ClearDeadSweeps()

        SensorUpdate()

        Me.Refresh()

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnSensorsTemplateMeasurement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSensorsTemplateMeasurement.Click

        ' Each guard exits silently. A template must be selected, the device control panel must be
        ' enabled, and the templates, sensor types and sensors lists must each hold at least one
        ' row.
        If (cbxSensors_Templates.SelectedIndex = -1) Then Exit Sub

        If (pDeviceControl.Enabled = False) Then Exit Sub

        If (bsTemplates.Count = 0) Then Exit Sub

        If (bsSensortypes.Count = 0) Then Exit Sub

        If (bsSensors.Count = 0) Then Exit Sub

        ' ### Daten übergeben
        '----------------------
        frmNewSensor.intSensorNo = txtSensorsNo.Text
        ' Passes the sensor's position in the binding source so the dialog can refer back to the
        ' same record.
        frmNewSensor.intSensorPos = bsSensors.Position

        frmNewSensor.strSensortype = txtSensorsSensortype.Text
        frmNewSensor.strSerialnumber = txtSensorsSerialnumber.Text

        ' Each "last" value is joined with its date by a tab character.
        frmNewSensor.strLastAP = txtSensorsLastOP.Text & vbTab & lblSensorsLastOPDate.Text
        frmNewSensor.strLastRef1 = txtSensorsRefSensA.Text & vbTab & lblSensorsLastREF1Date.Text
        frmNewSensor.strLastRef2 = txtSensorsRefSensB.Text & vbTab & lblSensorsLastREF2Date.Text

        ' Maps the axis letter to an index: X gives 0, Y gives 1, Z gives 2, and any other text is
        ' treated as Z.
        Select Case True

            Case txtSensorsAxis.Text = "X"
                frmNewSensor.bySensoraxis = 0

            Case txtSensorsAxis.Text = "Y"
                frmNewSensor.bySensoraxis = 1

            Case txtSensorsAxis.Text = "Z"
                frmNewSensor.bySensoraxis = 2
            Case Else
                frmNewSensor.bySensoraxis = 2

        End Select

        ' The Using blocks below dispose the connection and the command when the block is left.
        Dim connVC1xx As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Dim strCmd As String = ""
        Dim cmdVC1xx As New SqlCeCommand

        Dim rdrVC1xx As SqlCeResultSet
        Dim bIEPE As Boolean = False
        Dim intLastFGNo As Integer

        Using connVC1xx
        Using cmdVC1xx

            cmdVC1xx.Connection = connVC1xx

            connVC1xx.Open()

            ' Sorting by No in descending order makes the first row the newest response; for
            ' numbers 3, 7 and 12, intLastFGNo becomes 12.
            cmdVC1xx.CommandText = "SELECT No FROM FrequencyResponses WHERE SensorID = @SensorID ORDER BY No DESC"
            ' CInt throws if the sensor number text is not numeric.
            cmdVC1xx.Parameters.AddWithValue("@SensorID", CInt(txtSensorsNo.Text))
            rdrVC1xx = cmdVC1xx.ExecuteResultSet(ResultSetOptions.Scrollable)
            ' Parameters are cleared so the reused command does not carry a stale @SensorID into
            ' the next query.
            cmdVC1xx.Parameters.Clear()

            If rdrVC1xx.HasRows Then
                rdrVC1xx.ReadFirst()
                intLastFGNo = rdrVC1xx("No")

                rdrVC1xx.Close()

                cmdVC1xx.CommandText = "SELECT * FROM Measurements WHERE FrequencyResponseID = " & intLastFGNo & " ORDER BY Frequency ASC"
                rdrVC1xx = cmdVC1xx.ExecuteResultSet(ResultSetOptions.Scrollable)

                If rdrVC1xx.HasRows Then
                    rdrVC1xx.ReadFirst()

                    ' ReadFirst has already positioned on row one, and Read then advances until it
                    ' returns False. Frequencies and sensitivities are added in the same step,
                    ' ascending by frequency, so the two lists stay index-aligned.
                    Do
                        frmNewSensor.LastFGFrequencies.Add(rdrVC1xx("Frequency"))
                        frmNewSensor.LastFGSensitivities.Add(rdrVC1xx("Measurement"))
                    Loop While rdrVC1xx.Read

                End If

                rdrVC1xx.Close()

            End If

            ' The sensor type is matched by name, and only the first matching row is used.
            cmdVC1xx.CommandText = "SELECT * FROM Sensortypes WHERE Name = @Name"
            cmdVC1xx.Parameters.AddWithValue("@Name", txtSensorsSensortype.Text)
            rdrVC1xx = cmdVC1xx.ExecuteResultSet(ResultSetOptions.Scrollable)
            cmdVC1xx.Parameters.Clear()

            If rdrVC1xx.HasRows Then
                rdrVC1xx.ReadFirst()

                frmNewSensor.intSensortype = rdrVC1xx("No")

                ' A null border column is passed to the dialog as 0.
                If Not (DBNull.Value.Equals(rdrVC1xx("FivePBorder"))) Then
                    frmNewSensor.intF5 = rdrVC1xx("FivePBorder")
                Else
                    frmNewSensor.intF5 = 0
                End If

                If Not (DBNull.Value.Equals(rdrVC1xx("TenPBorder"))) Then
                    frmNewSensor.intF10 = rdrVC1xx("TenPBorder")
                Else
                    frmNewSensor.intF10 = 0
                End If

                If Not (DBNull.Value.Equals(rdrVC1xx("ThreeDBBorder"))) Then
                    frmNewSensor.intF3dB = rdrVC1xx("ThreeDBBorder")
                Else
                    frmNewSensor.intF3dB = 0
                End If

                ' The reference response is read through a second result set because rdrVC1xx is
                ' still needed for the remaining columns of the sensor-type row.
                If Not (DBNull.Value.Equals(rdrVC1xx("RefernceFRID"))) Then

                    cmdVC1xx.CommandText = "SELECT * FROM Measurements WHERE FrequencyResponseID = " & rdrVC1xx("RefernceFRID") & " ORDER BY Frequency ASC"
                    Dim rdrVC1xxRFG As SqlCeResultSet = cmdVC1xx.ExecuteResultSet(ResultSetOptions.Scrollable)

                    If rdrVC1xxRFG.HasRows Then
                        rdrVC1xxRFG.ReadFirst()

                        Do
                            frmNewSensor.RFGFrequencies.Add(rdrVC1xxRFG("Frequency"))
                            frmNewSensor.RFGSensitivities.Add(rdrVC1xxRFG("Measurement"))
                        Loop While rdrVC1xxRFG.Read

                    End If

                    rdrVC1xxRFG.Close()
                    rdrVC1xxRFG.Dispose()

                End If

                ' The class picks the input command. Class 0 and any unknown class give SET_I2.
                ' Class 1 gives SET_I1 and selects the charge input. Class 2 gives SET_I3 and
                ' marks the sensor as IEPE, along with its operating point and tolerance.
                Select Case rdrVC1xx("ClassID")

                    Case 0
                        strCmd = "SET_I2"
                    Case 1
                        strCmd = "SET_I1"
                        ' Only class 1 switches the input selection, to the charge input. The other
                        ' classes leave it as it was.
                        cbxDevicesInput.SelectedIndex = VC1xx.InputSelector.CHARGE
                    Case 2
                        strCmd = "SET_I3"
                        bIEPE = True
                        frmNewSensor.bIEPE = True
                        If Not (DBNull.Value.Equals(rdrVC1xx("OperationPoint"))) Then frmNewSensor.dblBIASSoll = rdrVC1xx("OperationPoint")
                        If Not (DBNull.Value.Equals(rdrVC1xx("OPTolerance"))) Then frmNewSensor.byBIASTol = rdrVC1xx("OPTolerance")
                    Case Else
                        strCmd = "SET_I2"

                End Select

                ' A Unit of True or null appends U0, and False appends U1.
                If Not (DBNull.Value.Equals(rdrVC1xx("Unit"))) Then

                    If rdrVC1xx("Unit") = True Then
                        strCmd += ";U0"
                    Else
                        strCmd += ";U1"
                    End If

                Else
                    strCmd += ";U0"
                End If

                ' Only one F token is sent, preferring frequency A. With A = 160 and B = 1000 the
                ' chain gets ";F160" and the dialog receives both frequencies. With A null and B =
                ' 1000 it gets ";F1000".
                If Not (DBNull.Value.Equals(rdrVC1xx("ReferenceFrequencyA"))) Then

                    strCmd += ";F" & rdrVC1xx("ReferenceFrequencyA")
                    frmNewSensor.intRF1 = rdrVC1xx("ReferenceFrequencyA")

                    If Not (DBNull.Value.Equals(rdrVC1xx("ReferenceSensitivityA"))) Then
                        frmNewSensor.dblRFSoll1 = rdrVC1xx("ReferenceSensitivityA")
                    End If


                    If Not (DBNull.Value.Equals(rdrVC1xx("RSATolerance"))) Then
                        frmNewSensor.byRFTol1 = rdrVC1xx("RSATolerance")
                    End If

                    If Not (DBNull.Value.Equals(rdrVC1xx("ReferenceFrequencyB"))) Then
                        frmNewSensor.intRF2 = rdrVC1xx("ReferenceFrequencyB")
                    End If

                    If Not (DBNull.Value.Equals(rdrVC1xx("ReferenceSensitivityB"))) Then
                        frmNewSensor.dblRFSoll2 = rdrVC1xx("ReferenceSensitivityB")
                    End If

                    If Not (DBNull.Value.Equals(rdrVC1xx("RSBTolerance"))) Then
                        frmNewSensor.byRFTol2 = rdrVC1xx("RSBTolerance")
                    End If


                ElseIf Not (DBNull.Value.Equals(rdrVC1xx("ReferenceFrequencyB"))) Then

                    strCmd += ";F" & rdrVC1xx("ReferenceFrequencyB")
                    frmNewSensor.intRF2 = rdrVC1xx("ReferenceFrequencyB")

                    If Not (DBNull.Value.Equals(rdrVC1xx("ReferenceSensitivityB"))) Then
                        frmNewSensor.dblRFSoll2 = rdrVC1xx("ReferenceSensitivityB")
                    End If

                    If Not (DBNull.Value.Equals(rdrVC1xx("RSBTolerance"))) Then
                        frmNewSensor.byRFTol2 = rdrVC1xx("RSBTolerance")
                    End If

                End If

            Else

                ' // Device/Sensor combination not allowed !
                rdrVC1xx.Close()

                ' // Disconnect from DB connection
                connVC1xx.Close()
                ' A sensor type name with no matching row ends the action here, so the dialog is
                ' never shown.
                frmNewSensor.Dispose()

                Exit Sub

            End If

            rdrVC1xx.Close()

            ' The template number from the combo box is concatenated directly into the query text.
            cmdVC1xx.CommandText = "SELECT * FROM Templates WHERE No = " & cbxSensors_Templates.SelectedValue

            rdrVC1xx = cmdVC1xx.ExecuteResultSet(ResultSetOptions.Scrollable)
            If rdrVC1xx.HasRows Then

                rdrVC1xx.ReadFirst()

                frmNewSensor.lblTemplateName.Text = rdrVC1xx("Description")
                frmNewSensor.byMode = rdrVC1xx("MeasuringModeID")

                ' The template's operating-point flag is used only for IEPE sensors; for all
                ' others bias checking is off.
                If bIEPE Then
                    frmNewSensor.bBIAS = rdrVC1xx("OperationPoint")
                Else
                    frmNewSensor.bBIAS = False
                End If

                If rdrVC1xx("ReferencePoints") = True Then

                    frmNewSensor.bReferencePoints = True

                End If


                If rdrVC1xx("Sweep") = True Then

                    frmNewSensor.bSweep = True

                    ' These sweep settings are fields of this form, and SetSweep reads them, so
                    ' they must be set before it is called.
                    Startfrequency = rdrVC1xx("StartFrequency")
                    Flipfrequency = rdrVC1xx("FlipFrequency")
                    Stopfrequency = rdrVC1xx("StopFrequency")

                    Increase = rdrVC1xx("Increase")

                    ' A stored True selects a geometric frequency step, and False selects a linear
                    ' one.
                    If rdrVC1xx("Increase") = True Then
                        Increase = IncreaseSelector.GEOMETRIC
                    Else
                        Increase = IncreaseSelector.LINEAR
                    End If

                    ' Only 10, 25, 50 and 100 points have selectors; any other count, such as 20,
                    ' falls back to ten points.
                    Select Case rdrVC1xx("Points")
                        Case 10
                            Sweeppoints = PointsSelector.TEN
                        Case 25
                            Sweeppoints = PointsSelector.TWENTYFIVE
                        Case 50
                            Sweeppoints = PointsSelector.FIFTY
                        Case 100
                            Sweeppoints = PointsSelector.HUNDRED
                        Case Else
                            Sweeppoints = PointsSelector.TEN
                    End Select

                    SetSweep()

                End If

                If rdrVC1xx("Fixed") = True Then

                    ' Frequencies left over from a previous run are removed before the template's
                    ' list is loaded.
                    If frmNewSensor.FixedFrequencies.Count > 0 Then frmNewSensor.FixedFrequencies.Clear()

                    frmNewSensor.bFixed = True

                    ' Columns F1 to F25 are read in order, and null columns are skipped, so the
                    ' list holds only the frequencies that are set.
                    For i As Byte = 1 To 25

                        If Not (DBNull.Value.Equals(rdrVC1xx("F" & i))) Then
                            frmNewSensor.FixedFrequencies.Add(rdrVC1xx("F" & i))
                        End If

                    Next

                End If


                ' // Gain
                strCmd += ";G" & rdrVC1xx("Gain")

                ' // Accuray control
                If rdrVC1xx("Accuracy") = 0 Then

                    ' An Accuracy of 0 sends L0, and any other value sends L1.
                    strCmd += ";L0"

                Else

                    strCmd += ";L1"

                End If

                ' N is stored 1-based while the combo index is 0-based; N = 3 selects index 2.
                cbxDevices_N.SelectedIndex = rdrVC1xx("N") - 1

                ' The newline ends the chain. For example, class 2, Unit True, reference A 160,
                ' Gain 5 and Accuracy 1 give "SET_I3;U0;F160;G5;L1".
                strCmd += vbNewLine

                ' // Send command string
                WriteCommandChain(strCmd)

                ' Waits half a second after sending the chain before continuing.
                Threading.Thread.Sleep(500)

            Else

                ' // Disconnect from DB connection
                rdrVC1xx.Close()
                connVC1xx.Close()
                ' A missing template row ends the action without showing the dialog.
                frmNewSensor.Dispose()

                Exit Sub

            End If


        End Using

        rdrVC1xx.Close()
        End Using

        ' Opens the dialog in template mode: the template flow group is usable and the add-sensor
        ' group is disabled.
        frmNewSensor.gbTemplateFlow.Enabled = True
        frmNewSensor.gbAddSensor.Enabled = False

        ' The dialog is modal and is disposed once it closes.
        frmNewSensor.ShowDialog()

        frmNewSensor.Dispose()

    End Sub

#End Region

End Class
