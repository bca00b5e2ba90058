' Stand-in for the serial port of the VC1xx hand-held calibrator. Mono's SerialPort cannot open a
' pseudo-terminal, so the device (a VC110, see Calibrator.vb) is simulated in-process: each line
' written to the port is a command, and its answer is read back as one line.

Public Class CalibratorPort

    ' The one simulated calibrator, shared by every port object opened on its port.
    Private Shared ReadOnly Device As New Calibrator()
    Private Const DevicePort As String = "COM3"

    Private ReadOnly strPortName As String
    Private ReadOnly qReplies As New Queue(Of String)
    Private bOpen As Boolean

    ''' <summary>The ports a calibrator is attached to.</summary>
    Public Shared Function GetPortNames() As String()
        Return New String() {DevicePort}
    End Function

    Public Sub New(ByVal portName As String)
        strPortName = portName
    End Sub

    Public ReadOnly Property PortName() As String
        Get
            Return strPortName
        End Get
    End Property

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return bOpen
        End Get
    End Property

    Public Sub Open()
        If strPortName <> DevicePort Then Throw New IO.IOException("The port '" & strPortName & "' does not exist.")
        bOpen = True
    End Sub

    Public Sub Close()
        bOpen = False
        qReplies.Clear()
    End Sub

    ''' <summary>Sends one command line to the calibrator.</summary>
    Public Sub WriteLine(ByVal text As String)
        If Not bOpen Then Throw New InvalidOperationException("The port is closed.")
        qReplies.Enqueue(Device.Execute(text.Trim()))
    End Sub

    ''' <summary>Reads the calibrator's answer to the oldest unanswered command.</summary>
    Public Function ReadLine() As String
        If qReplies.Count = 0 Then Throw New TimeoutException("The calibrator did not answer.")
        Return qReplies.Dequeue()
    End Function

End Class
