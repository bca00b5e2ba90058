' Runs a dialog that registers a sensor (type, serial number, comment, optional customer and
' template) in a SQL Server Compact database and can pass it straight on to calibration. The Load
' handler fills the lookup tables and restores the last choices from My.Settings. Both buttons
' check the serial number and then call AddSensor. AddSensor looks up the AxisID 2 row for the
' type and serial, decides the template and whether to calibrate, and inserts one row, or three
' rows (AxisID 0, 1, 2) for a triaxial type. It reports back through its return value, its ByRef
' StartCalibration argument and the form field bKeinTemplate.
Imports System.Data.SqlServerCe

Partial Public Class frmNewSensor
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The tables are filled first so that the count checks and Find lookups below see the loaded
    ''' rows.
    ''' </summary>
    Private Sub frmNewSensor_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.taTemplates.Fill(Me.VC1xxCDBDataSet.Templates)
        Me.taCustomers.Fill(Me.VC1xxCDBDataSet.Customers)
        Me.taSensortypes.Fill(Me.VC1xxCDBDataSet.Sensortypes)

        ' Customer and template options start from the saved settings; the checks below can still
        ' override them.
        chbxCustomer.Checked = My.Settings.CustomerOnNewSensor
        cbxCustomer.Enabled = My.Settings.CustomerOnNewSensor
        cbxTemplate.Enabled = My.Settings.TemplateOnNewSensor


        ' With no customers the option is forced off and locked, whatever the saved setting says.
        If Me.bsCustomers.Count = 0 Then
            Me.chbxCustomer.Enabled = False
            chbxCustomer.Checked = False
            cbxCustomer.Enabled = False
        End If

        ' Without templates the add-and-calibrate button is disabled too, and chbxTemplate stays
        ' unchecked, which AddSensor treats as no template chosen.
        If Me.bsTemplates.Count = 0 Then
            Me.chbxTemplate.Enabled = False
            chbxTemplate.Checked = False
            cbxTemplate.Enabled = False
            Me.btnAddAndCalibrate.Enabled = False
        End If

        If My.Settings.InternalUse Then
            Me.lblCustomer.Text = My.Resources.strDevision & ":"
        Else
            Me.lblCustomer.Text = My.Resources.strCustomer & ":"
        End If

        ' An empty saved name skips the lookup and leaves the binding position unchanged.
        If (My.Settings.LastSensortyp <> "") Then
            bsSensortypes.Position = bsSensortypes.Find("Name", My.Settings.LastSensortyp)
        End If

        If (My.Settings.LastCustomerString <> "") Then
            Me.bsCustomers.Position = bsCustomers.Find("Name", My.Settings.LastCustomerString)
        End If
        ' Under Mono the bound combo boxes stay unselected after the fill, and the dialog's ShowDialog
        ' disables frmMain, whose device panel and buttons the calibration uses: both as on Windows.
        cbxSensortyp.SelectedIndex = bsSensortypes.Position
        cbxCustomer.SelectedIndex = bsCustomers.Position
        frmMain.Enabled = True

        ' The saved template index is only applied while it is inside the list, e.g. a saved 5
        ' with 3 templates leaves the selection alone.
        If My.Settings.LastTemplateOnNewSensor < Me.cbxTemplate.Items.Count Then
            Me.cbxTemplate.SelectedIndex = My.Settings.LastTemplateOnNewSensor
        End If

        txtComment.Text = My.Settings.LastSensorComment
        txtMeasurementComment.Text = My.Settings.LastMeasurementComment

        cbxTemperature.BeginUpdate()
        ' Adds 66 entries, "-10°C" at index 0 up to "55°C" at index 65, so index = temperature +
        ' 10.
        For i As Integer = 0 To 65
            cbxTemperature.Items.Add((-10 + i) & "°C")
        Next
        cbxTemperature.EndUpdate()

        ' A saved 20 selects index 30, "20°C". A saved value outside -10 to 55 gives an index the
        ' combo box rejects with an exception.
        cbxTemperature.SelectedIndex = (My.Settings.CalibrationTemperature + 10)

    End Sub


    'Allow to have a different backcolor for the textboxes
    Private Sub Textboxen_Enter(sender As Object, e As EventArgs) Handles txtSerialnumber.Enter, txtComment.Enter
        ' sender is late bound, so BackColor is resolved at run time. The Khaki check keeps a
        ' repeated Enter from saving the highlight as the original color.
        If sender.BackColor = Color.Khaki Then
            Exit Sub
        Else
            myOriginalBackcolor = sender.BackColor
            sender.BackColor = Color.Khaki
        End If
    End Sub
    Private Sub Textboxen_Leave(sender As Object, e As EventArgs) Handles txtSerialnumber.Leave, txtComment.Leave
        ' Restores the color saved by the last Enter; both text boxes share the one stored value.
        sender.BackColor = myOriginalBackcolor
    End Sub


    Private Sub chbxCustomer_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbxCustomer.CheckedChanged
        ' CheckState converts to Boolean: Unchecked (0) gives False, while Checked and
        ' Indeterminate give True.
        cbxCustomer.Enabled = chbxCustomer.CheckState
    End Sub

    Private Sub chbxTemplate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbxTemplate.CheckedChanged
        ' Changing btnAddAndCalibrate.Enabled below raises btnAddAndCalibrate_EnabledChanged,
        ' which may set it again.
        cbxTemplate.Enabled = chbxTemplate.CheckState
        If chbxTemplate.Checked Then
            Me.btnAddAndCalibrate.Enabled = True
        Else
            Me.btnAddAndCalibrate.Enabled = False
        End If
    End Sub

    Private Sub bsSensortypes_PositionChanged(sender As System.Object, e As System.EventArgs) Handles bsSensortypes.PositionChanged

    End Sub

    Private Sub btnAddAndCalibrate_EnabledChanged(sender As System.Object, e As System.EventArgs) Handles btnAddAndCalibrate.EnabledChanged
        ' While gbTemplateFlow is enabled the button keeps the state it was given; otherwise the
        ' current sensor type decides.
        If Me.gbTemplateFlow.Enabled = True Then Exit Sub

        ' Expects a current sensor type row. Setting Enabled here re-raises this handler only if
        ' the value changes, and the second pass assigns the same value, so it stops after one
        ' level. For example, with gbTemplateFlow disabled, unchecking chbxTemplate sets False,
        ' and this handler sets it back to True for a non-triaxial type.
        Dim drv As DataRowView = bsSensortypes.Current
        Dim dr As VC1xxCDBDataSet.SensortypesRow = drv.Row
        If dr.Triaxial Then
            Me.btnAddAndCalibrate.Enabled = False
        Else
            Me.btnAddAndCalibrate.Enabled = True
        End If


    End Sub


    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs)

        Dim myResult As DialogResult

        ' For an empty serial number, Cancel abandons the dialog after refreshing frmMain's tree,
        ' and OK returns focus to the text box.
        If txtSerialnumber.Text = "" Then
            myResult = MessageBox.Show(My.Resources.frmNewSensorStrings.strTypeSerialnumber, My.Application.Info.AssemblyName, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If myResult = DialogResult.Cancel Then
                frmMain.FillTreeView()
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Exit Sub
            Else
                txtSerialnumber.Focus()
                Exit Sub
            End If
        End If

        ' True selects the plain add mode: the template comes from the check box, and an existing
        ' sensor is reported as an error rather than calibrated.
        If Me.AddSensor(True) = True Then
            myResult = MessageBox.Show(My.Resources.frmNewSensorStrings.strCreateAnotherSensor, My.Application.Info.AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If myResult = DialogResult.Yes Then
                txtSerialnumber.AutoCompleteCustomSource.Clear()
                ' Seeds auto-complete with the serial minus its last character, e.g. "AB1234"
                ' becomes "AB123", so the next sensor of a series can be completed. The empty
                ' check above guarantees the length is at least 1.
                txtSerialnumber.AutoCompleteCustomSource.Add(txtSerialnumber.Text.Substring(0, txtSerialnumber.Text.Length - 1))
                txtSerialnumber.Text = ""
                txtSerialnumber.Focus()
                bNewSensor = True
            Else
                Me.Cursor = Cursors.WaitCursor
                ' The grid is detached while the Sensors table is refilled and reattached
                ' afterwards, so it shows the new row once frmMain is back in front.
                frmMain.dgvSensors.DataSource = Nothing
                frmMain.taSensors.Fill(frmMain.VC1xxCDBDataSet.Sensors)
                frmMain.dgvSensors.DataSource = frmMain.bsSensors
                Me.DialogResult = Windows.Forms.DialogResult.OK
                frmMain.FillTreeView()
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Cursor = Cursors.Default
                Me.Close()


            End If

        End If

    End Sub


    Private Sub btnAddAndCalibrate_Click(sender As System.Object, e As System.EventArgs) Handles btnAddAndCalibrate.Click

        ' Same empty-serial handling as OK_Button_Click.
        If txtSerialnumber.Text = "" Then
            Dim myResult As DialogResult
            myResult = MessageBox.Show(My.Resources.frmNewSensorStrings.strTypeSerialnumber, My.Application.Info.AssemblyName, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If myResult = DialogResult.Cancel Then
                frmMain.FillTreeView()
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Exit Sub
            Else
                txtSerialnumber.Focus()
                Exit Sub
            End If
        End If


        ' Set by AddSensor through its ByRef parameter.
        Dim StartCalibration As Boolean = False

        ' False selects calibrate mode: AddSensor requires a checked template for sensors without
        ' a stored template, and for an existing sensor it returns False but sets
        ' StartCalibration.
        If Me.AddSensor(False, StartCalibration) Then
            bNewSensor = True
            Me.Cursor = Cursors.WaitCursor

            Me.Cursor = Cursors.Default
            Dim drv As DataRowView = bsSensortypes.Current
            Dim dr As VC1xxCDBDataSet.SensortypesRow = drv.Row


            ' A newly inserted triaxial sensor (three axis rows) is only announced; calibration
            ' starts only for single-axis types.
            If (dr.Triaxial = False) Then
                If StartCalibration = True Then
                    Me.StartCalibration()
                End If
            Else
                MessageBox.Show(My.Resources.frmNewSensorStrings.strTriaxialSensor, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            txtSerialnumber.AutoCompleteCustomSource.Clear()
            txtSerialnumber.AutoCompleteCustomSource.Add(txtSerialnumber.Text.Substring(0, txtSerialnumber.Text.Length - 1))
            txtSerialnumber.Text = ""
            txtSerialnumber.Focus()

        Else
            ' Not inserted means one of two cases. Either the sensor already existed
            ' (StartCalibration True, so it is calibrated now), or no template was checked
            ' (StartCalibration False, bKeinTemplate True).
            bNewSensor = False

            If StartCalibration Then
                Me.StartCalibration()
            End If
            txtSerialnumber.AutoCompleteCustomSource.Clear()
            txtSerialnumber.AutoCompleteCustomSource.Add(txtSerialnumber.Text.Substring(0, txtSerialnumber.Text.Length - 1))

            ' After the missing-template case the serial number is kept so the user can pick a
            ' template and press again; the flag is then reset for the next click.
            If Not bKeinTemplate Then
                txtSerialnumber.Text = ""
            End If
            bKeinTemplate = False
            txtSerialnumber.Focus()
        End If

    End Sub


    ''' <summary>
    ''' Returns True only when at least one row was inserted. newSensor True is the plain add mode;
    ''' False is calibrate mode, where StartCalibration tells the caller whether to calibrate.
    ''' </summary>
    Private Function AddSensor(Optional ByVal newSensor As Boolean = False, Optional ByRef StartCalibration As Boolean = False) As Boolean

        Dim mInserted As Boolean = False
        Dim blAddSensor As Boolean

        If txtSerialnumber.Text = "" Then
            mInserted = False
        End If

        Dim dbConnection As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Dim mReader As SqlCeResultSet
        Dim mSensorID As Integer = -1
        Dim mTemplateID As Integer = -1
        Dim mExistCounter As Integer
        Dim dbCommand As New SqlCeCommand

        Try
            dbCommand.Connection = dbConnection
            dbConnection.Open()

            ' Single quotes are doubled because both values are placed inside quoted SQL string
            ' literals.
            Dim strSerialnumberSql As String = txtSerialnumber.Text.Replace("'", "''")
            Dim strCommentSql As String = txtComment.Text.Replace("'", "''")

            'Check if the sensor has already been entered with 1D calibration
            dbCommand.CommandText = "SELECT * FROM Sensors WHERE SensortypeID = " & cbxSensortyp.SelectedValue & " AND Serialnumber = '" & strSerialnumberSql & "' AND AxisID = 2"
            ' A scrollable result set allows ReadFirst. The AxisID 2 row is looked for, for
            ' single-axis and triaxial types alike.
            mReader = dbCommand.ExecuteResultSet(ResultSetOptions.Scrollable)

            ' mExistCounter stays 0 when no row matches. mTemplateID stays -1 when no row matches
            ' or when its TemplateID is NULL.
            If mReader.HasRows Then
                mReader.ReadFirst()
                mExistCounter = 1
                mSensorID = mReader.Item("No")
                If Not DBNull.Value.Equals(mReader.Item("TemplateID")) Then
                    mTemplateID = mReader.Item("TemplateID")
                End If
            End If

            Dim strCustomerID As String
            Dim strTemplateID As String = "NULL"

            ' The ID goes unquoted into the INSERT, so the literal text NULL stores a database
            ' null.
            If chbxCustomer.Checked = True Then
                strCustomerID = cbxCustomer.SelectedValue
            Else
                strCustomerID = "NULL"
            End If


            If newSensor Then
                If chbxTemplate.Checked Then
                    strTemplateID = cbxTemplate.SelectedValue
                Else
                    strTemplateID = "NULL"
                End If
            Else

                ' -1 covers both a sensor not yet in the table and an existing one without a
                ' template.
                If mTemplateID = -1 Then    'Sensor has not been Calibrated yet...
                    If chbxTemplate.Checked Then
                        StartCalibration = True
                        strTemplateID = cbxTemplate.SelectedValue
                    Else
                        bKeinTemplate = True
                        MessageBox.Show(My.Resources.frmNewSensorStrings.strChooseTemplate, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Return inside Try still runs the Finally block, so the command is
                        ' disposed. Reader and connection are closed here because the lines after
                        ' End Try are skipped.
                        blAddSensor = False
                        mReader.Close()
                        dbConnection.Close()
                        dbConnection.Dispose()
                        Return blAddSensor
                    End If

                Else

                    ' An existing sensor with a template is always marked for calibration; a
                    ' checked template only changes strTemplateID.
                    If Not chbxTemplate.Checked Then
                        StartCalibration = True
                    Else
                        StartCalibration = True
                        strTemplateID = cbxTemplate.SelectedValue
                    End If

                End If
            End If


            ''Check if Sensor is triaxial
            dbCommand.CommandText = "SELECT Triaxial FROM Sensortypes WHERE No = " & cbxSensortyp.SelectedValue
            ' The previous result set is closed before the command is reused.
            mReader.Close()
            mReader = dbCommand.ExecuteResultSet(ResultSetOptions.Scrollable)
            mReader.ReadFirst()
            ' Reads the first column of the first row, the Triaxial flag of the selected type.
            Dim blTriaxial As Boolean = mReader.Item(0)


            ' An existing sensor is never inserted again. mInserted stays False and the caller
            ' decides what happens next.
            If mExistCounter > 0 Then
                ' Exit Try goes through Finally and then to the cleanup after End Try, returning
                ' False. In plain add mode the duplicate is reported and the serial selected for
                ' correction.
                If newSensor Then
                    MessageBox.Show(My.Resources.frmNewSensorStrings.strSensorExist, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.txtSerialnumber.Focus()
                    Me.txtSerialnumber.SelectAll()
                    Exit Try
                Else
                    Exit Try ' Sensor has already been calibrated
                End If
            Else
                If blTriaxial = False Then
                    ' A single-axis type gets one row with AxisID 2.
                    dbCommand.CommandText = "INSERT INTO Sensors (SensortypeID, Serialnumber, Comment, CustomerID, TemplateID, AxisID) VALUES (" & cbxSensortyp.SelectedValue & ", '" & strSerialnumberSql & "', '" & strCommentSql & "', " & strCustomerID & ", " & strTemplateID & ", 2)"
                    dbCommand.ExecuteResultSet(ResultSetOptions.Updatable)
                    mInserted = True
                Else
                    ' A triaxial type has each axis 0, 1, 2 checked separately and inserted only
                    ' if missing. For example, with an AxisID 0 row already present, only rows 1
                    ' and 2 are added.
                    dbCommand.CommandText = "SELECT COUNT(*) FROM Sensors WHERE SensortypeID = " & cbxSensortyp.SelectedValue & " AND Serialnumber = '" & strSerialnumberSql & "' AND AxisID = 0"
                    mReader.Close()
                    mReader = dbCommand.ExecuteResultSet(ResultSetOptions.Scrollable)
                    mReader.ReadFirst()
                    mExistCounter = mReader(0)
                    If mExistCounter = 0 Then
                        dbCommand.CommandText = "INSERT INTO Sensors (SensortypeID, Serialnumber, Comment, CustomerID, TemplateID, AxisID) VALUES (" & cbxSensortyp.SelectedValue & ", '" & strSerialnumberSql & "', '" & strCommentSql & "', " & strCustomerID & ", " & strTemplateID & ", 0)"
                        dbCommand.ExecuteResultSet(ResultSetOptions.Updatable)
                    End If

                    dbCommand.CommandText = "SELECT COUNT(*) FROM Sensors WHERE SensortypeID = " & cbxSensortyp.SelectedValue & " AND Serialnumber = '" & strSerialnumberSql & "' AND AxisID = 1"
                    mReader.Close()
                    mReader = dbCommand.ExecuteResultSet(ResultSetOptions.Scrollable)
                    mReader.ReadFirst()
                    mExistCounter = mReader(0)
                    If mExistCounter = 0 Then
                        dbCommand.CommandText = "INSERT INTO Sensors (SensortypeID, Serialnumber, Comment, CustomerID, TemplateID, AxisID) VALUES (" & cbxSensortyp.SelectedValue & ", '" & strSerialnumberSql & "', '" & strCommentSql & "', " & strCustomerID & ", " & strTemplateID & ", 1)"
                        dbCommand.ExecuteResultSet(ResultSetOptions.Updatable)
                    End If
                    dbCommand.CommandText = "SELECT COUNT(*) FROM Sensors WHERE SensortypeID = " & cbxSensortyp.SelectedValue & " AND Serialnumber = '" & strSerialnumberSql & "' AND AxisID = 2"
                    mReader.Close()
                    mReader = dbCommand.ExecuteResultSet(ResultSetOptions.Scrollable)
                    mReader.ReadFirst()
                    mExistCounter = mReader(0)
                    If mExistCounter = 0 Then
                        dbCommand.CommandText = "INSERT INTO Sensors (SensortypeID, Serialnumber, Comment, CustomerID, TemplateID, AxisID) VALUES (" & cbxSensortyp.SelectedValue & ", '" & strSerialnumberSql & "', '" & strCommentSql & "', " & strCustomerID & ", " & strTemplateID & ", 2)"
                        dbCommand.ExecuteResultSet(ResultSetOptions.Updatable)
                    End If
                    ' The AxisID 2 row was found missing by the first query, so at least that row
                    ' was inserted.
                    mInserted = True
                End If

            End If
        Finally
            ' Runs on normal exit, Exit Try, Return and exceptions; only the command is disposed
            ' here.
            If dbCommand IsNot Nothing Then
                dbCommand.Dispose()
            End If
        End Try

        ' Reached after normal completion and after Exit Try; it closes the last result set and
        ' the connection.
        mReader.Close()
        dbConnection.Close()
        dbConnection.Dispose()
        Return mInserted

    End Function

End Class
