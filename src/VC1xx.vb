Imports System.Data.SqlServerCe
Imports System.Globalization
Imports VC1xxCalibrator

''' <summary>
''' Drives the VC1xx hand-held calibrator. The module keeps the device's properties, sends the
''' program's commands to the device through a queue and reports every result with the event
''' VC1XXDataChanged on the UI thread, after the caller has returned. Without a device every member
''' only stores its value.
''' </summary>
Public Module VC1xx

#Region "Enums"
    ''' <summary>
    ''' LoadDevice returns NO_DEVICE when CalibratorPort.GetPortNames lists no port at all, and
    ''' NO_VC1XX when there are ports but none answered ID with a name starting "VC1";
    ''' strLastActionError holds the matching message in both cases.
    ''' </summary>
    Public Enum Errorcodes
        OK
        NO_DEVICE
        NO_VC1XX
    End Enum

    ''' <summary>
    ''' These values are what VC1XXDataChanged carries. Execute queues FREQUENCY to UNIT after one
    ''' accepted setting, ALL_PROPERTIES after RFQ, MEASUREMENT_STARTED and MEASUREMENT_STOPPED
    ''' after START and STOP, and COMMAND_NOT_EXECUTED after an ERR reply. UpdateDevice queues
    ''' ONLY_UPDATE, and GetData raises DATA.
    ''' </summary>
    Public Enum CommandSelector
        FREQUENCY
        GAIN
        INPUT
        ACCURACY
        AUTOSTART
        QUANTITY
        UNIT
        ALL_PROPERTIES
        MEASUREMENT_STARTED
        MEASUREMENT_STOPPED
        COMMAND_NOT_EXECUTED
        ONLY_UPDATE
        DATA
    End Enum

    ''' <summary>
    ''' NO_DEVICE holds until LoadDevice succeeds and again after CloseDevice. START and a SETTLE
    ''' reply give WAIT, RUN gives DATA_AQUISITION, CAL gives CALIBRATION, and any other DATA reply,
    ''' STOP or the end of a calibration gives IDLE.
    ''' </summary>
    Public Enum StateSelector
        NO_DEVICE
        IDLE
        WAIT
        DATA_AQUISITION
        CALIBRATION
    End Enum

    ' The values of the following enums are the device's codes and the item indexes of frmMain's combo boxes.
    Public Enum QuantitySelector
        ACCELERATION
        VELOCITY
        DISPLACEMENT
        BIAS
    End Enum

    Public Enum IncreaseSelector
        LINEAR
        GEOMETRIC
    End Enum

    ''' <summary>Linear sweep: step of 10, 25, 50 or 100 Hz. Geometric sweep: as many points per decade.</summary>
    Public Enum PointsSelector
        ''' <summary>
        ''' SweepPlan reads these by their position in {10, 25, 50, 100}, so TEN gives 10 and
        ''' HUNDRED gives 100, whether they are used as hertz or as points.
        ''' </summary>
        TEN
        TWENTYFIVE
        FIFTY
        HUNDRED
    End Enum

    Public Enum GainSelector
        G0
        G1
        G2
        G3
        G4
    End Enum

    Public Enum InputSelector
        REFERENCE
        CHARGE
        VOLTAGE
        IEPE
    End Enum

    Public Enum AccuracySelector
        HIGH
        LOW
    End Enum

    Public Enum UnitSelector
        METRIC
        G
    End Enum

    Public Enum ShakerAutoStartSelector
        OFF
        SENSOR
        POWER
    End Enum
#End Region

    ''' <summary>
    ''' GetData raises DATA itself, inside the call. Every other selector is queued in qEvents and
    ''' raised by tPump_Tick.
    ''' </summary>
    Public Event VC1XXDataChanged(ByVal DataSelector As CommandSelector)

    Public strLastActionError As String = ""
    Public strActivDeviceSerNo As String = ""
    ''' <summary>
    ''' How many readings AddReading keeps and averages; the buffer never holds more than
    ''' Math.Max(Numbers, 1). A sweep moves on to the next frequency once the buffer holds at least
    ''' Numbers readings.
    ''' </summary>
    Public Numbers As Integer = 1
    ''' <summary>
    ''' Sent by SET_X as a comma list, e.g. "SET_X80,160,315,...". A SET_X reply is copied into this
    ''' same array from index 0, so fewer values leave the tail as it was, and more than its length
    ''' make CopyTo throw.
    ''' </summary>
    Public FixedFrequencies() As Integer = {80, 160, 315, 630, 1250, 2500, 4000, 5000, 8000, 10000}
    ''' <summary>
    ''' StartSweep replaces both lists with new ones. GetData fills them in step, each pair inserted
    ''' at the place that keeps SweepFrequencies ascending.
    ''' </summary>
    Public SweepFrequencies As New List(Of Integer)
    Public SweepSensitivities As New List(Of Double)

    ''' <summary>
    ''' Created by LoadDevice with a 50 ms interval. As a Windows Forms timer it ticks on the UI
    ''' thread, so queued commands run and queued events are raised there.
    ''' </summary>
    Private WithEvents tPump As System.Windows.Forms.Timer
    ''' <summary>
    ''' Nothing means no device. Send then drops every command, and SetValue only writes the cache.
    ''' </summary>
    Private cpDevice As CalibratorPort
    ''' <summary>
    ''' The IsOpen value UpdateDevice saw last; only a change from it produces an event.
    ''' </summary>
    Private bLinkAlive As Boolean
    ''' <summary>
    ''' Send dedupes only against the last entry. So the SET_S of several sweep setters in a row
    ''' collapses into one, and Execute appends the cache values as they stand when it runs, so that
    ''' one command carries every change.
    ''' </summary>
    Private ReadOnly qCommands As New Queue(Of String)
    Private ReadOnly qEvents As New Queue(Of CommandSelector)
    ''' <summary>
    ''' Guards tPump_Tick against running again while a tick is still busy, for instance when an
    ''' event handler lets the message loop run.
    ''' </summary>
    Private bPumping As Boolean

    ' Cached device properties: the values the device last confirmed.
    Private intFrequency As Integer = 160
    Private gsGain As GainSelector = GainSelector.G0
    Private isInput As InputSelector = InputSelector.IEPE
    Private asAccuracy As AccuracySelector = AccuracySelector.HIGH
    Private ssAutostart As ShakerAutoStartSelector = ShakerAutoStartSelector.OFF
    Private qsQuantity As QuantitySelector = QuantitySelector.ACCELERATION
    Private usUnit As UnitSelector = UnitSelector.METRIC
    ''' <summary>
    ''' Default sweep: 70 Hz to 10000 Hz, flipping at 160 Hz, geometric with ten points per decade.
    ''' </summary>
    Private intStartfrequency As Integer = 70
    Private intFlipfrequency As Integer = 160
    Private intStopfrequency As Integer = 10000
    Private isIncrease As IncreaseSelector = IncreaseSelector.GEOMETRIC
    Private psSweeppoints As PointsSelector = PointsSelector.TEN

    ' Measurement buffer and state.
    Private ReadOnly lstBuffer As New List(Of Double)
    ''' <summary>
    ''' Mean of the buffered readings. ClearMeasurementBuffer leaves it, and Sigma, as they were.
    ''' </summary>
    Private dblLastmeasurement As Double
    ''' <summary>
    ''' Sample standard deviation (divisor n - 1); it is 0 while the buffer holds one reading.
    ''' </summary>
    Private dblSigma As Double
    ''' <summary>
    ''' Counted from the text of the last reading, not from the device's settings.
    ''' </summary>
    Private intDecimalPlace As Integer
    ''' <summary>
    ''' The device's reading counter at the last taken reading. A DATA reply with the same counter
    ''' adds nothing, so polling faster than the device measures never counts a reading twice.
    ''' </summary>
    Private intReadings As Integer
    ''' <summary>
    ''' Set by ApplySettings when an F value differs from the cached frequency, and by GetData when
    ''' the device reports readings at another frequency. Only ClearMeasurementBuffer resets it.
    ''' </summary>
    Private bFrequencyChanged As Boolean
    Private ssState As StateSelector = StateSelector.NO_DEVICE
    Private strStateString As String = ""
    ''' <summary>
    ''' True from an accepted CAL until a DATA reply no longer starts with "CAL". tPump_Tick polls
    ''' for that each tick, and NextCommand stays False meanwhile.
    ''' </summary>
    Private bCalibrating As Boolean

    ' Running sweep: the frequencies in the order they are measured.
    Private bSweeping As Boolean
    Private lstSweepPlan As New List(Of Integer)
    ''' <summary>
    ''' Index into lstSweepPlan of the frequency being measured now.
    ''' </summary>
    Private intSweepStep As Integer

#Region "Device properties"
    Public Property Frequency() As Integer
        Get
            Return intFrequency
        End Get
        Set(ByVal value As Integer)
            ' The getter keeps returning the old value until Execute has run "F…" and the device
            ' has accepted it. Right after setting, with a device present, Frequency still reads
            ' the previous value.
            SetValue("F" & value)
        End Set
    End Property

    Public Property Gain() As GainSelector
        Get
            Return gsGain
        End Get
        Set(ByVal value As GainSelector)
            ' The enum's number becomes the code, e.g. G2 sends "G2".
            SetValue("G" & CInt(value))
        End Set
    End Property

    Public Property Input() As InputSelector
        Get
            Return isInput
        End Get
        Set(ByVal value As InputSelector)
            ' Execute and ApplySettings strip "SET_" before looking at the letter, so IEPE sends
            ' "SET_I3" and is cached as I3.
            SetValue("SET_I" & CInt(value))
        End Set
    End Property

    Public Property Accuracy() As AccuracySelector
        Get
            Return asAccuracy
        End Get
        Set(ByVal value As AccuracySelector)
            SetValue("L" & CInt(value))
        End Set
    End Property

    Public Property ShakerAutostart() As ShakerAutoStartSelector
        Get
            Return ssAutostart
        End Get
        Set(ByVal value As ShakerAutoStartSelector)
            SetValue("A" & CInt(value))
        End Set
    End Property

    Public Property Quantity() As QuantitySelector
        Get
            Return qsQuantity
        End Get
        Set(ByVal value As QuantitySelector)
            SetValue("Q" & CInt(value))
        End Set
    End Property

    Public Property Unit() As UnitSelector
        Get
            Return usUnit
        End Get
        Set(ByVal value As UnitSelector)
            SetValue("U" & CInt(value))
        End Set
    End Property

    ' The sweep settings are kept at once and sent to the device as one set.
    Public Property Startfrequency() As Integer
        Get
            Return intStartfrequency
        End Get
        Set(ByVal value As Integer)
            ' Unlike the single settings, the cache changes at once, even with a device present:
            ' SET_S is built from these fields when it executes. Without a device, Send drops the
            ' command and only the cache changes.
            intStartfrequency = value
            Send("SET_S")
        End Set
    End Property

    Public Property Flipfrequency() As Integer
        Get
            Return intFlipfrequency
        End Get
        Set(ByVal value As Integer)
            intFlipfrequency = value
            Send("SET_S")
        End Set
    End Property

    Public Property Stopfrequency() As Integer
        Get
            Return intStopfrequency
        End Get
        Set(ByVal value As Integer)
            intStopfrequency = value
            Send("SET_S")
        End Set
    End Property

    Public Property Increase() As IncreaseSelector
        Get
            Return isIncrease
        End Get
        Set(ByVal value As IncreaseSelector)
            isIncrease = value
            Send("SET_S")
        End Set
    End Property

    Public Property Sweeppoints() As PointsSelector
        Get
            Return psSweeppoints
        End Get
        Set(ByVal value As PointsSelector)
            psSweeppoints = value
            Send("SET_S")
        End Set
    End Property
#End Region

#Region "Measurement"
    ''' <summary>Mean of the last Numbers readings.</summary>
    Public ReadOnly Property Lastmeasurement() As Double
        Get
            Return dblLastmeasurement
        End Get
    End Property

    ''' <summary>Standard deviation of the readings in Lastmeasurement.</summary>
    Public ReadOnly Property Sigma() As Double
        Get
            Return dblSigma
        End Get
    End Property

    Public ReadOnly Property MeasurementsCounter() As Integer
        Get
            ' Never more than Math.Max(Numbers, 1), since AddReading trims the oldest readings.
            Return lstBuffer.Count
        End Get
    End Property

    ''' <summary>Decimal places of the device's readings.</summary>
    Public ReadOnly Property DecimalPlace() As Integer
        Get
            Return intDecimalPlace
        End Get
    End Property

    Public ReadOnly Property MeasurementUnit() As String
        Get
            ' Bias is a voltage whatever the input. For the others the signal unit depends on the
            ' input and the divisor on the quantity: CHARGE with VELOCITY gives "pC/(mm/s)", and
            ' VOLTAGE with ACCELERATION and UnitSelector.G gives "mV/g". Unit only matters for
            ' acceleration.
            If qsQuantity = QuantitySelector.BIAS Then Return "V"
            Dim strSignal As String = If(isInput = InputSelector.CHARGE, "pC", "mV")
            Select Case qsQuantity
                Case QuantitySelector.VELOCITY
                    Return strSignal & "/(mm/s)"
                Case QuantitySelector.DISPLACEMENT
                    Return strSignal & "/µm"
            End Select
            Return strSignal & If(usUnit = UnitSelector.G, "/g", "/(m/s²)")
        End Get
    End Property

    ''' <summary>True when the buffered readings were taken at another frequency than the set one.</summary>
    Public ReadOnly Property FrequencyChanged() As Boolean
        Get
            Return bFrequencyChanged
        End Get
    End Property

    Public ReadOnly Property State() As StateSelector
        Get
            Return ssState
        End Get
    End Property

    Public ReadOnly Property StateString() As String
        Get
            Return strStateString
        End Get
    End Property

    ''' <summary>True when every command sent is executed and its result reported.</summary>
    Public ReadOnly Property NextCommand() As Boolean
        Get
            ' False while commands wait in qCommands, events wait in qEvents, or a calibration is
            ' running.
            Return qCommands.Count = 0 AndAlso qEvents.Count = 0 AndAlso Not bCalibrating
        End Get
    End Property

    Public Sub ClearMeasurementBuffer()
        ' intReadings is kept, so a reading already seen is still not taken again after the buffer
        ' is cleared.
        lstBuffer.Clear()
        bFrequencyChanged = False
    End Sub
