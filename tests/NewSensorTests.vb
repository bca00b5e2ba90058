Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports Xunit
Imports VC1xxCDB
Imports NS = VC1xxCDB.My.Resources.frmNewSensorStrings

''' <summary>
''' frmNewSensor: adding a sensor and calibrating it with a template, and the template measurement of a
''' stored sensor. The device panel is unlocked by the test itself, as the licence stand-in refuses.
''' </summary>
Public Class NewSensorTests

    ''' <summary>
    ''' Six statements separated by semicolons, and the last has no trailing semicolon, so the split
    ''' in Start yields exactly six non-empty commands. The tests rely on these rows. Two
    ''' single-axis types carry reference data: 9.87 ± 5 % accepts 9.3765 to 10.3635, which a
    ''' reading near 10 passes, and 5 ± 5 % accepts 4.75 to 5.25, which it fails. There is also a
    ''' triaxial type, a type whose ClassID is NULL, a template with only the reference point, and a
    ''' template with only a sweep from 500 to 1000.
    ''' </summary>
    Private Const Types As String =
        "INSERT INTO Sensortypes (Name, ClassID, Unit, Triaxial, ReferenceFrequencyA, ReferenceSensitivityA, RSATolerance) VALUES ('KS78', 1, 1, 0, 160, 9.87, 5);" &
        "INSERT INTO Sensortypes (Name, ClassID, Unit, Triaxial, ReferenceFrequencyA, ReferenceSensitivityA, RSATolerance) VALUES ('KS80', 1, 1, 0, 160, 5, 5);" &
        "INSERT INTO Sensortypes (Name, ClassID, Unit, Triaxial) VALUES ('KS943B', 2, 1, 1);" &
        "INSERT INTO Templates (Description, MeasuringModeID, ReferencePoints, Gain, Accuracy, N) VALUES ('Reference only', 0, 1, 0, 0, 1);" &
        "INSERT INTO Sensortypes (Name, ClassID, Unit, Triaxial) VALUES ('NoClass', NULL, 1, 0);" &
        "INSERT INTO Templates (Description, MeasuringModeID, Sweep, StartFrequency, FlipFrequency, StopFrequency, Increase, Points, Gain, Accuracy, N) " &
        "VALUES ('Sweep only', 0, 1, 500, 500, 1000, 1, 10, 0, 0, 1)"

    ''' <summary>
    ''' Opens a new connection on the program's configured connection string for each call. It
    ''' returns the first column of the first row, or Nothing for statements without a result set
    ''' such as INSERT and UPDATE. The Using block closes the connection even when the command
    ''' throws.
    ''' </summary>
    Friend Shared Function Scalar(sql As String) As Object
        Using con As New SqlCeConnection(VC1xxCDB.My.MySettings.Default.VC1xxCDBConnectionString), cmd As New SqlCeCommand(sql, con)
            con.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Starts the main window on a fresh database with the test's types and template, device panel unlocked.</summary>
    Friend Shared Function Start() As frmMain
        Dim main = MainWindow.StartFresh()
        ' The device module outlives the main windows of earlier tests: only this one takes its events.
        Dim fi = GetType(VC1xx).GetField("VC1XXDataChangedEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        ' The static event's delegate field is read through reflection. Its invocation list holds
        ' one entry per subscription, including subscriptions from windows closed by earlier
        ' tests.
        Dim handlers As [Delegate] = fi.GetValue(Nothing)
        For Each h In handlers.GetInvocationList()
            ' Delegate.Remove returns a new delegate and leaves the old one unchanged, so each
            ' removal is kept in the local variable.
            If h.Target IsNot main Then handlers = [Delegate].Remove(handlers, h)
        Next
        ' Writing the pruned delegate back is what takes effect; without SetValue the field would
        ' keep every earlier window's handler.
        fi.SetValue(Nothing, handlers)
        ' Each statement is sent as its own command through Scalar, since SQL Server Compact runs
        ' one statement per command.
        For Each stmt In Types.Split(";"c)
            Scalar(stmt)
        Next
        ' Both device panels are enabled directly, so the buttons the calibration run drives can
        ' be used.
        main.pDeviceControl.Enabled = True
        main.gbDevices_Other.Enabled = True
        Return main
    End Function

    ''' <summary>Opens frmNewSensor by the given click; work drives it, replies answer its message boxes.</summary>
    Friend Shared Function Run(open As Action, work As Action(Of frmNewSensor), ParamArray replies() As Action(Of Form)) As List(Of String)
        ' The work runs from a timer of its own, so the driver's timer answers the message boxes it opens.
        Dim ns As frmNewSensor = Nothing
        ' A Windows Forms timer ticks on the UI thread inside the dialog's own message loop, so
        ' the work runs while the modal dialog is open. Stopping it first in the handler makes the
        ' work run exactly once.
        Dim t As New Timer With {.Interval = 10}
        AddHandler t.Tick, Sub()
            t.Stop()
            work(ns)
        End Sub
        ' The first answer is for the dialog itself: it captures the form for the work and starts
        ' the timer. This is why every Shown list begins with the dialog's caption.
        Dim answers As New List(Of Action(Of Form)) From {Sub(f)
            ns = CType(f, frmNewSensor)
            t.Start()
        End Sub}
        ' The caller's replies answer, in order, the message boxes that the work brings up.
        answers.AddRange(replies)
        Using driver As New DialogDriver(answers.ToArray())
            ' The click is expected to return only after the work has closed the dialog through
            ' Cancel_Button. Disposing the timer any earlier would stop the work before it ran.
            open()
            t.Dispose()
            ' What the driver recorded for each window it answered, in the order shown; the tests
            ' compare it with resource strings.
            Return driver.Shown
        End Using
    End Function

    ''' <summary>Types a sensor into the dialog and clicks Add and calibrate.</summary>
    Friend Shared Sub Add(ns As frmNewSensor, type As String, serial As String, template As String)
        ' FindStringExact returns -1 for a name not in the list, which leaves no type selected.
        ns.cbxSensortyp.SelectedIndex = ns.cbxSensortyp.FindStringExact(type)
        ns.txtSerialnumber.Text = serial
        ' With Nothing the template box keeps its previous state. A later call with a template
        ' leaves it checked for any call after that.
        If template IsNot Nothing Then
            ns.chbxTemplate.Checked = True
            ns.cbxTemplate.SelectedIndex = ns.cbxTemplate.FindStringExact(template)
        End If
        ' PerformClick runs the handler synchronously, so any message boxes it opens are answered
        ' by the driver before the next line.
        ns.btnAddAndCalibrate.PerformClick()
    End Sub

    ''' <summary>
    ''' Polls the condition while pumping messages about every 50 ms, so that UI events and the run
    ''' can progress, until it holds or the seconds run out.
    ''' </summary>
    Friend Shared Sub WaitFor(condition As Func(Of Boolean), seconds As Integer)
        Dim until = Date.Now.AddSeconds(seconds)
        Do While Not condition() AndAlso Date.Now < until
            MainWindow.Pump(50)
        Loop
        ' The condition is checked once more, so one that turns true after the last poll still
        ' passes; otherwise the test fails with "timed out".
        Assert.True(condition(), "timed out")
    End Sub

    ''' <summary>
    ''' The argument is appended after FROM, so it holds the table name and, optionally, its WHERE
    ''' clause.
    ''' </summary>
    Friend Shared Function Count(where As String) As Integer
        Return CInt(Scalar("SELECT COUNT(*) FROM " & where))
    End Function

    ''' <summary>An answer for the chart's save dialog: the file name in place of the suggested one, then Save.</summary>
    Friend Shared Function SaveAs(file As String) As Action(Of Form)
        ' Looks up the open frmNewSensor by name to learn the file name its save dialog suggested.
        ' It changes only the combo box still showing that name, so the chart is saved to the
        ' test's file.
        Return Sub(f)
                   Dim suggested = CType(Application.OpenForms("frmNewSensor"), frmNewSensor).sfdNewSensor.FileName
                   For Each c As Control In f.Controls
                       If TypeOf c Is ComboBox AndAlso c.Text = suggested Then c.Text = file
                   Next
                   ClickButton(f, "Save")
               End Sub
    End Function

    <Fact>
    Public Sub AddingNeedsASensortypeFirst()
        ' StartFresh is used alone, so there are no sensor types. The toolbar button and the
        ' calibration menu item are each expected to show the same message, each closed by one OK.
        Dim main = MainWindow.StartFresh()
        Try
            Using driver As New DialogDriver(DialogDriver.Click("OK"), DialogDriver.Click("OK"))
                main.tsbtnSensorsAddNewSensor.PerformClick()
                main.tsmiCalibration.PerformClick()
                Assert.Equal({VC1xxCDB.My.Resources.frmMainStrings.strCreateSensortypeFirst, VC1xxCDB.My.Resources.frmMainStrings.strCreateSensortypeFirst}, driver.Shown)
            End Using
        Finally
            MainWindow.Close(main)
        End Try
    End Sub

    <Fact>
    Public Sub AddAndCalibrateWithASweepTemplateStoresTheCalibration()
        Dim main = Start()
        Try
            Dim sweepDone As Boolean
            Run(AddressOf main.tsbtnSensorsAddNewSensor.PerformClick, Sub(ns)
                          ' Temperature list index 35 is expected to be stored as 25, as asserted
                          ' below.
                          ns.cbxTemperature.SelectedIndex = 35
                          Add(ns, "KS78", "A1001", "Sweep only")
                          ' OK becomes enabled only when the run has finished; the wait allows up
                          ' to 30 seconds.
                          WaitFor(Function() ns.btnOK.Enabled, 30)
                          sweepDone = ns.lblSweepDone.Visible
                          ' OK stores the calibration; Cancel_Button then closes the dialog so
                          ' that Run returns.
                          ns.btnOK.PerformClick()
                          ns.Cancel_Button.PerformClick()
                      End Sub)
            Assert.True(sweepDone)
            Dim sensor = CInt(Scalar("SELECT No FROM Sensors WHERE Serialnumber = 'A1001'"))
            Dim setNo = CInt(Scalar("SELECT No FROM CalibrationSet WHERE SensorID = " & sensor))
            ' The sensor's LastCalibrationSetID must point at the set that was just created.
            Assert.Equal(setNo, CInt(Scalar("SELECT LastCalibrationSetID FROM Sensors WHERE No = " & sensor)))
            Assert.Equal(25, CInt(Scalar("SELECT Temperature FROM CalibrationSet WHERE No = " & setNo)))
            Assert.Equal(1, Count("FrequencyResponses WHERE SensorID = " & sensor))
            ' 500 to 1000 Hz, 10 points a decade: 500, 629, 792, 997, 1000.
            Assert.Equal(5, Count("Measurements WHERE MeasuringTypeID = 2 AND CalibrationSetID = " & setNo & " AND SensorID = " & sensor))
            ' The 500 Hz sweep point is expected in the same 9.8 to 10.2 band as the reference
            ' reading, close to the type's 9.87.
            Assert.InRange(CDbl(Scalar("SELECT Measurement FROM Measurements WHERE Frequency = 500 AND SensorID = " & sensor)), 9.8, 10.2)
        Finally
            MainWindow.Close(main)
        End Try
    End Sub

    <Fact>
    Public Sub StoringAFailedReferencePointAsksFirst()
        Dim main = Start()
        Try
            Dim failed As String = Nothing
            Dim shown = Run(AddressOf main.tsbtnSensorsAddNewSensor.PerformClick, Sub(ns)
                    ' The reference-only template on the type whose tolerance band is 4.75 to
                    ' 5.25, so the reference point fails.
                    Add(ns, "KS80", "F8008", "Reference only")
                    WaitFor(Function() ns.btnOK.Enabled, 30)
                    failed = ns.lblRef1Done.Text
                    ' Each OK click raises the invalid-values box. Retry answers the first click
                    ' and leaves the calibration unstored. Ignore answers the second, which then
                    ' asks whether to store anyway, and Yes stores it.
                    ns.btnOK.PerformClick()
                    ns.btnOK.PerformClick()
                    ns.Cancel_Button.PerformClick()
                End Sub, DialogDriver.Click("Retry"), DialogDriver.Click("Ignore"), DialogDriver.Click("Yes"))
            ' About 10 mV/(m/s²) measured where the type gives 5 ± 5 %.
            Assert.Equal(VC1xxCDB.My.Resources.Resources.strFailed, failed)
            Dim invalid = VC1xxCDB.My.Resources.Resources.strInvalidValuesDetected
            Assert.Equal({"New sensor", invalid, invalid, VC1xxCDB.My.Resources.Resources.strStoreAnyway}, shown)
            Dim sensor = CInt(Scalar("SELECT No FROM Sensors WHERE Serialnumber = 'F8008'"))
            ' Despite two OK clicks, only one set exists.
            Assert.Equal(1, Count("CalibrationSet WHERE SensorID = " & sensor))
            Assert.InRange(CDbl(Scalar("SELECT Measurement FROM Measurements WHERE MeasuringTypeID = 1 AND Frequency = 160 AND SensorID = " & sensor)), 9.8, 10.2)
        Finally
            MainWindow.Close(main)
        End Try
    End Sub

    <Fact>
    Public Sub AddSensorChecksTheTemplateTheSerialAndTriaxialTypes()
        Dim main = Start()
        Try
            ' flowStarted begins as True, so an assertion of False proves the value was actually
            ' read from the dialog.
            Dim serialKept As String = Nothing, flowStarted As Boolean = True
            Dim shown = Run(AddressOf main.tsbtnSensorsAddNewSensor.PerformClick, Sub(ns)
                    ' Without a template the click only asks for one. The serial stays in its box
                    ' and no row is stored.
                    Add(ns, "KS78", "C3003", Nothing)
                    serialKept = ns.txtSerialnumber.Text
                    ' The template box now gets checked, but the serial is empty, which brings up
                    ' the serial message.
                    Add(ns, "KS78", "", "Sweep only")
                    ' The triaxial type brings up its own message; the rows for its axes are
                    ' stored without starting the template flow.
                    Add(ns, "KS943B", "T4004", "Sweep only")
                    flowStarted = ns.gbTemplateFlow.Enabled
                    ns.Cancel_Button.PerformClick()
                End Sub, DialogDriver.Click("OK"), DialogDriver.Click("OK"), DialogDriver.Click("OK"))
            Assert.Equal({"New sensor", NS.strChooseTemplate, NS.strTypeSerialnumber, NS.strTriaxialSensor}, shown)
            Assert.Equal("C3003", serialKept)
            ' Neither the template-less attempt nor the empty serial left a row.
            Assert.Equal(0, Count("Sensors WHERE Serialnumber IN ('C3003', '')"))
            ' A triaxial sensor is stored once for each axis and is not calibrated here.
            Assert.Equal("0,1,2", CStr(Scalar("SELECT group_concat(AxisID) FROM (SELECT AxisID FROM Sensors WHERE Serialnumber = 'T4004' ORDER BY AxisID)")))
            Assert.False(flowStarted)
        Finally
            MainWindow.Close(main)
        End Try
    End Sub

    <Fact>
    Public Sub AbortStopsTheRunAndASecondAddDoesNotStoreTheSensorTwice()
        Dim main = Start()
        Try
            Dim stopped As New List(Of Boolean)
            Dim shown = Run(AddressOf main.tsbtnSensorsAddNewSensor.PerformClick, Sub(ns)
                    ' Two rounds on the same dialog check that a second add after an abort reuses
                    ' the stored sensor.
                    For i = 1 To 2
                        Add(ns, "NoClass", "N5005", "Sweep only")
                        ' The main window's sweep button switching to its stop caption marks that
                        ' the run has started.
                        WaitFor(Function() main.btnStartSweep.Text = VC1xxCDB.My.Resources.frmMainStrings.strStopSweep, 10)
                        ns.btnCancel.PerformClick()
                        ' Each round records whether cancelling returned the sweep button to its
                        ' start caption, re-enabled the add group and disabled the template flow.
                        stopped.Add(main.btnStartSweep.Text = VC1xxCDB.My.Resources.frmMainStrings.strStartSweep AndAlso ns.gbAddSensor.Enabled AndAlso Not ns.gbTemplateFlow.Enabled)
                    Next
                    ns.Cancel_Button.PerformClick()
                End Sub, DialogDriver.Click("OK"), DialogDriver.Click("OK"))
            ' A sensortype without a class is calibrated as class 0, after a warning.
            Dim noClass = NS.strNoSensorclass
            Assert.Equal({"New sensor", noClass, noClass}, shown)
            Assert.Equal(New List(Of Boolean) From {True, True}, stopped)
            ' Only one row, although Add-and-calibrate was clicked twice.
            Assert.Equal(1, Count("Sensors WHERE Serialnumber = 'N5005'"))
            ' Both runs were cancelled, so no calibration set was written.
            Assert.Equal(0, Count("CalibrationSet"))
        Finally
            MainWindow.Close(main)
        End Try
    End Sub

    <Fact>
    Public Sub CloseKeepsTheCommentsAndTheLastSensortype()
        Dim main = Start()
        Try
            Dim first As String = Nothing
            Run(AddressOf main.tsbtnSensorsAddNewSensor.PerformClick, Sub(ns)
                          ' The type the dialog preselects on its first opening.
                          first = ns.cbxSensortyp.Text
                          ns.cbxSensortyp.SelectedIndex = ns.cbxSensortyp.FindStringExact("NoClass")
                          ns.txtComment.Text = "on magnet"
                          ns.txtMeasurementComment.Text = "after repair"
                          ns.Cancel_Button.PerformClick()
                      End Sub)
            Dim reopened As String = Nothing
            ' A second opening reads back what the first one left when it was closed.
            Run(AddressOf main.tsbtnSensorsAddNewSensor.PerformClick, Sub(ns)
                          reopened = ns.cbxSensortyp.Text & "|" & ns.txtComment.Text & "|" & ns.txtMeasurementComment.Text
                          ns.Cancel_Button.PerformClick()
                      End Sub)
            Assert.Equal("KS78", first)
            Assert.Equal("NoClass|on magnet|after repair", reopened)
        Finally
            MainWindow.Close(main)
        End Try
    End Sub

    <Fact>
    Public Sub TheChartOfACalibrationChangesScaleAndSavesAsText()
        Dim main = Start()
        ' A unique temporary file name, deleted in Finally even when an assertion fails.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        Try
            Dim dB As Double = -1, titles As New List(Of String)
            Run(AddressOf main.tsbtnSensorsAddNewSensor.PerformClick, Sub(ns)
                          Add(ns, "KS78", "D6006", "Sweep only")
                          WaitFor(Function() ns.btnOK.Enabled, 30)
                          ns.rbDisplaySweep.Checked = True
                          ns.rbDB.Checked = True
                          ' The first point of series 3, at 500 Hz, read while the dB scale is
                          ' selected.
                          dB = ns.msSweep.Series(3).Points(0).YValues(0)
                          titles.Add(ns.msSweep.ChartAreas(0).AxisY.Title)
                          ns.rbProzent.Checked = True
                          titles.Add(ns.msSweep.ChartAreas(0).AxisY.Title)
                          ' Save opens the file dialog, which SaveAs(file) answers.
                          ns.btnSave.PerformClick()
                          ns.btnCancel.PerformClick()
                          ns.Cancel_Button.PerformClick()
                      End Sub, SaveAs(file))
            ' In dB the first point is expected at exactly 0.
            Assert.Equal(0, dB)
            Assert.Contains("[dB]", titles(0))
            Assert.Contains("[%]", titles(1))
            Dim lines = IO.File.ReadAllLines(file)
            ' The caption, the axis titles, then one line for each of the five points.
            Assert.Equal(7, lines.Length)
            ' lines(2) is the first point's line: its frequency, a tab, then a value starting with
            ' 0.
            Assert.StartsWith("500" & vbTab & "0", lines(2))
        Finally
            MainWindow.Close(main)
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub TemplateMeasurementOfAStoredSensorStoresItsCalibration()
        Dim main = Start()
        Try
            ' Inserts a stored sensor directly, with the reference-only template and axis 2. The
            ' main window's type and template tables are then refilled, so its lists include the
            ' test data.
            Scalar("INSERT INTO Sensors (SensortypeID, Serialnumber, TemplateID, AxisID) SELECT s.No, 'E7007', t.No, 2 FROM Sensortypes s, Templates t WHERE s.Name = 'KS78' AND t.Description = 'Reference only'")
            main.taSensortypes.Fill(main.VC1xxCDBDataSet.Sensortypes)
            main.taTemplates.Fill(main.VC1xxCDBDataSet.Templates)
            main.tcMain.SelectedTab = main.tpSensors
            ' Pumping lets the tab's loading and binding events run before the combo is used.
            MainWindow.Pump(300)
            ' The user picks the template first; Close must not write the sensor's old set back after the run.
            main.cbxSensors_Templates.Focus()
            ' Focus plus the private MouseUp handler act as a user opening the combo, so the
            ' following selection counts as the user's choice.
            CallPrivate(main, "cbxSensors_Templates_MouseUp", main.cbxSensors_Templates, Nothing)
            main.cbxSensors_Templates.SelectedIndex = main.cbxSensors_Templates.FindStringExact("Sweep only")
            Run(AddressOf main.btnSensorsTemplateMeasurement.PerformClick, Sub(ns)
                    WaitFor(Function() ns.btnOK.Enabled, 30)
                    ns.btnOK.PerformClick()
                    ns.Cancel_Button.PerformClick()
                End Sub)
            Dim sensor = CInt(Scalar("SELECT No FROM Sensors WHERE Serialnumber = 'E7007'"))
            Assert.Equal(CInt(Scalar("SELECT No FROM CalibrationSet WHERE SensorID = " & sensor)), CInt(Scalar("SELECT LastCalibrationSetID FROM Sensors WHERE No = " & sensor)))
            ' Five sweep points, which come from the chosen sweep template rather than the
            ' sensor's stored reference-only template.
            Assert.Equal(5, Count("Measurements WHERE MeasuringTypeID = 2 AND SensorID = " & sensor))
            ' KS78 is a charge sensor: measured on the charge input, in pC.
            Assert.Equal("pC/(m/s²)", Scalar("SELECT Unit FROM Measurements WHERE SensorID = " & sensor))
        Finally
            MainWindow.Close(main)
        End Try
    End Sub
End Class
