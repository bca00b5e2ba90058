' Runs the sensor side of the main form against the local SQL Server Compact database. Entering
' the sensors tab reloads the sensor and measurement tables. Leaving the sensortype tab saves it
' only when no field shows a validation error. When the filter box is checked, the sensortype,
' serial number and customer combo boxes are filled from database queries, and their selections
' are turned into a filter string on bsSensors. Choosing a sensortype refills the serial numbers
' and then calls SensorFilter; the other two selectors call SensorFilter directly. Other handlers
' delete the selected sensors with their dependent rows, open the new-sensor dialog, and let grid
' cells jump to the linked sensortype or customer.
Imports System.Data.SqlServerCe
Imports System.Data
Imports System.Reflection
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports Microsoft.Reporting.WinForms

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when none of the ten sensortype text boxes has an error text on epMain.
    ''' The first box with a non-empty error returns False, so a newly validated field blocks the
    ''' save only if it is checked here too.
    ''' </summary>
    Private Function CheckSensortypesErrors() As Boolean
        If epMain.GetError(txtSensortypesName) = "" Then
        Else
            Return False
        End If

        If epMain.GetError(txtSensortypesWeight) = "" Then
        Else
            Return False
        End If

        If epMain.GetError(txtSensortypesOP) = "" Then
        Else
            Return False
        End If

        If epMain.GetError(txtSensortypesOPTol) = "" Then
        Else
            Return False
        End If

        If epMain.GetError(txtSensortypesRefFreqA) = "" Then
        Else
            Return False
        End If

        If epMain.GetError(txtSensortypesRefFreqB) = "" Then
        Else
            Return False
        End If

        If epMain.GetError(txtSensortypesRefSensA) = "" Then
        Else
            Return False
        End If

        If epMain.GetError(txtSensortypesRefSensB) = "" Then
        Else
            Return False
        End If

        If epMain.GetError(txtSensortypesRefSensTolA) = "" Then
        Else
            Return False
        End If

        If epMain.GetError(txtSensortypesRefSensTolB) = "" Then
        Else
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Saving through SensortypeUpdate happens only when the fields are free of errors; otherwise
    ''' leaving the tab saves nothing. The cursor is reset in both cases.
    ''' </summary>
    Private Sub tpSensortypes_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tpSensortypes.Leave
        If CheckSensortypesErrors() Then
            Me.Cursor = Cursors.WaitCursor
            SensortypeUpdate()
            Me.Refresh()
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Nothing is reloaded while tcSensors is visible. Otherwise bClosing stays True from here to
    ''' the end of the reload.
    ''' </summary>
    Private Sub tpSensors_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tpSensors.Enter
        If tcSensors.Visible Then
            Exit Sub
        End If

        bClosing = True

        Me.Cursor = Cursors.WaitCursor

        ' Both tables are refilled from the database so that rows added or removed on other tabs
        ' show up in the grid.
        taSensors.Fill(Me.VC1xxCDBDataSet.Sensors)
        taMeasurements.Fill(VC1xxCDBDataSet.Measurements)

        ' With an empty Sensors table the detail tab control is disabled, so its pages can't act
        ' on a missing current row.
        If VC1xxCDBDataSet.Sensors.Rows.Count = 0 Then
            tcSensors.Enabled = False
        Else
            tcSensors.Enabled = True
        End If

        UpdateReferenceData()
        If tcSensors.SelectedTab.Name = tpSensorsFrequencyResponse.Name Then
            UpdateSensorResponse()
        End If

        If chbxSensorsFilter.Checked Then
            FillSensortypes()
        End If

        tsmiScaleChart.Checked = False
        ' The template measurement button works only while a template is chosen; SelectedIndex -1
        ' means none is chosen.
        If cbxSensors_Templates.SelectedIndex = -1 Then
            btnSensorsTemplateMeasurement.Enabled = False
        Else
            btnSensorsTemplateMeasurement.Enabled = True
        End If
        If tcSensors.SelectedTab.Name = tpSensorsFrequencyResponse.Name Then
            UpdateSensorResponse()
        End If
        Me.Refresh()

        ' The checkbox handler is called directly so that the selector boxes and bsSensors.Filter
        ' match the checkbox after the reload. Checked refills the sensortype and customer lists;
        ' unchecked clears them and the filter.
        chbxSensorsFilter_CheckedChanged(chbxSensorsFilter, Nothing)

        Me.Cursor = Cursors.Default

        bClosing = False

    End Sub

    Private Sub tpSensorsFrequencyResponse_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tpSensorsFrequencyResponse.Enter
        ' Under Mono the bound combo box stays unselected, where Windows selects the current item.
        cbxSensorsFrequencyResponses.SelectedIndex = bsSensors_FrequencyResponses.Position
        ' The combo index is synced to the binding position first, so the redrawn response belongs
        ' to the current item.
        UpdateSensorResponse()
    End Sub

    ''' <summary>
    ''' Rebuilds the sensortype selector from Sensortypes sorted by name, with the all-sensortypes
    ''' entry as item 0. When the table has no rows, the box stays empty with no catch-all entry.
    ''' </summary>
    Private Sub FillSensortypes()
        Dim objConn As SqlCeConnection
        Dim rs As SqlCeResultSet
        Dim CurrentIndex As Integer

        ' The earlier selection is kept by index, not by name. If index 3 was selected, index 3 is
        ' selected again even when names were added or removed in between.
        CurrentIndex = cbxSensors_SensortypeSelector.SelectedIndex

        cbxSensors_SensortypeSelector.BeginUpdate()
        cbxSensors_SensortypeSelector.Items.Clear()
        cbxSensors_SensortypeSelector.AutoCompleteCustomSource.Clear()

        objConn = New SqlCeConnection(My.MySettings.Default.VC1xxCDBConnectionString)
        Using cmd As New SqlCeCommand
            cmd.Connection = objConn
            objConn.Open()

            cmd.CommandText = "SELECT * FROM Sensortypes ORDER BY Name"

            ' ReadFirst below needs a scrollable result set to move onto the first row.
            rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
            If rs.HasRows Then
                cbxSensors_SensortypeSelector.Items.Add(My.Resources.frmMainStrings.strAllSensortypes)
                rs.ReadFirst()
                ' ReadFirst has already placed the reader on row one, so that row is added before
                ' Read advances. The loop ends when Read finds no further row.
                Do
                    cbxSensors_SensortypeSelector.Items.Add(rs.Item("Name"))
                Loop While rs.Read
                ' Setting SelectedIndex raises SelectedIndexChanged, which refills the serial
                ' numbers and applies the filter while the filter box is checked. An index beyond
                ' the new list throws and falls back to -1, meaning no selection.
                Try
                    If CurrentIndex <> -1 Then
                        cbxSensors_SensortypeSelector.SelectedIndex = CurrentIndex
                    Else
                        cbxSensors_SensortypeSelector.SelectedIndex = 0
                    End If
                Catch ex As Exception
                    cbxSensors_SensortypeSelector.SelectedIndex = -1
                End Try
            End If
        End Using

        rs.Close()
        objConn.Close()
        objConn.Dispose()
        cbxSensors_SensortypeSelector.EndUpdate()

    End Sub

    ''' <summary>
    ''' Works the same way as FillSensortypes for the Customers table, with the all-customers entry
    ''' as item 0. Unlike the sensortype box, it leaves the auto-complete source untouched.
    ''' </summary>
    Private Sub FillCustomers()
        Dim objConn As SqlCeConnection
        Dim rs As SqlCeResultSet
        Dim CurrentIndex As Integer

        CurrentIndex = cbxSensors_CustomerSelector.SelectedIndex

        cbxSensors_CustomerSelector.BeginUpdate()
        cbxSensors_CustomerSelector.Items.Clear()

        objConn = New SqlCeConnection(My.MySettings.Default.VC1xxCDBConnectionString)
        Using cmd As New SqlCeCommand
            cmd.Connection = objConn
            objConn.Open()

            cmd.CommandText = "SELECT * FROM Customers ORDER BY Name"

            rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
            If rs.HasRows Then
                cbxSensors_CustomerSelector.Items.Add(My.Resources.frmMainStrings.strAll)
                rs.ReadFirst()
                Do
                    cbxSensors_CustomerSelector.Items.Add(rs.Item("Name"))
                Loop While rs.Read
                Try
                    If CurrentIndex <> -1 Then
                        cbxSensors_CustomerSelector.SelectedIndex = CurrentIndex
                    Else
                        cbxSensors_CustomerSelector.SelectedIndex = 0
                    End If
                Catch ex As Exception
                    cbxSensors_CustomerSelector.SelectedIndex = -1
                End Try
            End If
        End Using

        rs.Close()
        objConn.Close()
        objConn.Dispose()
        cbxSensors_CustomerSelector.EndUpdate()

    End Sub

    ''' <summary>
    ''' Copies the enabled state of bnSensorsDeleteItem onto the tab control, the delete button, the
    ''' grid and the context menu. When the state becomes disabled, the detail boxes are blanked.
    ''' Any exception here is swallowed.
    ''' </summary>
    Private Sub bnSensorsDeleteItem_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSensorsDeleteItem.EnabledChanged
        Try
            tcSensors.Enabled = bnSensorsDeleteItem.Enabled
            tsbtnSensorsDelete.Enabled = bnSensorsDeleteItem.Enabled
            dgvSensors.Enabled = bnSensorsDeleteItem.Enabled
            ResetSensorControls(Not (bnSensorsDeleteItem.Enabled))
            cmsSensors.Enabled = bnSensorsDeleteItem.Enabled
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' With Reset True, the text and back colour of the detail boxes are cleared. With False,
    ''' nothing changes.
    ''' </summary>
    Private Sub ResetSensorControls(Reset As Boolean)
        If Reset Then

            txtSensorsSensortype.Text = ""
            txtSensorsSerialnumber.Text = ""
            txtSensorsAxis.Text = ""
            txtSensorsLastOP.Text = ""
            txtSensorsRefSensA.Text = ""
            txtSensorsRefSensB.Text = ""

            txtSensorsLastOP.BackColor = Control.DefaultBackColor
            txtSensorsRefSensA.BackColor = Control.DefaultBackColor
            txtSensorsRefSensB.BackColor = Control.DefaultBackColor

            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' A sensor needs an existing sensortype, so Sensortypes is counted first. With zero rows, only
    ''' an error message is shown.
    ''' </summary>
    Private Sub tsbtnAddNewSensor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCustomersAddNewSensor.Click, tsbtnSensortypesAddNewSensor.Click, tsbtnSensorsAddNewSensor.Click
        Dim objConn As New SqlCeConnection(My.MySettings.Default.VC1xxCDBConnectionString)
        Dim rs As SqlCeResultSet
        Dim SensortypesCounter As Integer

        Using cmd As New SqlCeCommand
            cmd.Connection = objConn
            objConn.Open()

            cmd.CommandText = "SELECT COUNT(*) FROM Sensortypes"

            rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
            rs.ReadFirst()
            ' COUNT(*) returns a single row, and its first column holds the count.
            SensortypesCounter = rs(0)
        End Using

        rs.Close()

        objConn.Close()
        objConn.Dispose()

        If SensortypesCounter > 0 Then
            Dim dr As DialogResult
            Dim f As New frmNewSensor
            ' The three wired buttons are all ToolStripButtons. Select Case True runs the first
            ' Case whose comparison by Name holds.
            Dim b As ToolStripButton = sender
            Select Case True
                Case b.Name = tsbtnCustomersAddNewSensor.Name

                    ' The customers tab passes its current position and name to frmNewSensor
                    ' through My.Settings. This code sets CustomerOnNewSensor to True and never
                    ' resets it.
                    My.Settings.CustomerOnNewSensor = True
                    My.Settings.LastCustomerOnNewSensor = bsCustomers.Position

                    My.Settings.LastCustomerString = txtCustomersName.Text
                    dr = f.ShowDialog()

                Case b.Name = tsbtnSensortypesAddNewSensor.Name
                    ' The sensortype name is handed over, and the current sensortype is saved
                    ' through its button before the dialog opens.
                    My.Settings.LastSensortyp = txtSensortypesName.Text
                    tsbtnSaveSensortype.PerformClick()
                    dr = f.ShowDialog()

                Case b.Name = tsbtnSensorsAddNewSensor.Name
                    dr = f.ShowDialog()
            End Select
            f.Dispose()
        Else
            MessageBox.Show(My.Resources.frmMainStrings.strCreateSensortypeFirst, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Dead sweeps are cleared before the sensor is written, and the tree view is rebuilt from the
    ''' saved state afterwards.
    ''' </summary>
    Private Sub tsbtnSensorsSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSensorsSpeichern.Click
        Me.Cursor = Cursors.WaitCursor
        ClearDeadSweeps()
        SensorUpdate()
        FillTreeView()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbtnSensorsDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSensorsDelete.Click
        DeleteSensors()
    End Sub

    ''' <summary>
    ''' After confirmation, the first column of each selected grid row is collected as a sensor
    ''' number. The Sensors row and all Measurements, FrequencyResponses and CalibrationSet rows
    ''' with that SensorID are then deleted. The numbers are integers, and they are joined into the
    ''' SQL text.
    ''' </summary>
    Private Sub DeleteSensors()
        Dim dr As DialogResult

        dr = MessageBox.Show(My.Resources.frmMainStrings.strDeleteSensor, My.Application.Info.AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Select Case dr
            Case DialogResult.No
                Exit Sub
        End Select

        Me.Cursor = Cursors.WaitCursor
        Dim objConn As SqlCeConnection
        Dim SensorIDList() As Integer
        Dim Position As Integer

        Position = bsSensors.Position
        ' With no selected rows this makes an empty array, so the delete loop does not run.
        ReDim SensorIDList(dgvSensors.SelectedRows.Count - 1)
        Dim oRow As DataRow

        For i = 0 To dgvSensors.SelectedRows.Count - 1
            oRow = CType(dgvSensors.SelectedRows(i).DataBoundItem, DataRowView).Row
            SensorIDList(i) = oRow.Item(0)
        Next

        objConn = New SqlCeConnection(My.MySettings.Default.VC1xxCDBConnectionString)

        Using cmd As New SqlCeCommand
            cmd.Connection = objConn
            objConn.Open()
            For j = 0 To SensorIDList.Length - 1
                cmd.CommandText = "DELETE FROM Sensors WHERE No = " & SensorIDList(j)
                cmd.ExecuteNonQuery()
                cmd.CommandText = "DELETE FROM Measurements WHERE SensorID = " & SensorIDList(j)
                cmd.ExecuteNonQuery()
                cmd.CommandText = "DELETE FROM FrequencyResponses WHERE SensorID = " & SensorIDList(j)
                cmd.ExecuteNonQuery()
                cmd.CommandText = "DELETE FROM CalibrationSet WHERE SensorID = " & SensorIDList(j)
                cmd.ExecuteNonQuery()
            Next
        End Using
        objConn.Close()
        objConn.Dispose()

        ' The grid is detached while its tables are refilled and then bound again.
        dgvSensors.DataSource = Nothing
        taSensors.Fill(VC1xxCDBDataSet.Sensors)
        taMeasurements.Fill(VC1xxCDBDataSet.Measurements)
        taFrequencyResponses.Fill(VC1xxCDBDataSet.FrequencyResponses)
        dgvSensors.DataSource = bsSensors
        FillTreeView()
        ' The position is set one row before the old one; deleting at position 4 leaves the grid
        ' at position 3.
        bsSensors.Position = Position - 1
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Drops the pending edit on bsSensors, reloads Sensors and moves one row back, the same way as
    ''' after a delete.
    ''' </summary>
    Private Sub tsbtnSensorsCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Dim Position As Integer

        Position = bsSensors.Position
        bsSensors.CancelEdit()
        taSensors.Fill(VC1xxCDBDataSet.Sensors)
        bsSensors.Position = Position - 1

    End Sub

    ''' <summary>
    ''' When checked, the three selectors are enabled and filled. When unchecked, the sensortype box
    ''' is set to its all entry first, then all three are disabled and emptied, and the filter is
    ''' cleared so every sensor shows. Exceptions are swallowed.
    ''' </summary>
    Private Sub chbxSensorsFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxSensorsFilter.CheckedChanged

        Try
            If chbxSensorsFilter.Checked Then
                cbxSensors_SensortypeSelector.Enabled = True
                cbxSensors_SerialnumberSelector.Enabled = True
                cbxSensors_CustomerSelector.Enabled = True
                FillSensortypes()
                FillCustomers()
            Else
                If cbxSensors_SensortypeSelector.Items.Count > 0 Then cbxSensors_SensortypeSelector.SelectedIndex = 0
                cbxSensors_SensortypeSelector.Enabled = False
                cbxSensors_SerialnumberSelector.Enabled = False
                cbxSensors_CustomerSelector.Enabled = False
                cbxSensors_SensortypeSelector.Items.Clear()
                cbxSensors_SensortypeSelector.AutoCompleteCustomSource.Clear()
                cbxSensors_SerialnumberSelector.Items.Clear()
                cbxSensors_SerialnumberSelector.AutoCompleteCustomSource.Clear()
                cbxSensors_CustomerSelector.Items.Clear()
                bsSensors.Filter = ""
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does nothing unless filtering is on. For the all-sensortypes entry, it lists every distinct
    ''' serial number. For any other entry, it looks up that sensortype's No by name and lists only
    ''' that type's serial numbers.
    ''' </summary>
    Private Sub cbxSensors_SensortypeSelector_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxSensors_SensortypeSelector.SelectedIndexChanged
        If Not (chbxSensorsFilter.Checked) Then
            Exit Sub
        End If

        Dim CurrentIndex As Integer

        CurrentIndex = cbxSensors_SerialnumberSelector.SelectedIndex

        If cbxSensors_SensortypeSelector.SelectedItem = My.Resources.frmMainStrings.strAllSensortypes Then
            bsSensors.Filter = ""

            cbxSensors_SerialnumberSelector.BeginUpdate()
            cbxSensors_SerialnumberSelector.Items.Clear()
            cbxSensors_SerialnumberSelector.Text = ""
            cbxSensors_SerialnumberSelector.AutoCompleteCustomSource.Clear()

            Dim objConn As SqlCeConnection
            Dim rs As SqlCeResultSet

            objConn = New SqlCeConnection(My.MySettings.Default.VC1xxCDBConnectionString)
            Using cmd As New SqlCeCommand
                cmd.Connection = objConn
                objConn.Open()

                cmd.CommandText = "SELECT DISTINCT Serialnumber FROM Sensors ORDER BY Serialnumber"
                rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
                If rs.HasRows Then
                    cbxSensors_SerialnumberSelector.Items.Add(My.Resources.frmMainStrings.strAllSensors)
                    cbxSensors_SerialnumberSelector.AutoCompleteCustomSource.Add(My.Resources.frmMainStrings.strAllSensors)
                    rs.ReadFirst()
                    Do
                        cbxSensors_SerialnumberSelector.Items.Add(rs.Item("Serialnumber"))
                        cbxSensors_SerialnumberSelector.AutoCompleteCustomSource.Add(rs.Item("Serialnumber"))
                    Loop While rs.Read
                End If
            End Using
            rs.Close()
            objConn.Close()
            objConn.Dispose()
            cbxSensors_SerialnumberSelector.EndUpdate()
        Else
            Dim objConn As SqlCeConnection
            objConn = New SqlCeConnection(My.MySettings.Default.VC1xxCDBConnectionString)

            cbxSensors_SerialnumberSelector.BeginUpdate()
            cbxSensors_SerialnumberSelector.Items.Clear()
            cbxSensors_SerialnumberSelector.Text = ""
            cbxSensors_SerialnumberSelector.AutoCompleteCustomSource.Clear()

            Dim sensortypeID As Integer
            Dim rs As SqlCeResultSet
            ' If the name is not found, sensortypeID stays 0 and the serial numbers with
            ' SensortypeID 0 are listed.
            sensortypeID = 0
            Using cmd As New SqlCeCommand
                cmd.Connection = objConn
                objConn.Open()
                cmd.CommandText = "SELECT * FROM Sensortypes WHERE Name = @Name"
                cmd.Parameters.AddWithValue("@Name", Convert.ToString(cbxSensors_SensortypeSelector.SelectedItem))
                rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
                If rs.HasRows Then
                    rs.ReadFirst()
                    sensortypeID = rs.Item("No")
                End If
                rs.Close()
                ' The parameters are cleared so that no @Name is left on the command when the next
                ' text runs.
                cmd.Parameters.Clear()

                cmd.CommandText = "SELECT DISTINCT Serialnumber FROM Sensors WHERE SensortypeID = " & sensortypeID & " ORDER BY Serialnumber"
                rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)

                If rs.HasRows Then
                    cbxSensors_SerialnumberSelector.Items.Add(My.Resources.frmMainStrings.strAllSensors)
                    cbxSensors_SerialnumberSelector.AutoCompleteCustomSource.Add(My.Resources.frmMainStrings.strAllSensors)
                    rs.ReadFirst()
                    Do
                        cbxSensors_SerialnumberSelector.Items.Add(rs.Item("Serialnumber"))
                        cbxSensors_SerialnumberSelector.AutoCompleteCustomSource.Add(rs.Item("Serialnumber"))
                    Loop While rs.Read
                End If
            End Using

            rs.Close()
            objConn.Close()
            objConn.Dispose()
            cbxSensors_SerialnumberSelector.EndUpdate()
        End If

        ' The previous serial index is restored by position. On an empty list, index 0 throws and
        ' the catch sets -1. The serial box's own handler also runs SensorFilter, so the filter
        ' can be applied twice.
        Try
            If CurrentIndex <> -1 Then
                cbxSensors_SerialnumberSelector.SelectedIndex = CurrentIndex
            Else
                cbxSensors_SerialnumberSelector.SelectedIndex = 0
            End If
        Catch ex As Exception
            cbxSensors_SerialnumberSelector.SelectedIndex = -1
        End Try

        SensorFilter()

    End Sub

    Private Sub cbxSensors_SerialnumberSelector_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxSensors_SerialnumberSelector.SelectedIndexChanged
        SensorFilter()
    End Sub

    Private Sub cbxSensors_CustomerSelector_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxSensors_CustomerSelector.SelectedIndexChanged
        SensorFilter()
    End Sub

    ''' <summary>
    ''' Joins up to three conditions with AND. A sensortype with No 7, serial A1'2 and a customer
    ''' with No 3 give "SensortypeID = 7 AND Serialnumber= 'A1''2' AND CustomerID = 3". When no
    ''' selector narrows the list, the filter is empty and every row shows.
    ''' </summary>
    Private Sub SensorFilter()
        If Not (chbxSensorsFilter.Checked) Then
            Exit Sub
        End If
        Dim objConn As SqlCeConnection
        objConn = New SqlCeConnection(My.MySettings.Default.VC1xxCDBConnectionString)

        ' The grid stays detached until the new filter and position are set, and it is bound again
        ' at the end.
        dgvSensors.DataSource = Nothing

        Dim rs As SqlCeResultSet

        Dim Filterstring As String

        Filterstring = ""
        If cbxSensors_SensortypeSelector.SelectedItem <> My.Resources.frmMainStrings.strAllSensortypes Then
            Using cmd As New SqlCeCommand
                cmd.Connection = objConn
                objConn.Open()
                Try
                cmd.CommandText = "SELECT No FROM Sensortypes WHERE Name = @Name"
                cmd.Parameters.AddWithValue("@Name", Convert.ToString(cbxSensors_SensortypeSelector.SelectedItem))
                rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
                ' A name with no matching row adds no condition, so it widens the result instead
                ' of emptying it.
                If rs.HasRows Then
                    rs.ReadFirst()
                    Filterstring = "SensortypeID = " & rs.Item("No")
                End If
                rs.Close()
                Finally
                ' The connection is closed in Finally because the customer lookup below opens the
                ' same connection object again, and Open on an already open connection throws.
                objConn.Close()
                End Try
            End Using
        End If

        If cbxSensors_SerialnumberSelector.SelectedItem <> My.Resources.frmMainStrings.strAllSensors Then
            If Filterstring = "" Then
                ' Single quotes are doubled because the serial number sits inside a quoted string
                ' literal in the filter expression.
                Filterstring = "Serialnumber = '" & Convert.ToString(cbxSensors_SerialnumberSelector.SelectedItem).Replace("'", "''") & "'"
            Else
                Filterstring += " AND Serialnumber= '" & Convert.ToString(cbxSensors_SerialnumberSelector.SelectedItem).Replace("'", "''") & "'"
            End If
        End If

        If cbxSensors_CustomerSelector.SelectedItem <> My.Resources.frmMainStrings.strAll Then
            Using cmd As New SqlCeCommand
                cmd.Connection = objConn
                objConn.Open()
                Try
                cmd.CommandText = "SELECT No FROM Customers WHERE Name = @Name"
                cmd.Parameters.AddWithValue("@Name", Convert.ToString(cbxSensors_CustomerSelector.SelectedItem))
                rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
                If rs.HasRows Then
                    rs.ReadFirst()
                    If Filterstring = "" Then
                        Filterstring = "CustomerID = " & rs.Item("No")
                    Else
                        Filterstring += " AND CustomerID = " & rs.Item("No")
                    End If
                End If
                rs.Close()
                Finally
                objConn.Close()
                End Try
            End Using
        End If

        ' Mono's BindingSource keeps a position beyond the rows a filter leaves, where Windows moves it
        ' onto the last one, and the grid throws when bound to it again: the filter is set on the first
        ' row, and the position set back afterwards stops at the last.
        Dim Position As Integer = bsSensors.Position
        bsSensors.Position = 0
        bsSensors.Filter = Filterstring
        bsSensors.Position = Position
        dgvSensors.DataSource = bsSensors
        ' The connection is disposed only after both lookups are done with it.
        objConn.Dispose()


    End Sub

    ''' <summary>
    ''' Clicking column 1 opens the sensortype tab, and clicking column 5 opens the customer tab.
    ''' The binding source is moved to the record whose No equals the cell value. Find returns -1
    ''' when none matches. Exceptions are swallowed, such as a header click where RowIndex is -1.
    ''' </summary>
    Private Sub dgvSensors_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSensors.CellContentClick
        Try
            If e.ColumnIndex = 1 Then 'Sensortype
                Dim selectedColumnPos As Integer
                selectedColumnPos = bsSensortypes.Find("No", dgvSensors.Rows(e.RowIndex).Cells(1).Value)
                tcMain.SelectedTab = tpSensortypes
                bsSensortypes.Position = selectedColumnPos

            End If

            If e.ColumnIndex = 5 Then 'Customer
                Dim selectedColumnPos As Integer
                selectedColumnPos = bsCustomers.Find("No", dgvSensors.Rows(e.RowIndex).Cells(5).Value)
                tcMain.SelectedTab = tpCustomers
                bsCustomers.Position = selectedColumnPos
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Mono's combo box cells show their value, the record's No, where Windows shows the DisplayMember
    ''' of the list item with that ValueMember: the combo columns of both sensor grids look it up here.
    ''' </summary>
    Private Sub SensorGrids_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvSensors.CellFormatting, dgvCustomers_Sensors.CellFormatting
        Dim col As DataGridViewComboBoxColumn = TryCast(CType(sender, DataGridView).Columns(e.ColumnIndex), DataGridViewComboBoxColumn)
        ' Non-combo columns and empty or DBNull values keep their default formatting.
        If col Is Nothing OrElse e.Value Is Nothing OrElse IsDBNull(e.Value) Then Exit Sub
        Dim bs As BindingSource = col.DataSource
        ' If the column's list has an item whose ValueMember equals the cell value, that item's
        ' DisplayMember text is shown. Otherwise the raw number stays.
        Dim i As Integer = bs.Find(col.ValueMember, e.Value)
        If i > -1 Then e.Value = CType(bs(i), DataRowView)(col.DisplayMember)
    End Sub

    ''' <summary>
    ''' The hand cursor marks the two columns that CellContentClick links to other tabs, and column
    ''' 4 gets the text cursor. Header cells (RowIndex -1) and all other columns use the default
    ''' cursor.
    ''' </summary>
    Private Sub dgvSensors_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSensors.CellMouseEnter
        If e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 1
                    Me.Cursor = Cursors.Hand

                Case 4
                    Me.Cursor = Cursors.IBeam
                Case 5

                    Me.Cursor = Cursors.Hand
                Case Else
                    Me.Cursor = Cursors.Default
            End Select
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub dgvSensors_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSensors.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cbxSensors_Customer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxSensors_Customer.MouseUp
        ' The flag is set on every mouse-up on the customer box, whether or not the selection
        ' changes.
        bChangeCustOfSensor = True
    End Sub


End Class
