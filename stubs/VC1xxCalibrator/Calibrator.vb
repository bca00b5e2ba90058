' Stand-in for the VC1xx hand-held calibrator: a VC110 simulated in-process, with a shaker and the
' sensor mounted on it. It answers one line to each command line:
'   ID                  type;serial number;firmware version;calibration date (yyyy-MM-dd)
'   ON                  switch on (wake up)
'   RFQ                 all settings, as a chain of the set commands below
'   F<Hz> G<n> SET_I<n> L<n> A<n> Q<n> U<n> SET_S<start>,<flip>,<stop>,<increase>,<points>
'   SET_X<f0>,...,<f9>  set commands; several may be joined with ";" and are taken all or none;
'                       a part without a value ("G") leaves that setting as it is
'   START, STOP         shaker on (it settles first) and off
'   CAL                 shaker self-calibration (runs for CalibrationSeconds)
'   DATA                state (OFF, SETTLE, RUN, CAL);frequency;reading counter;reading
' Answers to commands other than ID, RFQ and DATA are "OK" or "ERR RANGE", "ERR CODE", "ERR BUSY",
' "ERR UNKNOWN". A reading is the sensor's sensitivity in the set quantity and unit (the bias voltage
' for quantity 3), with 5 significant digits at high accuracy (L0) and 4 at low accuracy (L1).
Imports System.Globalization

Friend Class Calibrator

    Private Const DeviceType As String = "VC110"
    Private Const SerialNumber As String = "21407"
    Private Const Firmware As String = "1.32"
    Private Shared ReadOnly CalibrationDate As New Date(2025, 11, 3)

    Private Const StartSeconds As Double = 1.0         ' settling after the shaker starts
    Private Const SettleSeconds As Double = 0.5        ' settling after a change of frequency or quantity
    Private Const ReadingSeconds As Double = 0.2       ' one reading each
    Private Const CalibrationSeconds As Double = 6.0
    Private Const StandardGravity As Double = 9.80665

    ' The simulated sensor: its sensitivity (mV or pC per unit of the set quantity), the resonance of
    ' its frequency response and the bias voltage of an IEPE sensor.
    Private Const SensorSensitivity As Double = 9.87
    Private Const SensorResonance As Double = 27000
    Private Const SensorDamping As Double = 0.02
    Private Const SensorBias As Double = 11.6

    ' Settings: frequency, gain, input, accuracy, shaker autostart, quantity, unit, sweep, fixed frequencies.
    Private ReadOnly dicSettings As New Dictionary(Of Char, Integer()) From {
        {"F"c, {160}}, {"G"c, {0}}, {"I"c, {3}}, {"L"c, {0}}, {"A"c, {0}}, {"Q"c, {0}}, {"U"c, {0}},
        {"S"c, {70, 160, 10000, 1, 0}},
        {"X"c, {80, 160, 315, 630, 1250, 2500, 4000, 5000, 8000, 10000}}}
    Private ReadOnly dicRanges As New Dictionary(Of Char, Integer()) From {
        {"F"c, {70, 10000}}, {"G"c, {0, 4}}, {"I"c, {0, 3}}, {"L"c, {0, 1}}, {"A"c, {0, 2}}, {"Q"c, {0, 3}}, {"U"c, {0, 1}},
        {"X"c, {70, 10000}}}

    Private bShakerOn As Boolean
    Private dtSettled As Date
    Private bCalibrating As Boolean
    Private dtCalibrated As Date
    ' The shaker's amplitude is off by its drift; the self-calibration measures it and corrects it.
    Private dblDrift As Double = 1.013
    Private dblCorrection As Double = 1.0
    Private intReadings As Integer
    Private dtReading As Date
    Private strReading As String = ""
    Private ReadOnly rndNoise As New Random()

    Friend Function Execute(ByVal command As String) As String
        If bCalibrating AndAlso Now >= dtCalibrated Then FinishCalibration()
        Select Case command
            Case "ID"
                Return String.Join(";", DeviceType, SerialNumber, Firmware, CalibrationDate.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture))
            Case "ON"
                Return "OK"
            Case "RFQ"
                Return "F" & Setting("F"c) & ";G" & Setting("G"c) & ";SET_I" & Setting("I"c) & ";L" & Setting("L"c) &
                    ";A" & Setting("A"c) & ";Q" & Setting("Q"c) & ";U" & Setting("U"c) &
                    ";SET_S" & String.Join(",", dicSettings("S"c)) & ";SET_X" & String.Join(",", dicSettings("X"c))
            Case "START"
                If bCalibrating Then Return "ERR BUSY"
                bShakerOn = True
                dtSettled = Now.AddSeconds(StartSeconds)
                Return "OK"
            Case "STOP"
                bShakerOn = False
                Return "OK"
            Case "CAL"
                bShakerOn = False
                bCalibrating = True
                dtCalibrated = Now.AddSeconds(CalibrationSeconds)
                Return "OK"
            Case "DATA"
                Return Data()
        End Select
        Return SetValues(command)
    End Function

    Private Function Setting(ByVal key As Char) As Integer
        Return dicSettings(key)(0)
    End Function

    ''' <summary>Checks every part of a set command first, then takes them all.</summary>
    Private Function SetValues(ByVal chain As String) As String
        Dim lstParts As New List(Of KeyValuePair(Of Char, Integer()))
        For Each strPart As String In chain.Split(";"c)
            strPart = strPart.Trim()
            If strPart.StartsWith("SET_") Then strPart = strPart.Substring(4)
            If strPart.Length = 0 OrElse Not dicSettings.ContainsKey(strPart(0)) Then Return "ERR UNKNOWN"
            If strPart.Length = 1 Then Continue For
            Dim intValues As New List(Of Integer)
            For Each strValue As String In strPart.Substring(1).Split(","c)
                Dim intValue As Integer
                If Not Integer.TryParse(strValue, intValue) Then Return "ERR CODE"
                intValues.Add(intValue)
            Next
            If intValues.Count <> dicSettings(strPart(0)).Length Then Return "ERR CODE"
            If Not InRange(strPart(0), intValues) Then Return "ERR RANGE"
            lstParts.Add(New KeyValuePair(Of Char, Integer())(strPart(0), intValues.ToArray()))
        Next
        If bCalibrating Then Return "ERR BUSY"
        For Each kvPart As KeyValuePair(Of Char, Integer()) In lstParts
            If bShakerOn AndAlso (kvPart.Key = "F"c OrElse kvPart.Key = "Q"c) AndAlso kvPart.Value(0) <> Setting(kvPart.Key) Then
                dtSettled = Now.AddSeconds(SettleSeconds)
            End If
            dicSettings(kvPart.Key) = kvPart.Value
        Next
        Return "OK"
    End Function

    Private Function InRange(ByVal key As Char, ByVal values As List(Of Integer)) As Boolean
        If key = "S"c Then
            ' start, flip and stop frequency within the shaker's range, start below stop; increase 0..1, points 0..3
            Return values.Take(3).All(Function(f) f >= 70 AndAlso f <= 10000) AndAlso values(0) < values(2) AndAlso
                values(3) >= 0 AndAlso values(3) <= 1 AndAlso values(4) >= 0 AndAlso values(4) <= 3
        End If
        Return values.All(Function(v) v >= dicRanges(key)(0) AndAlso v <= dicRanges(key)(1))
    End Function

    Private Function Data() As String
        Dim strState As String
        If bCalibrating Then
            strState = "CAL"
        ElseIf Not bShakerOn Then
            strState = "OFF"
        ElseIf Now < dtSettled Then
            strState = "SETTLE"
        Else
            strState = "RUN"
            If (Now - dtReading).TotalSeconds >= ReadingSeconds Then
                intReadings += 1
                dtReading = Now
                strReading = Reading()
            End If
        End If
        Return String.Join(";", strState, Setting("F"c), intReadings, If(strState = "RUN", strReading, ""))
    End Function

    ''' <summary>One reading of the sensor on the shaker at the set frequency, quantity and unit.</summary>
    Private Function Reading() As String
        Dim dblNoise As Double = If(Setting("L"c) = 0, 0.001, 0.004)
        If Setting("Q"c) = 3 Then
            ' Bias voltage: only an IEPE input (3) powers the sensor.
            Dim dblBias As Double = If(Setting("I"c) = 3, SensorBias * (1 + dblNoise * Gauss()), 0)
            Return dblBias.ToString("F2", CultureInfo.InvariantCulture)
        End If
        ' Sensor output over the acceleration the calibrator takes as produced; the real amplitude
        ' differs by the shaker's drift until the self-calibration corrects it.
        Dim dblRatio As Double = Setting("F"c) / SensorResonance
        Dim dblResponse As Double = 1 / Math.Sqrt((1 - dblRatio ^ 2) ^ 2 + (2 * SensorDamping * dblRatio) ^ 2)
        Dim dblValue As Double = SensorSensitivity * dblResponse * dblDrift * dblCorrection * (1 + dblNoise * Gauss())
        If Setting("Q"c) = 0 AndAlso Setting("U"c) = 1 Then dblValue *= StandardGravity
        Dim intDigits As Integer = If(Setting("L"c) = 0, 5, 4)
        Dim intDecimals As Integer = Math.Max(0, Math.Min(5, intDigits - 1 - CInt(Math.Floor(Math.Log10(dblValue)))))
        Return dblValue.ToString("F" & intDecimals, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The self-calibration measures the shaker's amplitude against its reference and corrects it.</summary>
    Private Sub FinishCalibration()
        Dim dblMeasured As Double = dblDrift * dblCorrection * (1 + 0.0005 * Gauss())
        dblCorrection /= dblMeasured
        bCalibrating = False
    End Sub

    Private Function Gauss() As Double
        Return Math.Sqrt(-2 * Math.Log(1 - rndNoise.NextDouble())) * Math.Cos(2 * Math.PI * rndNoise.NextDouble())
    End Function

End Class
