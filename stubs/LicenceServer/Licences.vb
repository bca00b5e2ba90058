' Stand-in for the licence check of the VC1xx calibrator. The key scheme is not part of this
' program and is not rebuilt here: every key is refused, so the device panels stay locked.

Public Class Licences

    ''' <summary>Checks a licence key for a device type and serial number. It always refuses.</summary>
    Public Shared Function Check(ByVal deviceType As String, ByVal serialNumber As String, ByVal key As String) As Boolean
        Return False
    End Function

End Class
