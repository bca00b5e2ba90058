' Shows and saves the details of the selected sensor on the main form. When the user picks a
' different customer or template in the combo boxes, pending edits are saved through SensorUpdate,
' the tree is rebuilt with FillTreeView, and the binding position is restored. Flags that the
' handlers check decide whether a selection change counts as a user choice. Switching tabs in
' tcSensors goes through SensorDataUpdate, which refreshes the reference data, the trend chart or
' the frequency response. UpdateReferenceData reads the sensor, its sensortype limits and its
' latest measurements from the SQL Server CE database into text boxes, and CheckBorders colours
' each value against its setpoint and percentage tolerance.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Sensor RefCharacteristics"

    ''' <summary>
    ''' Work is done only when bChangeCustOfSensor is set, so selection changes caused by record
    ''' navigation or binding do not trigger a save. bClosing stops any work while the form shuts
    ''' down.
    ''' </summary>
    Private Sub cbxSensors_Customer_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbxSensors_Customer.SelectedIndexChanged
        If bClosing Then Exit Sub
        If Not bChangeCustOfSensor Then Exit Sub
        ' The position is saved because FillTreeView rebuilds the tree and can move bsSensors. It
        ' is restored on both the success path and the error path.
        Dim iPosition As Integer = bsSensors.Position
        Try
            ' SensorUpdate catches and shows its own save errors, so the Catch below only sees
            ' failures from FillTreeView or from restoring the position.
            SensorUpdate()
            ' The flag is cleared before the tree rebuild, so any selection change raised during
            ' FillTreeView returns early instead of saving again.
            bChangeCustOfSensor = False
            FillTreeView()
            bsSensors.Position = iPosition
        Catch ex As Exception
            ' The flag is cleared here too; otherwise the next selection change caused by binding
            ' would be taken as a user choice and saved.
            bChangeCustOfSensor = False
            bsSensors.Position = iPosition
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A mouse release on the combo box marks the next SelectedIndexChanged as a user choice, so
    ''' that handler saves and rebuilds the tree.
    ''' </summary>
    Private Sub cbxSensors_Templates_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles cbxSensors_Templates.MouseUp
        bChangeTempOfSensor = True
    End Sub

    Private Sub cbxSensors_Templates_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbxSensors_Templates.SelectedIndexChanged
        If bClosing Then Exit Sub
        ' The measurement button state is updated before the flag check, so it follows every
        ' selection change, including ones made by binding. SelectedIndex -1 means no template is
        ' chosen.
        If Me.cbxSensors_Templates.SelectedIndex = -1 Then
            Me.btnSensorsTemplateMeasurement.Enabled = False
        Else
            Me.btnSensorsTemplateMeasurement.Enabled = True
        End If
        ' From here on the handler mirrors the customer handler: save, clear the flag, rebuild the
        ' tree, restore the position.
        If Not bChangeTempOfSensor Then Exit Sub
        Dim iPosition As Integer = bsSensors.Position
        Try
            SensorUpdate()
            bChangeTempOfSensor = False
            FillTreeView()
            bsSensors.Position = iPosition
        Catch ex As Exception
            bChangeTempOfSensor = False
            bsSensors.Position = iPosition
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

#Region "Rebuild Tree"

    Private Sub tcSensors_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles tcSensors.SelectedIndexChanged
        ' The tab change passes True, so the frequency response tab is refreshed here. Callers
        ' that use the default False leave that tab as it is.
        SensorDataUpdate(True)
    End Sub

    Private Sub SensorDataUpdate(Optional WithResponse As Boolean = False)
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Select Case True runs the first case whose comparison is true. A selected tab other
            ' than these three does nothing.
            Select Case True
                Case (tcSensors.SelectedTab.Name = tpSensorsDetails.Name)
                    UpdateReferenceData()

                Case (tcSensors.SelectedTab.Name = tpSensorsTrendChart.Name)
                    UpdateTrendChart()

                Case (tcSensors.SelectedTab.Name = tpSensorsFrequencyResponse.Name)
                    If WithResponse Then UpdateSensorResponse()

            End Select
        Finally
            ' Finally restores the cursor even when one of the update methods throws.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Validate and EndEdit push pending control edits into the dataset. Without them, the adapters
    ''' would not see those edits. Any save error is shown to the user in a message.
    ''' </summary>
    Friend Sub SensorUpdate()
        ' Update Database
        ValidateFocused(Me)
        Me.bsSensors.EndEdit()
        Me.bsSensors_FrequencyResponses.EndEdit()
        Me.bsSensortypesFrequencyResponses.EndEdit()
        Me.bsSensors_Measurements.EndEdit()
        Try
            ' Each adapter saves its table's changed rows before UpdateAll runs. The first failing
            ' call skips the rest, and its message is shown instead of being thrown to the caller.
            Me.taSensors.Update(Me.VC1xxCDBDataSet.Sensors)
            Me.taFrequencyResponses.Update(Me.VC1xxCDBDataSet.FrequencyResponses)
            Me.taMeasurements.Update(Me.VC1xxCDBDataSet.Measurements)
            Me.taCalibrationSets.Update(Me.VC1xxCDBDataSet.CalibrationSet)
            Me.TableAdapterManager.UpdateAll(Me.VC1xxCDBDataSet)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Friend Sub UpdateReferenceData()
        ' An empty sensor number clears the displayed values and returns before any database
        ' connection is opened.
        If txtSensorsNo.Text = "" Then
            txtSensorsAxis.Text = ""
            txtSensorsSensortype.Text = ""
            txtSensorsAxis.Text = ""
            txtSensorsLastOP.Text = ""
            txtSensorsRefSensA.Text = ""
            txtSensorsRefSensB.Text = ""
            Exit Sub
        End If
        ' One connection and one command are reused for every query below. Parameters are cleared
        ' before each reuse, so the same parameter name can be added again.
        Dim cnn1 As New SqlServerCe.SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Dim rsSensor As SqlServerCe.SqlCeResultSet
        Dim rsSensortype As SqlServerCe.SqlCeResultSet
        Dim cmd1 As New SqlServerCe.SqlCeCommand

        ' Each sensortype field that is NULL becomes -1, which CheckBorders and the frequency
        ' checks below read as "not set". If no sensortype row is found or reading it fails, these
        ' keep their -1 defaults.
        Dim decOPSetPoint As Decimal = -1
        Dim decRSASetPoint As Decimal = -1
        Dim decRSBSetPoint As Decimal = -1
        Dim iClassID As Integer = -1
        Dim iOPTolerance As Integer = -1
        Dim iRSATolerance As Integer = -1
        Dim iRSBTolerance As Integer = -1
        Dim iRSAFrequency As Integer = -1
        Dim iRSBFrequency As Integer = -1

        Try
            cmd1.Connection = cnn1
            cnn1.Open()

            cmd1.CommandText = "SELECT * FROM Sensors WHERE No = @SensorNo"
            cmd1.Parameters.AddWithValue("@SensorNo", txtSensorsNo.Text)
            rsSensor = cmd1.ExecuteResultSet(SqlServerCe.ResultSetOptions.Scrollable)
            ' ReadFirst returns False when no sensor has this number. The fields are cleared, and
            ' Finally still closes the connection.
            If Not rsSensor.ReadFirst() Then
                txtSensorsAxis.Text = ""
                txtSensorsSensortype.Text = ""
                txtSensorsLastOP.Text = ""
                txtSensorsRefSensA.Text = ""
                txtSensorsRefSensB.Text = ""
                Exit Sub
            End If

            ' The inner Try means a failed sensortype read does not stop the axis and measurement
            ' display. The name then shows "?", and the limits keep whatever values were read
            ' before the failure, or -1.
            Try
                cmd1.Parameters.Clear()
                cmd1.CommandText = "SELECT * FROM Sensortypes WHERE No = " & rsSensor.Item("SensortypeID")
                rsSensortype = cmd1.ExecuteResultSet(SqlServerCe.ResultSetOptions.Scrollable)
                If rsSensortype.HasRows Then
                    rsSensortype.ReadFirst()
                    txtSensorsSensortype.Text = rsSensortype.Item("Name")

                    ' Each field follows the same pattern: a NULL column becomes -1, otherwise the
                    ' value is converted. For example, a NULL OPTolerance makes CheckBorders skip
                    ' the colouring.
                    If Not DBNull.Value.Equals(rsSensortype.Item("ClassID")) Then
                        iClassID = CInt(rsSensortype.Item("ClassID"))
                    Else
                        iClassID = -1
                    End If

                    If Not DBNull.Value.Equals(rsSensortype.Item("OperationPoint")) Then
                        decOPSetPoint = CDec(rsSensortype.Item("OperationPoint"))
                    Else
                        decOPSetPoint = -1
                    End If

                    If Not DBNull.Value.Equals(rsSensortype.Item("OPTolerance")) Then
                        iOPTolerance = CInt(rsSensortype.Item("OPTolerance"))
                    Else
                        iOPTolerance = -1
                    End If

                    If Not DBNull.Value.Equals(rsSensortype.Item("ReferenceFrequencyA")) Then
                        iRSAFrequency = CInt(rsSensortype.Item("ReferenceFrequencyA"))
                    Else
                        iRSAFrequency = -1
                    End If

                    If Not DBNull.Value.Equals(rsSensortype.Item("ReferenceFrequencyB")) Then
                        iRSBFrequency = CInt(rsSensortype.Item("ReferenceFrequencyB"))
                    Else
                        iRSBFrequency = -1
                    End If

                    If Not DBNull.Value.Equals(rsSensortype.Item("RSATolerance")) Then
                        iRSATolerance = CInt(rsSensortype.Item("RSATolerance"))
                    Else
                        iRSATolerance = -1
                    End If

                    If Not DBNull.Value.Equals(rsSensortype.Item("RSBTolerance")) Then
                        iRSBTolerance = CInt(rsSensortype.Item("RSBTolerance"))
                    Else
                        iRSBTolerance = -1
                    End If

                    If Not DBNull.Value.Equals(rsSensortype.Item("ReferenceSensitivityA")) Then
                        decRSASetPoint = CDec(rsSensortype.Item("ReferenceSensitivityA"))
                    Else
                        decRSASetPoint = -1
                    End If

                    If Not DBNull.Value.Equals(rsSensortype.Item("ReferenceSensitivityB")) Then
                        decRSBSetPoint = CDec(rsSensortype.Item("ReferenceSensitivityB"))
                    Else
                        decRSBSetPoint = -1
                    End If

                Else
                    txtSensorsSensortype.Text = "?"
                End If
                rsSensortype.Close()
            Catch ex As Exception
                txtSensorsSensortype.Text = "?"
            End Try

            ' AxisID values 0, 1 and 2 show as X, Y and Z; any other value shows "-".
            Select Case rsSensor.Item("AxisID")
                Case 0 : txtSensorsAxis.Text = "X"
                Case 1 : txtSensorsAxis.Text = "Y"
                Case 2 : txtSensorsAxis.Text = "Z"
                Case Else : txtSensorsAxis.Text = "-"
            End Select

            rsSensor.Close()

            'Load last determined OP
            cmd1.Parameters.Clear()
            ' Type 0 measurements are sorted by ascending Date and read with ReadLast, so the row
            ' with the latest date is displayed.
            cmd1.CommandText = "SELECT * FROM Measurements WHERE MeasuringTypeID = 0 AND SensorID = @SensorNo ORDER BY Date"
            cmd1.Parameters.AddWithValue("@SensorNo", txtSensorsNo.Text)
            rsSensor = cmd1.ExecuteResultSet(SqlServerCe.ResultSetOptions.Scrollable)
            If rsSensor.HasRows Then
                rsSensor.ReadLast()
                ' ClassID 1 only changes the label caption; the value text is built the same way
                ' in both branches.
                If iClassID = 1 Then
                    lblSensorsLastOP.Text = My.Resources.strCapacitypC
                    ' The value is formatted to two decimals before the unit, so 12.345 with unit
                    ' pC gives "12.35 pC". CheckBorders later parses the part before the first
                    ' space.
                    txtSensorsLastOP.Text = Format(rsSensor.Item("Measurement"), "0.00") & " " & rsSensor.Item("Unit")
                Else
                    lblSensorsLastOP.Text = My.Resources.strOP & ":"
                    txtSensorsLastOP.Text = Format(rsSensor.Item("Measurement"), "0.00") & " " & rsSensor.Item("Unit")
                End If

                lblSensorsLastOPDate.Text = Format(rsSensor.Item("Date"), "dd.MM.yyyy")

            Else
                lblSensorsLastOP.Text = My.Resources.strOP & ":"
                txtSensorsLastOP.Text = "-"
                lblSensorsLastOPDate.Text = ""
            End If
            rsSensor.Close()

            ' This is called even when the text is "-"; CheckBorders then resets the colour and
            ' tooltip itself.
            CheckBorders(txtSensorsLastOP, decOPSetPoint, iOPTolerance)

            'Load last REF SENS A measurement
            If iRSAFrequency = -1 Then
                txtSensorsRefSensA.Text = "-"
                lblSensorsLastREF1Date.Text = ""
                txtSensorsRefSensA.BackColor = System.Windows.Forms.Control.DefaultBackColor
                lblSensorsRefSensA.Text = "1. " & My.Resources.strReference & " " & My.Resources.strSensitivity & ":"
            Else
                cmd1.Parameters.Clear()
                ' Only type 1 measurements at the sensortype's reference frequency count, and the
                ' latest by date is shown with three decimals.
                cmd1.CommandText = "SELECT * FROM Measurements WHERE MeasuringTypeID = 1 AND SensorID = @SensorNo AND Frequency = " & CStr(iRSAFrequency) & " ORDER BY Date"
                cmd1.Parameters.AddWithValue("@SensorNo", txtSensorsNo.Text)
                rsSensor = cmd1.ExecuteResultSet(SqlServerCe.ResultSetOptions.Scrollable)
                If rsSensor.HasRows Then
                    rsSensor.ReadLast()
                    ' The label shows the stored frequency; a row at 160 Hz gives "(@ 160 Hz):"
                    ' after the caption.
                    lblSensorsRefSensA.Text = "1. " & My.Resources.strReference & " " & My.Resources.strSensitivity & " (@ " & rsSensor.Item("Frequency") & " Hz):"
                    txtSensorsRefSensA.Text = Format(rsSensor.Item("Measurement"), "0.000") & " " & rsSensor.Item("Unit")
                    lblSensorsLastREF1Date.Text = Format(rsSensor.Item("Date"), "dd.MM.yyyy")

                    CheckBorders(txtSensorsRefSensA, decRSASetPoint, iRSATolerance)
                Else
                    txtSensorsRefSensA.Text = "-"
                    lblSensorsLastREF1Date.Text = ""
                    txtSensorsRefSensA.BackColor = System.Windows.Forms.Control.DefaultBackColor
                    lblSensorsRefSensA.Text = "1. " & My.Resources.strReference & " " & My.Resources.strSensitivity & ":"
                End If
            End If
            rsSensor.Close()

            'Load last REF SENS B measurement
            If iRSBFrequency = -1 Then
                txtSensorsRefSensB.Text = "-"
                lblSensorsLastREF2Date.Text = ""
                txtSensorsRefSensB.BackColor = System.Windows.Forms.Control.DefaultBackColor
                lblSensorsRefSensB.Text = "2. " & My.Resources.strReference & " " & My.Resources.strSensitivity & ":"
            Else
                cmd1.Parameters.Clear()
                cmd1.CommandText = "SELECT * FROM Measurements WHERE MeasuringTypeID = 1 AND SensorID = @SensorNo AND Frequency = " & CStr(iRSBFrequency) & " ORDER BY Date"
                cmd1.Parameters.AddWithValue("@SensorNo", txtSensorsNo.Text)
                rsSensor = cmd1.ExecuteResultSet(SqlServerCe.ResultSetOptions.Scrollable)
                If rsSensor.HasRows Then
                    rsSensor.ReadLast()
                    lblSensorsRefSensB.Text = "2. " & My.Resources.strReference & " " & My.Resources.strSensitivity & " (@ " & rsSensor.Item("Frequency") & " Hz):"
                    txtSensorsRefSensB.Text = Format(rsSensor.Item("Measurement"), "0.000") & " " & rsSensor.Item("Unit")
                    lblSensorsLastREF2Date.Text = Format(rsSensor.Item("Date"), "dd.MM.yyyy")

                    CheckBorders(txtSensorsRefSensB, decRSBSetPoint, iRSBTolerance)
                Else
                    txtSensorsRefSensB.Text = "-"
                    lblSensorsLastREF2Date.Text = ""
                    txtSensorsRefSensB.BackColor = System.Windows.Forms.Control.DefaultBackColor
                    lblSensorsRefSensB.Text = "2. " & My.Resources.strReference & " " & My.Resources.strSensitivity & ":"
                End If
            End If
            rsSensor.Close()

        Finally
            ' Finally runs on every exit, including the early Exit Sub when the sensor is not
            ' found. It closes the result sets, the command and the connection.
            If rsSensortype IsNot Nothing Then
                rsSensortype.Close()
            End If
            If rsSensor IsNot Nothing Then
                rsSensor.Close()
            End If
            If cmd1 IsNot Nothing Then
                cmd1.Dispose()
            End If
            cnn1.Close()
            cnn1.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Colours a text box light green when its number lies within Setpoint plus or minus Tolerance
    ''' percent, and orange-red with a tooltip when it lies outside. A "-" text, or a negative
    ''' setpoint or tolerance (the -1 "not set" marker), resets the box to the default colour with
    ''' no tooltip.
    ''' </summary>
    Private Sub CheckBorders(ByVal txtbox As TextBox, ByVal Setpoint As Decimal, ByVal Tolerance As Integer)
        If txtbox.Text = "-" Then
            txtbox.BackColor = System.Windows.Forms.Control.DefaultBackColor
            ttMain.SetToolTip(txtbox, "")
            Exit Sub
        End If

        If Setpoint < 0 Then
            txtbox.BackColor = System.Windows.Forms.Control.DefaultBackColor
            ttMain.SetToolTip(txtbox, "")
            Exit Sub
        End If

        If Tolerance < 0 Then
            txtbox.BackColor = System.Windows.Forms.Control.DefaultBackColor
            ttMain.SetToolTip(txtbox, "")
            Exit Sub
        End If

        ' The number is taken from the text before the first space. If parsing fails, LastOP stays
        ' 0 and is compared as zero, which is below the band for any positive setpoint.
        Dim LastOP As Decimal = 0
        Dim LastOPstr() As String
        Try
            LastOPstr = txtbox.Text.Split(" "c)
            LastOP = CDec(LastOPstr(0))
        Catch ex As Exception

        End Try
        ' The band bounds are inclusive. For setpoint 100 and tolerance 5 the band is 95 to 105:
        ' "105.00 mV" is green and "105.01 mV" is orange-red.
        If LastOP > (Setpoint + (Setpoint * Tolerance / 100)) Then
            txtbox.BackColor = System.Drawing.Color.OrangeRed
            ttMain.SetToolTip(txtbox, My.Resources.frmMainStrings.strValueExceededLimits)
            Exit Sub
        End If

        ' With setpoint 0 the band shrinks to exactly 0, so only a value of 0 passes.
        If LastOP < (Setpoint - (Setpoint * Tolerance / 100)) Then
            txtbox.BackColor = System.Drawing.Color.OrangeRed
            ttMain.SetToolTip(txtbox, My.Resources.frmMainStrings.strValueExceededLimits)
            Exit Sub
        End If

        ttMain.SetToolTip(txtbox, "")
        txtbox.BackColor = System.Drawing.Color.LightGreen
    End Sub

#End Region

End Class
