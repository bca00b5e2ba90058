' Runs a sensor calibration template as a chain of steps: bias, two reference sensitivities, a
' frequency sweep and fixed frequencies, each selected by a radio button here and measured through
' the acquisition and sweep controls on frmMain. ResetSettings clears every result, tWarmup counts
' down the warm-up time, and Settings then enables the steps the template asks for and checks the
' first one. Checking a step's button sets Quantity and Frequency and starts tWait, which starts
' acquisition or a sweep once NextCommand is true and then enables tTemplate. tTemplate polls the
' main form's readout on each tick and stores a result, or gives up after the wait or abort time.
' It then calls CheckNextMeasurement, which checks the next enabled step unless the user has taken
' over by mouse, sharing starttime, intFCounter and the result fields along the way.
Partial Public Class frmNewSensor
    Inherits Form

    Private Sub ResetSettings()
        'Reset settings
        bReset = True
        lblTemplateName.Text = "-"
        ' If rbOP was checked, unchecking it fires rbOP_CheckedChanged, which stops tTemplate and
        ' frmMain.tGetData and sets Quantity from byMode before byMode is cleared further down.
        rbOP.Checked = False
        txtOP.Text = ""
        lblOPDone.Visible = False
        lblOPDone.Text = My.Resources.Resources.strDone
        lblOPDone.ForeColor = Color.ForestGreen
        txtRef1.Text = ""
        rbRef1.Checked = False
        lblRef1Done.Visible = False
        lblRef1Done.Text = My.Resources.Resources.strDone
        lblRef1Done.ForeColor = Color.ForestGreen
        txtRef2.Text = ""
        rbRef2.Checked = False
        lblRef2Done.Visible = False
        lblRef2Done.Text = My.Resources.Resources.strDone
        lblRef2Done.ForeColor = Color.ForestGreen
        rbSweep.Checked = False
        lblSweepDone.Visible = False
        rbFF.Checked = False
        lblFFDone.Visible = False
        btnOK.Enabled = False
        ' Sensor number and type start at -1 rather than 0, while the position and axis start at
        ' 0.
        intSensorNo = -1
        intSensorPos = 0
        bySensoraxis = 0
        intSensortype = -1
        strSensortype = ""
        strSerialnumber = ""
        strLastAP = "-"
        strLastRef1 = "-"
        strLastRef2 = "-"
        LastFGFrequencies.Clear()
        LastFGSensitivities.Clear()
        RFGFrequencies.Clear()
        RFGSensitivities.Clear()
        bIEPE = False
        bBIAS = False
        dblBIASSoll = 0
        byBIASTol = 0
        byMode = 0
        bReferencePoints = False
        intRF1 = 0
        dblRFSoll1 = 0
        byRFTol1 = 0
        intRF2 = 0
        dblRFSoll2 = 0
        byRFTol2 = 0
        bSweep = False
        bFixed = False
        FixedFrequencies.Clear()
        bBIAS_OK = False
        decBias = 0
        decBiasDev = 0
        strBias = ""
        bRef1_OK = False
        decRef1 = 0
        decRef1Dev = 0
        strRef1 = ""
        bRef2_Ok = False
        decRef2 = 0
        decRef2Dev = 0
        strRef2 = ""
        strSweep = ""
        MeasuredFixedFrequencies.Clear()
        FixedSensitivities.Clear()
        FixedSensDeviation.Clear()
        strFF = ""
        intFCounter = 0
        ' The settling time stays 0 until Settings computes it from Numbers; the wait and abort
        ' limits go back to their 30-second defaults.
        Einschwingzeit = 0
        Wartezeit = 30
        Abbruchzeit = 30
        ' Clearing bManual lets CheckNextMeasurement chain automatically from one step to the next
        ' again.
        bManual = False
        intWarmupCounter = 0
        strTemplatetext = "-"
        intF5 = 0
        intF10 = 0
        intF3dB = 0
        bReset = False
        SweepFrequencies.Clear()
        SweepSensitivities.Clear()
        ' rbSweep was unchecked above, so the frequency response display is refreshed with False.
        UpdateFrequencyResponse(rbSweep.Checked)

    End Sub

    'Warm up time
    Private Sub tWarmup_Tick(sender As System.Object, e As System.EventArgs) Handles tWarmup.Tick

        ' Each tick shows the remaining count and then increments it. With WarmUpTime = 3, the
        ' ticks show 3, 2 and 1, and the fourth tick, where the counter equals 3, ends the
        ' warm-up.
        If intWarmupCounter >= My.Settings.WarmUpTime Then

            tWarmup.Enabled = False
            ' Restores the template name that the countdown text had replaced.
            lblTemplateName.Text = strTemplatetext
            intWarmupCounter = 0
            ' Settings runs only after the warm-up, so no step can start measuring earlier.
            Settings()

        Else
            lblTemplateName.Text = My.Resources.Resources.strWarmupTime & (My.Settings.WarmUpTime - intWarmupCounter) & " s."
            intWarmupCounter += 1
        End If

    End Sub

    'Measurement modes
    Private Sub Settings()
        ' Tracks whether a step has already been checked, so that only the first enabled step in
        ' the order bias, Ref1, Ref2, sweep, fixed frequencies is checked.
        Dim bMeasurement As Boolean = False

        ' bfrmOpen is True while the buttons below are set, and checking one of them fires its
        ' CheckedChanged handler inside this window.
        bfrmOpen = True

        If bBIAS Then
            bMeasurement = True
            rbOP.Enabled = bMeasurement
            ' Checking rbOP fires rbOP_CheckedChanged, which starts the bias measurement through
            ' tWait.
            rbOP.Checked = bMeasurement
            lblOP.Enabled = bMeasurement
        Else
            rbOP.Enabled = False
            lblOP.Enabled = False
        End If

        If bReferencePoints Then

            ' A reference frequency of 0 means the point is absent, so its button is left
            ' untouched even when bReferencePoints is set.
            If intRF1 <> 0 Then
                rbRef1.Enabled = True
                lblRef1.Enabled = True
                If Not bMeasurement Then
                    bMeasurement = True
                    rbRef1.Checked = True
                End If
            End If

            If intRF2 <> 0 Then
                rbRef2.Enabled = True
                lblRef2.Enabled = True
                If Not bMeasurement Then
                    bMeasurement = True
                    rbRef2.Checked = True
                End If
            End If
        End If

        If bSweep Then
            rbSweep.Enabled = True
            lblSweep.Enabled = True

            If Not bMeasurement Then
                bMeasurement = True
                rbSweep.Checked = True
            End If
        End If

        If bFixed Then
            rbFF.Enabled = True
            lblFF.Enabled = True

            If Not bMeasurement Then
                bMeasurement = True
                rbFF.Checked = True
            End If
        End If

        ' bfrmOpen goes back to False once every button state has been applied.
        bfrmOpen = False

        'Calculate settling time
        Dim db As Double = 2 * Numbers

        ' The settling time is twice Numbers, clamped to 10..20. Numbers = 3 gives 6, raised to
        ' 10; Numbers = 7 gives 14; Numbers = 12 gives 24, lowered to 20.
        If db < 10 Then
            Einschwingzeit = 10
        ElseIf db > 20 Then
            Einschwingzeit = 20
        Else
            Einschwingzeit = Math.Round(db)
        End If

        ' Loads the comment text and the two comment options from the stored user settings.
        txtComment.Text = My.Settings.MeasurementComment
        chbxSensorComment.Checked = My.Settings.MeasurementReplaceCensorComment
        chbxMeasurementComment.Checked = My.Settings.MeasurementPlaceMeasurementComment

        'Refresh gui
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Maps axis IDs 0, 1 and 2 to "X", "Y" and "Z"; any other byte gives "?".
    ''' </summary>
    Private Function AxisToString(AxisID As Byte) As String
        Select Case AxisID
            Case 0 : Return "X"
            Case 1 : Return "Y"
            Case 2 : Return "Z"
            Case Else : Return "?"
        End Select
    End Function

    'Temperatur selector
    Private Sub cbxTemperature_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTemperature.SelectedIndexChanged
        ' Stores the selected index shifted down by 10, so index 0 stores -10 and index 30 stores
        ' 20.
        My.Settings.CalibrationTemperature = cbxTemperature.SelectedIndex - 10
    End Sub

    'Measure bias
    Private Sub rbOP_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbOP.CheckedChanged
        ' Checked starts the bias step. Unchecked, which happens when another step takes over or
        ' the button is cleared, stops polling and data acquisition and sets the quantity back to
        ' byMode.
        If rbOP.Checked Then
            Quantity = QuantitySelector.BIAS
            txtOP.ReadOnly = False
            lblOPDone.Visible = False
            ' Blocks the UI thread for 250 ms before tWait begins polling NextCommand.
            Threading.Thread.Sleep(250)
            tWait.Start()
        Else
            tTemplate.Stop()

            frmMain.tGetData.Stop()
            Quantity = byMode
            txtOP.ReadOnly = True
        End If
    End Sub

    Private Sub rbRef1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbRef1.CheckedChanged
        If rbRef1.Checked Then
            ' The reference steps measure in the template's mode at the reference frequency.
            ' Quantity and Frequency are assigned only when they differ from the current value.
            If Not Quantity = byMode Then Quantity = byMode
            If Not Frequency = intRF1 Then Frequency = intRF1
            lblRef1Done.Visible = False
            txtRef1.ReadOnly = False
            Threading.Thread.Sleep(250)
            ' tWait starts acquisition when allowed and then enables tTemplate, which collects the
            ' Ref1 result.
            tWait.Start()
        Else
            tTemplate.Stop()

            frmMain.tGetData.Stop()
            txtRef1.ReadOnly = True
        End If

    End Sub
    Private Sub rbRef2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbRef2.CheckedChanged
        If rbRef2.Checked Then
            If Not Quantity = byMode Then Quantity = byMode
            If Not Frequency = intRF2 Then Frequency = intRF2
            txtRef2.ReadOnly = False
            lblRef2Done.Visible = False
            Threading.Thread.Sleep(250)
            tWait.Start()
        Else
            tTemplate.Stop()

            frmMain.tGetData.Stop()
            txtRef2.ReadOnly = True
        End If
    End Sub

    Private Sub rbSweep_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbSweep.CheckedChanged
        ' The sweep step has no unchecked branch. Its end is detected in tTemplate_Tick when the
        ' main form's sweep button caption returns to start-sweep.
        If rbSweep.Checked Then
            If Not Quantity = byMode Then Quantity = byMode
            gbSweep.Enabled = True
            rbDisplaySweep.Checked = True
            lblSweepDone.Visible = False

            ' Starts tWait without the 250 ms pause used by the other steps. For this step tWait
            ' clicks the main form's sweep button instead of starting acquisition.
            tWait.Start()
        End If
    End Sub

    Private Sub rbFF_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbFF.CheckedChanged
        If rbFF.Checked Then
            gbSweep.Enabled = True
            rbDisplayFixedSweep.Checked = True
            If Not Quantity = byMode Then Quantity = byMode
            ' Clears the fixed-frequency results, so re-running this step replaces the earlier
            ' points instead of adding to them.
            MeasuredFixedFrequencies.Clear()
            FixedSensitivities.Clear()
            FixedSensDeviation.Clear()
            lblFFDone.Visible = False

            frmMain.PrepareFixedFrequencySweep()
            intFCounter = 0
            ' FixedFrequencies must hold at least one entry here, or indexing it throws.
            ' intFCounter and Frequency begin at the first frequency and are advanced by
            ' NextFixedFrequency.
            Frequency = FixedFrequencies(0)

            Threading.Thread.Sleep(250)
            tWait.Start()
        End If


    End Sub

    Private Sub tWait_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tWait.Tick
        ' NextCommand is polled on every tick; nothing happens until it is True, and only then
        ' does tWait stop itself.
        If NextCommand Then
            tWait.Enabled = False
            ' starttime is the reference that tTemplate_Tick uses to measure the settling, wait
            ' and abort times.
            starttime = Now

            If Not rbSweep.Checked Then
                ' The acquisition button caption indicates whether acquisition is running. Only
                ' when it shows start-acquisition does this start the shaker, switch the main form
                ' to single measurement and set the running look; otherwise only the data timer is
                ' restarted.
                If frmMain.btnAquisision.Text = My.Resources.frmMainStrings.strStartAcquisition Then
                    StartShaker()
                    frmMain.btnStartSweep.Enabled = False
                    frmMain.AcquisitionMode = frmMain.MeasuringMode.SINGLE_MEASUREMENT
                    frmMain.btnAquisision.Text = My.Resources.frmMainStrings.strStopAcquistion
                    frmMain.btnAquisision.BackColor = Color.Tomato
                    frmMain.lblDevicesMeasurement.ForeColor = Color.Red
                    frmMain.EnableVC1xxControls(False)
                    frmMain.tGetData.Start()
                Else
                    frmMain.tGetData.Start()
                End If

            Else
                ' A sweep is started by clicking the main form's sweep button, so the main form
                ' runs the sweep itself.
                frmMain.btnStartSweep.PerformClick()
            End If
            ' tTemplate is enabled only once the measurement has been started, so it never polls
            ' before acquisition or the sweep begins.
            tTemplate.Enabled = True
        End If

    End Sub

    'Template procedure
    Private Sub tTemplate_Tick(sender As Object, e As EventArgs) Handles tTemplate.Tick

        ' Select Case True runs the branch of the first checked step button, so exactly one step
        ' is handled per tick.
        Select Case True

            Case rbOP.Checked

                ' Mirrors the main form's readout text and colour; a ForestGreen readout is what
                ' counts as a successful measurement below.
                txtOP.ForeColor = frmMain.lblDevicesMeasurement.ForeColor
                txtOP.Text = frmMain.lblDevicesMeasurement.Text

                Dim ts As TimeSpan = Now - starttime
                ' Nothing is judged until more than Einschwingzeit seconds have passed since
                ' starttime, which gives the sensor time to settle.
                If ts.Seconds > Einschwingzeit Then
                    If State = StateSelector.DATA_AQUISITION Then

                        'Measurement successfully
                        If frmMain.lblDevicesMeasurement.ForeColor = Color.ForestGreen Then
                            decBias = Lastmeasurement
                            strBias = MeasurementUnit
                            decBiasDev = Sigma
                            txtOP.ReadOnly = True
                            lblOPDone.Visible = True
                            If CheckValue(decBias, dblBIASSoll, byBIASTol) Then
                                lblOPDone.Text = My.Resources.Resources.strDone
                                lblOPDone.ForeColor = Color.ForestGreen
                                bBIAS_OK = True
                            Else
                                lblOPDone.Text = My.Resources.Resources.strFailed
                                lblOPDone.ForeColor = Color.Red
                            End If
                            CheckNextMeasurement(TemplateStep.BIAS)

                            'Measurement failed
                        ElseIf ts.Seconds > Wartezeit Then
                            decBias = Lastmeasurement
                            strBias = MeasurementUnit
                            decBiasDev = Sigma
                            lblOPDone.Visible = True
                            lblOPDone.Text = My.Resources.Resources.strFailed
                            lblOPDone.ForeColor = Color.Red
                            txtOP.ReadOnly = True
                            CheckNextMeasurement(TemplateStep.BIAS)

                        End If
                    Else

                        'Reset start time
                        If State = StateSelector.WAIT Then
                            starttime = Now
                            ts = Now - starttime
                        End If

                        ' Outside acquisition and WAIT, after Abbruchzeit seconds the device's
                        ' state text replaces the reading and the step fails without storing a
                        ' value.
                        If ts.Seconds > Abbruchzeit Then
                            txtOP.Text = StateString
                            lblOPDone.Visible = True
                            lblOPDone.Text = My.Resources.Resources.strFailed
                            lblOPDone.ForeColor = Color.Red
                            txtOP.ReadOnly = True
                            CheckNextMeasurement(TemplateStep.BIAS)

                        End If

                    End If

                End If

            Case rbRef1.Checked

                txtRef1.ForeColor = frmMain.lblDevicesMeasurement.ForeColor
                ' Readouts containing " V" are not copied into the Ref1 field, which keeps its
                ' previous text while the main readout shows such a value.
                If Not frmMain.lblDevicesMeasurement.Text.Contains(" V") Then
                    txtRef1.Text = frmMain.lblDevicesMeasurement.Text
                End If
                Dim ts As TimeSpan = Now - starttime
                If ts.Seconds > Einschwingzeit Then
                    If State = StateSelector.DATA_AQUISITION Then

                        'Measurement successfully
                        If frmMain.lblDevicesMeasurement.ForeColor = Color.ForestGreen Then
                            decRef1 = Lastmeasurement
                            decRef1Dev = Sigma
                            strRef1 = MeasurementUnit
                            lblRef1Done.Visible = True
                            txtRef1.ReadOnly = True
                            If CheckValue(decRef1, dblRFSoll1, byRFTol1) Then
                                lblRef1Done.Text = My.Resources.Resources.strDone
                                lblRef1Done.ForeColor = Color.ForestGreen
                                bRef1_OK = True
                            Else
                                lblRef1Done.Text = My.Resources.Resources.strFailed
                                lblRef1Done.ForeColor = Color.Red
                            End If
                            CheckNextMeasurement(TemplateStep.RefSens1)

                            'Measurement failed
                        ElseIf ts.Seconds > Wartezeit Then
                            decRef1 = Lastmeasurement
                            decRef1Dev = Sigma
                            strRef1 = MeasurementUnit
                            lblRef1Done.Visible = True
                            lblRef1Done.Text = My.Resources.Resources.strFailed
                            lblRef1Done.ForeColor = Color.Red
                            txtRef1.ReadOnly = True
                            CheckNextMeasurement(TemplateStep.RefSens1)
                        End If

                    Else

                        'Reset start time
                        If State = StateSelector.WAIT Then
                            starttime = Now
                            ts = Now - starttime
                        End If

                        If ts.Seconds > Abbruchzeit Then
                            txtRef1.Text = StateString
                            lblRef1Done.Visible = True
                            lblRef1Done.Text = My.Resources.Resources.strFailed
                            lblRef1Done.ForeColor = Color.Red
                            txtRef1.ReadOnly = True
                            CheckNextMeasurement(TemplateStep.RefSens1)

                        End If


                    End If

                End If

            Case rbRef2.Checked
                txtRef2.ForeColor = frmMain.lblDevicesMeasurement.ForeColor
                txtRef2.Text = frmMain.lblDevicesMeasurement.Text
                Dim ts As TimeSpan = Now - starttime
                If ts.Seconds > Einschwingzeit Then

                    If State = StateSelector.DATA_AQUISITION Then

                        'Measurement successfully
                        If frmMain.lblDevicesMeasurement.ForeColor = Color.ForestGreen Then
                            decRef2 = Lastmeasurement
                            decRef2Dev = Sigma
                            strRef2 = MeasurementUnit
                            txtRef2.ReadOnly = True
                            lblRef2Done.Visible = True
                            If CheckValue(decRef2, dblRFSoll2, byRFTol2) Then
                                lblRef2Done.Text = My.Resources.Resources.strDone
                                lblRef2Done.ForeColor = Color.ForestGreen
                                bRef2_Ok = True
                            Else
                                lblRef2Done.Text = My.Resources.Resources.strFailed
                                lblRef2Done.ForeColor = Color.Red
                            End If
                            CheckNextMeasurement(TemplateStep.RefSens2)

                            'Measurement failed
                        ElseIf ts.Seconds > Wartezeit Then
                            decRef2 = Lastmeasurement
                            decRef2Dev = Sigma
                            strRef2 = MeasurementUnit
                            lblRef2Done.Visible = True
                            lblRef2Done.Text = My.Resources.Resources.strFailed
                            lblRef2Done.ForeColor = Color.Red
                            txtRef2.ReadOnly = True
                            CheckNextMeasurement(TemplateStep.RefSens2)
                        End If
                    Else
                        'Reset start time
                        If State = StateSelector.WAIT Then
                            starttime = Now
                            ts = Now - starttime
                        End If

                        If ts.Seconds > Abbruchzeit Then
                            txtRef2.Text = StateString
                            lblRef2Done.Visible = True
                            lblRef2Done.Text = My.Resources.Resources.strFailed
                            lblRef2Done.ForeColor = Color.Red
                            txtRef2.ReadOnly = True
                            CheckNextMeasurement(TemplateStep.RefSens2)

                        End If
                    End If

                End If


            Case rbSweep.Checked

                ' Redraws the frequency response on every tick while the sweep runs.
                UpdateFrequencyResponse(rbDisplaySweep.Checked)
                ' The sweep button caption going back to start-sweep marks the end of the sweep.
                ' The unit is stored and the step is marked done without a tolerance check.
                If frmMain.btnStartSweep.Text = My.Resources.frmMainStrings.strStartSweep Then
                    strSweep = MeasurementUnit
                    lblSweepDone.Visible = True
                    tTemplate.Stop()

                    CheckNextMeasurement(TemplateStep.Sweep)

                End If

            Case rbFF.Checked
                ' If acquisition is not running, this tick only clicks the acquisition button to
                ' start it and returns; the measurement is checked on later ticks.
                If frmMain.btnAquisision.Text = My.Resources.frmMainStrings.strStartAcquisition Then
                    frmMain.btnAquisision.PerformClick()
                    Exit Sub
                End If

                Dim ts As TimeSpan = Now - starttime
                If ts.Seconds > Einschwingzeit Then
                    If State = StateSelector.DATA_AQUISITION Then

                        'Measurement successfully
                        If frmMain.lblDevicesMeasurement.ForeColor = Color.ForestGreen Then

                            ' Each finished frequency adds one entry to all three lists, so they
                            ' stay the same length and in step.
                            MeasuredFixedFrequencies.Add(Frequency)
                            FixedSensitivities.Add(Lastmeasurement)
                            FixedSensDeviation.Add(Sigma)
                            UpdateFrequencyResponse(rbDisplaySweep.Checked)
                            strFF = MeasurementUnit


                            'Add values on chart.
                            frmMain.msccDevicesSweep.Series(1).Points.AddXY(Frequency, Lastmeasurement)
                            NextFixedFrequency()

                            'Measurement failed
                        ElseIf ts.Seconds > Wartezeit Then
                            MeasuredFixedFrequencies.Add(Frequency)
                            FixedSensitivities.Add(Lastmeasurement)
                            FixedSensDeviation.Add(Sigma)
                            UpdateFrequencyResponse(rbDisplaySweep.Checked)

                            strFF = MeasurementUnit
                            frmMain.msccDevicesSweep.Series(1).Points.AddXY(Frequency, Lastmeasurement)
                            NextFixedFrequency()
                        End If
                    Else

                        'Reset start time
                        If State = StateSelector.WAIT Then
                            starttime = Now
                            ts = Now - starttime
                        End If

                        If ts.Seconds > Abbruchzeit Then
                            ' An aborted frequency is skipped without adding anything to the
                            ' lists, so they can end up shorter than FixedFrequencies.
                            NextFixedFrequency()
                        End If

                    End If

                End If

        End Select

    End Sub

    'Check value tolerance
    Private Function CheckValue(ByVal Value As Double, ByVal Setvalue As Double, ByVal Tolerance As Byte) As Boolean
        ' A set value or tolerance of 0 turns the check off, and any value passes.
        If Setvalue = 0 Then Return True
        If Tolerance = 0 Then Return True
        ' The tolerance is a percentage of the set value. Set value 100 with tolerance 5 accepts
        ' 95..105, so 104 passes and 106 fails.
        If Value < (Setvalue - (Setvalue * (Tolerance / 100))) Then Return False
        If Value > (Setvalue + (Setvalue * (Tolerance / 100))) Then Return False

        Return True

    End Function

    Private Sub NextFixedFrequency()
        ' The chart is switched to a logarithmic X axis from 10 to 100000 the first time points
        ' exist; after that IsLogarithmic is True and this block is skipped.
        If Not frmMain.msccDevicesSweep.ChartAreas(0).AxisX.IsLogarithmic Then

            If frmMain.msccDevicesSweep.Series(1).Points.Count > 0 Then
                ' Set axis titles and turn on logarithmic scaling of the X axis.
                Dim font As Font = New Font("Arial", 9, FontStyle.Bold)
                frmMain.msccDevicesSweep.ChartAreas(0).AxisX.TitleFont = font
                frmMain.msccDevicesSweep.ChartAreas(0).AxisY.TitleFont = font

                frmMain.msccDevicesSweep.ChartAreas(0).AxisX.IsLogarithmic = True
                frmMain.msccDevicesSweep.ChartAreas(0).AxisX.Minimum = 10
                frmMain.msccDevicesSweep.ChartAreas(0).AxisX.Maximum = 100000

                ' The Y axis title shows the sensitivity label with the current measurement unit
                ' in brackets on a second line.
                frmMain.msccDevicesSweep.ChartAreas(0).AxisY.Title = My.Resources.Resources.strSensitivity _
                    & vbNewLine & "[" & MeasurementUnit & "]"

                frmMain.msccDevicesSweep.Enabled = True
                frmMain.msccDevicesSweep.Visible = True
                frmMain.msccDevicesSweep.Series(1).Enabled = True
            End If

        End If

        ' Moves to the next fixed frequency. With 3 frequencies, the third call raises the counter
        ' to 3, which equals Count and ends the step.
        intFCounter += 1

        If intFCounter >= FixedFrequencies.Count Then
            tTemplate.Stop()
            ' Clicks the acquisition button while acquisition is running, which stops it before
            ' the flow continues.
            frmMain.btnAquisision.PerformClick()

            lblFFDone.Visible = True
            CheckNextMeasurement(TemplateStep.FixedFrequencies)
        Else
            Frequency = FixedFrequencies(intFCounter)
            ' Restarting starttime gives each new frequency its own settling, wait and abort
            ' times.
            starttime = Now
        End If
    End Sub
    Private Sub CheckNextMeasurement(ByVal LastStep As TemplateStep)
        ' Clears the measurement buffer and stops tTemplate first, so no stale readings or further
        ' ticks reach the next step.
        ClearMeasurementBuffer()
        tTemplate.Enabled = False
        ' After any mouse selection of a step, the flow stops instead of chaining: running
        ' acquisition or sweep is stopped and a system sound plays, falling back to Beep if that
        ' throws.
        If bManual Then
            If frmMain.btnAquisision.Text = My.Resources.frmMainStrings.strStopAcquistion Then
                frmMain.btnAquisision.PerformClick()
            End If

            If frmMain.btnStartSweep.Text = My.Resources.frmMainStrings.strStopSweep Then
                frmMain.btnStartSweep.PerformClick()
            End If

            Try
                My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
            Catch ex As Exception
                Beep()
            End Try
        Else
            ' Checks the next enabled step in the fixed order. A disabled step is skipped by
            ' calling this method again with that step. With only bias and fixed frequencies
            ' enabled, the calls go BIAS, RefSens1, RefSens2, Sweep and then check rbFF.
            Select Case LastStep
                Case TemplateStep.BIAS
                    If rbRef1.Enabled Then
                        ' Checking the button fires its CheckedChanged handler, which starts that
                        ' step's measurement.
                        rbRef1.Checked = True
                    Else
                        CheckNextMeasurement(TemplateStep.RefSens1)
                    End If
                Case TemplateStep.RefSens1
                    If rbRef2.Enabled Then
                        rbRef2.Checked = True
                    Else
                        CheckNextMeasurement(TemplateStep.RefSens2)
                    End If
                Case TemplateStep.RefSens2
                    ' Acquisition is stopped before the sweep or fixed-frequency step, because
                    ' both start their own measurement run.
                    If frmMain.btnAquisision.Text = My.Resources.frmMainStrings.strStopAcquistion Then frmMain.btnAquisision.PerformClick()
                    If rbSweep.Enabled Then
                        rbSweep.Checked = True
                    Else
                        Threading.Thread.Sleep(250)
                        CheckNextMeasurement(TemplateStep.Sweep)
                    End If
                Case TemplateStep.Sweep
                    If rbFF.Enabled Then
                        rbFF.Checked = True
                    Else
                        CheckNextMeasurement(TemplateStep.FixedFrequencies)
                    End If
                Case TemplateStep.FixedFrequencies
                    If rbFF.Enabled Then lblFFDone.Visible = True
                    ' After the last step the result can be accepted with OK.
                    btnOK.Enabled = True
                    btnOK.Focus()

                    ' Without a configured sweep, the sweep lists are set to the fixed-frequency
                    ' lists, so later code reading the sweep data gets the fixed-frequency
                    ' results.
                    If Not bSweep Then
                        SweepFrequencies = MeasuredFixedFrequencies
                        SweepSensitivities = FixedSensitivities
                    End If

            End Select
        End If

    End Sub
    Private Sub rbOP_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles rbOP.MouseDown, rbRef1.MouseDown, rbRef2.MouseDown, rbSweep.MouseDown, rbFF.MouseDown
        ' Any mouse press on a step button switches the rest of the run to manual mode, until
        ' ResetSettings clears bManual.
        bManual = True

        Dim rbButton As RadioButton = sender
        ' Checking an already checked button raises no CheckedChanged, so its handler is called
        ' directly to repeat the step. Select Case True runs the first branch whose name
        ' matches.
        If rbButton.Checked Then
            Select Case True
                Case rbButton.Name = rbOP.Name
                    rbOP_CheckedChanged(rbButton, Nothing)

                Case rbButton.Name = rbRef1.Name
                    rbRef1_CheckedChanged(rbButton, Nothing)

                Case rbButton.Name = rbRef2.Name
                    rbRef2_CheckedChanged(rbButton, Nothing)

                Case rbButton.Name = rbSweep.Name
                    rbSweep_CheckedChanged(rbButton, Nothing)

                Case rbButton.Name = rbFF.Name
                    rbFF_CheckedChanged(rbButton, Nothing)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Stops all three timers first, so no tick can restart a step while the run is being
    ''' cancelled.
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        tWarmup.Stop()
        tWait.Stop()
        tTemplate.Stop()
        ' The button captions show whether acquisition or a sweep is running, and clicking the
        ' button stops whichever is running.
        If frmMain.btnAquisision.Text = My.Resources.frmMainStrings.strStopAcquistion Then frmMain.btnAquisision.PerformClick()
        If frmMain.btnStartSweep.Text = My.Resources.frmMainStrings.strStopSweep Then frmMain.btnStartSweep.PerformClick()

        ' Sweep settings are saved only when the sweep group was enabled, which happens when the
        ' sweep or fixed-frequency step ran.
        If gbSweep.Enabled Then
            SaveSweepSettings()
        End If
        msSweep.Visible = False

        ' Returns the form to adding a sensor, with the template flow and sweep groups disabled.
        gbAddSensor.Enabled = True
        gbTemplateFlow.Enabled = False
        gbSweep.Enabled = False
    End Sub
End Class
