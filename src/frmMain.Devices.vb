Imports System.Data.SqlServerCe
Imports System.Math
Imports System.IO.Ports
Imports System.Threading
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>Visualizes the current transfer function of the VC1xx device.</summary> 
    Private Sub UpdateDeviceResponse()
        ' The dB and % views divide by element 0 of the sensitivities, so an empty frequency or
        ' sensitivity list must exit here before anything is indexed or cleared.
        If VC1xx.SweepFrequencies.Count = 0 _
            Or VC1xx.SweepSensitivities.Count = 0 Then
            Exit Sub
        End If


        Dim intTemp As Integer
        Dim dtmReference As Decimal
        Static fnFont As Font
        Dim strYAxisTitle As String = ""
        Dim intCounter As Integer
        Dim sngMaximum As Double
        Dim sngMinimum As Double


        dtmReference = 1
        ' The response series is rebuilt from scratch on every call. Series(0) holds the tolerance
        ' zone (see its legend below) and is not touched here.
        msccDevicesSweep.Series(1).Points.Clear()

        'The deviation in dB is related to the sensitivity at the lowest frequency covered 
        'of the beginning of the sweep. 
        dtmReference = VC1xx.SweepSensitivities(0)

        'Set the properties of the y axis. Depending on which type of coordinate is used the 
        'values on the y axis could be sensitivities, deviation of sensitivity in dB or in %. 
        Select Case True
            ' Select Case True takes the first checked menu item. If none is checked, the title
            ' stays empty and the loop below adds no points.
            Case tsmiYNormal.Checked
                strYAxisTitle = My.Resources.strSensitivity & vbNewLine & "[" & VC1xx.MeasurementUnit & "]"
            Case tsmiYdB.Checked
                strYAxisTitle = My.Resources.strDeviation & " [dB]" & vbNewLine _
                    & "Basis: " & VC1xx.SweepFrequencies(0) & " Hz"
            Case tsmiYProzent.Checked
                strYAxisTitle = My.Resources.strDeviation & " [%]" & vbNewLine _
                    & "Basis: " & VC1xx.SweepFrequencies(0) & " Hz"
        End Select

        'Calculate the relative sensitivity of the device and plot the transfer function of 
        'the VC1xx device. The frequency is the X axis and the relative sensitivity the Y axis: 
        'RelativeSensitivity = DeviceSensitivity/(Sensitivity at Reference Frequency). 
        intCounter = 0
        ' The loop variable is an Integer, so each frequency is plotted as a whole number of
        ' hertz.
        For Each intTemp In VC1xx.SweepFrequencies
            Select Case True
                Case tsmiYNormal.Checked
                    ' intCounter pairs each frequency with the sensitivity at the same index.
                    ' SweepSensitivities must therefore hold at least as many entries as
                    ' SweepFrequencies.
                    msccDevicesSweep.Series(1).Points.AddXY(intTemp, VC1xx.SweepSensitivities(intCounter))
                Case tsmiYdB.Checked
                    'Calculate the deviation from reference frequency in db with 
                    'Deviation(f) = 20* Log(sensitivity[V/(m/s^2)]/(Sensitivity[V/(m/s^2)] at 
                    'reference frequency)) 
                    msccDevicesSweep.Series(1).Points.AddXY(intTemp, _
                        20 * Math.Log10(VC1xx.SweepSensitivities(intCounter) / dtmReference))
                Case tsmiYProzent.Checked
                    msccDevicesSweep.Series(1).Points.AddXY(intTemp, _
                        ((VC1xx.SweepSensitivities(intCounter) / dtmReference - 1) * 100))
            End Select

            intCounter += 1
        Next

        'Set the properties of the x axis. In this case the font of the title.
        If fnFont Is Nothing Then fnFont = New Font("Arial", 9, FontStyle.Bold)

        ' Axis settings, titles and legends are applied only while the chart is enabled. The
        ' points above are added either way.
        If msccDevicesSweep.Enabled = True Then


            If tsmiLogaritmic.Checked Then
                ' On a logarithmic axis the chart counts intervals in decades. Interval 1
                ' therefore draws one grid line per decade across the fixed 10 Hz to 100 kHz
                ' range, and points outside that range are cut off.
                msccDevicesSweep.ChartAreas(0).AxisX.IsLogarithmic = True
                msccDevicesSweep.ChartAreas(0).AxisX.Minimum = 10
                msccDevicesSweep.ChartAreas(0).AxisX.Maximum = 100000
                msccDevicesSweep.ChartAreas(0).AxisX.MajorGrid.Interval = 1
                msccDevicesSweep.ChartAreas(0).AxisX.MinorGrid.Interval = 1
            Else
                msccDevicesSweep.ChartAreas(0).AxisX.IsLogarithmic = False
                msccDevicesSweep.ChartAreas(0).AxisX.Minimum = 0
                ' In the chart control NaN means automatic, so the linear axis, its maximum and
                ' its grid follow the data.
                msccDevicesSweep.ChartAreas(0).AxisX.Maximum = Double.NaN
                msccDevicesSweep.ChartAreas(0).AxisX.MajorGrid.Interval = Double.NaN
                msccDevicesSweep.ChartAreas(0).AxisX.MinorGrid.Interval = Double.NaN
            End If

            'Set the style of the font of the title.
            msccDevicesSweep.ChartAreas(0).AxisX.TitleFont = fnFont
            msccDevicesSweep.ChartAreas(0).AxisY.TitleFont = fnFont

            'Add the title of the y axis. 
            msccDevicesSweep.ChartAreas(0).AxisY.Title = strYAxisTitle

            'Set the boundaries of the y Axis. It could be automatically 
            'adjusted to suit the data or chosen by the user as an option. 
            If tsmiScaleChart.Checked Then
                ' User-chosen limits take priority and apply in all three Y views, including dB
                ' and %.
                msccDevicesSweep.ChartAreas(0).AxisY.Maximum = dblUpperLimit
                msccDevicesSweep.ChartAreas(0).AxisY.Minimum = dblLowerLimit
            ElseIf tsmiYNormal.Checked Then
                ' Only the absolute sensitivity view gets limits computed from the data, passed
                ' through CalculateBorders. The dB and % views fall through to automatic scaling.
                sngMaximum = VC1xx.SweepSensitivities.Max
                sngMinimum = VC1xx.SweepSensitivities.Min
                CalculateBorders(sngMaximum, sngMinimum)
                msccDevicesSweep.ChartAreas(0).AxisY.Maximum = sngMaximum
                msccDevicesSweep.ChartAreas(0).AxisY.Minimum = sngMinimum
            Else
                msccDevicesSweep.ChartAreas(0).AxisY.Maximum = Double.NaN
                msccDevicesSweep.ChartAreas(0).AxisY.Minimum = Double.NaN
            End If

            'Chose the text of the title of the x axis and its legend.
            msccDevicesSweep.ChartAreas(0).AxisX.Title = My.Resources.ChartStrings.strFrequency
            msccDevicesSweep.Series(0).LegendText = My.Resources.ChartStrings.strToleranceZone
            msccDevicesSweep.Series(1).LegendText = My.Resources.ChartStrings.strFrequencyResponse

            'Enable the chart.
            msccDevicesSweep.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' After a device got deleted the properties need to be updated. </summary>
    Private Sub BindingNavigatorDeleteItem_EnabledChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles BindingNavigatorDeleteItem.EnabledChanged
        ' Both controls follow the navigator's delete item, so they are disabled whenever no
        ' record can be deleted.
        tsbtnDeleteDevice.Enabled = BindingNavigatorDeleteItem.Enabled
        gbDevicesDetails.Enabled = BindingNavigatorDeleteItem.Enabled
    End Sub

    Private Sub tsbtnDeleteDevice_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles tsbtnDeleteDevice.Click
        'Ask whether to delete the device or not. 
        Dim dlgresult As DialogResult
        ' Any answer other than Yes leaves the database and the view unchanged.
        dlgresult = MessageBox.Show("Möchten Sie das Gerät wirklich löschen?", _
                                    My.Application.Info.AssemblyName, _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        'If yes is the answer, delete the device and also its measurements from the database.
        If dlgresult = Windows.Forms.DialogResult.Yes Then
            Dim intPosition As Integer
            Dim sqleConn As SqlCeConnection

            ' The position is captured before the refill, which resets the binding. It is used
            ' afterwards to select the record before the deleted one.
            intPosition = bsDevices.Position
            sqleConn = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)

            Using sqlecCommand As New SqlCeCommand
                sqlecCommand.Connection = sqleConn
                sqleConn.Open()
                ' Only the Devices table is addressed here. Measurements are still refilled below
                ' so the dataset matches whatever the database holds after the delete.
                sqlecCommand.CommandText = "DELETE FROM Devices WHERE No = @No"
                ' The key is taken from the displayed record's number. CInt throws if the text box
                ' does not hold an integer.
                sqlecCommand.Parameters.AddWithValue("@No", CInt(txtDevicesNo.Text))
                ' The statement returns no rows. ResultSetOptions.None only runs it.
                sqlecCommand.ExecuteResultSet(ResultSetOptions.None)
            End Using

            ' The Using block disposes the command only. The connection is closed and disposed
            ' separately here.
            sqleConn.Close()
            sqleConn.Dispose()
            gbDevicesDetails.Focus()

            taDevices.Fill(VC1xxCDBDataSet.Devices)
            taMeasurements.Fill(VC1xxCDBDataSet.Measurements)
            bsDevices.Position = intPosition - 1

            ' The tree view is rebuilt from the refilled dataset so the deleted device disappears
            ' from it.
            FillTreeView()
        End If
    End Sub

    Private Sub btnUnlockDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnlockDevice.Click
        Dim strLicenceKey As String = ""
        ' In MaskedTextBox syntax ">" upper-cases the input and each "&" requires one character.
        ' The key is 4 groups of 4 plus 3 hyphens = 19 characters.
        Dim frmInput As New frmInputBox(My.Resources.frmMainStrings.strTypeLicenceKeyIn, _
                                        19, False, _
                                        ">&&&&-&&&&-&&&&-&&&&", _
                                        "")
        If frmInput.ShowDialog() = Windows.Forms.DialogResult.OK Then
            strLicenceKey = frmInput.Value
            ' The key is checked against the type and serial number of the displayed device and
            ' stored under that record's number. Properties are then re-read so the unlocked state
            ' shows.
            If VC1xx.CheckLicenceKey(txtDevicesType.Text, txtDevicesSerNo.Text, strLicenceKey) Then
                VC1xx.StoreLicence(strLicenceKey, txtDevicesNo.Text)
                VC1xx.RefreshProperties()
                Me.Refresh()
            Else
                MessageBox.Show(My.Resources.frmMainStrings.strWrongKey, _
                                My.Application.Info.AssemblyName, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
            End If
        End If

    End Sub

    Private Sub DevicesPanel_EnabledChanged(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) Handles DevicesPanel.EnabledChanged

        ' These selectors follow the panel's enabled state, so the device settings can only be
        ' changed while the panel is enabled.
        cbxDevices_N.Enabled = DevicesPanel.Enabled
        cbxDevicesInput.Enabled = DevicesPanel.Enabled
        cbxDevicesQuantity.Enabled = DevicesPanel.Enabled
        cbxDevicesGain.Enabled = DevicesPanel.Enabled
        cbxDevicesAccuracy.Enabled = DevicesPanel.Enabled
        cbxDevicesUnit.Enabled = DevicesPanel.Enabled
        cbxDevicesShakerAutostart.Enabled = DevicesPanel.Enabled

        'Even if not controls the properties of the device are shown. 
        lblDevicesSetFreq.Visible = DevicesPanel.Enabled
        ' The set frequency and N labels are hidden together with the disabled panel.
        lblDevicesN.Visible = DevicesPanel.Enabled
    End Sub

    ''' <summary>
    ''' Reacts to a command result reported by the device. Each combo box's SelectedIndex mirrors
    ''' the matching device value, so every device value must be a valid item index in its combo
    ''' box.
    ''' </summary>
    Private Sub ChangeVC1xxControls(ByVal DataSelector As VC1xx.CommandSelector)

        Select Case DataSelector

            'frequency has changed 
            Case VC1xx.CommandSelector.FREQUENCY
                'Refresh the properties of the VC1xx, as this information is stored 
                'in the microprocessor of the device. 
                VC1xx.ClearMeasurementBuffer()
                VC1xx.RefreshProperties()

            Case VC1xx.CommandSelector.GAIN
                'Check the values in the frequency, gain and input controls and ajust them 
                'if needed.
                If cbxDevicesGain.SelectedIndex <> VC1xx.Gain Then
                    cbxDevicesGain.SelectedIndex = VC1xx.Gain
                End If
                lblDevicesDispGain.Text = cbxDevicesGain.SelectedItem
                'Refresh the properties of the VC1xx as this information is stored 
                'in the microprocessor of the VC1xx device.
                VC1xx.RefreshProperties()

            Case VC1xx.CommandSelector.INPUT
                'Check the values of the frequency, gain and input controls and ajust them 
                'if needed.
                If cbxDevicesInput.SelectedIndex <> VC1xx.Input Then
                    cbxDevicesInput.SelectedIndex = VC1xx.Input
                End If
                lblDevicesDispInput.Text = cbxDevicesInput.SelectedItem
                'Refresh the properties of the VC1xx as this information is stored 
                'in the microprocessor of the VC1xx device.
                VC1xx.RefreshProperties()

            Case VC1xx.CommandSelector.ACCURACY
                'Check the values of the frequency, accuracy and input controls and ajust them if needed.
                If cbxDevicesAccuracy.SelectedIndex <> VC1xx.Accuracy Then
                    cbxDevicesAccuracy.SelectedIndex = VC1xx.Accuracy
                End If
                lblDevicesDispAccuracy.Text = cbxDevicesAccuracy.SelectedItem
                'Refresh the properties of the VC1xx as this information is stored in the microprocessor of the VC1xx device.
                VC1xx.RefreshProperties()

            Case VC1xx.CommandSelector.AUTOSTART
                'Check the values of the frequency, autostart and input controls and adjust them if needed.

                If cbxDevicesShakerAutostart.SelectedIndex <> VC1xx.ShakerAutostart Then
                    cbxDevicesShakerAutostart.SelectedIndex = VC1xx.ShakerAutostart
                End If
                'Refresh the properties of the VC1xx as this information is stored in the microprocessor of the VC1xx device.
                VC1xx.RefreshProperties()

            Case VC1xx.CommandSelector.QUANTITY
                'Check the values of the frequency, quantity and input controls and adjust them if needed.
                If cbxDevicesQuantity.SelectedIndex <> VC1xx.Quantity Then
                    cbxDevicesQuantity.SelectedIndex = VC1xx.Quantity
                End If
                lblDevicesDispQuantity.Text = cbxDevicesQuantity.SelectedItem
                'Refresh the properties of the VC1xx as this information is stored in the microprocessor of the VC1xx device.
                VC1xx.RefreshProperties()

            Case VC1xx.CommandSelector.UNIT
                'Check the values of the frequency, unit and input controls and adjust them if needed.
                If cbxDevicesUnit.SelectedIndex <> VC1xx.Unit Then
                    cbxDevicesUnit.SelectedIndex = VC1xx.Unit
                End If
                lblDevicesDispUnit.Text = cbxDevicesUnit.SelectedItem
                'Refresh the properties of the VC1xx as this information is stored in the microprocessor of the VC1xx device.
                VC1xx.RefreshProperties()

            Case VC1xx.CommandSelector.ALL_PROPERTIES
                'The method RefreshDeviceControls is called. Depending on whether a measurement is currently performed or stopped (by pressing the button btnAquisition) different VC1xx.MeasurementBuffers get cleared.
                'When a sweep is currently performed the command last command in the communication queue is RFQ_ALL_PROPERTIES in order to check the properties of every frequency.
                'But only the properties of the last frequency are interesting and controls of the VC1xx frmMain must be updated.
                If btnStartSweep.Text = My.Resources.frmMainStrings.strStopSweep Then
                    Exit Sub
                Else
                    'A measurement has stopped and old data stored in the VC1xx.MeasurementBuffers gets cleared. The VC1xx frmMain   
                    'can be updated with the last properties the VC1xx device had when the measurement stopped. 
                    VC1xx.ClearMeasurementBuffer()
                    ' After acquisition the buffer is cleared before the controls show the
                    ' device's last properties.
                    RefreshDeviceControls()
                End If

            Case VC1xx.CommandSelector.MEASUREMENT_STARTED
                ' Image 3 of ilOnOff marks the shaker as on and image 2 as off throughout this
                ' method.
                tsslblShaker.Image = ilOnOff.Images(3)

            Case VC1xx.CommandSelector.MEASUREMENT_STOPPED
                tsslblShaker.Image = ilOnOff.Images(2)
                tGetData.Stop()

            Case VC1xx.CommandSelector.COMMAND_NOT_EXECUTED
                'Something went wrong with the execution of the command. The VC1xx controls need to be updated.
                RefreshDeviceControls()

            Case VC1xx.CommandSelector.ONLY_UPDATE
                'The arrival of data stops and starts with error handling. But no action needed for that.
                'Update the VC1xx controls if necessary. 
                If VC1xx.FrequencyChanged Then VC1xx.RefreshProperties()
                tsslblActionStatus.Text = VC1xx.strLastActionError

            Case VC1xx.CommandSelector.DATA
                'New data has arrived. Display it in the right control.
                If VC1xx.MeasurementsCounter = 0 Then
                    tsslblShaker.Image = ilOnOff.Images(3)
                    ' The state strings are compared literally, so any change in the device's
                    ' wording stops these branches from matching.
                    If VC1xx.StateString = "VC110 present" Then
                        tsslblShaker.Image = ilOnOff.Images(2)
                        lblDevicesMeasurement.Text = VC1xx.StateString
                    End If
                    'The information that the device state changed needs to be removed
                    If VC1xx.StateString = "Shaker off" Then
                        lblDevicesMeasurement.Text = VC1xx.StateString
                        tsslblShaker.Image = ilOnOff.Images(2)
                        tGetData.Stop()
                        pbDevicesMeasurement.Image = ilOnOff.Images(2)
                        bOnOff = False
                        If btnAquisision.Text = My.Resources.frmMainStrings.strStopAcquistion Then
                            'A SingleMeasurement or ReferenceMeasurement is stopped as soon as the shaker turned off.
                            btnAquisision.Text = My.Resources.frmMainStrings.strStartAcquisition
                            btnStartSweep.Enabled = True
                            btnAquisision.BackColor = Color.LightGreen
                        End If

                        If btnStartSweep.Text = My.Resources.frmMainStrings.strStopSweep Then
                            'The sweep is finished. Therefore, the text of the corresponding 
                            'button is changed and it is enabled because the user can start a new sweep.
                            btnStartSweep.Text = My.Resources.frmMainStrings.strStartSweep
                            btnStartSweep.BackColor = Color.LightGreen
                            btnAquisision.Enabled = True
                            lblDevicesMeasurement.Text = "Sweep done."
                            tsslblActionStatus.Text = _
                                Format(Now(), "HH:mm:ss") & ": Sweep done."

                            'Restore the settings for the previous scaling of the plot. 
                            If Not bNewSweepSet Then
                                tsmiScaleChart.Checked = bScaleChart
                            End If
                        End If
                        cmsCharts.Enabled = True

                        EnableVC1xxControls(True)
                        VC1xx.RefreshProperties()
                        lblDevicesMeasurement.ForeColor = Color.Red
                    End If

                    ' Any state other than data acquisition is shown in red with its state text.
                    If VC1xx.State <> VC1xx.StateSelector.DATA_AQUISITION Then
                        lblDevicesMeasurement.ForeColor = Color.Red
                        lblDevicesMeasurement.Text = VC1xx.StateString
                    End If
                Else
                    tsslblShaker.Image = ilOnOff.Images(3)
                    'Several data points with the same frequency have arrived. The shaker is on. 
                    Dim intCounter As Integer

                    Select Case AcquisitionMode
                        Case MeasuringMode.SWEEP
                            If lblDevicesMeasurement.Text.Length = 7 Then
                                lblDevicesMeasurement.Text = WaitSign()
                            Else
                                lblDevicesMeasurement.Text = WaitSign()
                            End If

                            'Loop through all data values and add them to the msccFrequencyResponse
                            For intCounter = intSweepPoints To VC1xx.SweepFrequencies.Count - 1
                                msccDevicesSweep.Series(1).Points.AddXY(VC1xx.SweepFrequencies(intCounter), _
                                                                        VC1xx.SweepSensitivities(intCounter))
                                intSweepPoints += 1
                            Next

                            UpdateDeviceResponse()

                            'Update the frmNewSensor if still visible
                            If frmNewSensor.Visible Then
                                frmNewSensor.UpdateFrequencyResponse(True)
                            End If
                        Case MeasuringMode.FIXED_SWEEP

                        Case MeasuringMode.NONE

                        Case MeasuringMode.SINGLE_MEASUREMENT
                            'Display information about the error and the result. 
                            If VC1xx.Quantity = VC1xx.QuantitySelector.BIAS Then
                                ' The standard deviation is shown only when more than one value
                                ' was averaged.
                                If VC1xx.Numbers > 1 Then
                                    lblDevicesMeasurement.Text = _
                                        Format(VC1xx.Lastmeasurement, _
                                            FormatDecimalPlaces(2)) & " ± " _
                                            & Format(VC1xx.Sigma, _
                                            FormatDecimalPlaces(2)) & " " _
                                            & VC1xx.MeasurementUnit

                                    Select Case True
                                        ' A bias value below 1 or above 23 is shown in red, as is
                                        ' a relative spread above 1 - ConvidenceIntervall. For
                                        ' example, with 0.95 the text turns red once
                                        ' Sigma/Lastmeasurement exceeds 0.05, as with 10 ± 0.6.
                                        Case VC1xx.Lastmeasurement < 1
                                            lblDevicesMeasurement.ForeColor = Color.Red
                                        Case VC1xx.Lastmeasurement > 23 ' >23g
                                            lblDevicesMeasurement.ForeColor = Color.Red
                                        Case VC1xx.Sigma / VC1xx.Lastmeasurement _
                                            > (1 - My.Settings.ConvidenceIntervall)
                                            lblDevicesMeasurement.ForeColor = Color.Red
                                        Case Else
                                            lblDevicesMeasurement.ForeColor = Color.ForestGreen
                                    End Select
                                Else
                                    'Display only the arithmetical result of the measurement without standard deviation
                                    lblDevicesMeasurement.Text = _
                                        Format(VC1xx.Lastmeasurement, _
                                            FormatDecimalPlaces(2)) & " " _
                                            & VC1xx.MeasurementUnit
                                    Select Case True
                                        Case VC1xx.Lastmeasurement < 1
                                            lblDevicesMeasurement.ForeColor = Color.Red
                                        Case VC1xx.Lastmeasurement > 23 ' >23g
                                            lblDevicesMeasurement.ForeColor = Color.Red
                                        Case Else
                                            lblDevicesMeasurement.ForeColor = Color.ForestGreen

                                    End Select
                                End If
                            Else
                                'Display information about the error and the result.
                                If VC1xx.Numbers > 1 Then
                                    ' Other quantities use the device's decimal places instead of
                                    ' the fixed 2 used for bias.
                                    lblDevicesMeasurement.Text = Format(VC1xx.Lastmeasurement, _
                                        FormatDecimalPlaces(VC1xx.DecimalPlace)) & " ± " _
                                            & Format(VC1xx.Sigma, FormatDecimalPlaces(VC1xx.DecimalPlace)) _
                                            & " " & VC1xx.MeasurementUnit
                                    ' Only the relative spread is checked here, against the same 1
                                    ' - ConvidenceIntervall threshold.
                                    If VC1xx.Sigma / VC1xx.Lastmeasurement _
                                        > (1 - My.Settings.ConvidenceIntervall) Then
                                        lblDevicesMeasurement.ForeColor = Color.Red
                                    Else
                                        lblDevicesMeasurement.ForeColor = Color.ForestGreen
                                    End If
                                Else
                                    'Display only the arithmetical result of the measurement without standartdviation
                                    lblDevicesMeasurement.ForeColor = Color.ForestGreen
                                    lblDevicesMeasurement.Text = Format(VC1xx.Lastmeasurement, _
                                        FormatDecimalPlaces(VC1xx.DecimalPlace)) & " " _
                                            & VC1xx.MeasurementUnit

                                End If
                            End If

                            ' A frequency change in the middle of a measurement invalidates the
                            ' buffered values. The properties are re-read at once because values
                            ' may stop arriving.
                            If VC1xx.FrequencyChanged Then

                                'The programme was expecting several data points from the same 
                                'measurement. Some of the data need to be cleared and the 
                                'controls of the VC1xx frmMain must be updated immediately 
                                'because continuous data arrival might have stopped.
                                VC1xx.ClearMeasurementBuffer()
                                VC1xx.RefreshProperties()
                            End If

                        Case MeasuringMode.REFERENCE_POINTS

                    End Select

                End If

        End Select
        ' The status bar shows the last action error after every case except the early exit during
        ' a sweep.
        tsslblActionStatus.Text = VC1xx.strLastActionError
    End Sub

    ''' <summary>
    ''' Returns a format string with 0 to 5 decimals. For example, 3 gives "0.000" and shows 1.23456
    ''' as 1.235; any other value falls back to whole numbers.
    ''' </summary>
    Private Function FormatDecimalPlaces(ByVal DecimalPlace As Integer) As String

        Select Case True
            Case DecimalPlace = 0
                Return "0"

            Case DecimalPlace = 1
                Return "0.0"

            Case DecimalPlace = 2
                Return "0.00"

            Case DecimalPlace = 3
                Return "0.000"

            Case DecimalPlace = 4
                Return "0.0000"

            Case DecimalPlace = 5
                Return "0.00000"
            Case Else
                Return "0"
        End Select
    End Function


    Private Sub gbDevices_Other_EnabledChanged(ByVal sender As Object, _
                                       ByVal e As System.EventArgs) Handles gbDevices_Other.EnabledChanged
        ' The sweep chart and shaker calibration button follow this group's enabled state, and the
        ' device controls are refreshed each time that state changes.
        msccDevicesSweep.Visible = gbDevices_Other.Enabled
        btnShakerCalibration.Enabled = gbDevices_Other.Enabled
        RefreshDeviceControls()
    End Sub


    Private Sub msccDevicesSweep_VisibleChanged(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) Handles msccDevicesSweep.VisibleChanged
        ' The chart's label is shown and hidden together with the chart.
        lblDevicesSweepCM.Visible = msccDevicesSweep.Visible
    End Sub


    ''' <summary>
    ''' Disabling the control panel stops data collection. The timer is stopped, both buttons are
    ''' reset to their start state, and the mode is set to NONE so later data is no longer handled
    ''' as a sweep or measurement.
    ''' </summary>
    Private Sub pDeviceControl_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pDeviceControl.EnabledChanged
        'When a new device is selected this needs to be stopped immediately. 
        If pDeviceControl.Enabled = False Then
            'Disable the timer.
            tGetData.Enabled = False
            'Enable the button for a new sweep start
            If btnAquisision.Text = My.Resources.frmMainStrings.strStopAcquistion Then
                btnAquisision.Text = My.Resources.frmMainStrings.strStartAcquisition
                btnAquisision.BackColor = Color.LightGreen
                btnStartSweep.Enabled = True
            End If
            If btnStartSweep.Text = My.Resources.frmMainStrings.strStopSweep Then
                btnStartSweep.Text = My.Resources.frmMainStrings.strStartSweep
                btnStartSweep.BackColor = Color.LightGreen
                btnAquisision.Enabled = True
            End If
            AcquisitionMode = MeasuringMode.NONE
            pbDevicesMeasurement.Image = ilOnOff.Images(2)
        End If
    End Sub

    ''' <summary>
    ''' Advances a four-step spinner on each call, cycling 1, 2, 3, 0. A first call from 0 therefore
    ''' returns "Wait \".
    ''' </summary>
    Private Function WaitSign() As String
        byWaitSign += 1
        If byWaitSign = 4 Then byWaitSign = 0
        Select Case True
            Case byWaitSign = 0
                Return "Wait -"
            Case byWaitSign = 1
                Return "Wait \"
            Case byWaitSign = 2
                Return "Wait |"
            Case byWaitSign = 3
                Return "Wait /"
            Case Else
                Return "Wait -"
        End Select
    End Function

    ''' <summary>
    ''' Update the controls of frmMain with new information</summary>
    Friend Sub RefreshDeviceControls()
        'The information of the VC1xx.properties are displayed in the GUI 
        'The controls are changed by the information stored in the microcontroller of the VC1xx-device. 
        Try
            ' Any exception in this block is caught, so a failure in one step leaves all later
            ' controls unchanged.
            Dim ctrlLoop As System.Windows.Forms.Control 'The name of the target gui object
            Dim txtControl As TextBox

            'Display the set frequency.
            lblDevicesSetFreq.Text = VC1xx.Frequency & " Hz"
            'The tbDevicesFrequency is not a control which is read out by the device. It was decided to use that too. 
            If tbDevicesFrequency.Value <> VC1xx.Frequency Then
                ' TrackBar.Value throws when the frequency lies outside the track bar's range,
                ' which skips the rest of this refresh.
                tbDevicesFrequency.Value = VC1xx.Frequency
                ttMain.SetToolTip(tbDevicesFrequency, VC1xx.Frequency & " Hz")
            End If

            'Check the setup of the frequency, gain and input.
            If cbxDevicesGain.SelectedIndex <> VC1xx.Gain Then
                cbxDevicesGain.SelectedIndex = VC1xx.Gain
            End If
            If cbxDevicesInput.SelectedIndex <> VC1xx.Input Then
                cbxDevicesInput.SelectedIndex = VC1xx.Input
            End If
            If cbxDevicesAccuracy.SelectedIndex <> VC1xx.Accuracy Then
                cbxDevicesAccuracy.SelectedIndex = VC1xx.Accuracy
            End If
            If cbxDevicesShakerAutostart.SelectedIndex <> VC1xx.ShakerAutostart Then
                cbxDevicesShakerAutostart.SelectedIndex = VC1xx.ShakerAutostart
            End If
            If cbxDevicesQuantity.SelectedIndex <> VC1xx.Quantity Then
                cbxDevicesQuantity.SelectedIndex = VC1xx.Quantity
            End If
            If cbxDevicesUnit.SelectedIndex <> VC1xx.Unit Then
                cbxDevicesUnit.SelectedIndex = VC1xx.Unit
            End If
            lblDevicesDispGain.Text = cbxDevicesGain.SelectedItem
            lblDevicesDispInput.Text = cbxDevicesInput.SelectedItem
            lblDevicesDispAccuracy.Text = cbxDevicesAccuracy.SelectedItem
            lblDevicesDispQuantity.Text = cbxDevicesQuantity.SelectedItem
            lblDevicesDispUnit.Text = cbxDevicesUnit.SelectedItem
            lblDevicesDispAutostart.Text = cbxDevicesShakerAutostart.SelectedItem

            'Download the properties from the VC1-device. 
            txtDevicesSweepStartFrequency.Text = VC1xx.Startfrequency
            txtDevicesSweepStopFrequency.Text = VC1xx.Stopfrequency
            txtDevicesSweepFlipFrequency.Text = VC1xx.Flipfrequency

            'Choose the suitable Increase and the number of testpoints from the drop down menu.
            If VC1xx.Increase = VC1xx.IncreaseSelector.GEOMETRIC Then
                rbDevicesSweepGeometric.Checked = True
            Else
                rbDevicesSweepLinear.Checked = True
            End If
            ' The device's sweep points value is used directly as the combo index.
            cbxDevicesSweepPoints.SelectedIndex = VC1xx.Sweeppoints

            'Same as above for the frequencies of testpoints. 
            For Each ctrlLoop In gbDevicesFixedFrequencies.Controls
                ' Only controls whose name contains "txt" are filled. The other controls in this
                ' group are skipped.
                If ctrlLoop.Name.Contains("txt") Then
                    'Some controls are different. Take only read (=txt) items.
                    txtControl = ctrlLoop
                    ' The lookup key is the name without its prefix. For example, txtDevicesF3
                    ' reads entry "3" of FixedFrequencies.
                    txtControl.Text = VC1xx.FixedFrequencies(txtControl.Name.Replace("txtDevicesF", ""))
                End If
            Next

            'A sweep can only be started if the characteristics of the device have been shown and the sweep data have been downloaded.
            If btnStartSweep.Text = My.Resources.frmMainStrings.strStartSweep Then
                ' The chart is hidden and reset to a linear X axis only when no sweep is running
                ' and it holds no response points.
                If msccDevicesSweep.Series(1).Points.Count = 0 Then
                    'The response of a VC1xx has been shown during the sweep and therefore the device response needs to be cleared. 
                    msccDevicesSweep.ChartAreas(0).AxisX.IsLogarithmic = False
                    'The source of data should be invisible.
                    msccDevicesSweep.Visible = False
                End If
            End If

        Catch ex As Exception
            'Continue anyway
        End Try
    End Sub


End Class
