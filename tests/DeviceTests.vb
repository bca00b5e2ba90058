Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Xunit
Imports VC1xxCDB
Imports Res = VC1xxCDB.My.Resources

''' <summary>
''' The Devices tab, the device panel and the VC1xx calibrator. The licence stand-in refuses every key, so the
''' jobs behind the licence check start with the test enabling the device panels itself.
''' </summary>
Public Class DeviceTests

    ''' <summary>
    ''' Starts a fresh main window and enables the two device panels directly, because the tests
    ''' below drive controls inside them that the licence check leaves disabled. The short pump lets
    ''' the form settle before the caller touches any control.
    ''' </summary>
    Private Shared Function StartUnlocked() As frmMain
        Dim f = MainWindow.StartFresh()
        f.pDeviceControl.Enabled = True
        f.gbDevices_Other.Enabled = True
        MainWindow.Pump(200)
        Return f
    End Function

    ''' <summary>Runs the message loop until the condition holds or the time is up.</summary>
    Private Shared Function WaitFor(condition As Func(Of Boolean), milliseconds As Integer) As Boolean
        ' The deadline is fixed once before the loop, and the condition is evaluated again after
        ' it, so the result shows the final state even when time ran out. For example, a 1000 ms
        ' wait pumps in slices of Pump(50) before giving up.
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        Do Until condition() OrElse Date.Now > until
            MainWindow.Pump(50)
        Loop
        Return condition()
    End Function

    <Fact>
    Public Sub CalibratorShowsInTreeAndTabWhileTheLicenceWarningLocksThePanels()
        ' Uses the default form instance instead of StartFresh so that the first-start dialogs are
        ' answered here: an OK, a password typed twice and a final OK. The fourth message shown
        ' must be the device-unlocked text.
        FreshDatabase()
        Dim f As frmMain = VC1xxCDB.My.MyProject.Forms.frmMain
        Try
            Using d As New DialogDriver(DialogDriver.Click("OK"), DialogDriver.Type("pw"), DialogDriver.Type("pw"), DialogDriver.Click("OK"))
                f.Show()
                MainWindow.Pump(500)
                Assert.Equal(Res.frmMainStrings.strDeviceUnlocked, d.Shown(3))
            End Using
            ' The active serial number must be set by the time the dialogs finish. The tree node
            ' text takes it, and the node Tag combines "0-" with the device number box.
            Assert.NotEqual("", VC1xx.strActivDeviceSerNo)
            Dim node As TreeNode = f.tvMain.Nodes(0).Nodes(0)
            Assert.Equal("VC110 - #" & VC1xx.strActivDeviceSerNo, node.Text)
            Assert.Equal("0-" & f.txtDevicesNo.Text, node.Tag)
            Assert.Equal("VC110", f.txtDevicesType.Text)
            Assert.Equal(VC1xx.strActivDeviceSerNo, f.txtDevicesSerNo.Text)
            ' Even after the unlocked message, the panels, the shaker button and the set-frequency
            ' label end up disabled or hidden, which is the lock the test name asserts.
            Assert.False(f.pDeviceControl.Enabled)
            Assert.False(f.gbDevices_Other.Enabled)
            Assert.False(f.btnShakerCalibration.Enabled)
            Assert.False(f.lblDevicesSetFreq.Visible)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub UnlockWithAnyKeyIsRefusedAndThePanelsStayLockedWhileTheUsbWatchRuns()
        Dim f = MainWindow.StartFresh()
        Try
            ' The measurement text is captured before the key is typed, so the later comparison
            ' shows that the running USB watch did not write a measurement.
            Dim before As String = f.lblDevicesMeasurement.Text
            Using d As New DialogDriver(DialogDriver.Type("ABCD-1234-EFGH-5678"), DialogDriver.Click("OK"))
                f.btnUnlockDevice.PerformClick()
                Assert.Equal(Res.frmMainStrings.strWrongKey, d.Shown(1))
            End Using
            ' Pumping for 1200 ms lets the enabled USB watch timer run while the panels are
            ' checked to stay locked.
            MainWindow.Pump(1200)
            Assert.True(f.tWatchUSB.Enabled)
            Assert.Equal(before, f.lblDevicesMeasurement.Text)
            Assert.False(f.pDeviceControl.Enabled)
            Assert.False(f.gbDevices_Other.Enabled)
            ' The table is refilled from the database, so the check reads the stored Licence
            ' column and not the in-memory row. A refused key must leave it DBNull.
            f.taDevices.Fill(f.VC1xxCDBDataSet.Devices)
            Assert.True(IsDBNull(f.VC1xxCDBDataSet.Devices.Rows(0)("Licence")))
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub DeviceOptionsChosenInTheHoverCombosAreTakenByTheCalibrator()
        Dim f = StartUnlocked()
        Try
            ' The hover handler is private, so it is invoked through CallPrivate to make the gain
            ' combo appear as a mouse-enter would.
            CallPrivate(f, "lblDevicesDispGain_MouseEnter", f.lblDevicesDispGain, EventArgs.Empty)
            Assert.True(f.cbxDevicesGain.Visible)
            Dim combos() As ComboBox = {f.cbxDevicesGain, f.cbxDevicesInput, f.cbxDevicesAccuracy, f.cbxDevicesShakerAutostart, f.cbxDevicesQuantity, f.cbxDevicesUnit}
            Dim labels() As Label = {f.lblDevicesDispGain, f.lblDevicesDispInput, f.lblDevicesDispAccuracy, f.lblDevicesDispAutostart, f.lblDevicesDispQuantity, f.lblDevicesDispUnit}
            For i As Integer = 0 To combos.Length - 1
                ' Each combo moves to its next item and wraps to 0 after the last. With 3 items
                ' and index 2 selected, wanted is 0, so the new choice always differs from the
                ' current one.
                Dim wanted As Integer = (combos(i).SelectedIndex + 1) Mod combos(i).Items.Count
                combos(i).SelectedIndex = wanted
                ' Right after the selection, and before any reply is pumped, the label reads WAIT
                ' and the combo is hidden.
                Assert.Equal("WAIT", labels(i).Text)
                Assert.False(combos(i).Visible)
                ' The reply re-reads every property from the calibrator: a value it did not take would fall back.
                MainWindow.Pump(400)
                Assert.Equal(wanted, combos(i).SelectedIndex)
                Assert.Equal(combos(i).Items(wanted), labels(i).Text)
            Next
            ' Index n of the N combo stands for N = n + 1. Index 4, for example, gives N=5, which
            ' must reach the calibrator property, the saved setting and the label without any
            ' pump.
            Dim n As Integer = (f.cbxDevices_N.SelectedIndex + 1) Mod 10
            f.cbxDevices_N.SelectedIndex = n
            Assert.Equal(n + 1, VC1xx.Numbers)
            Assert.Equal(n + 1, VC1xxCDB.My.MySettings.Default.Numbers)
            Assert.Equal("N=" & (n + 1), f.lblDevicesN.Text)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub FrequencyIsSetByTrackbarAndByHzLabelOnlyWithin70To10000()
        Dim f = StartUnlocked()
        Try
            ' The trackbar value is applied through the private KeyUp handler, as a key release
            ' would apply it. The wait allows for the calibrator round trip.
            f.tbDevicesFrequency.Value = 1234
            CallPrivate(f, "tbDevicesFrequency_KeyUp", f.tbDevicesFrequency, New KeyEventArgs(Keys.Right))
            Assert.True(WaitFor(Function() f.lblDevicesSetFreq.Text = "1234 Hz", 1000))
            ' Only 2345 lies within 70 to 10000. 69 and 10001 are just outside the range and abc
            ' is no number, so after each of those the label must still read 2345 Hz.
            For Each typed As String In {"2345", "69", "10001", "abc"}
                Using d As New DialogDriver(DialogDriver.Type(typed))
                    CallPrivate(f, "lblDevicesSetFreq_Click", f.lblDevicesSetFreq, EventArgs.Empty)
                End Using
                MainWindow.Pump(300)
                Assert.Equal("2345 Hz", f.lblDevicesSetFreq.Text)
            Next
            ' The trackbar follows the accepted typed value too.
            Assert.Equal(2345, f.tbDevicesFrequency.Value)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    ''' <summary>Selects a combo item and waits for the calibrator's reply.</summary>
    Private Shared Sub Choose(combo As ComboBox, index As Integer)
        ' A fixed 300 ms pump is used instead of WaitFor, so callers rely on the reply arriving
        ' within that time.
        combo.SelectedIndex = index
        MainWindow.Pump(300)
    End Sub

    <Fact>
    Public Sub SingleMeasurementShowsValuePlusMinusSigmaWithUnitAndStops()
        Dim f = StartUnlocked()
        Try
            ' Quantity 0, unit 0 and input 3 give the mV/(m/s²) reading matched below. N index 2
            ' means N = 3.
            Choose(f.cbxDevicesQuantity, 0)
            Choose(f.cbxDevicesUnit, 0)
            Choose(f.cbxDevicesInput, 3)
            Choose(f.cbxDevices_N, 2)
            f.btnAquisision.PerformClick()
            Assert.True(WaitFor(Function() f.lblDevicesMeasurement.Text.Contains(" ± "), 5000))
            ' The pattern accepts dot or comma digits. The first group is the value, which CDbl
            ' parses with the current culture and which must lie between 9 and 11.
            Dim m As Match = Regex.Match(f.lblDevicesMeasurement.Text, "^([\d.,]+) ± [\d.,]+ mV/\(m/s²\)$")
            Assert.True(m.Success, f.lblDevicesMeasurement.Text)
            Assert.InRange(CDbl(m.Groups(1).Value), 9.0, 11.0)
            ' A second click stops acquisition: the caption returns to its start text, the data
            ' timer is off and the state has left DATA_AQUISITION.
            f.btnAquisision.PerformClick()
            MainWindow.Pump(300)
            Assert.Equal(Res.frmMainStrings.strStartAcquisition, f.btnAquisision.Text)
            Assert.False(f.tGetData.Enabled)
            Assert.NotEqual(VC1xx.StateSelector.DATA_AQUISITION, VC1xx.State)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub BiasIsShownInVoltsGreenOnlyBetween1And23()
        Dim f = StartUnlocked()
        Try
            ' Quantity index 3 makes the reading a voltage ending in " V". N index 0 means a
            ' single sample.
            Choose(f.cbxDevicesQuantity, 3)
            Choose(f.cbxDevices_N, 0)
            ' A charge input does not power the sensor (no bias), an IEPE input does.
            For Each c In {New With {.Input = 1, .Color = Color.Red}, New With {.Input = 3, .Color = Color.ForestGreen}}
                Choose(f.cbxDevicesInput, c.Input)
                ' The label is cleared first, so the wait cannot be satisfied by a value left over
                ' from the previous input.
                f.lblDevicesMeasurement.Text = ""
                f.btnAquisision.PerformClick()
                Assert.True(WaitFor(Function() f.lblDevicesMeasurement.Text.EndsWith(" V"), 5000))
                Assert.Matches("^[\d.,]+ V$", f.lblDevicesMeasurement.Text)
                ' Colour carries the range check: red for the charge input's reading and forest
                ' green for the IEPE input.
                Assert.Equal(c.Color, f.lblDevicesMeasurement.ForeColor)
                f.btnAquisision.PerformClick()
                MainWindow.Pump(300)
            Next
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub SweepFillsTheChartAndEndsWithSweepDone()
        Dim f = StartUnlocked()
        Try
            Choose(f.cbxDevicesQuantity, 0)
            Choose(f.cbxDevicesUnit, 0)
            Choose(f.cbxDevices_N, 0)
            ' Start and flip are equal, and the step is linear. The expected X values show that
            ' points index 3 yields a 100 Hz step here, giving 1000, 1100 and 1200 Hz.
            f.txtDevicesSweepStartFrequency.Text = "1000"
            f.txtDevicesSweepFlipFrequency.Text = "1000"
            f.txtDevicesSweepStopFrequency.Text = "1200"
            f.rbDevicesSweepLinear.Checked = True
            f.cbxDevicesSweepPoints.SelectedIndex = 3
            f.btnStartSweep.PerformClick()
            ' The caption switches to the stop text as soon as the sweep starts. The wait of up to
            ' 10 s covers all three points.
            Assert.Equal(Res.frmMainStrings.strStopSweep, f.btnStartSweep.Text)
            Assert.True(WaitFor(Function() f.lblDevicesMeasurement.Text = "Sweep done.", 10000))
            ' Series index 1 holds the measured points. Each Y value must fall in the same 9 to 11
            ' band as a single measurement.
            Dim points = f.msccDevicesSweep.Series(1).Points
            Assert.Equal({1000.0, 1100.0, 1200.0}, points.Select(Function(p) p.XValue).ToArray())
            Assert.All(points, Sub(p) Assert.InRange(p.YValues(0), 9.0, 11.0))
            Assert.Equal(Res.frmMainStrings.strStartSweep, f.btnStartSweep.Text)
            Assert.True(f.btnAquisision.Enabled)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub StepRadioButtonsSetLinearOrGeometricIncreaseAtOnce()
        Dim f = StartUnlocked()
        Try
            ' Checking a radio button sets VC1xx.Increase at once and relabels the points field:
            ' points per decade for geometric, a Hz step for linear.
            f.rbDevicesSweepGeometric.Checked = True
            Assert.Equal(VC1xx.IncreaseSelector.GEOMETRIC, VC1xx.Increase)
            Assert.EndsWith("[P/dec]:", f.lblTemplatesPoints.Text)
            f.rbDevicesSweepLinear.Checked = True
            Assert.Equal(VC1xx.IncreaseSelector.LINEAR, VC1xx.Increase)
            Assert.EndsWith("[Hz]:", f.lblTemplatesPoints.Text)
            ' Read back from the calibrator, the step stays linear.
            VC1xx.RefreshProperties()
            MainWindow.Pump(300)
            Assert.True(f.rbDevicesSweepLinear.Checked)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub SweepFrequenciesMustBeWholeNumbers70To10000WithStartNotAboveFlipAndBelowStop()
        Dim f = StartUnlocked()
        Try
            Dim box As TextBox = f.txtDevicesSweepStartFrequency
            ' Expected out-of-range text, built from the resource pieces around 70 and 10000.
            Dim range As String = Res.Resources.strEnterANumber & " 70 " & Res.Resources.strAnd & " 10000!"
            ' Each case pairs an input with its expected error, where an empty error means
            ' accepted. "-" passes, and "1,000" is refused as not an integer.
            For Each c In {({"abc", Res.Resources.strOnlyNumbers}), ({"70.5", Res.Resources.strOnlyInteger}), ({"1,000", Res.Resources.strOnlyInteger}),
                           ({"69", range}), ({"10001", range}), ({"70", ""}), ({"10000", ""}), ({"-", ""})}
                box.Text = c(0)
                ' CheckNumber returns True exactly when it leaves no error on the box.
                Assert.Equal(c(1) = "", f.CheckNumber(box, 70, 10000, True))
                Assert.Equal(c(1), f.epMain.GetError(box))
            Next
            ' start, flip, stop: stop must lie above start, flip not below start; flip above stop is accepted.
            For Each c In {({"2000", "1500", "1000", False}), ({"1000", "500", "2000", False}), ({"1000", "1000", "1000", False}),
                           ({"-", "-", "-", False}), ({"100", "500", "300", True}), ({"1000", "1000", "2000", True})}
                ' Cases are start, flip, stop and the expected result. 100/500/300 passes because
                ' flip above stop is allowed, 1000/1000/1000 fails because stop must exceed start,
                ' and all "-" fails although "-" alone passes CheckNumber.
                f.txtDevicesSweepStartFrequency.Text = c(0)
                f.txtDevicesSweepFlipFrequency.Text = c(1)
                f.txtDevicesSweepStopFrequency.Text = c(2)
                Assert.Equal(c(3), CallPrivate(f, "ValidateSweepFrequencies", box))
                ' This check places its error on the sweep group box, not on a single field.
                Assert.Equal(If(c(3), "", Res.frmSettingsStrings.strSweepData), f.epMain.GetError(f.gbDevicesSweep))
            Next
            ' Through the sweep button, a rejected set does not start the sweep.
            f.txtDevicesSweepStopFrequency.Text = "50"
            ' Stop 50 is out of range, so the sweep button leaves that field's own range error.
            f.btnStartSweep.PerformClick()
            Assert.Equal(range, f.epMain.GetError(f.txtDevicesSweepStopFrequency))
            f.txtDevicesSweepStopFrequency.Text = "500"
            f.txtDevicesSweepStartFrequency.Text = "2000"
            ' Every field is now in range but start lies above stop, so the group error appears.
            ' The caption stays at its start text, meaning no sweep began.
            f.btnStartSweep.PerformClick()
            Assert.Equal(Res.frmSettingsStrings.strSweepData, f.epMain.GetError(f.gbDevicesSweep))
            Assert.Equal(Res.frmMainStrings.strStartSweep, f.btnStartSweep.Text)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub FixedFrequenciesAreSentToTheCalibratorSkippingNonNumbers()
        Dim f = StartUnlocked()
        Try
            ' The value is chosen to differ from the current F0, so a matching read-back shows the
            ' send took effect.
            Dim wanted As String = If(f.txtDevicesF0.Text = "100", "90", "100")
            Dim last As String = f.txtDevicesF9.Text
            f.txtDevicesF0.Text = wanted
            ' F9 gets a non-number. After the read-back it must show its previous value, so that
            ' entry was not sent.
            f.txtDevicesF9.Text = "abc"
            f.btnSendFixedFreq.PerformClick()
            MainWindow.Pump(300)
            ' Read back from the calibrator.
            VC1xx.RefreshProperties()
            MainWindow.Pump(300)
            Assert.Equal(wanted, f.txtDevicesF0.Text)
            Assert.Equal(last, f.txtDevicesF9.Text)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub ShakerCalibrationReportsCompletion()
        Dim f = StartUnlocked()
        Try
            Dim cal As frmShakerCalibration = Nothing
            ' The first handler receives the calibration form, keeps it and starts the
            ' calibration. The second handler answers the completion message with OK and closes
            ' the form.
            Using d As New DialogDriver(Sub(c)
                                            cal = CType(c, frmShakerCalibration)
                                            cal.btnStartCalibration.PerformClick()
                                        End Sub,
                                        Sub(m)
                                            ClickButton(m, "OK")
                                            cal.Close()
                                        End Sub)
                f.btnShakerCalibration.PerformClick()
                Assert.Equal(Res.Resources.strShakerCalibrationDone, d.Shown(1))
            End Using
            ' Once calibration has finished, the start button is enabled again.
            Assert.True(cal.btnStartCalibration.Enabled)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteDeviceAsksFirstAndDeletesOnlyOnYes()
        ' StartFresh yields one device row. The first prompt is answered No and must leave the
        ' row; the second is answered Yes and removes both the row and its tree node.
        Dim f = MainWindow.StartFresh()
        Try
            Using d As New DialogDriver(DialogDriver.Click("No"), DialogDriver.Click("Yes"))
                f.tsbtnDeleteDevice.PerformClick()
                Assert.Equal(1, f.VC1xxCDBDataSet.Devices.Rows.Count)
                f.tsbtnDeleteDevice.PerformClick()
                Assert.Equal("Möchten Sie das Gerät wirklich löschen?", d.Shown(0))
            End Using
            Assert.Equal(0, f.VC1xxCDBDataSet.Devices.Rows.Count)
            Assert.Equal(0, f.tvMain.Nodes(0).Nodes.Count)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub
End Class
