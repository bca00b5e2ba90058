Imports System.IO.Ports

''' <summary>
''' Starts a shaker calibration through VC1xx and treats a later VC1XXDataChanged event as the sign
''' that it has finished. Clicking start records the start time, shows a red working message,
''' disables both buttons and calls CalibrateShaker. CalibrationReady then restores the label and
''' buttons and shows a done message. The handler is attached on load and removed when the form
''' closes.
''' </summary>
Public Class frmShakerCalibration
    Private bCalibrationStarted As Boolean = False
    Private bCalibrationReady As Boolean = True
    Private strLabel As String = ""
    Private dStart As DateTime

    Private Sub frmShakerCalibration_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        AddHandler VC1xx.VC1XXDataChanged, AddressOf CalibrationReady

    End Sub

    Private Sub btnStartCalibration_Click(sender As System.Object, e As System.EventArgs) Handles btnStartCalibration.Click

        dStart = Now
        ' Saved so CalibrationReady can put the original text back once calibration ends.
        strLabel = lblInfo.Text
        lblInfo.Text = My.Resources.Resources.strShakerCalibration
        lblInfo.ForeColor = Color.Red
        btnStartCalibration.Enabled = False
        btnClose.Enabled = False

        ' calibration started
        bCalibrationStarted = True
        bCalibrationReady = False
        VC1xx.CalibrateShaker()

    End Sub

    Private Sub CalibrationReady(ByVal DataSelector As VC1xx.CommandSelector)

        If bCalibrationStarted = False Then
            Exit Sub
        End If

        ' Events arriving within five seconds of starting are ignored, so early data changes are
        ' not taken as completion.
        If (Now - dStart).TotalSeconds < 5 Then
            Exit Sub
        End If

        If bCalibrationReady = True Then
            Exit Sub
        End If

        ' Resetting both flags makes later events return early until start is clicked again.
        bCalibrationReady = True
        bCalibrationStarted = False

        btnClose.Enabled = True
        btnStartCalibration.Enabled = True
        lblInfo.Text = strLabel
        lblInfo.ForeColor = Color.Black

        MessageBox.Show(My.Resources.Resources.strShakerCalibrationDone, _
                        My.Application.Info.AssemblyName & " - " & Me.Text, _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
        
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub frmShakerCalibration_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        RemoveHandler VC1xx.VC1XXDataChanged, AddressOf CalibrationReady

    End Sub

End Class
