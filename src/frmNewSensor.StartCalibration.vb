' Reads a sensor, its sensor type and a measurement template from the local SQL Server Compact
' database, turns them into form fields, and builds one device command chain that is written once
' at the end. StartCalibration first looks up the sensor row. For existing sensors it also reads
' the last bias and reference values and the newest frequency response. It then reads the type's
' class, limits, reference frequencies and reference response, and finally the template's sweep,
' fixed-frequency, gain, accuracy and averaging settings. Enabling gbTemplateFlow fires its
' EnabledChanged handler, which shows the gathered values and then either starts the warm-up timer
' or calls Settings; disabling the group clears them again. Cancelling or closing the form stores
' the user's last choices in My.Settings.
Imports System.IO.Ports
Imports System.Threading
Imports System.Windows
Imports System.Data.SqlServerCe

Partial Public Class frmNewSensor
    Inherits System.Windows.Forms.Form

    'Measurement Settings
    '-----------------------------------
    'Sensor parameter
    '-----------------------------------
    '-----------------------------------
    'Template
    '-----------------------------------
    'Operating point, reference points
    'Sweep
    'Fixed Frequencies
    'Klassengrenzen

    Private Sub StartCalibration()
        Dim conTemp As SqlCeConnection
        Dim resSetCommand, resSetTemplate As SqlCeResultSet
        Dim strCommand = ""
        Dim bIsCurrentSupplyNecessary As Boolean
        Dim intTemplateID As Integer = -1
        ' SwitchON runs before the device-control check, so it is called even when the rest of the
        ' setup is skipped.
        VC1xx.SwitchON()

        ' The whole setup runs only while frmMain's device control is enabled; otherwise the
        ' method does nothing more.
        If frmMain.pDeviceControl.Enabled Then
            ' The step radio buttons and their labels are disabled here and are not re-enabled
            ' anywhere in this method.
            msSweep.Visible = False
            rbOP.Enabled = False
            lblOP.Enabled = False
            rbRef1.Enabled = False
            lblRef1.Enabled = False
            rbRef2.Enabled = False
            lblRef2.Enabled = False
            rbSweep.Enabled = False
            lblSweep.Enabled = False
            rbFF.Enabled = False
            lblFF.Enabled = False
            'get serialnumber information
            conTemp = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
            Try
            Using SqlCommand As New SqlCeCommand
                With SqlCommand
                    .Connection = conTemp
                    conTemp.Open()
                    ' The sensor type ID is taken straight from the combo box, while the serial
                    ' number goes in as a parameter; only rows with AxisID 2 match.
                    .CommandText = "SELECT * FROM Sensors WHERE SensortypeID = " & cbxSensortyp.SelectedValue & " AND Serialnumber = @Serialnumber AND AxisID = 2"
                    .Parameters.AddWithValue("@Serialnumber", txtSerialnumber.Text)
                    resSetCommand = .ExecuteResultSet(ResultSetOptions.Scrollable)
                    .Parameters.Clear()
                    'there is no equal table entry, because one external constrain avoids this lines
                    resSetCommand.ReadFirst()
                    ' ReadFirst assumes that a row exists; if none does, reading a column throws,
                    ' and the Finally block still closes the connection.
                    intSensorNo = resSetCommand("No")
                    strSerialnumber = resSetCommand("Serialnumber")
                    ' This is the sensor's position in frmMain's binding source, found by its No
                    ' key; BindingSource.Find returns -1 when no row has that key.
                    intSensorPos = frmMain.bsSensors.Find("No", resSetCommand("No"))
                    bySensoraxis = resSetCommand("AxisID")
                    ' A null TemplateID leaves intTemplateID at -1, which later makes the template
                    ' come from cbxTemplate.
                    If Not (System.DBNull.Value.Equals(resSetCommand("TemplateID"))) Then
                        intTemplateID = resSetCommand("TemplateID")
                    End If
                    resSetCommand.Close()
                    ' Only existing sensors load history; a new sensor has no earlier measurements
                    ' to show.
                    If Not bNewSensor Then
                        ' Rows are sorted newest first, so ReadFirst gives the latest bias value.
                        ' strLastAP becomes "value unit", a tab, then the date;
                        ' gbTemplateFlow_EnabledChanged splits it on that tab into text box text
                        ' and tooltip.
                        .CommandText = "SELECT * FROM Measurements WHERE SensorID = " & intSensorNo & " AND MeasuringTypeID = 0 ORDER BY Date DESC"
                        resSetCommand = .ExecuteResultSet(ResultSetOptions.Scrollable)
                        If resSetCommand.HasRows Then
                            resSetCommand.ReadFirst()
                            strLastAP = resSetCommand("Measurement") & " " & resSetCommand("Unit") & vbTab & resSetCommand("Date")
                        End If
                        resSetCommand.Close()
                        'Get the newest frequency response no of this sensor
                        .CommandText = "SELECT No FROM FrequencyResponses WHERE SensorID = " & intSensorNo & " ORDER BY No DESC"
                        resSetCommand = .ExecuteResultSet(ResultSetOptions.Scrollable)
                        Dim intLastFRNo As Integer
                        If resSetCommand.HasRows Then
                            resSetCommand.ReadFirst()
                            ' Sorting by No descending makes the highest frequency response number
                            ' the one that counts as the newest.
                            intLastFRNo = resSetCommand("No")
                            resSetCommand.Close()

                            'Get the last frequency response of this sensor
                            .CommandText = "SELECT * FROM Measurements WHERE FrequencyResponseID = " & intLastFRNo & " ORDER BY Frequency ASC"
                            resSetCommand = .ExecuteResultSet(ResultSetOptions.Scrollable)
                            If resSetCommand.HasRows Then
                                resSetCommand.ReadFirst()
                                ' ReadFirst has already made the first row current, so the loop
                                ' adds that row first and then every later row in ascending
                                ' frequency, keeping the two lists index-aligned.
                                Do
                                    LastFGFrequencies.Add(resSetCommand("Frequency"))
                                    LastFGSensitivities.Add(resSetCommand("Measurement"))
                                Loop Until resSetCommand.Read = False
                            End If
                            resSetCommand.Close()
                        End If
                    End If

                    .CommandText = "SELECT * FROM Sensortypes WHERE No = " & cbxSensortyp.SelectedValue
                    resSetCommand = .ExecuteResultSet(ResultSetOptions.Scrollable)
                    ' The default stays False unless ClassID 2 sets it below.
                    bIsCurrentSupplyNecessary = False
                    If resSetCommand.HasRows Then
                        resSetCommand.ReadFirst()
                        intSensortype = resSetCommand("No")
                        strSensortype = resSetCommand("Name")
                        ' Null class limits become 0 rather than keeping an earlier value.
                        If Not (System.DBNull.Value.Equals(resSetCommand("FivePBorder"))) Then
                            intF5 = resSetCommand("FivePBorder")
                        Else
                            intF5 = 0
                        End If


                        If Not (System.DBNull.Value.Equals(resSetCommand("TenPBorder"))) Then
                            intF10 = resSetCommand("TenPBorder")
                        Else
                            intF10 = 0
                        End If

                        If Not (System.DBNull.Value.Equals(resSetCommand("ThreeDBBorder"))) Then
                            intF3dB = resSetCommand("ThreeDBBorder")
                        Else
                            intF3dB = 0
                        End If
                        '---------------------------------
                        ' Read reference frequency response
                        '---------------------------------
                        If Not (System.DBNull.Value.Equals(resSetCommand("RefernceFRID"))) Then
                            ' The type's reference frequency response is read with the same loop
                            ' into RFGFrequencies and RFGSensitivities, in ascending frequency.
                            .CommandText = "SELECT * FROM Measurements WHERE FrequencyResponseID = " & resSetCommand("RefernceFRID") & " ORDER BY Frequency ASC"
                            Dim resSetCalibrationData As SqlCeResultSet = .ExecuteResultSet(ResultSetOptions.Scrollable)
                            If resSetCalibrationData.HasRows Then
                                resSetCalibrationData.ReadFirst()
                                Do
                                    RFGFrequencies.Add(resSetCalibrationData("Frequency"))
                                    RFGSensitivities.Add(resSetCalibrationData("Measurement"))
                                Loop Until resSetCalibrationData.Read = False
                            End If
                            resSetCalibrationData.Close()
                            resSetCalibrationData.Dispose()
                        End If
                        '---------------------------------
                        ' Get the sensor class
                        '---------------------------------
                        If Not IsDBNull(resSetCommand("ClassID")) Then
                            ' ClassID picks the input command and the supply: 0 gives SET_I2, 1
                            ' gives SET_I1 and switches frmMain to the charge input, 2 gives
                            ' SET_I3 with current supply and the bias target and tolerance, and
                            ' any other value gives SET_I2.
                            Select Case resSetCommand("ClassID")
                                Case 0
                                    bIsCurrentSupplyNecessary = False
                                    bIEPE = False
                                    strCommand = "SET_I2"
                                Case 1
                                    bIsCurrentSupplyNecessary = False
                                    bIEPE = False
                                    strCommand = "SET_I1"
                                    frmMain.cbxDevicesInput.SelectedIndex = VC1xx.InputSelector.CHARGE
                                Case 2
                                    strCommand = "SET_I3"
                                    bIsCurrentSupplyNecessary = True
                                    bIEPE = True
                                    If Not (DBNull.Value.Equals(resSetCommand("OperationPoint"))) Then
                                        dblBIASSoll = resSetCommand("OperationPoint")
                                    End If
                                    If Not (DBNull.Value.Equals(resSetCommand("OPTolerance"))) Then
                                        byBIASTol = resSetCommand("OPTolerance")
                                    End If
                                Case Else
                                    strCommand = "SET_I2"
                            End Select
                        Else
                            ' A missing class only warns the user; setup continues with the SET_I2
                            ' defaults.
                            MessageBox.Show(My.Resources.frmNewSensorStrings.strNoSensorclass, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            bIsCurrentSupplyNecessary = False
                            bIEPE = False
                            strCommand = "SET_I2"
                        End If

                        ' Unit True appends ";U0", False appends ";U1", and a null Unit also
                        ' appends ";U0".
                        If Not (System.DBNull.Value.Equals(resSetCommand("Unit"))) Then
                            If resSetCommand("Unit") = True Then
                                strCommand += ";U0"
                            Else
                                strCommand += ";U1"
                            End If
                        Else
                            strCommand += ";U0"
                        End If

                        ' Only one ";F" frequency goes into the command: A when present, otherwise
                        ' B. Example: class 2, Unit True and A = 160 give "SET_I3;U0;F160" at this
                        ' point.
                        If Not (System.DBNull.Value.Equals(resSetCommand("ReferenceFrequencyA"))) Then
                            strCommand += (";F" & resSetCommand("ReferenceFrequencyA"))
                            intRF1 = resSetCommand("ReferenceFrequencyA")
                            If Not (System.DBNull.Value.Equals(resSetCommand("ReferenceSensitivityA"))) Then
                                dblRFSoll1 = resSetCommand("ReferenceSensitivityA")
                            End If

                            If Not (System.DBNull.Value.Equals(resSetCommand("RSATolerance"))) Then
                                byRFTol1 = resSetCommand("RSATolerance")
                            End If

                            ' In this branch B's values are stored only as the second reference
                            ' point; they are not added to the command.
                            If Not (System.DBNull.Value.Equals(resSetCommand("ReferenceFrequencyB"))) Then
                                intRF2 = resSetCommand("ReferenceFrequencyB")
                            End If

                            If Not (System.DBNull.Value.Equals(resSetCommand("ReferenceSensitivityB"))) Then
                                dblRFSoll2 = resSetCommand("ReferenceSensitivityB")
                            End If

                            If Not (System.DBNull.Value.Equals(resSetCommand("RSBTolerance"))) Then
                                byRFTol2 = resSetCommand("RSBTolerance")
                            End If
                        ElseIf Not (System.DBNull.Value.Equals(resSetCommand("ReferenceFrequencyB"))) Then
                            strCommand += (";F" & resSetCommand("ReferenceFrequencyB"))
                            intRF2 = resSetCommand("ReferenceFrequencyB")
                            If Not (System.DBNull.Value.Equals(resSetCommand("ReferenceSensitivityB"))) Then
                                dblRFSoll2 = resSetCommand("ReferenceSensitivityB")
                            End If

                            If Not (System.DBNull.Value.Equals(resSetCommand("RSBTolerance"))) Then
                                byRFTol2 = resSetCommand("RSBTolerance")
                            End If
                        End If
                    Else
                        'There is no corresponding entry for the sensortype in the database
                        resSetCommand.Close()
                        ' Returning here leaves gbTemplateFlow disabled, so the template flow
                        ' never starts; the Finally block still runs.
                        conTemp.Close()
                        Exit Sub
                    End If
                    resSetCommand.Close()
                    If Not bNewSensor Then
                        ' A zero reference frequency skips the lookup of its last value.
                        If intRF1 <> 0 Then
                            ' MeasuringTypeID 1 rows at exactly this frequency, newest first, are
                            ' formatted like strLastAP with a tab before the date.
                            .CommandText = "SELECT * FROM Measurements WHERE SensorID = " & intSensorNo & " AND MeasuringTypeID = 1 AND Frequency = " & intRF1 & " ORDER BY Date DESC"
                            resSetCommand = .ExecuteResultSet(ResultSetOptions.Scrollable)
                            If resSetCommand.HasRows Then
                                resSetCommand.ReadFirst()
                                strLastRef1 = resSetCommand("Measurement") & " " & resSetCommand("Unit") & vbTab & resSetCommand("Date")
                            End If
                            resSetCommand.Close()
                        End If

                        If intRF2 <> 0 Then
                            .CommandText = "SELECT * FROM Measurements WHERE SensorID = " & intSensorNo & " AND MeasuringTypeID = 1 AND Frequency = " & intRF2 & " ORDER BY Date DESC"
                            resSetCommand = .ExecuteResultSet(ResultSetOptions.Scrollable)
                            If resSetCommand.HasRows Then
                                resSetCommand.ReadFirst()
                                strLastRef2 = resSetCommand("Measurement") & " " & resSetCommand("Unit") & vbTab & resSetCommand("Date")
                            End If
                            resSetCommand.Close()
                        End If
                    End If
                    '---------------------------------
                    'Read Template
                    '---------------------------------
                    If chbxTemplate.Checked Then
                        .CommandText = "SELECT * FROM Templates WHERE No = " & cbxTemplate.SelectedValue
                    Else
                        If intTemplateID = -1 Then
                            .CommandText = "SELECT * FROM Templates WHERE No = " & cbxTemplate.SelectedValue
                        Else
                            .CommandText = "SELECT * FROM Templates WHERE No = " & intTemplateID
                        End If
                    End If
                    resSetCommand = .ExecuteResultSet(ResultSetOptions.Scrollable)
                    If resSetCommand.HasRows Then
                        resSetCommand.ReadFirst()
                        lblTemplateName.Text = resSetCommand("Description")

                        byMode = resSetCommand("MeasuringModeID")
                        ' bBIAS can only become True when the sensor class needs current supply
                        ' and the template's OperationPoint is set.
                        If bIsCurrentSupplyNecessary Then
                            bBIAS = resSetCommand("OperationPoint")
                        Else
                            bBIAS = False
                        End If

                        If resSetCommand("ReferencePoints") = True Then
                            bReferencePoints = True
                        End If
                        ' All sweep properties are assigned before SetSweep is called, so the
                        ' device sweep is set from one complete set of values.
                        If resSetCommand("Sweep") = True Then
                            bSweep = True
                            VC1xx.Startfrequency = resSetCommand("StartFrequency")
                            VC1xx.Flipfrequency = resSetCommand("FlipFrequency")
                            VC1xx.Stopfrequency = resSetCommand("StopFrequency")
                            VC1xx.Increase = resSetCommand("Increase")
                            If resSetCommand("Increase") = True Then
                                VC1xx.Increase = VC1xx.IncreaseSelector.GEOMETRIC
                            Else
                                VC1xx.Increase = VC1xx.IncreaseSelector.LINEAR
                            End If

                            ' Point counts other than 10, 25, 50 or 100 fall back to ten points.
                            Select Case resSetCommand("Points")
                                Case 10
                                    VC1xx.Sweeppoints = VC1xx.PointsSelector.TEN
                                Case 25
                                    VC1xx.Sweeppoints = VC1xx.PointsSelector.TWENTYFIVE
                                Case 50
                                    VC1xx.Sweeppoints = VC1xx.PointsSelector.FIFTY
                                Case 100
                                    VC1xx.Sweeppoints = VC1xx.PointsSelector.HUNDRED
                                Case Else
                                    VC1xx.Sweeppoints = VC1xx.PointsSelector.TEN
                            End Select
                            VC1xx.SetSweep()
                        End If
                        ' Columns F1 to F25 are scanned in order and only non-null ones are added,
                        ' so gaps close up: with only F1 and F3 set, the list holds two entries.
                        If resSetCommand("Fixed") = True Then
                            If FixedFrequencies.Count > 0 Then FixedFrequencies.Clear()
                            bFixed = True
                            For i As Byte = 1 To 25
                                If Not (DBNull.Value.Equals(resSetCommand("F" & i))) Then
                                    FixedFrequencies.Add(resSetCommand("F" & i))
                                End If
                            Next i
                        End If
                        ' Gain and accuracy close the chain. Continuing the example, Gain 10 and
                        ' Accuracy 0 give "SET_I3;U0;F160;G10;L0".
                        strCommand += (";G" & resSetCommand("Gain"))
                        If resSetCommand("Accuracy") = 0 Then
                            strCommand += ";L0"
                        Else
                            strCommand += ";L1"
                        End If

                        ' The template's N is 1-based while the combo index is 0-based, so N = 1
                        ' selects index 0.
                        frmMain.cbxDevices_N.SelectedIndex = resSetCommand("N") - 1

                        ' The chain ends with CRLF and is written in one call. The 500 ms sleep
                        ' then blocks the UI thread before the form goes on.
                        strCommand += vbCrLf
                        VC1xx.WriteCommandChain(strCommand)
                        Threading.Thread.Sleep(500)
                    Else
                        ' With no template row the method returns and the template flow stays
                        ' disabled.
                        resSetCommand.Close()
                        conTemp.Close()
                        Exit Sub
                    End If
                End With
            End Using
            Finally
            ' The Finally block closes the last result set and the connection on every path,
            ' including Exit Sub and exceptions. The Nothing check covers an exception thrown
            ' before any result set was assigned.
            If resSetCommand IsNot Nothing Then resSetCommand.Close()
            conTemp.Close()
            conTemp.Dispose()
            End Try
            ' Enabling gbTemplateFlow fires gbTemplateFlow_EnabledChanged, which reads the fields
            ' set above. Disabling gbAddSensor fires its handler, which disables Cancel_Button.
            gbTemplateFlow.Enabled = True
            gbAddSensor.Enabled = False
            Refresh()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Before closing, Cancel refreshes the main form's sensor data and tree and saves both
        ' comment texts for the next use.
        frmMain.SensorUpdate()
        frmMain.FillTreeView()
        My.Settings.LastSensorComment = txtComment.Text
        My.Settings.LastMeasurementComment = txtMeasurementComment.Text
        'Quick refresh of listview (dirty hack)
        Dim intCurrentIndex As Integer = frmMain.tcMain.SelectedIndex

        ' Switching away from the current tab and back again forces a redraw. When tab 3 is the
        ' current one it has to bounce via tab 0, otherwise via tab 3.
        If frmMain.tcMain.SelectedIndex = 3 Then
            frmMain.tcMain.SelectedIndex = 0
            frmMain.tcMain.SelectedIndex = intCurrentIndex
        Else
            frmMain.tcMain.SelectedIndex = 3
            frmMain.tcMain.SelectedIndex = intCurrentIndex
        End If
        Me.Close()
    End Sub

    Private Sub frmNewSensor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Both indices and texts are saved, so the next opening can restore the same sensor type,
        ' customer and template selections.
        My.Settings.LastSensortypeOnNewSensor = cbxSensortyp.SelectedIndex
        My.Settings.LastCustomerOnNewSensor = cbxCustomer.SelectedIndex
        My.Settings.LastTemplateOnNewSensor = cbxTemplate.SelectedIndex
        My.Settings.CustomerOnNewSensor = chbxCustomer.CheckState
        My.Settings.LastSensortyp = cbxSensortyp.Text
        My.Settings.LastCustomerString = cbxCustomer.Text
    End Sub

    Private Sub gbTemplateFlow_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbTemplateFlow.EnabledChanged
        If gbTemplateFlow.Enabled = True Then
            ' Adds a new line under the template name with the sensor type, serial number and
            ' axis, from the fields StartCalibration filled.
            lblTemplateName.Text = lblTemplateName.Text & vbNewLine & "@ " & strSensortype & " #" & strSerialnumber & " (" & AxisToString(bySensoraxis) & ")"
            gbLastCalibrationData.Text = My.Resources.frmNewSensorStrings.strLastCalibrationData & ": " & strSensortype & " #" & strSerialnumber & " (" & AxisToString(bySensoraxis) & ")"
            '--------------------------------------------------------
            'Last calibration data
            '--------------------------------------------------------
            'Bias capacity
            If strLastAP <> "-" Then
                ' A "-" means there is no earlier value. Index 0 holds the value with its unit,
                ' index 1 the date, which becomes the tooltip.
                Dim StringArray() As String = strLastAP.Split(vbTab)
                txtBIASCapacity.Text = StringArray(0)
                ttNewSensor.SetToolTip(txtBIASCapacity, StringArray(1))
            End If
            If strLastRef1 <> "-" Then
                Dim StringArray() As String = strLastRef1.Split(vbTab)
                txtLast1RF.Text = StringArray(0)
                ttNewSensor.SetToolTip(txtLast1RF, StringArray(1))
            End If
            If strLastRef2 <> "-" Then
                Dim StringArray() As String = strLastRef2.Split(vbTab)
                txtLast2RF.Text = StringArray(0)
                ttNewSensor.SetToolTip(txtLast2RF, StringArray(1))
            End If

            If bIEPE = True Then
                ' The template label text is stored before the warm-up timer starts.
                strTemplatetext = lblTemplateName.Text
                '--------------------------------------------------------
                'warmup time is present. So the Sub Settings has to call after an timer tick event
                '--------------------------------------------------------
                tWarmup.Start()
            Else
                Settings()
            End If

            ' LoadSweepSettings is called only when the template enabled a sweep or fixed
            ' frequencies.
            If gbTemplateFlow.Enabled = True And (bSweep = True Or bFixed = True) Then LoadSweepSettings()
        Else
            ' Disabling the group restores the default caption, clears the last values and
            ' tooltips, and calls ResetSettings.
            gbLastCalibrationData.Text = My.Resources.frmNewSensorStrings.strLastCalibrationData
            txtBIASCapacity.Text = ""
            txtLast1RF.Text = ""
            txtLast2RF.Text = ""
            ttNewSensor.SetToolTip(txtBIASCapacity, "")
            ttNewSensor.SetToolTip(txtLast1RF, "")
            ttNewSensor.SetToolTip(txtLast2RF, "")
            ResetSettings()
        End If
        ' The last-calibration group is always enabled or disabled together with the template flow
        ' group.
        gbLastCalibrationData.Enabled = gbTemplateFlow.Enabled
    End Sub

    Private Sub gbAddSensor_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbAddSensor.EnabledChanged
        ' Cancel can only be used while sensor entry is enabled, so it is unavailable once
        ' StartCalibration has started the template flow.
        Cancel_Button.Enabled = gbAddSensor.Enabled
    End Sub

End Class