#End Region

#Region "Device"
    ''' <summary>
    ''' Looks for the calibrator on the ports, stores it in the Devices table and makes it the
    ''' current device of frmMain.
    ''' </summary>
    Public Function LoadDevice() As Errorcodes
        ' Each port is opened and asked for ID. The reply is split on ";" into name, serial
        ' number, version and calibration date (yyyy-MM-dd), as StoreDevice reads them.
        Dim strID() As String = Nothing
        Dim strPorts() As String = CalibratorPort.GetPortNames()

        For Each strPort As String In strPorts
            Dim cpPort As New CalibratorPort(strPort)
            Try
                cpPort.Open()
                cpPort.WriteLine("ID")
                strID = cpPort.ReadLine().Split(";"c)
            Catch ex As Exception
                strID = Nothing
            End Try
            ' The first port whose reply starts with "VC1" is kept open and the rest are not
            ' tried. Every other port is closed at once.
            If strID IsNot Nothing AndAlso strID(0).StartsWith("VC1") Then
                cpDevice = cpPort
                Exit For
            End If
            cpPort.Close()
        Next

        If cpDevice Is Nothing Then
            If strPorts.Length = 0 Then
                strLastActionError = My.Resources.ModuleStrings.strErrorNoDevice
                Return Errorcodes.NO_DEVICE
            End If
            strLastActionError = My.Resources.ModuleStrings.strErrorNoVC1xx
            Return Errorcodes.NO_VC1XX
        End If

        ' strID still holds the matching port's reply, because the loop left with Exit For.
        strActivDeviceSerNo = strID(1)
        StoreDevice(strID, cpDevice.PortName)
        ssState = StateSelector.IDLE
        strStateString = "VC110 present"
        strLastActionError = ""
        bLinkAlive = True
        frmMain.tsslblDeviceNum.Text = strID(0) & " - #" & strID(1)
        frmMain.tsslblPower.ToolTipText = My.Resources.strConnectedDevice
        ' The pump starts only after the cache, state and frmMain's status strip are set, so the
        ' first tick finds the device ready.
        tPump = New System.Windows.Forms.Timer With {.Interval = 50}
        tPump.Start()
        Return Errorcodes.OK
    End Function

    ''' <summary>Inserts or updates the device's row in Devices and selects it in frmMain.</summary>
    Private Sub StoreDevice(ByVal strID() As String, ByVal strPort As String)
        ' The five parameters are added once and kept for all three statements run below.
        Dim sqleConn As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Dim rsDevice As SqlCeResultSet
        Dim intNo As Integer

        Using sqlecCommand As New SqlCeCommand
            sqlecCommand.Connection = sqleConn
            sqleConn.Open()
            sqlecCommand.Parameters.AddWithValue("@Device", strID(0))
            sqlecCommand.Parameters.AddWithValue("@SerialNumber", strID(1))
            sqlecCommand.Parameters.AddWithValue("@Version", strID(2))
            sqlecCommand.Parameters.AddWithValue("@ComPort", strPort)
            ' A calibration date not in yyyy-MM-dd form throws FormatException here, before any
            ' statement runs.
            sqlecCommand.Parameters.AddWithValue("@CalibrationDate", Date.ParseExact(strID(3), "yyyy-MM-dd", CultureInfo.InvariantCulture))

            sqlecCommand.CommandText = "SELECT No FROM Devices WHERE SerialNumber = @SerialNumber"
            rsDevice = sqlecCommand.ExecuteResultSet(ResultSetOptions.Scrollable)
            If rsDevice.ReadFirst() Then
                sqlecCommand.CommandText = "UPDATE Devices SET Device = @Device, Version = @Version, ComPort = @ComPort, " &
                    "CalibrationDate = @CalibrationDate WHERE SerialNumber = @SerialNumber"
            Else
                sqlecCommand.CommandText = "INSERT INTO Devices (Device, SerialNumber, Version, ComPort, CalibrationDate) " &
                    "VALUES (@Device, @SerialNumber, @Version, @ComPort, @CalibrationDate)"
            End If
            rsDevice.Close()
            ' ExecuteResultSet with ResultSetOptions.None runs the UPDATE or INSERT chosen above.
            sqlecCommand.ExecuteResultSet(ResultSetOptions.None)

            ' No is read back in both cases, so a row just inserted is found by its serial number
            ' as well.
            sqlecCommand.CommandText = "SELECT No FROM Devices WHERE SerialNumber = @SerialNumber"
            rsDevice = sqlecCommand.ExecuteResultSet(ResultSetOptions.Scrollable)
            rsDevice.ReadFirst()
            intNo = CInt(rsDevice("No"))
            rsDevice.Close()
        End Using
        sqleConn.Close()

        ' The refill brings the new or changed row into frmMain's data set before Find looks for
        ' its No.
        frmMain.taDevices.Fill(frmMain.VC1xxCDBDataSet.Devices)
        frmMain.bsDevices.Position = frmMain.bsDevices.Find("No", intNo)
    End Sub

    Public Sub CloseDevice()
        ' Pending commands and events are dropped, so nothing queued before closing reaches the
        ' device or the handlers. STOP goes out directly through Query, so no MEASUREMENT_STOPPED
        ' event follows and the reply is not checked. The timer stops first so no tick runs during
        ' this.
        If cpDevice Is Nothing Then Exit Sub
        tPump.Stop()
        qCommands.Clear()
        qEvents.Clear()
        bSweeping = False
        bCalibrating = False
        Query("STOP")
        cpDevice.Close()
        cpDevice = Nothing
        ssState = StateSelector.NO_DEVICE
    End Sub

    ''' <summary>Watches the link to the device and reports a change.</summary>
    Public Sub UpdateDevice()
        ' Each call compares IsOpen with the last value seen, so a lost or restored link is
        ' reported once per change. The event is raised on the next tick.
        If cpDevice Is Nothing OrElse cpDevice.IsOpen = bLinkAlive Then Exit Sub
        bLinkAlive = cpDevice.IsOpen
        strLastActionError = If(bLinkAlive, "", My.Resources.ModuleStrings.strComError)
        frmMain.tsslblPower.ToolTipText = If(bLinkAlive, My.Resources.strConnectedDevice, My.Resources.strConnectionLost)
        qEvents.Enqueue(CommandSelector.ONLY_UPDATE)
    End Sub

    ''' <summary>Reads all properties from the device; ALL_PROPERTIES follows.</summary>
    Public Sub RefreshProperties()
        ' Execute hands the reply to ApplySettings, so the device answers RFQ with a chain in the
        ' same letter-and-value form as the set commands.
        Send("RFQ")
    End Sub

    ''' <summary>Sends a chain of set commands such as "SET_I3;U0;F160;G2;L1"; ALL_PROPERTIES follows.</summary>
    Public Sub WriteCommandChain(ByVal strChain As String)
        ' With a device, the chain executes without its own event because it contains ";". The RFQ
        ' after it reads back what the device actually holds and reports ALL_PROPERTIES. Without a
        ' device, only the cache takes the chain, e.g. I3, U0, F160, G2 and L1, and no event
        ' follows.
        SetValue(strChain.Trim())
        Send("RFQ")
    End Sub

    Public Sub SwitchON()
        ' Execute does nothing more with an ON reply: no cache change, message or event.
        Send("ON")
    End Sub

    Public Sub StartShaker()
        ' Ends a running sweep, so GetData no longer moves through lstSweepPlan.
        bSweeping = False
        Send("START")
    End Sub

    Public Sub StopShaker()
        bSweeping = False
        Send("STOP")
    End Sub

    Public Sub SetSweep()
        Send("SET_S")
    End Sub

    Public Sub SetFixedFrequencies()
        Send("SET_X")
    End Sub

    ''' <summary>Starts the shaker's self-calibration; one event follows when it is done.</summary>
    Public Sub CalibrateShaker()
        ' The CAL reply queues no event. tPump_Tick reports MEASUREMENT_STOPPED once the device's
        ' DATA reply stops starting with "CAL".
        Send("CAL")
    End Sub

    ''' <summary>Sweeps from the start to the stop frequency with the current sweep settings.</summary>
    Public Sub StartSweep()
        ' The three commands are only queued: they reach the device on the next tick, or at the
        ' start of the next GetData. So the sweep settings, the first frequency and START always
        ' go out in that order.
        If cpDevice Is Nothing Then Exit Sub
        SweepFrequencies = New List(Of Integer)
        SweepSensitivities = New List(Of Double)
        lstSweepPlan = SweepPlan()
        intSweepStep = 0
        ClearMeasurementBuffer()
        Send("SET_S")
        Send("F" & lstSweepPlan(0))
        Send("START")
        bSweeping = True
    End Sub

    ''' <summary>
    ''' The sweep's frequencies: linear steps or geometric points per decade from the start to the
    ''' stop frequency, measured from the flip frequency upwards and then from below it downwards.
    ''' </summary>
    Private Function SweepPlan() As List(Of Integer)
        ' Example with the defaults (70 to 10000 Hz, geometric, TEN): each point is the last times
        ' 10^(1/10) ≈ 1.2589, giving 70, 88, 111, 140, 176 and so on after CInt rounding. With
        ' flip 160 the plan runs 176 … 10000, then 140, 111, 88, 70.
        Dim intSteps() As Integer = {10, 25, 50, 100}
        Dim intPoints As Integer = intSteps(psSweeppoints)
        Dim lstFrequencies As New List(Of Integer)
        Dim dblFrequency As Double = intStartfrequency

        ' Duplicates are skipped because rounding can give one whole hertz twice when points lie
        ' close together. The stop frequency is added after the loop, as the loop ends before
        ' reaching it. With a start at or above the stop, the plan holds only the stop frequency.
        Do While CInt(dblFrequency) < intStopfrequency
            If Not lstFrequencies.Contains(CInt(dblFrequency)) Then lstFrequencies.Add(CInt(dblFrequency))
            If isIncrease = IncreaseSelector.GEOMETRIC Then
                dblFrequency *= 10 ^ (1 / intPoints)
            Else
                ' Linear example: start 70, stop 300, FIFTY gives 70, 120, 170, 220, 270, then
                ' 300. With flip 160 the plan is 170, 220, 270, 300, 120, 70.
                dblFrequency += intPoints
            End If
        Loop
        lstFrequencies.Add(intStopfrequency)

        ' A frequency equal to the flip frequency belongs to the upward part.
        Dim lstPlan As List(Of Integer) = lstFrequencies.FindAll(Function(f) f >= intFlipfrequency)
        Dim lstBelow As List(Of Integer) = lstFrequencies.FindAll(Function(f) f < intFlipfrequency)
        lstBelow.Reverse()
        lstPlan.AddRange(lstBelow)
        Return lstPlan
    End Function

    ''' <summary>
    ''' Reads the device's state and newest reading, runs the sweep on and reports DATA. The end of a
    ''' sweep is reported with no readings and "Shaker off".
    ''' </summary>
    Public Sub GetData()
        ' Queued commands run first, so a frequency or START sent just before reaches the device
        ' before DATA is read. Their events stay in qEvents until the next tick.
        If cpDevice Is Nothing Then Exit Sub
        ExecuteQueued()

        ' state;frequency;reading counter;reading
        Dim strData() As String = Query("DATA").Split(";"c)
        ' Example: a reply "RUN;160;42;1.234" while the cached frequency is 160 and intReadings is
        ' 41 adds 1.234 to the buffer. The same reply with 315 as the frequency only sets
        ' FrequencyChanged.
        Select Case strData(0)
            Case "RUN"
                ssState = StateSelector.DATA_AQUISITION
                strStateString = "Shaker on"
                If CInt(strData(2)) <> intReadings Then
                    intReadings = CInt(strData(2))
                    If CInt(strData(1)) = intFrequency Then
                        AddReading(strData(3))
                    Else
                        bFrequencyChanged = True
                    End If
                End If
            Case "SETTLE"
                ssState = StateSelector.WAIT
                strStateString = "Shaker settling"
            Case "CAL"
                ssState = StateSelector.CALIBRATION
                strStateString = "Shaker calibration"
            ' Any other state word is idle. Coming from WAIT or DATA_AQUISITION, it means the
            ' shaker stopped, so the buffer is emptied.
            Case Else
                ' The shaker stopped: the readings end there.
                If ssState = StateSelector.WAIT OrElse ssState = StateSelector.DATA_AQUISITION Then
                    strStateString = "Shaker off"
                    lstBuffer.Clear()
                Else
                    strStateString = "VC110 present"
                End If
                ssState = StateSelector.IDLE
        End Select
        ' The message depends only on whether the buffer holds readings, not on whether this call
        ' added one.
        strLastActionError = If(lstBuffer.Count > 0, My.Resources.ModuleStrings.strGetDataDone, My.Resources.ModuleStrings.strGotNoData)

        ' The mean at the current frequency becomes one sweep point. Since the plan goes up from
        ' the flip and then down from below it, each point is inserted before the first larger
        ' frequency. With plan 170, 220, 270, 300, 120, 70, for example, 120 lands at index 0.
        If bSweeping AndAlso lstBuffer.Count >= Numbers Then
            ' This frequency is done: keep both lists in the order of the frequencies.
            Dim intIndex As Integer = SweepFrequencies.FindIndex(Function(f) f > intFrequency)
            If intIndex < 0 Then intIndex = SweepFrequencies.Count
            SweepFrequencies.Insert(intIndex, intFrequency)
            SweepSensitivities.Insert(intIndex, dblLastmeasurement)
            RaiseEvent VC1XXDataChanged(CommandSelector.DATA)

            intSweepStep += 1
            ClearMeasurementBuffer()
            If intSweepStep < lstSweepPlan.Count Then
                ' Execute runs at once instead of being queued, so the cached frequency is already
                ' the new one when the next GetData filters readings by frequency. Its FREQUENCY
                ' event is raised on the next tick.
                Execute("F" & lstSweepPlan(intSweepStep))
            Else
                ' The sweep is done: the shaker goes off, and the acquisition reports it.
                bSweeping = False
                ' STOP is only queued; when it executes it empties the buffer and queues
                ' MEASUREMENT_STOPPED. The second DATA event carries an empty buffer and "Shaker
                ' off".
                Send("STOP")
                strStateString = "Shaker off"
                RaiseEvent VC1XXDataChanged(CommandSelector.DATA)
            End If
            ' Leaves so that the DATA event at the end is not raised a further time for this call.
            Exit Sub
        End If

        RaiseEvent VC1XXDataChanged(CommandSelector.DATA)
    End Sub

    ''' <summary>
    ''' Double.Parse with the invariant culture expects a "." decimal point and throws
    ''' FormatException on text that is not a number.
    ''' </summary>
    Private Sub AddReading(ByVal strValue As String)
        lstBuffer.Add(Double.Parse(strValue, CultureInfo.InvariantCulture))
        While lstBuffer.Count > Math.Max(Numbers, 1)
            lstBuffer.RemoveAt(0)
        End While
        ' "1.234" gives 5 - 1 - 1 = 3 places; "12" gives 0.
        intDecimalPlace = If(strValue.Contains("."), strValue.Length - strValue.IndexOf(".") - 1, 0)
        dblLastmeasurement = lstBuffer.Average()
        dblSigma = 0
        If lstBuffer.Count > 1 Then
            ' Readings 1.0, 1.2 and 1.4: mean 1.2, squared deviations 0.04 + 0 + 0.04 = 0.08,
            ' divided by 2 gives 0.04, and the root gives 0.2.
            dblSigma = Math.Sqrt(lstBuffer.Sum(Function(x) (x - dblLastmeasurement) ^ 2) / (lstBuffer.Count - 1))
        End If
    End Sub
