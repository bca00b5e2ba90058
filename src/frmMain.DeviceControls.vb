' Wires the main form's device and customer controls to the shared VC1xx device object and the
' customer data set. Frequency and setting controls write straight to VC1xx properties and then
' copy VC1xx.strLastActionError into the status strip. The acquisition and sweep buttons treat
' their own caption as their on/off state. They share the tGetData polling timer, AcquisitionMode,
' the bOnOff blink flag and the EnableVC1xxControls lock, so only one of the two modes runs at a
' time. Before a sweep starts, the three sweep frequency boxes are checked with CheckNumber and
' ValidateSweepFrequencies, and only then are the values copied to the device. The customer tab
' fills the Customers table when entered and saves through CustomersUpdate and FillTreeView.
Imports Microsoft.VisualBasic

Imports System.Data.SqlServerCe
Imports System.Windows.Forms.DataVisualization.Charting
Imports VC1xxCDB.Sensors.VC1xx
Imports System.Data.SqlClient
Imports VC1xxCDB.User
Imports VC1xxCDB.VC1xxCDBDataSetTableAdapters
Imports VC1xxCDB.CustomersTableAdapters.qrySensorsTableAdapter
Imports VC1xxCDB.VC1xxCDBDataSetTableAdapters.SensorsTableAdapter

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Devices"
#Region "   Control Methods:"
    ''' <summary>
    ''' The equality test skips the write when the device already holds the trackbar value, so a
    ''' release without movement sends nothing. The status text is read after the set, so it
    ''' reflects this write.
    ''' </summary>
    Private Sub tbDevicesFrequency_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbDevicesFrequency.MouseUp
        If VC1xx.Frequency = tbDevicesFrequency.Value Then Exit Sub
        VC1xx.Frequency = tbDevicesFrequency.Value
        tsslblActionStatus.Text = VC1xx.strLastActionError
    End Sub

    ''' <summary>
    ''' Keyboard counterpart of the MouseUp handler, needed because arrow keys also move the
    ''' trackbar.
    ''' </summary>
    Private Sub tbDevicesFrequency_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbDevicesFrequency.KeyUp
        If VC1xx.Frequency = tbDevicesFrequency.Value Then Exit Sub
        VC1xx.Frequency = tbDevicesFrequency.Value
        tsslblActionStatus.Text = VC1xx.strLastActionError
    End Sub
    ''' <summary>
    ''' Ignored while acquisition is disabled, which the sweep start does, so no frequency can be
    ''' typed in during a sweep.
    ''' </summary>
    Private Sub lblDevicesSetFreq_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDevicesSetFreq.Click
        If btnAquisision.Enabled = False Then Exit Sub

        'New InputBox...
        Dim frmIBFrequency As New frmInputBox(My.Resources.frmMainStrings.strTypeFrequencyIn, 5, False, "", "")

        If frmIBFrequency.ShowDialog = DialogResult.OK Then
            Dim intFreq As Integer

            ' CInt throws on non-numeric text, and the input is then dropped without any message.
            ' Fractions are rounded to even, so "12.5" becomes 12 and "13.5" becomes 14.
            Try
                intFreq = CInt(frmIBFrequency.Value)
            Catch ex As Exception
                Exit Sub
            End Try

            ' Out-of-range values are also dropped silently, and unlike the trackbar handlers this
            ' path never updates the status strip.
            If intFreq < intMinFrequency Then Exit Sub
            If intFreq > intMaxFrequency Then Exit Sub
            VC1xx.Frequency = intFreq
        End If
    End Sub
    ''' <summary>
    ''' Only while frmNewSensor is visible does every value change, including each scroll step,
    ''' reach the device; otherwise only the MouseUp and KeyUp handlers send it.
    ''' </summary>
    Private Sub tbDevicesFrequency_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDevicesFrequency.ValueChanged
        If frmNewSensor.Visible = True Then
            VC1xx.Frequency = tbDevicesFrequency.Value
            tsslblActionStatus.Text = VC1xx.strLastActionError
        End If
    End Sub
    Private Sub tbDevicesFrequency_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDevicesFrequency.Scroll
        ' Shows the live value while dragging, for example 160 becomes "160 Hz".
        ttMain.SetToolTip(Me.tbDevicesFrequency, CStr(tbDevicesFrequency.Value) & " Hz")
    End Sub
    Private Sub cbxDevices_N_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDevices_N.SelectedIndexChanged
        ' SelectedIndex is zero-based and Numbers is one-based: index 0 gives Numbers 1 and the
        ' label "N=1". The label and the setting are read back from VC1xx after the write.
        VC1xx.Numbers = cbxDevices_N.SelectedIndex + 1
        cbxDevices_N.Visible = False
        lblDevicesN.Text = "N=" & CStr(VC1xx.Numbers)
        My.Settings.Numbers = VC1xx.Numbers
    End Sub
    Private Sub cbxDevicesGain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDevicesGain.SelectedIndexChanged
        ' The index is cast straight to GainSelector, so the combo items must stay in the same
        ' order as the enum values. This handler leaves the label at "WAIT" rather than showing
        ' the chosen value.
        VC1xx.Gain = CType(cbxDevicesGain.SelectedIndex, VC1xx.GainSelector)
        tsslblActionStatus.Text = VC1xx.strLastActionError
        cbxDevicesGain.Visible = False
        lblDevicesDispGain.Text = "WAIT"
    End Sub
    Private Sub cbxDevicesInput_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDevicesInput.SelectedIndexChanged
        ' Same pattern as gain: the index-to-enum cast ties the combo order to InputSelector, and
        ' the status strip shows the device's last error after the write.
        VC1xx.Input = CType(cbxDevicesInput.SelectedIndex, VC1xx.InputSelector)
        tsslblActionStatus.Text = VC1xx.strLastActionError
        cbxDevicesInput.Visible = False
        lblDevicesDispInput.Text = "WAIT"
    End Sub
    Private Sub cbxDevicesAccuracy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDevicesAccuracy.SelectedIndexChanged
        VC1xx.Accuracy = CType(cbxDevicesAccuracy.SelectedIndex, VC1xx.AccuracySelector)
        tsslblActionStatus.Text = VC1xx.strLastActionError
        cbxDevicesAccuracy.Visible = False
        lblDevicesDispAccuracy.Text = "WAIT"
    End Sub
    Private Sub cbxDevicesShakerAutostart_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDevicesShakerAutostart.SelectedIndexChanged
        ' The combo item order must match ShakerAutoStartSelector.
        VC1xx.ShakerAutostart = CType(cbxDevicesShakerAutostart.SelectedIndex, VC1xx.ShakerAutoStartSelector)
        tsslblActionStatus.Text = VC1xx.strLastActionError
        cbxDevicesShakerAutostart.Visible = False
        lblDevicesDispAutostart.Text = "WAIT"
    End Sub
    Private Sub cbxDevicesQuantity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDevicesQuantity.SelectedIndexChanged
        ' The combo item order must match QuantitySelector.
        VC1xx.Quantity = CType(cbxDevicesQuantity.SelectedIndex, VC1xx.QuantitySelector)
        tsslblActionStatus.Text = VC1xx.strLastActionError
        cbxDevicesQuantity.Visible = False
        lblDevicesDispQuantity.Text = "WAIT"
    End Sub
    Private Sub cbxDevicesUnit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDevicesUnit.SelectedIndexChanged
        ' The combo item order must match UnitSelector.
        VC1xx.Unit = CType(cbxDevicesUnit.SelectedIndex, VC1xx.UnitSelector)
        tsslblActionStatus.Text = VC1xx.strLastActionError
        cbxDevicesUnit.Visible = False
        lblDevicesDispUnit.Text = "WAIT"
    End Sub
    Private Sub lblDevicesN_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDevicesN.MouseEnter
        ' This combo has no Enabled check, and EnableVC1xxControls does not cover it, so N can be
        ' changed during acquisition or a sweep.
        cbxDevices_N.Visible = True
    End Sub
    Private Sub lblDevicesDispInput_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDevicesDispInput.MouseEnter
        ' EnableVC1xxControls(False) clears Enabled while a measurement runs, which keeps the
        ' setting combos hidden during that time.
        If cbxDevicesInput.Enabled = False Then Exit Sub
        cbxDevicesInput.Visible = True
    End Sub
    Private Sub lblDevicesDispAccuracy_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDevicesDispAccuracy.MouseEnter
        If cbxDevicesAccuracy.Enabled = False Then Exit Sub
        cbxDevicesAccuracy.Visible = True
    End Sub
    Private Sub lblDevicesDispUnit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDevicesDispUnit.MouseEnter
        If cbxDevicesUnit.Enabled = False Then Exit Sub
        cbxDevicesUnit.Visible = True
    End Sub
    Private Sub lblDevicesDispGain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDevicesDispGain.MouseEnter
        If cbxDevicesGain.Enabled = False Then Exit Sub
        cbxDevicesGain.Visible = True
    End Sub
    Private Sub lblDevicesDispQuantity_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDevicesDispQuantity.MouseEnter
        If cbxDevicesQuantity.Enabled = False Then Exit Sub
        cbxDevicesQuantity.Visible = True
    End Sub
    Private Sub lblDevicesDispAutostart_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDevicesDispAutostart.MouseEnter
        If cbxDevicesShakerAutostart.Enabled = False Then Exit Sub
        cbxDevicesShakerAutostart.Visible = True
    End Sub
    Private Sub cbxDevices_N_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDevices_N.MouseLeave
        ' Each combo is hidden again either when the pointer leaves it or after a selection.
        cbxDevices_N.Visible = False
    End Sub
    Private Sub cbxDevicesInput_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDevicesInput.MouseLeave
        cbxDevicesInput.Visible = False
    End Sub
    Private Sub cbxDevicesQuantity_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDevicesQuantity.MouseLeave
        cbxDevicesQuantity.Visible = False
    End Sub
    Private Sub cbxDevicesGain_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDevicesGain.MouseLeave
        cbxDevicesGain.Visible = False
    End Sub
    Private Sub cbxDevicesAccuracy_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDevicesAccuracy.MouseLeave
        cbxDevicesAccuracy.Visible = False
    End Sub
    Private Sub cbxDevicesUnit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDevicesUnit.MouseLeave
        cbxDevicesUnit.Visible = False
    End Sub
    Private Sub cbxDevicesShakerAutostart_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxDevicesShakerAutostart.MouseLeave
        cbxDevicesShakerAutostart.Visible = False
    End Sub
    Private Sub btnAquisision_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAquisision.Click

        ' The caption is the state: when it matches the start string, this click starts
        ' acquisition; otherwise it stops it.
        If btnAquisision.Text = My.Resources.frmMainStrings.strStartAcquisition Then

            ' TrasmitSweepSettings returns silently if any sweep field is invalid, and acquisition
            ' still starts with whatever sweep settings the device already had.
            TrasmitSweepSettings()

            VC1xx.ClearMeasurementBuffer()
            btnStartSweep.Enabled = False
            AcquisitionMode = MeasuringMode.SINGLE_MEASUREMENT
            btnAquisision.Text = My.Resources.frmMainStrings.strStopAcquistion
            btnAquisision.BackColor = Color.Tomato
            lblDevicesMeasurement.ForeColor = Color.Red
            EnableVC1xxControls(False)

            ' The shaker is started before the timer, so the first tick polls a device that is
            ' already running.
            VC1xx.StartShaker()
            tGetData.Start()
        Else
            VC1xx.StopShaker()
            btnAquisision.Text = My.Resources.frmMainStrings.strStartAcquisition
            btnAquisision.BackColor = Color.LightGreen
            tGetData.Stop()
            AcquisitionMode = MeasuringMode.NONE
            btnStartSweep.Enabled = True
            EnableVC1xxControls(True)
            ' Image 2 is also the timer's off phase, and resetting bOnOff means the next run
            ' starts its blink from a known phase.
            pbDevicesMeasurement.Image = ilOnOff.Images(2)
            bOnOff = False
        End If
    End Sub
    ''' <summary>
    ''' Each tick polls VC1xx.GetData and then swaps the indicator between images 2 and 3, so a tick
    ''' interval t gives one full blink every 2t.
    ''' </summary>
    Private Sub tGetData_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tGetData.Tick
        VC1xx.GetData()
        If bOnOff = True Then
            bOnOff = False
            pbDevicesMeasurement.Image = ilOnOff.Images(2)
        Else
            bOnOff = True
            pbDevicesMeasurement.Image = ilOnOff.Images(3)
        End If
    End Sub
    Private Sub tpSweep_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Switches the X axis to linear only when Series(1) is empty; an existing result keeps its
        ' axis scale.
        If msccDevicesSweep.Series(1).Points.Count = 0 Then
            msccDevicesSweep.ChartAreas(0).AxisX.IsLogarithmic = False
        End If

        msccDevicesSweep.Visible = True
    End Sub
    Private Sub rbDevicesSweepLinear_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbDevicesSweepLinear.CheckedChanged
        ' CheckedChanged fires on both check and uncheck, so the guard acts only for the button
        ' that became checked. The label shows the step unit: Hz for linear, points per decade for
        ' geometric.
        If rbDevicesSweepLinear.Checked = True Then
            VC1xx.Increase = VC1xx.IncreaseSelector.LINEAR
            lblTemplatesPoints.Text = My.Resources.frmSettingsStrings.strIncrease & " [Hz]:"
        End If
    End Sub
    Private Sub rbDevicesSweepGeometric_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbDevicesSweepGeometric.CheckedChanged
        If rbDevicesSweepGeometric.Checked = True Then
            VC1xx.Increase = VC1xx.IncreaseSelector.GEOMETRIC
            lblTemplatesPoints.Text = My.Resources.frmSettingsStrings.strIncrease & " [P/dec]:"
        End If
    End Sub
    ''' <summary>
    ''' A field holding "-" counts as 0, meaning not set. Any other non-numeric text makes CInt
    ''' throw, so callers run CheckNumber first. The error on gbDevicesSweep is set only when empty
    ''' and cleared only when present, so the provider is touched only when its state changes.
    ''' </summary>
    Private Function ValidateSweepFrequencies(ByVal txtbox As TextBox) As Boolean
        Dim StartFrequency As Integer = 0
        Dim FlipFrequency As Integer = 0
        Dim StopFrequency As Integer = 0

        If txtDevicesSweepStartFrequency.Text <> "-" Then StartFrequency = CInt(txtDevicesSweepStartFrequency.Text)
        If txtDevicesSweepFlipFrequency.Text <> "-" Then FlipFrequency = CInt(txtDevicesSweepFlipFrequency.Text)
        If txtDevicesSweepStopFrequency.Text <> "-" Then StopFrequency = CInt(txtDevicesSweepStopFrequency.Text)

        ' With no field set, the result depends only on whether the sweep group is enabled:
        ' enabled means the data is missing, disabled means nothing needs checking.
        If StartFrequency = 0 And StopFrequency = 0 And FlipFrequency = 0 Then
            If gbDevicesSweep.Enabled = True Then
                If epMain.GetError(gbDevicesSweep) = "" Then
                    epMain.SetError(gbDevicesSweep, My.Resources.frmSettingsStrings.strSweepData)
                End If
                Return False
            Else
                If epMain.GetError(gbDevicesSweep) <> "" Then
                    epMain.SetError(gbDevicesSweep, "")
                End If
                Return True
            End If

        End If

        ' This check and the next two reject any case where exactly one of the three fields is
        ' missing.
        If StartFrequency = 0 And FlipFrequency <> 0 And StopFrequency <> 0 Then
            If epMain.GetError(gbDevicesSweep) = "" Then
                epMain.SetError(gbDevicesSweep, My.Resources.frmSettingsStrings.strSweepData)
            End If
            Return False
        End If

        If StartFrequency <> 0 And FlipFrequency = 0 And StopFrequency <> 0 Then
            If epMain.GetError(gbDevicesSweep) = "" Then
                epMain.SetError(gbDevicesSweep, My.Resources.frmSettingsStrings.strSweepData)
            End If
            Return False
        End If

        If StartFrequency <> 0 And FlipFrequency <> 0 And StopFrequency = 0 Then
            If epMain.GetError(gbDevicesSweep) = "" Then
                epMain.SetError(gbDevicesSweep, My.Resources.frmSettingsStrings.strSweepData)
            End If
            Return False
        End If

        ' Stop must be strictly above start: start 100 with stop 100 fails.
        If StopFrequency <= StartFrequency Then
            If epMain.GetError(gbDevicesSweep) = "" Then
                epMain.SetError(gbDevicesSweep, My.Resources.frmSettingsStrings.strSweepData)
            End If
            Return False
        End If

        ' The error is cleared here, and the start-versus-flip check below may set it again.
        If epMain.GetError(gbDevicesSweep) <> "" Then
            epMain.SetError(gbDevicesSweep, "")
        End If

        ' The result depends only on start being at most flip: start 20, flip 100, stop 1000
        ' passes, while start 200, flip 100, stop 1000 fails.
        If StartFrequency <= FlipFrequency Then
            If FlipFrequency <= StopFrequency Then
                If epMain.GetError(gbDevicesSweep) <> "" Then
                    epMain.SetError(gbDevicesSweep, "")
                End If
                Return True
            Else
                If epMain.GetError(gbDevicesSweep) <> "" Then
                    epMain.SetError(gbDevicesSweep, "")
                End If
                Return True
            End If
        Else
            If epMain.GetError(gbDevicesSweep) = "" Then
                epMain.SetError(gbDevicesSweep, My.Resources.frmSettingsStrings.strSweepData)
            End If
            Return False
        End If


    End Function
    Private Sub btnStartSweep_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStartSweep.Click
        ' The caption again marks the state. The start branch first switches to the devices tab so
        ' that any error marks are visible.
        If btnStartSweep.Text = My.Resources.frmMainStrings.strStartSweep Then

            If tcMain.SelectedTab.Name <> tpDevices.Name Then tcMain.SelectedTab = tpDevices

            Dim bOK As Boolean = True
            ' All three checks run, rather than stopping at the first failure, so each bad field
            ' gets its own mark.
            If CheckNumber(txtDevicesSweepStartFrequency, intMinFrequency, intMaxFrequency, True) = False Then bOK = False
            If CheckNumber(txtDevicesSweepFlipFrequency, intMinFrequency, intMaxFrequency, True) = False Then bOK = False
            If CheckNumber(txtDevicesSweepStopFrequency, intMinFrequency, intMaxFrequency, True) = False Then bOK = False
            If bOK = False Then Exit Sub

            If ValidateSweepFrequencies(txtDevicesSweepStartFrequency) = False Then Exit Sub

            If epMain.GetError(gbDevicesSweep) = "" Then
                ' bNewSweepSet records whether any parameter differed from the device. Only values
                ' that differ are written. Text is compared with CDbl and written with CInt.
                bNewSweepSet = False
                If CDbl(txtDevicesSweepStartFrequency.Text) <> VC1xx.Startfrequency Then
                    VC1xx.Startfrequency = CInt(txtDevicesSweepStartFrequency.Text)
                    bNewSweepSet = True
                End If

                If CDbl(txtDevicesSweepFlipFrequency.Text) <> VC1xx.Flipfrequency Then
                    VC1xx.Flipfrequency = CInt(txtDevicesSweepFlipFrequency.Text)
                    bNewSweepSet = True
                End If
                If CDbl(txtDevicesSweepStopFrequency.Text) <> VC1xx.Stopfrequency Then
                    VC1xx.Stopfrequency = CInt(txtDevicesSweepStopFrequency.Text)
                    bNewSweepSet = True
                End If
                If rbDevicesSweepGeometric.Checked = True Then
                    If VC1xx.Increase <> VC1xx.IncreaseSelector.GEOMETRIC Then
                        VC1xx.Increase = VC1xx.IncreaseSelector.GEOMETRIC
                        bNewSweepSet = True
                    End If
                Else
                    If VC1xx.Increase <> VC1xx.IncreaseSelector.LINEAR Then
                        VC1xx.Increase = VC1xx.IncreaseSelector.LINEAR
                        bNewSweepSet = True
                    End If
                End If
                ' The points combo index is compared with the enum's byte value, so the combo
                ' order must match PointsSelector.
                If cbxDevicesSweepPoints.SelectedIndex <> CByte(VC1xx.Sweeppoints) Then
                    VC1xx.Sweeppoints = CType(cbxDevicesSweepPoints.SelectedIndex, VC1xx.PointsSelector)
                    bNewSweepSet = True
                End If
                ' USB watching pauses for the whole sweep and restarts in the stop branch.
                ' Disabling acquisition keeps the two modes apart.
                tWatchUSB.Stop()
                btnAquisision.Enabled = False
                ' While frmNewSensor is visible, the sweep always counts as new, even with
                ' unchanged settings.
                If frmNewSensor.Visible = True Then bNewSweepSet = True

                ' When nothing changed, the current scale-chart check is saved so the stop branch
                ' can restore it.
                If bNewSweepSet = False Then bScaleChart = tsmiScaleChart.Checked

                Dim i As Integer = 0

                i = intReferencePoint

                intReferencePoint = i
                ' Resets the chart for fresh data: linear axis, cleared Series(1), hidden
                ' Series(0) and a zeroed point counter. The chart menu stays disabled while the
                ' sweep runs.
                msccDevicesSweep.ChartAreas(0).AxisX.IsLogarithmic = False
                msccDevicesSweep.Series(1).Points.Clear()
                msccDevicesSweep.Series(0).Enabled = False
                intSweepPoints = 0
                cmsCharts.Enabled = False

                btnStartSweep.Text = My.Resources.frmMainStrings.strStopSweep
                btnStartSweep.BackColor = Color.Tomato
                lblDevicesMeasurement.ForeColor = Color.Red
                AcquisitionMode = MeasuringMode.SWEEP
                lblDevicesMeasurement.Text = "Wait"
                EnableVC1xxControls(False)

                ' The sweep is started only after the mode is set and the controls are locked, and
                ' the polling timer starts after it.
                VC1xx.StartSweep()

                msccDevicesSweep.Visible = True
                tGetData.Start()

            End If

        Else

            ' The stop branch undoes the start branch step by step, then calls
            ' UpdateDeviceResponse, and restarts USB watching last.
            cmsCharts.Enabled = True

            btnStartSweep.Text = My.Resources.frmMainStrings.strStartSweep
            btnStartSweep.BackColor = Color.LightGreen
            btnAquisision.Enabled = True
            VC1xx.StopShaker()
            tGetData.Stop()
            AcquisitionMode = MeasuringMode.NONE
            lblDevicesMeasurement.Text = "Sweep stopped."
            EnableVC1xxControls(True)
            pbDevicesMeasurement.Image = ilOnOff.Images(2)
            bOnOff = False
            If bNewSweepSet = False Then
                ' Setting Checked can raise further events; any exception from the restore is
                ' swallowed so the stop still completes.
                Try
                    tsmiScaleChart.Checked = bScaleChart
                Catch ex As Exception

                End Try
            End If

            UpdateDeviceResponse()
            tWatchUSB.Start()
        End If
    End Sub

    ''' <summary>
    ''' Copies the sweep fields to the device the same way the sweep start does, but without change
    ''' tracking or any UI changes. Unlike the sweep start, it exits at the first failing
    ''' CheckNumber, so later fields are not checked or marked.
    ''' </summary>
    Private Sub TrasmitSweepSettings()

        If CheckNumber(txtDevicesSweepStartFrequency, intMinFrequency, intMaxFrequency, True) = False Then Exit Sub
        If CheckNumber(txtDevicesSweepFlipFrequency, intMinFrequency, intMaxFrequency, True) = False Then Exit Sub
        If CheckNumber(txtDevicesSweepStopFrequency, intMinFrequency, intMaxFrequency, True) = False Then Exit Sub

        If ValidateSweepFrequencies(txtDevicesSweepStartFrequency) = False Then Exit Sub
        If epMain.GetError(gbDevicesSweep) = "" Then
            If CDbl(txtDevicesSweepStartFrequency.Text) <> VC1xx.Startfrequency Then
                VC1xx.Startfrequency = CInt(txtDevicesSweepStartFrequency.Text)
            End If

            If CDbl(txtDevicesSweepFlipFrequency.Text) <> VC1xx.Flipfrequency Then
                VC1xx.Flipfrequency = CInt(txtDevicesSweepFlipFrequency.Text)
            End If
            If CDbl(txtDevicesSweepStopFrequency.Text) <> VC1xx.Stopfrequency Then
                VC1xx.Stopfrequency = CInt(txtDevicesSweepStopFrequency.Text)
            End If
            If rbDevicesSweepGeometric.Checked = True Then
                If VC1xx.Increase <> VC1xx.IncreaseSelector.GEOMETRIC Then

                    VC1xx.Increase = VC1xx.IncreaseSelector.GEOMETRIC

                End If
            Else
                If VC1xx.Increase <> VC1xx.IncreaseSelector.LINEAR Then

                    VC1xx.Increase = VC1xx.IncreaseSelector.LINEAR

                End If
            End If
            If cbxDevicesSweepPoints.SelectedIndex <> CByte(VC1xx.Sweeppoints) Then
                VC1xx.Sweeppoints = CType(cbxDevicesSweepPoints.SelectedIndex, VC1xx.PointsSelector)

            End If
        End If

    End Sub
    ''' <summary>
    ''' Resets the chart the same way the sweep start does and also unchecks scale-chart, but starts
    ''' nothing. It is Friend so other classes in the assembly can call it.
    ''' </summary>
    Friend Sub PrepareFixedFrequencySweep()
        If tcMain.SelectedTab.Name <> tpDevices.Name Then tcMain.SelectedTab = tpDevices
        Dim i As Integer = 0
        i = intReferencePoint
        tsmiScaleChart.Checked = False
        msccDevicesSweep.ChartAreas(0).AxisX.IsLogarithmic = False
        msccDevicesSweep.Series(1).Points.Clear()
        msccDevicesSweep.Series(0).Enabled = False
        cmsCharts.Enabled = False
    End Sub
    ''' <summary>
    ''' Locks or unlocks the six setting combos only; the N combo and the frequency trackbar are
    ''' left as they are.
    ''' </summary>
    Friend Sub EnableVC1xxControls(ByVal Enable As Boolean)
        cbxDevicesInput.Enabled = Enable
        cbxDevicesQuantity.Enabled = Enable
        cbxDevicesGain.Enabled = Enable
        cbxDevicesAccuracy.Enabled = Enable
        cbxDevicesUnit.Enabled = Enable
        cbxDevicesShakerAutostart.Enabled = Enable
    End Sub
    Private Sub btnSendFixedFreq_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendFixedFreq.Click
        ' Only controls whose name contains "txt" are read.
        For Each item As Control In gbDevicesFixedFrequencies.Controls
            If item.Name.Contains("txt") Then
                Dim txtbox As TextBox = CType(item, TextBox)
                Try
                    ' The array index comes from the name suffix: "txtDevicesF3" writes
                    ' FixedFrequencies(3). A bad suffix, non-numeric text or an out-of-range index
                    ' is swallowed, and that entry keeps its old value.
                    VC1xx.FixedFrequencies(CInt(txtbox.Name.Replace("txtDevicesF", ""))) = CInt(txtbox.Text)
                Catch ex As Exception

                End Try
            End If
        Next
        ' All entries are sent in a single call after the loop.
        VC1xx.SetFixedFrequencies()
    End Sub
    Private Sub tpSweep_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' PerformClick runs the full stop branch of the sweep button, so leaving the tab ends a
        ' running sweep cleanly.
        If btnStartSweep.Text = My.Resources.frmMainStrings.strStopSweep Then btnStartSweep.PerformClick()
        msccDevicesSweep.Visible = False
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShakerCalibration.Click
        ' Opens the shaker calibration form modally.
        frmShakerCalibration.ShowDialog()
    End Sub
    Private Sub tpDevices_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpDevices.Leave
        ' Stops a running sweep like tpSweep_Leave, but hides the chart only when it has no
        ' measured points, so a finished result stays visible.
        If btnStartSweep.Text = My.Resources.frmMainStrings.strStopSweep Then btnStartSweep.PerformClick()
        If msccDevicesSweep.Series(1).Points.Count = 0 Then
            msccDevicesSweep.Visible = False
        End If
    End Sub

#End Region
#End Region

#Region "Customers"

    Private Sub tpCustomers_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpCustomers.Enter
        ' Skips the reload while customer details are showing, so the fill does not replace the
        ' record on screen. bClosing is held True only for the duration of the fill.
        If gbCustomerDetails.Visible = True Then Exit Sub
        bClosing = True
        Me.Cursor = Cursors.WaitCursor
        bnCustomersAddNewItem.Enabled = True
        taCustomers.Fill(Me.VC1xxCDBDataSet.Customers)
        ' With an empty table, the details are disabled and any stale name error is cleared.
        If Me.VC1xxCDBDataSet.Customers.Rows.Count = 0 Then
            gbCustomerDetails.Enabled = False
            epMain.SetError(txtCustomersName, "")
        Else
            gbCustomerDetails.Enabled = True
        End If
        Me.Refresh()
        Me.Cursor = Cursors.Default
        bClosing = False
    End Sub
    Private Sub bnCustomersAddNewItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnCustomersAddNewItem.Click
        ' Adding stays disabled until a successful save or the next tab entry enables it again.
        bnCustomersAddNewItem.Enabled = False
        Try
            gbCustomerDetails.Enabled = True
            txtCustomersName.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bsNewRow_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles bsCustomers.ListChanged, bsSensortypes.ListChanged
        ' One handler serves both the customers and sensor-types binding sources and passes the
        ' original sender to ShowNewRow.
        ShowNewRow(sender, e)
    End Sub

    Private Sub bnCustomersDeleteItem_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnCustomersDeleteItem.EnabledChanged
        Try
            ' The delete button's enabled state drives the details group and the two toolbar
            ' buttons, so they are usable only when deleting is.
            gbCustomerDetails.Enabled = bnCustomersDeleteItem.Enabled
            tsbtnCustomersDelete.Enabled = bnCustomersDeleteItem.Enabled
            tsbtnCustomersAddNewSensor.Enabled = bnCustomersDeleteItem.Enabled
        Catch ex As Exception

        End Try
    End Sub
    Private Sub tsbtnCustomersSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnCustomersSave.Click
        Me.Cursor = Cursors.WaitCursor
        ' Only a name accepted by CheckCustomerName is saved. After the save the tree is rebuilt
        ' and adding is allowed again. A rejected name is selected so it can be retyped.
        If CheckCustomerName(txtCustomersName) = True Then
            CustomersUpdate()
            FillTreeView()
            bnCustomersAddNewItem.Enabled = True
        Else
            txtCustomersName.SelectAll()
        End If
        Refresh()
        Me.Cursor = Cursors.Default
    End Sub
#End Region

End Class
