' Saves a finished sensor calibration into a SQL Server Compact database when OK is clicked, after
' checking that each requested measurement passed or that the user chose to store it anyway. The
' handler looks up the user and device row numbers, inserts one CalibrationSet row, reads that
' row's number back and stores it on the sensor. It then inserts bias, reference, sweep and
' fixed-frequency rows that all point at that set. One command object is reused for every
' statement, so its parameters build up as it goes: @Date, @Description and @Title are added once
' and then shared by every insert. Afterwards the handler enables the chart menu, stores the
' comment checkbox states, resets the form and, if the sweep panel is still active, saves the
' chart options. LoadSweepSettings and SaveSweepSettings copy those chart options between the form
' controls and My.Settings, and each one reverses the other.
Imports System.Data.SqlServerCe
Imports VC1xxCDB.frmMain
Imports VC1xxCDB.VC1xx

Partial Public Class frmNewSensor
    Inherits System.Windows.Forms.Form

#Region "Declarations (General)"

#Region "Private variables"

    ' Bias

    ' Reference Frequcency 1

    ' Referenfe Frequency 2

#End Region

#End Region


    ''' <summary>
    ''' A measurement counts as failed only if it was requested, meaning its b flag is set (and, for
    ''' a reference point, its frequency is not zero), and its OK flag is false. Abort closes the
    ''' form and Retry returns without writing anything. Ignore writes failed values only if the
    ''' user then confirms with Yes.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

#Region "Check for correct measurement"
        ' bError decides whether the user is asked at all. bForceSaving is read later by every
        ' bias and reference write condition.
        Dim bError As Boolean = False
        Dim bForceSaving As Boolean = False

        If bBIAS Then
            If Not bBIAS_OK Then
                bError = True
            End If
        End If

        If bReferencePoints Then
            ' A reference frequency of 0 means that point was not measured, so its OK flag is not
            ' checked.
            If Not intRF1 = 0 Then
                If Not bRef1_OK Then
                    bError = True
                End If
            End If

            If Not intRF2 = 0 Then
                If Not bRef2_Ok Then
                    bError = True
                End If
            End If
        End If

        If bError Then
            Select Case MessageBox.Show(My.Resources.strInvalidValuesDetected, _
                                        My.Application.Info.AssemblyName, _
                                        MessageBoxButtons.AbortRetryIgnore)
                Case DialogResult.Abort
                    Me.Close()
                    Exit Sub

                Case DialogResult.Retry
                    'Nothing to do
                    Exit Sub

                ' If the user picks Ignore and then No, bForceSaving stays False but the method
                ' does not exit. The calibration set is still created, and only the measurements
                ' whose OK flag is true are written.
                Case DialogResult.Ignore
                    If MessageBox.Show(My.Resources.strStoreAnyway, _
                                       My.Application.Info.AssemblyName, _
                                       MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        bForceSaving = True
                    End If

            End Select

        End If
#End Region

        ' The connection is created outside the Try, so the Finally below can always close and
        ' dispose it, even if opening or a query throws.
        Dim SensorSQLConnection As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Dim SensorSQLReader As SqlCeResultSet = Nothing

        Try
        Using SensorSQLCommand As New SqlCeCommand
            SensorSQLCommand.Connection = SensorSQLConnection

            SensorSQLConnection.Open()

            Dim dtDateTime As DateTime
            Dim intLastCalibrSetID As Integer
            Dim strTitle As String
            Dim strMeasurement As String
            Dim strMeasurementDev As String
            Dim strSensorAxis As String
            Dim strDescriprion As String

            ' These stay as the text NULL when no matching row is found. Because they are joined
            ' straight into the insert text, the column then gets an SQL NULL; for example, with
            ' no user match the inserted values read "..., NULL, <deviceNo>)".
            Dim strUserID As String = "NULL"
            Dim strDeviceID As String = "NULL"

            SensorSQLCommand.CommandText = "SELECT * FROM Users WHERE Name = @UserName"
            ' Using String.Empty keeps the parameter value from being Nothing when no user name is
            ' set. In that case the lookup simply finds no row.
            SensorSQLCommand.Parameters.AddWithValue("@UserName", If(frmMain.strUser, String.Empty))

            ' A scrollable result set is needed so that ReadFirst can be called. HasRows is
            ' checked first, so an empty result leaves the NULL default in place.
            SensorSQLReader = SensorSQLCommand.ExecuteResultSet(ResultSetOptions.Scrollable)

            If SensorSQLReader.HasRows Then
                SensorSQLReader.ReadFirst()
                ' The row number is kept as a string because it is only ever joined into later SQL
                ' text.
                strUserID = SensorSQLReader("No")
            End If
            SensorSQLReader.Close()

            ' The Parameters collection is never cleared, so @UserName stays on the command for
            ' every later statement. Each new name added with AddWithValue must therefore be
            ' unique.
            SensorSQLCommand.CommandText = "SELECT * FROM Devices WHERE SerialNumber = @SerialNo"
            SensorSQLCommand.Parameters.AddWithValue("@SerialNo", If(VC1xx.strActivDeviceSerNo, String.Empty))
            SensorSQLReader = SensorSQLCommand.ExecuteResultSet(ResultSetOptions.Scrollable)
            If SensorSQLReader.HasRows Then
                SensorSQLReader.ReadFirst()
                strDeviceID = SensorSQLReader("No")
            End If
            SensorSQLReader.Close()

            dtDateTime = Now

            ' Adding @Date once gives the calibration set, every measurement and every frequency
            ' response the same timestamp.
            SensorSQLCommand.Parameters.Add("@Date", dtDateTime)

            ' The sensor number, the calibration temperature setting and the two IDs are placed
            ' into the text as they are. Only the date goes in as a parameter.
            SensorSQLCommand.CommandText = "INSERT INTO CalibrationSet (Date, SensorID, Temperature, " & _
                                               "UserID, DeviceID) VALUES (@Date, " & _
                                               intSensorNo & "," & _
                                               My.Settings.CalibrationTemperature & _
                                               "," & strUserID & _
                                               "," & strDeviceID & _
                                               ")"
            ' ExecuteResultSet is used here to run an insert; the returned set is not kept.
            SensorSQLCommand.ExecuteResultSet(ResultSetOptions.Updatable)

            ' Sorting descending and reading the first row gives the highest No for this sensor,
            ' taken as the set just inserted. If no row is found, intLastCalibrSetID stays 0 and 0
            ' is written as the set link below.
            SensorSQLCommand.CommandText = "SELECT * FROM CalibrationSet WHERE SensorID = " & intSensorNo & _
                                                " ORDER BY No DESC"
            SensorSQLReader = SensorSQLCommand.ExecuteResultSet(ResultSetOptions.Scrollable)
            intLastCalibrSetID = 0
            If SensorSQLReader.HasRows Then
                SensorSQLReader.ReadFirst()
                intLastCalibrSetID = SensorSQLReader("No")
            End If
            SensorSQLReader.Close()

            'Update Sensors Table   
            SensorSQLCommand.CommandText = "UPDATE Sensors SET LastCalibrationSetID = " & _
                                                intLastCalibrSetID & _
                                                " WHERE No = " & intSensorNo
            ' This points the sensor at its newest calibration set, so the set must be inserted
            ' and read back before this step.
            SensorSQLCommand.ExecuteResultSet(ResultSetOptions.Updatable)

            If chbxSensorComment.Checked Then
                ' The sensor's Comment is overwritten with the text from txtMeasurementComment. It
                ' goes in as a parameter, so quotes in it need no escaping.
                SensorSQLCommand.CommandText = "UPDATE Sensors SET Comment = @SensorComment WHERE No = " & intSensorNo
                SensorSQLCommand.Parameters.AddWithValue("@SensorComment", txtMeasurementComment.Text)
                SensorSQLCommand.ExecuteResultSet(ResultSetOptions.Updatable)
            End If

            strMeasurement = ""
            strTitle = ""
            strMeasurementDev = ""
            strSensorAxis = ""
            ' The axis letter is used only in the frequency-response titles. 0→X, 1→Y, 2→Z, and
            ' any other value also gives Z.
            Select Case bySensoraxis
                Case 0
                    strSensorAxis = "X"

                Case 1
                    strSensorAxis = "Y"

                Case 2
                    strSensorAxis = "Z"

                Case Else
                    strSensorAxis = "Z"

            End Select

            strDescriprion = ""
            If chbxMeasurementComment.Checked Then
                strDescriprion = txtMeasurementComment.Text
            End If
            ' The description is empty unless the measurement-comment box is checked. Every
            ' measurement insert below shares it through @Description.
            SensorSQLCommand.Parameters.AddWithValue("@Description", strDescriprion)
            ' @Title is added here with an empty value so that the sweep and fixed blocks can just
            ' set its Value. Adding it a second time would create a duplicate parameter name.
            SensorSQLCommand.Parameters.AddWithValue("@Title", "")

            ' Writing Bias to database
            If bBIAS AndAlso (bBIAS_OK Or bForceSaving) Then

                ' The comma is replaced so the number reads as an SQL decimal under a comma
                ' culture; for example, a bias of 0,512 becomes the literal 0.512. The deviation
                ' goes through the same step.
                strMeasurement = decBias.ToString.Replace(",", ".")
                strMeasurementDev = decBiasDev.ToString.Replace(",", ".")

                ' Bias rows use MeasuringTypeID 0 and have no mode or frequency columns. The unit
                ' text in strBias is wrapped in single quotes as a string literal.
                SensorSQLCommand.CommandText = "INSERT INTO Measurements " & _
                                               "(SensorID, Date, MeasuringTypeID, Measurement, Unit, " & _
                                               "Temperature, DeviceID, " & _
                                               "UserID, Demo, " & _
                                               "CalibrationSetID, " & _
                                               "Deviation, Comment) VALUES (" & _
                                                intSensorNo & ", @Date, 0, " & _
                                                strMeasurement & ", '" & _
                                                strBias & "', " & _
                                                My.Settings.CalibrationTemperature & ", " & _
                                                strDeviceID & ", " & _
                                                strUserID & ", " & _
                                                "0, " & intLastCalibrSetID & _
                                                ", " & strMeasurementDev & _
                                                ", @Description)"
                SensorSQLCommand.ExecuteResultSet(ResultSetOptions.None)

            End If

            ' Writing Ref1 to database
            If bReferencePoints AndAlso Not (intRF1 = 0) AndAlso (bRef1_OK Or bForceSaving) Then

                ' This condition follows the validation above: the point must be requested, have a
                ' non-zero frequency, and be OK unless saving is forced.
                strMeasurement = decRef1.ToString.Replace(",", ".")
                strMeasurementDev = decRef1Dev.ToString.Replace(",", ".")

                ' Reference rows use MeasuringTypeID 1 and also store the measuring mode and the
                ' reference frequency.
                SensorSQLCommand.CommandText = "INSERT INTO Measurements " & _
                                               "(SensorID, Date, MeasuringTypeID, MeasuringModeID,  " & _
                                               "Frequency, Measurement, Unit, " & _
                                               "Temperature, DeviceID, " & _
                                               "UserID, Demo, " & _
                                               "CalibrationSetID, " & _
                                               "Deviation, Comment) VALUES (" & _
                                                intSensorNo & ", @Date, 1, " & _
                                                byMode & ", " & _
                                                intRF1 & ", " & _
                                                strMeasurement & ", '" & _
                                                strRef1 & "', " & _
                                                My.Settings.CalibrationTemperature & ", " & _
                                                strDeviceID & ", " & _
                                                strUserID & ", " & _
                                                "0, " & intLastCalibrSetID & _
                                                ", " & strMeasurementDev & _
                                                ", @Description)"

                SensorSQLCommand.ExecuteResultSet(ResultSetOptions.None)

            End If
            ' Writing Ref2 to database
            If bReferencePoints AndAlso Not (intRF2 = 0) AndAlso (bRef2_Ok Or bForceSaving) Then

                ' Ref2 is written under the same rules as Ref1, using its own frequency, values
                ' and unit.
                strMeasurement = decRef2.ToString.Replace(",", ".")
                strMeasurementDev = decRef2Dev.ToString.Replace(",", ".")

                SensorSQLCommand.CommandText = "INSERT INTO Measurements " & _
                                               "(SensorID, Date, MeasuringTypeID, MeasuringModeID,  " & _
                                               "Frequency, Measurement, Unit, " & _
                                               "Temperature, DeviceID, " & _
                                               "UserID, Demo, " & _
                                               "CalibrationSetID, " & _
                                               "Deviation, Comment) VALUES (" & _
                                                intSensorNo & ", @Date, 1, " & _
                                                byMode & ", " & _
                                                intRF2 & ", " & _
                                                strMeasurement & ", '" & _
                                                strRef2 & "', " & _
                                                My.Settings.CalibrationTemperature & ", " & _
                                                strDeviceID & ", " & _
                                                strUserID & ", " & _
                                                "0,  " & intLastCalibrSetID & _
                                                ", " & strMeasurementDev & _
                                                ", @Description)"

                SensorSQLCommand.ExecuteResultSet(ResultSetOptions.None)

            End If

            ' Sweep 
            If bSweep Then

                ' The title has the form "<type> #<serial> (<dd.MM.yyyy>, Sweep @ <axis>)", built
                ' from the shared timestamp. It becomes the Comment of the new frequency response.
                strTitle = strSensortype & " #" & strSerialnumber & " (" & _
                                      Format(dtDateTime, "dd.MM.yyyy") & _
                                      ", Sweep @ " & strSensorAxis & ")"
                ' Setting Value on the existing parameter avoids adding a second @Title.
                SensorSQLCommand.Parameters("@Title").Value = strTitle

                SensorSQLCommand.CommandText = "INSERT INTO FrequencyResponses (Date, SensorID, " & _
                                               "SensortypeID, Comment, Demo) " & _
                                              "VALUES (@Date, " & intSensorNo & ", " & _
                                              intSensortype & ", " & _
                                              "@Title, 0)"

                SensorSQLCommand.ExecuteResultSet(ResultSetOptions.None)

                ' The newest FrequencyResponses number for this sensor is read back the same way
                ' as the calibration set number, and the sweep points are linked to it.
                SensorSQLCommand.CommandText = "SELECT No FROM FrequencyResponses WHERE SensorID = " & intSensorNo & " ORDER BY No DESC"

                SensorSQLReader = SensorSQLCommand.ExecuteResultSet(ResultSetOptions.Scrollable)
                SensorSQLReader.ReadFirst()
                Dim intLastID As Integer = SensorSQLReader(0)
                SensorSQLReader.Close()

                ' Write Data
                For i As Integer = 0 To VC1xx.SweepFrequencies.Count - 1
                    ' The loop count comes from SweepFrequencies but also indexes
                    ' SweepSensitivities, so that list must hold at least as many entries. Sweep
                    ' rows use MeasuringTypeID 2 and store no deviation.
                    strMeasurement = VC1xx.SweepSensitivities(i).ToString.Replace(",", ".")

                    SensorSQLCommand.CommandText = "INSERT INTO Measurements " & _
                                                   "(SensorID, Date, FrequencyResponseID, MeasuringTypeID, " & _
                                                   "MeasuringModeID, Frequency, Measurement, Unit, " & _
                                                   "Temperature, DeviceID, " & _
                                                   "UserID, Demo, " & _
                                                   "CalibrationSetID, " & _
                                                   "Comment) VALUES (" & _
                                                   intSensorNo & ", @Date, " & _
                                                   intLastID & ", 2, " & _
                                                   byMode & ", " & _
                                                   VC1xx.SweepFrequencies(i) & ", " & _
                                                   strMeasurement & ", '" & _
                                                   strSweep & "', " & _
                                                   My.Settings.CalibrationTemperature & ", " & _
                                                   strDeviceID & ", " & _
                                                   strUserID & ", " & _
                                                   "0,  " & intLastCalibrSetID & _
                                                   ", @Description)"

                    SensorSQLCommand.ExecuteResultSet(ResultSetOptions.None)


                Next

            End If

            'Fixed Frequencies
            If bFixed Then

                ' Built like the sweep title, but with the localized fixed-frequency label in
                ' place of "Sweep".
                strTitle = strSensortype & " #" & strSerialnumber & " (" & _
                                      Format(dtDateTime, "dd.MM.yyyy") & _
                                      ", " & My.Resources.strFixedFrequencySweep & " @ " & strSensorAxis & ")"
                SensorSQLCommand.Parameters("@Title").Value = strTitle

                SensorSQLCommand.CommandText = "INSERT INTO FrequencyResponses (Date, SensorID, " & _
                                               "SensortypeID, Comment, Demo) " & _
                                              "VALUES (@Date, " & intSensorNo & ", " & _
                                              intSensortype & ", " & _
                                              "@Title, 0)"

                SensorSQLCommand.ExecuteResultSet(ResultSetOptions.None)

                SensorSQLCommand.CommandText = "SELECT No FROM FrequencyResponses WHERE SensorID = " & intSensorNo & " ORDER BY No DESC"

                SensorSQLReader = SensorSQLCommand.ExecuteResultSet(ResultSetOptions.Scrollable)
                SensorSQLReader.ReadFirst()
                ' Each sweep and fixed block declares its own intLastID, so the fixed points link
                ' only to the response inserted just above.
                Dim intLastID As Integer = SensorSQLReader(0)
                SensorSQLReader.Close()

                ' Write Data
                For i As Integer = 0 To MeasuredFixedFrequencies.Count - 1
                    ' MeasuredFixedFrequencies sets the count. FixedSensitivities and
                    ' FixedSensDeviation are indexed with the same i and must be at least as long.
                    ' Fixed rows use MeasuringTypeID 3 and do store a deviation.
                    strMeasurement = FixedSensitivities(i).ToString.Replace(",", ".")
                    strMeasurementDev = FixedSensDeviation(i).ToString.Replace(",", ".")

                    SensorSQLCommand.CommandText = "INSERT INTO Measurements " & _
                                                   "(SensorID, Date, FrequencyResponseID, MeasuringTypeID, " & _
                                                   "MeasuringModeID, Frequency, Measurement, Unit, " & _
                                                   "Temperature, DeviceID, " & _
                                                   "UserID, Demo, " & _
                                                   "CalibrationSetID, Deviation, " & _
                                                   "Comment) VALUES (" & _
                                                   intSensorNo & ", @Date, " & _
                                                   intLastID & ", 3, " & _
                                                   byMode & ", " & _
                                                   MeasuredFixedFrequencies(i) & ", " & _
                                                   strMeasurement & ", '" & _
                                                   strFF & "', " & _
                                                   My.Settings.CalibrationTemperature & ", " & _
                                                   strDeviceID & ", " & _
                                                   strUserID & ", " & _
                                                   "0,  " & intLastCalibrSetID & _
                                                   ", " & strMeasurementDev & _
                                                   ", @Description)"

                    SensorSQLCommand.ExecuteResultSet(ResultSetOptions.None)


                Next
            End If

        End Using
        Finally
        ' The reader may still be open if a query threw between ExecuteResultSet and Close. The
        ' connection is closed in every case.
        If SensorSQLReader IsNot Nothing Then SensorSQLReader.Dispose()
        SensorSQLConnection.Close()
        SensorSQLConnection.Dispose()
        End Try

        ' Enabling Charts
        frmMain.cmsCharts.Enabled = True

        ' Saving Seeting
        My.Settings.MeasurementReplaceCensorComment = chbxSensorComment.Checked
        ' The checkbox states are stored so that the next calibration starts with the same comment
        ' choices.
        My.Settings.MeasurementPlaceMeasurementComment = chbxMeasurementComment.Checked

        ' Deleting temp variables
        ResetSettings()

        ' This must run before gbSweep is disabled two lines below; otherwise the chart options
        ' would never be saved.
        If gbSweep.Enabled Then SaveSweepSettings()

        ' This puts the form back into its add-sensor state: the template and sweep panels are
        ' disabled and the sweep menu is hidden.
        gbAddSensor.Enabled = True
        gbTemplateFlow.Enabled = False
        gbSweep.Enabled = False
        msSweep.Visible = False

    End Sub
    ''' <summary>
    ''' A sound plays only when OK becomes enabled, not when it is disabled. If the system sound
    ''' throws, Beep is used instead.
    ''' </summary>
    Private Sub btnOK_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.EnabledChanged
        If btnOK.Enabled Then
            Try
                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Asterisk)
            Catch ex As Exception
                Beep()
            End Try
        End If
    End Sub

#Region "Private Methods"

    ''' <summary>
    ''' This reverses SaveSweepSettings. CalibrationY 0/1/2 selects normal, dB or percent, and any
    ''' other stored value falls back to normal.
    ''' </summary>
    Friend Sub LoadSweepSettings()
        ' Sweep settings
        chbxReferenceFR.Checked = My.Settings.CalibrationRFR
        chbxLastFR.Checked = My.Settings.CalibrationLFR
        chbxLimitsFR.Checked = My.Settings.CalibrationLimits
        chbxHideDataPoints.Checked = My.Settings.CalibrationHideDataPoints
        ' Only one of the two X-axis radio buttons is set, so the other one is cleared by its
        ' group.
        If My.Settings.CalibrationXLoagarithmix Then
            rbLogarithmic.Checked = True
        Else
            rbLinear.Checked = True
        End If

        Select Case My.Settings.CalibrationY
            Case 0
                rbNormal.Checked = True

            Case 1
                rbDB.Checked = True

            Case 2
                rbProzent.Checked = True

            Case Else
                rbNormal.Checked = True

        End Select

        chbxScaleYAxis.Checked = My.Settings.CalibrationScaleY
        ' The handler is called directly because setting Checked to its current value raises no
        ' CheckedChanged. This way the controls that depend on it are updated on every load.
        chbxScaleYAxis_CheckedChanged(chbxScaleYAxis, Nothing)

    End Sub
    ''' <summary>
    ''' This is called from the OK handler only while the sweep panel is enabled.
    ''' </summary>
    Private Sub SaveSweepSettings()
        ' Sweep settings
        My.Settings.CalibrationRFR = chbxReferenceFR.Checked
        My.Settings.CalibrationLFR = chbxLastFR.Checked
        My.Settings.CalibrationLimits = chbxLimitsFR.Checked
        My.Settings.CalibrationHideDataPoints = chbxHideDataPoints.Checked
        ' A single Boolean is stored, so linear is saved as False rather than as a value of its
        ' own.
        My.Settings.CalibrationXLoagarithmix = rbLogarithmic.Checked

        ' Select Case True picks the first checked radio button in order. If none is checked, 0
        ' (normal) is stored, which matches the fallback in LoadSweepSettings.
        Select Case True
            Case rbNormal.Checked
                My.Settings.CalibrationY = 0

            Case rbDB.Checked
                My.Settings.CalibrationY = 1

            Case rbProzent.Checked
                My.Settings.CalibrationY = 2

            Case Else
                My.Settings.CalibrationY = 0

        End Select
        My.Settings.CalibrationScaleY = chbxScaleYAxis.Checked

    End Sub

#End Region


End Class