#End Region

#Region "Licence"
    Public Function CheckLicenceKey(ByVal strType As String, ByVal strSerialNo As String, ByVal strKey As String) As Boolean
        ' A valid key leaves strLastActionError as it was; only a refusal sets it.
        If LicenceServer.Licences.Check(strType, strSerialNo, strKey) Then Return True
        strLastActionError = My.Resources.ModuleStrings.strInvalidLicence
        Return False
    End Function

    ''' <summary>Stores the licence key of the device with the number strDeviceNo.</summary>
    Public Sub StoreLicence(ByVal strKey As String, ByVal strDeviceNo As String)
        Dim sqleConn As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)

        Using sqlecCommand As New SqlCeCommand
            sqlecCommand.Connection = sqleConn
            sqleConn.Open()
            sqlecCommand.CommandText = "UPDATE Devices SET Licence = @Licence WHERE No = @No"
            sqlecCommand.Parameters.AddWithValue("@Licence", strKey)
            ' CInt throws on a strDeviceNo that is not a number.
            sqlecCommand.Parameters.AddWithValue("@No", CInt(strDeviceNo))
            sqlecCommand.ExecuteResultSet(ResultSetOptions.None)
        End Using
        sqleConn.Close()

        ' The row in frmMain's data set follows, so a later update of the data set does not clash.
        For Each drDevice As DataRow In frmMain.VC1xxCDBDataSet.Devices.Select("No = " & CInt(strDeviceNo))
            ' AcceptChanges leaves the row Unchanged, so a later update of frmMain's data set does
            ' not write it again.
            drDevice("Licence") = strKey
            drDevice.AcceptChanges()
        Next
    End Sub
#End Region

#Region "Command queue"
    ''' <summary>Sends a set command, or without a device only keeps its values.</summary>
    Private Sub SetValue(ByVal strCommand As String)
        ' Without a device the command text itself is taken as the new value, since ApplySettings
        ' reads commands and RFQ replies alike.
        If cpDevice Is Nothing Then
            ApplySettings(strCommand)
        Else
            Send(strCommand)
        End If
    End Sub

    Private Sub Send(ByVal strCommand As String)
        If cpDevice Is Nothing Then Exit Sub
        ' Only the last queued entry is compared, so "F100", "G1", "F100" stays three commands.
        If qCommands.Count > 0 AndAlso qCommands.Last() = strCommand Then Exit Sub
        qCommands.Enqueue(strCommand)
    End Sub

    ''' <summary>
    ''' Blocks until the device answers one line. It runs outside the queue here and when GetData,
    ''' tPump_Tick and CloseDevice call it directly.
    ''' </summary>
    Private Function Query(ByVal strCommand As String) As String
        cpDevice.WriteLine(strCommand)
        Return cpDevice.ReadLine()
    End Function

    ''' <summary>Runs the queue and reports the results, on the UI thread after the callers have returned.</summary>
    Private Sub tPump_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tPump.Tick
        If bPumping Then Exit Sub
        bPumping = True
        Try
            ExecuteQueued()
            ' While calibrating, each tick spends one DATA query. Any reply not starting with
            ' "CAL" ends the calibration.
            If bCalibrating AndAlso Not Query("DATA").StartsWith("CAL") Then
                bCalibrating = False
                ssState = StateSelector.IDLE
                strStateString = "Shaker off"
                strLastActionError = My.Resources.ModuleStrings.strMeasurementStopped
                qEvents.Enqueue(CommandSelector.MEASUREMENT_STOPPED)
            End If
            ' Events are raised after every queued command has run, in the order they were queued.
            ' An event a handler queues meanwhile is still raised in this tick, because the loop
            ' checks Count again; a command a handler sends waits for the next tick.
            While qEvents.Count > 0
                RaiseEvent VC1XXDataChanged(qEvents.Dequeue())
            End While
        Finally
            ' The flag is reset even when Query or a handler throws, so later ticks still run.
            bPumping = False
        End Try
    End Sub

    Private Sub ExecuteQueued()
        ' Execute never queues commands, so this loop ends once the commands present at the start,
        ' and any added during it, have run.
        While qCommands.Count > 0
            Execute(qCommands.Dequeue())
        End While
    End Sub

    ''' <summary>Sends one command to the device, takes its result into the cache and queues its event.</summary>
    Private Sub Execute(ByVal strCommand As String)
        If strCommand = "SET_S" Then
            ' With the defaults this sends "SET_S70,160,10000,1,0", where GEOMETRIC is 1 and TEN
            ' is 0.
            strCommand &= String.Join(",", intStartfrequency, intFlipfrequency, intStopfrequency, CInt(isIncrease), CInt(psSweeppoints))
        ElseIf strCommand = "SET_X" Then
            strCommand &= String.Join(",", FixedFrequencies)
        End If

        Dim strReply As String = Query(strCommand)
        ' After an ERR reply the cache keeps its old values, so the getters still show what the
        ' device last confirmed. Any ERR text not listed gets the unknown-command message.
        If strReply.StartsWith("ERR") Then
            Select Case strReply
                Case "ERR RANGE"
                    strLastActionError = My.Resources.ModuleStrings.strInvalidRange
                Case "ERR CODE"
                    strLastActionError = My.Resources.ModuleStrings.strInvalidParameterCode
                Case "ERR BUSY"
                    strLastActionError = My.Resources.ModuleStrings.strDeviceBusy
                Case Else
                    strLastActionError = My.Resources.ModuleStrings.strUnknownCommand
            End Select
            qEvents.Enqueue(CommandSelector.COMMAND_NOT_EXECUTED)
            Exit Sub
        End If

        ' SET_S and SET_X now carry their values, so they fall to Case Else.
        Select Case strCommand
            Case "ON"
            Case "RFQ"
                ApplySettings(strReply)
                Done(My.Resources.ModuleStrings.strAllParameters, CommandSelector.ALL_PROPERTIES)
            Case "START"
                ssState = StateSelector.WAIT
                strStateString = "Shaker settling"
                Done(My.Resources.ModuleStrings.strInfoMeasurementInProgress, CommandSelector.MEASUREMENT_STARTED)
            Case "STOP"
                ' The shaker is off, so readings taken before stopping are dropped.
                lstBuffer.Clear()
                ssState = StateSelector.IDLE
                strStateString = "Shaker off"
                Done(My.Resources.ModuleStrings.strMeasurementStopped, CommandSelector.MEASUREMENT_STOPPED)
            Case "CAL"
                ' No event is queued here. The calibration is reported as stopped when tPump_Tick
                ' sees it end.
                bCalibrating = True
                ssState = StateSelector.CALIBRATION
                strStateString = "Shaker calibration"
                strLastActionError = My.Resources.ModuleStrings.strOperationInProgress
            Case Else
                ' The accepted command, not the reply, is taken into the cache: "SET_I3" becomes
                ' I3, which stores IEPE.
                ApplySettings(strCommand)
                ' A chain is followed by RFQ; a single setting reports itself.
                If strCommand.Contains(";") Then Exit Sub
                ' With "SET_" removed, the first letter names the setting, e.g. "SET_S70,…" gives
                ' 'S'. S and X only set the message and queue no event.
                Select Case strCommand.Replace("SET_", "")(0)
                    Case "F"c
                        Done(My.Resources.ModuleStrings.strSetFrequencyDone, CommandSelector.FREQUENCY)
                    Case "G"c
                        Done(My.Resources.ModuleStrings.strSetGainDone, CommandSelector.GAIN)
                    Case "I"c
                        Done(My.Resources.ModuleStrings.strSetInputDone, CommandSelector.INPUT)
                    Case "L"c
                        Done(My.Resources.ModuleStrings.strSetAccuracyDone, CommandSelector.ACCURACY)
                    Case "A"c
                        Done(My.Resources.ModuleStrings.strSetShakerautostartDone, CommandSelector.AUTOSTART)
                    Case "Q"c
                        Done(My.Resources.ModuleStrings.strSetQuantityDone, CommandSelector.QUANTITY)
                    Case "U"c
                        Done(My.Resources.ModuleStrings.strSetUnitDone, CommandSelector.UNIT)
                    Case "S"c
                        strLastActionError = My.Resources.ModuleStrings.strSetSweepProperties
                    Case "X"c
                        strLastActionError = My.Resources.ModuleStrings.strSetFixedFrequencies
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' The message and the event are queued together, so a handler that reads strLastActionError
    ''' sees this command's message, unless a later command in the same tick has replaced it.
    ''' </summary>
    Private Sub Done(ByVal strMessage As String, ByVal csSelector As CommandSelector)
        strLastActionError = strMessage
        qEvents.Enqueue(csSelector)
    End Sub

    ''' <summary>Takes the values of a chain of set commands into the cache.</summary>
    Private Sub ApplySettings(ByVal strChain As String)
        ' Empty parts, such as one after a trailing ";", are skipped by the length check. Values
        ' are split on "," and go through CInt, which throws on text that is not a number. Letters
        ' not listed are ignored.
        For Each strPart As String In strChain.Split(";"c)
            strPart = strPart.Trim().Replace("SET_", "")
            If strPart.Length < 2 Then Continue For
            Dim intValues() As Integer = Array.ConvertAll(strPart.Substring(1).Split(","c), Function(s) CInt(s))
            Select Case strPart(0)
                Case "F"c
                    ' The flag marks buffered readings as taken at the old frequency.
                    If intValues(0) <> intFrequency Then bFrequencyChanged = True
                    intFrequency = intValues(0)
                Case "G"c
                    ' CType stores whatever number arrives, even one with no named member in the
                    ' enum.
                    gsGain = CType(intValues(0), GainSelector)
                Case "I"c
                    isInput = CType(intValues(0), InputSelector)
                Case "L"c
                    asAccuracy = CType(intValues(0), AccuracySelector)
                Case "A"c
                    ssAutostart = CType(intValues(0), ShakerAutoStartSelector)
                Case "Q"c
                    qsQuantity = CType(intValues(0), QuantitySelector)
                Case "U"c
                    usUnit = CType(intValues(0), UnitSelector)
                Case "S"c
                    ' S needs five values; fewer make the indexing throw.
                    intStartfrequency = intValues(0)
                    intFlipfrequency = intValues(1)
                    intStopfrequency = intValues(2)
                    isIncrease = CType(intValues(3), IncreaseSelector)
                    psSweeppoints = CType(intValues(4), PointsSelector)
                Case "X"c
                    intValues.CopyTo(FixedFrequencies, 0)
            End Select
        Next
    End Sub
#End Region

End Module
