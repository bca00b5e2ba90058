Imports System.Data.SqlServerCe
Imports System.Math
Imports System.IO
Imports System.IO.Ports
Imports System.ComponentModel

Imports SimpleIO_M

Imports System.Linq

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    Private Sub SignPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbSign.Click

        ' open the file dialog to select an image
        Dim strResult As DialogResult

        strResult = ofdSettings.ShowDialog()

        ' dialog not canceled -> continue
        If strResult = DialogResult.OK Then

            ' row index needed to keep the current position of the bindingsource
            ' otherwise the user would always be drop back to the 1st row, when saving the changed data.
            Dim intCurrentIndex As Integer = bsUsers.Position

            ' get the image from the dialog and store as byte array
            Dim obReader As BinaryReader
            Dim objBild As Byte()

            obReader = New BinaryReader(ofdSettings.OpenFile)


            objBild = obReader.ReadBytes(obReader.BaseStream.Length)

            ' store the byte array to the database 
            ofdSettings.OpenFile.Close()
            obReader.Close()

            ' use of a new connection otherwise there might be an error
            ' when changing the picture more than once in a user session
            Dim cnnSqlCompact As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)

            Using cmdSqlCompact = New SqlCeCommand
                cmdSqlCompact.Connection = cnnSqlCompact
                cnnSqlCompact.Open()
                cmdSqlCompact.CommandText = "UPDATE Users SET Sign = @Bild WHERE No = @No"
                cmdSqlCompact.Parameters.Add("@Bild", objBild)
                cmdSqlCompact.Parameters.AddWithValue("@No", CInt(txtUsersNo.Text))

                cmdSqlCompact.ExecuteResultSet(ResultSetOptions.None)
            End Using

            cnnSqlCompact.Close()
            cnnSqlCompact.Dispose()

            ' refresh the userstable to be able to show all data in the user interface.
            taUsers.Fill(Me.VC1xxCDBDataSet.Users)
            ' set the bindingsource position to the former value after saving
            bsUsers.Position = intCurrentIndex

        End If

    End Sub

    Private Sub bsUsers_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bsUsers.PositionChanged

        If txtUsersName.Text = strUser Then
            btnChangePW.Visible = True
        Else
            btnChangePW.Visible = False
        End If

    End Sub

    Private Sub btnChangePW_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangePW.VisibleChanged

        pbSign.Enabled = btnChangePW.Visible
        bniUsersDelete.Enabled = Not btnChangePW.Visible

    End Sub

    Private Sub btnChangePW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangePW.Click

        Dim objInputBox As frmInputBox
        Dim saNewPassword As String = ""
        Dim saErrorMessage As String = ""
        Dim strNewPassword As String = ""
        Dim strPasswordCheck As String = ""
        Dim bCorrectPassword As Boolean = False

        ' make sure that the msgbox appears only in the top of all windows
        TopMost = False

        If txtUserPassword.Text = "" Then

            ' Create an instance of the InputBox form
            objInputBox = New frmInputBox(My.Resources.frmSettingsStrings.strNewPassword, 20, True, "", "")
            If objInputBox.ShowDialog() = DialogResult.OK Then
                ' get the new password from the user
                strNewPassword = objInputBox.Value
                ' clean up the inputbox
                objInputBox.Dispose()
                objInputBox = New frmInputBox(My.Resources.frmSettingsStrings.strReEnter, 20, True, "", "")
                If objInputBox.ShowDialog() = DialogResult.OK Then
                    ' get the new password from the user
                    strPasswordCheck = objInputBox.Value
                    ' clean up the inputbox
                    objInputBox.Dispose()

                    ' all inputs done, check the content of both inputs
                    If strNewPassword = strPasswordCheck Then
                        saNewPassword = strNewPassword
                        bCorrectPassword = True
                    Else
                        ' the two content are not equal -> show failure message
                        saErrorMessage = My.Resources.frmSettingsStrings.strNotSame
                        bCorrectPassword = False
                    End If
                Else
                    ' nothing to do, just leave the sub because of the user cancel request
                    TopMost = True
                    Exit Sub
                End If
            Else
                ' nothing to do, just leave the sub because of the user cancel request
                TopMost = True
                Exit Sub
            End If
        Else
            ' Create an instance of the InputBox form
            objInputBox = New frmInputBox(My.Resources.frmSettingsStrings.strOldPassword, 20, True, "", "")
            Dim strOldCheck = ""
            If objInputBox.ShowDialog() = DialogResult.OK Then
                ' get the old password from the user
                strOldCheck = objInputBox.Value
                ' clean up the inputbox
                objInputBox.Dispose()
                If strOldCheck = txtUserPassword.Text Then
                    ' Create an instance of the InputBox form
                    objInputBox = New frmInputBox(My.Resources.frmSettingsStrings.strNewPassword, 20, True, "", "")
                    If objInputBox.ShowDialog() = DialogResult.OK Then
                        ' get the new password from the user
                        strNewPassword = objInputBox.Value
                        ' clean up the inputbox
                        objInputBox.Dispose()
                        objInputBox = New frmInputBox(My.Resources.frmSettingsStrings.strReEnter, 20, True, "", "")
                        If objInputBox.ShowDialog() = DialogResult.OK Then
                            ' get the new password from the user
                            strPasswordCheck = objInputBox.Value
                            ' clean up the inputbox
                            objInputBox.Dispose()

                            ' all inputs done, check the content of both inputs
                            If strNewPassword = strPasswordCheck Then
                                saNewPassword = strNewPassword
                                bCorrectPassword = True
                            Else
                                ' the two content are not equal -> show failure message
                                saErrorMessage = My.Resources.frmSettingsStrings.strNotSame
                                bCorrectPassword = False
                            End If
                        Else
                            ' nothing to do, just leave the sub because of the user cancel request
                            TopMost = True
                            Exit Sub
                        End If
                    Else
                        ' nothing to do, just leave the sub because of the user cancel request
                        TopMost = True
                        Exit Sub
                    End If
                Else
                    ' the entered old password is not correct -> show error message
                    saErrorMessage = My.Resources.frmSettingsStrings.strOldNoCorrect
                    bCorrectPassword = False
                End If
            Else
                ' nothing to do, just leave the sub because of the user cancel request
                TopMost = True
                Exit Sub
            End If
        End If

        ' now check if the new password shall be saved or the old one kept
        If bCorrectPassword = True Then

            ' store the password in the users table
            ' row index needed to keep the current position of the bindingsource
            ' otherwise the user would always be drop back to the 1st row, when saving the changed data.
            Dim intCurrentIndex As Integer = bsUsers.Position

            ' set the password, then save the users table
            ' use of a new connection otherwise there might be an error
            ' when changing the password more than once in a user session
            Dim cnnSqlCompact As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)

            Using cmdSqlCompact = New SqlCeCommand
                cmdSqlCompact.Connection = cnnSqlCompact
                cnnSqlCompact.Open()
                cmdSqlCompact.CommandText = "UPDATE Users SET Password = @Password WHERE No = @No"
                cmdSqlCompact.Parameters.AddWithValue("@Password", saNewPassword)
                cmdSqlCompact.Parameters.AddWithValue("@No", CInt(txtUsersNo.Text))
                cmdSqlCompact.ExecuteResultSet(ResultSetOptions.None)
            End Using

            cnnSqlCompact.Close()
            cnnSqlCompact.Dispose()

            ' refresh the userstable to be able to show all data in the user interface.
            taUsers.Fill(Me.VC1xxCDBDataSet.Users)
            ' set the bindingsource position to the former value after saving
            bsUsers.Position = intCurrentIndex

            MessageBox.Show(My.Resources.frmSettingsStrings.strPWChanged, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(My.Resources.frmSettingsStrings.strPWNotChanged & ControlChars.NewLine & saErrorMessage, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' make sure that the msgbox appears only in the top of all windows
        TopMost = True
    End Sub

    Private Sub UserUpdate()

        If epSettings.GetError(txtUsersName) <> "" Then
            Exit Sub
        End If

        Try
            ValidateFocused(Me)
            Me.bsUsers.EndEdit()
            Me.taUsers.Update(Me.VC1xxCDBDataSet.Users)
            Me.TableAdapterManager.UpdateAll(Me.VC1xxCDBDataSet)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub

    Private Sub bniMountingsAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bniMountingsAdd.Click
        ' enable group, focus textbox of description

        gbMountingsDetails.Enabled = True
        txtMountingsDescription.Focus()

    End Sub

    Private Sub bsNewRow_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles bsMountings.ListChanged, bsTemplates.ListChanged
        ShowNewRow(sender, e)
    End Sub

    Private Sub bniMountingsDelete_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bniMountingsDelete.EnabledChanged

        gbMountingsDetails.Enabled = bniMountingsDelete.Enabled

    End Sub

    Private Sub tsbtnMountingsSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnMountingsSave.Click

        MountingUpdate()

    End Sub

    Private Sub txtMountingsDescription_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMountingsDescription.TextChanged
        CheckMountingDescription(txtMountingsDescription)
    End Sub

    Private Function CheckMountingDescription(ByVal txtbox As TextBox) As Boolean
        ' check if the mounting description is not repeated

        ' only work if the control is enabled
        If gbMountingsDetails.Enabled = False Then
            Return False
        End If

        If txtbox.Text = "" Then
            ' leave program empty input not allowed
            epSettings.SetError(txtbox, My.Resources.frmSettingsStrings.strUniqueMounting)
            txtbox.Focus()
            Return False
        End If

        Dim cnnSqlCompact As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)

        ' to be conform with compact database security (avoid injection), we need to add a new command (!!)
        Dim iListEntries As Integer
        Dim drSqlCompact As SqlCeResultSet
        Using cmdSqlCompact = New SqlCeCommand
            cmdSqlCompact.Connection = cnnSqlCompact
            cnnSqlCompact.Open()
            cmdSqlCompact.CommandText = "SELECT COUNT(*) FROM Mountings WHERE Description = @Description"
            cmdSqlCompact.Parameters.AddWithValue("@Description", txtbox.Text)
            drSqlCompact = cmdSqlCompact.ExecuteResultSet(ResultSetOptions.Scrollable)
            drSqlCompact.ReadFirst()
            iListEntries = drSqlCompact(0)
        End Using
        drSqlCompact.Close()
        cnnSqlCompact.Close()
        cnnSqlCompact.Dispose()

        If iListEntries = 0 Then
            ' no entries fine, than no doubled name save the changings
            If epSettings.GetError(txtbox) <> "" Then
                epSettings.SetError(txtbox, "")
            End If

            Return True
        Else
            ' name is already available check it coueld be the same entry
            ' this is important to avoud loop in case of noError
            Dim iCurrentNo As Integer
            cnnSqlCompact = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
            Using cmdSqlCompact = New SqlCeCommand
                cmdSqlCompact.Connection = cnnSqlCompact
                cnnSqlCompact.Open()
                cmdSqlCompact.CommandText = "SELECT No FROM Mountings WHERE Description = @Description"
                cmdSqlCompact.Parameters.AddWithValue("@Description", txtbox.Text)
                drSqlCompact = cmdSqlCompact.ExecuteResultSet(ResultSetOptions.Scrollable)
                drSqlCompact.ReadFirst()
                iCurrentNo = drSqlCompact(0)
            End Using
            drSqlCompact.Close()
            cnnSqlCompact.Close()
            cnnSqlCompact.Dispose()

            If iCurrentNo <> CInt(txtMountingsNo.Text) Then
                epSettings.SetError(txtbox, My.Resources.frmSettingsStrings.strUniqueMounting)
                txtbox.Focus()
                Return False
            Else
                ' new name available back to regular setting
                epSettings.SetError(txtbox, "")

                Return True
            End If
        End If

    End Function

    Private Sub MountingUpdate()

        If epSettings.GetError(txtMountingsDescription) <> "" Then
            Exit Sub
        End If

        Try
            ValidateFocused(Me)
            Me.bsMountings.EndEdit()
            Me.taMountings.Update(Me.VC1xxCDBDataSet.Mountings)
            Me.TableAdapterManager.UpdateAll(Me.VC1xxCDBDataSet)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub

    Private Sub LoadReportSettings()

        If My.Settings.StartSelectionWithLastSettings = True Then
            rbLastSettings.Checked = True
        Else
            rbPresettings.Checked = True
        End If

        chbxHeaderFooter.Checked = My.Settings.Header
        chbxSensortype.Checked = My.Settings.Sensortype
        chbxMeasurmentDescription.Checked = My.Settings.MeasurementDescription

        chbxSingleMeasurement.Checked = My.Settings.SingleMeasurement

        chbxSweep.Checked = My.Settings.Sweep
        chbxSweep_CheckedChanged(chbxSweep, Nothing)

        chbxFixedSweep.Checked = My.Settings.FixedSweep
        chbxFixedSweep_CheckedChanged(chbxFixedSweep, Nothing)

        chbxBarcode.Checked = My.Settings.Barcodes

        chbxSweepChart.Checked = My.Settings.SweepChart
        chbxSweepTable.Checked = My.Settings.SweepTable

        Select Case My.Settings.SweepAxis
            Case 0
                rbSweepUnit.Checked = True
            Case 1
                rbSweepPercent.Checked = True
            Case 2
                rbSweepDB.Checked = True
            Case Else
                rbSweepUnit.Checked = True
        End Select

        chbxFixedSweepChart.Checked = My.Settings.FixedSweepChart
        chbxFixedSweepTable.Checked = My.Settings.FixedSweepTable

        Select Case My.Settings.FixedSweepAxis
            Case 0
                rbFixedSweepUnit.Checked = True
            Case 1
                rbFixedSweepPercent.Checked = True
            Case 2
                rbFixedSweepDB.Checked = True
            Case Else
                rbFixedSweepUnit.Checked = True
        End Select

        Select Case My.Settings.Language
            Case frmSelection.LanguageSelector.DE
                rbGerman.Checked = True
            Case frmSelection.LanguageSelector.ENG
                rbEnglish.Checked = True
            Case Else
                rbEnglish.Checked = True
        End Select

        Select Case My.Settings.Protocoltype
            Case 0
                rbSingleProtocol.Checked = True
            Case 1
                rbListProtocol.Checked = True
            Case Else
                rbSingleProtocol.Checked = True
        End Select

        rbListProtocol_CheckedChanged(rbListProtocol, Nothing)

    End Sub

    Private Sub SaveReportSettings()

        My.Settings.StartSelectionWithLastSettings = rbLastSettings.Checked

        My.Settings.Header = chbxHeaderFooter.Checked
        My.Settings.Sensortype = chbxSensortype.Checked
        My.Settings.MeasurementDescription = chbxMeasurmentDescription.Checked

        My.Settings.SingleMeasurement = chbxSingleMeasurement.Checked

        My.Settings.Sweep = chbxSweep.Checked
        My.Settings.FixedSweep = chbxFixedSweep.Checked

        My.Settings.Barcodes = chbxBarcode.Checked

        My.Settings.SweepChart = chbxSweepChart.Checked
        My.Settings.SweepTable = chbxSweepTable.Checked

        Select Case True
            Case rbSweepUnit.Checked
                My.Settings.SweepAxis = 0
            Case rbSweepPercent.Checked
                My.Settings.SweepAxis = 1
            Case rbSweepDB.Checked
                My.Settings.SweepAxis = 2
        End Select

        My.Settings.FixedSweepChart = chbxFixedSweepChart.Checked
        My.Settings.FixedSweepTable = chbxFixedSweepTable.Checked

        Select Case True
            Case rbFixedSweepUnit.Checked
                My.Settings.FixedSweepAxis = 0
            Case rbFixedSweepPercent.Checked
                My.Settings.FixedSweepAxis = 1
            Case rbFixedSweepDB.Checked
                My.Settings.FixedSweepAxis = 2
        End Select

        Select Case True
            Case rbGerman.Checked
                My.Settings.Language = frmSelection.LanguageSelector.DE
            Case rbEnglish.Checked
                My.Settings.Language = frmSelection.LanguageSelector.ENG
        End Select

        Select Case True
            Case rbSingleProtocol.Checked
                My.Settings.Protocoltype = 0
            Case rbListProtocol.Checked
                My.Settings.Protocoltype = 1
        End Select

    End Sub

    Private Sub chbxSweep_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbxSweep.CheckedChanged

        gbSweepSettings.Enabled = chbxSweep.Checked

    End Sub

    Private Sub chbxFixedSweep_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbxFixedSweep.CheckedChanged

        gbFixedSweepSettings.Enabled = chbxFixedSweep.Checked

    End Sub

    Private Sub chbxSweep_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbxSweep.EnabledChanged

        If chbxSweep.Enabled Then gbSweepSettings.Enabled = chbxSweep.Checked

    End Sub

    Private Sub chbxFixedSweep_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbxFixedSweep.EnabledChanged

        If chbxFixedSweep.Enabled Then gbFixedSweepSettings.Enabled = chbxFixedSweep.Checked

    End Sub

    Private Sub rbListProtocol_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbListProtocol.CheckedChanged

        chbxSensortype.Enabled = Not rbListProtocol.Checked
        chbxMeasurmentDescription.Enabled = Not rbListProtocol.Checked
        chbxSingleMeasurement.Enabled = Not rbListProtocol.Checked
        chbxSweep.Enabled = Not rbListProtocol.Checked
        chbxFixedSweep.Enabled = Not rbListProtocol.Checked

        gbSweepSettings.Enabled = Not rbListProtocol.Checked
        gbFixedSweepSettings.Enabled = Not rbListProtocol.Checked

        chbxSweep_EnabledChanged(chbxSweep, Nothing)
        chbxFixedSweep_EnabledChanged(chbxFixedSweep, Nothing)

    End Sub

End Class
