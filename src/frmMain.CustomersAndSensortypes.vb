' Deletes customers and sensor types, optionally together with their sensors' frequency responses,
' measurements and calibration sets, and checks customer names for uniqueness. It also saves
' customer edits when their page is left and writes a sensor type's picture, unit and class
' straight to the SQL Server Compact database. Each database action opens its own connection from
' the connection string setting and closes it afterwards. The typed table adapters then refill the
' dataset and the saved binding position is put back, so the same record stays selected. The
' bClosing flag is set around sensor type refills so that handlers raised by rebinding write
' nothing back. A unit change converts weight by 28.35 and acceleration sensitivities by 9.80665,
' for the type and for its sensors' measurements.
Imports System.Data.SqlServerCe
Imports VC1xxCDB.XMLImportExport
Imports SimpleIO
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the shown customer row first, then deals with its sensors. When the name box has
    ''' text, the user chooses between deleting the customer's sensors with all their child rows or
    ''' keeping them with CustomerID set to NULL. Customers and frequency responses are then
    ''' refilled and the row before the deleted one is selected.
    ''' </summary>
    Private Sub tsbtnCustomersDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCustomersDelete.Click

        Dim I, SID As Integer
        Dim ans As DialogResult
        Dim drSensors As SqlCeResultSet

        bnCustomersAddNewItem.Enabled = True

        ' The position is saved before the refill resets it; restoring I - 1 selects the previous
        ' row, e.g. deleting at position 3 leaves position 2 selected.
        I = bsCustomers.Position

        ' The connection is not in the Using block, which disposes only the command, so it is
        ' closed and disposed by hand further down.
        Dim MyConn As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Using MyCmd As New SqlCeCommand
            MyCmd.Connection = MyConn

            MyConn.Open()

            MyCmd.CommandText = "DELETE FROM Customers WHERE No = " & txtCustomersNo.Text
            MyCmd.ExecuteResultSet(ResultSetOptions.None)

            ' The sensor question is asked only when the name box holds text; with an empty name
            ' only the customer row is removed and its sensors are left untouched.
            If txtCustomersName.Text <> "" Then
                ans = MessageBox.Show(My.Resources.frmMainStrings.strDeleteSensortypesChildRecords, My.Application.Info.AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If ans = Windows.Forms.DialogResult.Yes Then
                    MyCmd.CommandText = "SELECT No FROM Sensors WHERE CustomerID = " & txtCustomersNo.Text
                    ' A scrollable result set lets ReadFirst place the reader on the first row.
                    ' The Do...Loop While body then handles that row before Read is first tested.
                    ' With no sensors, reading drSensors(0) throws, the empty Catch drops it, and
                    ' the loop ends.
                    drSensors = MyCmd.ExecuteResultSet(ResultSetOptions.Scrollable)
                    drSensors.ReadFirst()

                    Do
                        Try
                            SID = CInt(drSensors(0))

                            ' The one command object is reused for each child delete while
                            ' drSensors stays open. Each sensor's frequency responses,
                            ' measurements and calibration set rows are removed before any Sensors
                            ' row.
                            MyCmd.CommandText = "DELETE FROM FrequencyResponses WHERE SensorID = " & SID
                            MyCmd.ExecuteResultSet(ResultSetOptions.None)
                            MyCmd.CommandText = "DELETE FROM Measurements WHERE SensorID = " & SID
                            MyCmd.ExecuteResultSet(ResultSetOptions.None)
                            MyCmd.CommandText = "DELETE FROM CalibrationSet WHERE SensorID = " & SID
                            MyCmd.ExecuteResultSet(ResultSetOptions.None)

                        Catch ex As Exception

                        End Try
                    Loop While drSensors.Read()

                    ' All of the customer's Sensors rows go in one statement, only after the loop
                    ' has read every sensor number from them.
                    MyCmd.CommandText = "DELETE FROM Sensors WHERE CustomerID = " & txtCustomersNo.Text
                    MyCmd.ExecuteResultSet(ResultSetOptions.None)

                    drSensors.Close()
                    drSensors.Dispose()
                Else
                    ' Answering No keeps the sensors but clears their link to the deleted customer
                    ' number.
                    MyCmd.CommandText = "UPDATE Sensors SET CustomerID = NULL WHERE CustomerID = " & txtCustomersNo.Text
                    MyCmd.ExecuteResultSet(ResultSetOptions.None)
                End If
            End If
        End Using

        MyConn.Close()
        MyConn.Dispose()

        gbCustomerDetails.Focus()

        ' Frequency responses are refilled too, because the cascade may have removed some of them.
        taCustomers.Fill(VC1xxCDBDataSet.Customers)
        taFrequencyResponses.Fill(VC1xxCDBDataSet.FrequencyResponses)

        bsCustomers.Position = I - 1

        FillTreeView()
    End Sub

    ''' <summary>
    ''' Has no Handles clause. It discards the pending edit in the customer's sensor list, reloads
    ''' Sensors from the database and puts back the position that Fill resets.
    ''' </summary>
    Private Sub tsbtnCustomersCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim I As Integer

        I = bsCustomers_Sensors.Position

        bsCustomers_Sensors.CancelEdit()

        taSensors.Fill(VC1xxCDBDataSet.Sensors)

        bsCustomers_Sensors.Position = I

    End Sub

    ''' <summary>
    ''' Returns True when the name is not empty and is either unused in Customers or used by the
    ''' customer number shown in txtCustomersNo. Otherwise it puts an error marker on the box,
    ''' focuses it and returns False.
    ''' </summary>
    Private Function CheckCustomerName(ByVal txtbox As TextBox) As Boolean

        Dim MyConn As SqlCeConnection
        Dim MyReader As SqlCeResultSet
        Dim AvailableNo As Integer

        ' A disabled details group means no record is being edited, so the check fails without
        ' showing any marker.
        If gbCustomerDetails.Enabled = False Then
            Return False
        End If

        If txtbox.Text = "" Then
            ' InternalUse selects the division wording instead of the customer wording for the
            ' same uniqueness error.
            If My.Settings.InternalUse = False Then
                epMain.SetError(txtbox, My.Resources.frmMainStrings.strUniqueCustomer)
            Else
                epMain.SetError(txtbox, My.Resources.frmMainStrings.strUniqueDivision)
            End If
            txtbox.Focus()

            Return False
        End If

        MyConn = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Using MyCmd As New SqlCeCommand
            MyCmd.Connection = MyConn

            MyConn.Open()

            ' The name is passed as a parameter. This first query only counts how many rows carry
            ' it.
            MyCmd.CommandText = "SELECT COUNT(*) FROM Customers WHERE Name = @Name"
            MyCmd.Parameters.Add("@Name", txtbox.Text)
            MyReader = MyCmd.ExecuteResultSet(ResultSetOptions.Scrollable)
            MyReader.ReadFirst()

            ' COUNT(*) yields exactly one row, so ReadFirst always lands on it and 0 means the
            ' name is free.
            AvailableNo = CInt(MyReader(0))
        End Using

        MyReader.Close()
        MyConn.Close()
        MyConn.Dispose()

        If AvailableNo = 0 Then
            ' A leftover marker from an earlier failed check is cleared before the name is
            ' accepted.
            If epMain.GetError(txtbox) <> "" Then
                epMain.SetError(txtbox, "")
            End If

            Return True
        End If

        ' The name is taken, so a second query on a fresh connection finds which customer number
        ' holds it. The first connection was already disposed.
        MyConn = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Using MyCmd As New SqlCeCommand
            MyCmd.Connection = MyConn

            MyConn.Open()
            MyCmd.CommandText = "SELECT No FROM Customers WHERE Name = @Name"
            MyCmd.Parameters.Add("@Name", txtbox.Text)

            MyReader = MyCmd.ExecuteResultSet(ResultSetOptions.Scrollable)
            MyReader.ReadFirst()

            ' Only the first matching row is read; a second customer with the same name would not
            ' be looked at.
            AvailableNo = CInt(MyReader(0))
        End Using

        MyReader.Close()
        MyConn.Close()
        MyConn.Dispose()

        ' Example: while customer 7 is edited, a name held by 7 is accepted and a name held by 5
        ' is rejected. CInt throws if the number box is empty or not numeric.
        If AvailableNo <> CInt(txtCustomersNo.Text) Then
            If My.Settings.InternalUse = False Then
                epMain.SetError(txtbox, My.Resources.frmMainStrings.strUniqueCustomer)
            Else
                epMain.SetError(txtbox, My.Resources.frmMainStrings.strUniqueDivision)
            End If
            txtbox.Focus()

            Return False
        End If

        epMain.SetError(txtbox, "")

        Return True
    End Function

    ''' <summary>
    ''' Commits the current customer edit, discards any pending edit of the customer's sensor list,
    ''' and writes customers, sensors and then the whole dataset through the adapters. An exception
    ''' is shown in a message box and ends the method early.
    ''' </summary>
    Private Sub CustomersUpdate()
        Try
            ValidateFocused(Me)
            ' EndEdit pushes the current customer row's edits into the dataset table so the
            ' adapter update sees them.
            bsCustomers.EndEdit()
            bsCustomers_Sensors.CancelEdit()

            taCustomers.Update(VC1xxCDBDataSet.Customers)
            taSensors.Update(VC1xxCDBDataSet.Sensors)
            ' UpdateAll then writes whatever changes are still pending in the other tables of the
            ' dataset.
            TableAdapterManager.UpdateAll(VC1xxCDBDataSet)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        ' The Add button is enabled again only when the save did not throw.
        bnCustomersAddNewItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Columns 1 and 2 act as links. Column 1 jumps to the sensor types page at the type whose
    ''' number is in cell 1. Column 2 jumps to the sensors page at the sensor whose number is in
    ''' cell 0. Any exception, for example from an invalid row index, is dropped.
    ''' </summary>
    Private Sub dgvCustomers_Sensors_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCustomers_Sensors.CellContentClick
        Dim I As Integer = 0

        Try
            If e.ColumnIndex = 1 Then
                I = bsSensortypes.Find("No", dgvCustomers_Sensors.Rows(e.RowIndex).Cells(1).Value)

                tcMain.SelectedTab = tpSensortypes
                bsSensortypes.Position = I
            End If

            If e.ColumnIndex = 2 Then
                ' The sensor filter is cleared before the search and the tab switch.
                If chbxSensorsFilter.Checked Then
                    chbxSensorsFilter.Checked = False
                End If

                I = bsSensors.Find("No", dgvCustomers_Sensors.Rows(e.RowIndex).Cells(0).Value)
                tcMain.SelectedTab = tpSensors
                bsSensors.Position = I
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The cursor shows what a click does: a hand over the two link columns, a text cursor over
    ''' column 3, and the default elsewhere and over headers, whose RowIndex is below 0.
    ''' </summary>
    Private Sub dgvCustomers_Sensors_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCustomers_Sensors.CellMouseEnter
        If e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 1
                    Cursor = Cursors.Hand
                Case 2
                    Cursor = Cursors.Hand
                Case 3
                    Cursor = Cursors.IBeam
                Case Else
                    Cursor = Cursors.Default
            End Select
        Else
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub dgvCustomers_Sensors_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCustomers_Sensors.CellMouseLeave
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Handling DataError, even with an empty body, replaces the grid's default error dialog, so
    ''' bad cell values are ignored silently.
    ''' </summary>
    Private Sub dgvCustomersSensors_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvCustomers_Sensors.DataError

    End Sub

    ''' <summary>
    ''' Leaving the customer page saves only when the name box has no error marker. With a marker,
    ''' nothing is saved and the marker is cleared.
    ''' </summary>
    Private Sub tpCustomers_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpCustomers.Leave
        If epMain.GetError(txtCustomersName) = "" Then
            Cursor = Cursors.WaitCursor

            CustomersUpdate()

            Refresh()
        Else
            epMain.SetError(txtCustomersName, "")
        End If

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs only while the detail group is hidden. It reloads sensor types, enables the detail
    ''' inputs only when rows exist, redraws the reference response and unticks chart scaling.
    ''' </summary>
    Private Sub tpSensortypes_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpSensortypes.Enter
        If gbSensortypesDetail.Visible Then Exit Sub

        ' bClosing stays True from before the refill until after Refresh, so
        ' cbxClassID_SelectedIndexChanged ignores the index changes that rebinding raises.
        bClosing = True

        Cursor = Cursors.WaitCursor

        bnSensortypesAddNewItem.Enabled = True

        taSensortypes.Fill(VC1xxCDBDataSet.Sensortypes)

        ' With no sensor types the inputs are disabled and their error markers cleared, since
        ' nothing is left to validate.
        If VC1xxCDBDataSet.Sensortypes.Rows.Count = 0 Then
            gbSensortypesDetail.Enabled = False
            ResetErrors()
        Else
            gbSensortypesDetail.Enabled = True
        End If

        DrawSensortypeReferenceResponse()

        tsmiScaleChart.Checked = False

        Refresh()

        Cursor = Cursors.Default
        bClosing = False
        ' The refill moved to another record while the number box was gated: its responses are
        ' filtered in, and its stored one selected and drawn, now.
        Textboxen_TextChanged(txtSensortypeNo, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Clears the error marker of each of the ten sensor type inputs.
    ''' </summary>
    Private Sub ResetErrors()
        epMain.SetError(txtSensortypesName, "")
        epMain.SetError(txtSensortypesWeight, "")
        epMain.SetError(txtSensortypesOP, "")
        epMain.SetError(txtSensortypesOPTol, "")
        epMain.SetError(txtSensortypesRefFreqA, "")
        epMain.SetError(txtSensortypesRefFreqB, "")
        epMain.SetError(txtSensortypesRefSensA, "")
        epMain.SetError(txtSensortypesRefSensB, "")
        epMain.SetError(txtSensortypesRefSensTolA, "")
        epMain.SetError(txtSensortypesRefSensTolB, "")
    End Sub

    ''' <summary>
    ''' Disabling Add allows only one new record at a time; saving and deleting enable it again. The
    ''' reference data sub-page is shown, the detail inputs are enabled and the name box is focused
    ''' for typing. Exceptions are dropped.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSensortypesAddNewItem.Click

        bnSensortypesAddNewItem.Enabled = False

        tcSensortypes.SelectedTab = tpReferenceData

        Try
            gbSensortypesDetail.Enabled = True

            ' The new record starts in the default unit. Setting Checked here raises
            ' CheckedChanged, but the box is not focused, so nothing is written.
            chbxUnit.Checked = My.Settings.MetricUnits
            txtSensortypesName.Focus()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The detail group, the delete button and the add-sensor button mirror the enabled state of
    ''' the navigator's Delete item.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem1_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSensortypesDeleteItem.EnabledChanged
        Try
            gbSensortypesDetail.Enabled = bnSensortypesDeleteItem.Enabled
            tsbtnDeleteSensortype.Enabled = bnSensortypesDeleteItem.Enabled
            tsbtnSensortypesAddNewSensor.Enabled = bnSensortypesDeleteItem.Enabled
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbtnSaveSensortype_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSaveSensortype.Click

        Cursor = Cursors.WaitCursor

        ' The name is validated first. Only a valid name leads to saving, a rebuilt tree and Add
        ' enabled again; an invalid name is selected for retyping.
        If CheckSensortypeName(txtSensortypesName) Then
            SensortypeUpdate()
            FillTreeView()
            bnSensortypesAddNewItem.Enabled = True
        Else
            txtSensortypesName.SelectAll()
        End If

        Refresh()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Works like the customer delete, but sensors are matched by SensortypeID and only the
    ''' Sensortypes table is refilled. The row before the deleted one ends up selected.
    ''' </summary>
    Private Sub tsbtnDeleteSensortype_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDeleteSensortype.Click
        Dim I, SID As Integer
        Dim ans As DialogResult
        Dim drSensors As SqlCeResultSet

        bnSensortypesAddNewItem.Enabled = True

        Cursor = Cursors.WaitCursor

        I = bsSensortypes.Position

        Dim MyConn As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Using MyCmd As New SqlCeCommand
            MyCmd.Connection = MyConn

            MyConn.Open()

            MyCmd.CommandText = "DELETE FROM Sensortypes WHERE No = " & txtSensortypeNo.Text
            MyCmd.ExecuteResultSet(ResultSetOptions.None)

            ' As with customers, an empty name box deletes just the sensor type row and leaves its
            ' sensors as they are.
            If txtSensortypesName.Text <> "" Then
                ans = MessageBox.Show(My.Resources.frmMainStrings.strDeleteSensortypesChildRecords, My.Application.Info.AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If ans = Windows.Forms.DialogResult.Yes Then
                    MyCmd.CommandText = "SELECT No FROM Sensors WHERE SensortypeID = " & txtSensortypeNo.Text
                    drSensors = MyCmd.ExecuteResultSet(ResultSetOptions.Scrollable)
                    ' If the type has no sensors, the first read of drSensors(0) throws into the
                    ' empty Catch and the loop stops after one pass.
                    drSensors.ReadFirst()

                    Do
                        Try
                            SID = CInt(drSensors(0))

                            MyCmd.CommandText = "DELETE FROM FrequencyResponses WHERE SensorID = " & SID
                            MyCmd.ExecuteResultSet(ResultSetOptions.None)
                            MyCmd.CommandText = "DELETE FROM Measurements WHERE SensorID = " & SID
                            MyCmd.ExecuteResultSet(ResultSetOptions.None)
                            MyCmd.CommandText = "DELETE FROM CalibrationSet WHERE SensorID = " & SID
                            MyCmd.ExecuteResultSet(ResultSetOptions.None)

                        Catch ex As Exception

                        End Try
                    Loop While drSensors.Read()

                    MyCmd.CommandText = "DELETE FROM Sensors WHERE SensortypeID = " & txtSensortypeNo.Text
                    MyCmd.ExecuteResultSet(ResultSetOptions.None)

                    drSensors.Close()
                    drSensors.Dispose()
                Else
                    ' Answering No keeps the sensors but sets their SensortypeID to NULL.
                    MyCmd.CommandText = "UPDATE Sensors SET SensortypeID = NULL WHERE SensortypeID = " & txtSensortypeNo.Text
                    MyCmd.ExecuteResultSet(ResultSetOptions.None)
                End If
            End If
        End Using

        MyConn.Close()
        MyConn.Dispose()

        gbSensortypesDetail.Focus()

        taSensortypes.Fill(VC1xxCDBDataSet.Sensortypes)

        bsSensortypes.Position = I - 1

        FillTreeView()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Has no Handles clause. Unlike the customer cancel it commits the pending edit with EndEdit,
    ''' then reloads Sensors and restores the position.
    ''' </summary>
    Private Sub tsbtnSensortypesCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim I As Integer

        I = bsSensortypes_Sensors.Position

        bsSensortypes_Sensors.EndEdit()

        taSensors.Fill(VC1xxCDBDataSet.Sensors)

        bsSensortypes_Sensors.Position = I

    End Sub

    ''' <summary>
    ''' Reads the whole chosen file into a byte array and stores it in the Picture column of the
    ''' shown sensor type. It then refills the table and returns to the same record.
    ''' </summary>
    Private Sub pbPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbPicture.Click
        Dim Ans As DialogResult
        Dim MyConn As SqlCeConnection
        Dim Bild() As Byte
        Dim I As Integer
        Dim binReader As BinaryReader

        Ans = ofdMain.ShowDialog()

        If Ans = Windows.Forms.DialogResult.OK Then
            I = bsSensortypes.Position

            binReader = New BinaryReader(ofdMain.OpenFile)
            ' The stream length is cast to Integer and the file is read in a single ReadBytes
            ' call.
            Bild = binReader.ReadBytes(CInt(binReader.BaseStream.Length))

            ofdMain.OpenFile.Close()
            binReader.Close()

            MyConn = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
            Using MyCmd As New SqlCeCommand
                MyCmd.Connection = MyConn

                MyConn.Open()

                MyCmd.CommandText = "UPDATE Sensortypes SET Picture = @Bild WHERE No = " & txtSensortypeNo.Text
                ' The image bytes go in as a parameter rather than as part of the SQL text.
                MyCmd.Parameters.Add("@Bild", Bild)
                MyCmd.ExecuteResultSet(ResultSetOptions.None)
            End Using

            MyConn.Close()
            MyConn.Dispose()

            taSensortypes.Fill(VC1xxCDBDataSet.Sensortypes)

            bsSensortypes.Position = I
        End If

    End Sub

    ''' <summary>
    ''' Relabels weight and sensitivities on every change. Only when the box has focus, that is, on
    ''' a user click, does it store the unit and offer to convert stored values. Changes made by
    ''' binding or by code only relabel.
    ''' </summary>
    Private Sub chbxUnit_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbxUnit.CheckedChanged
        Dim MyConn As SqlCeConnection
        Dim I As Integer
        Dim ans As DialogResult

        If chbxUnit.CheckState = CheckState.Checked Then
            lblWeight.Text = My.Resources.strWeight & " [g]:"
        Else
            lblWeight.Text = My.Resources.strWeight & " [oz]:"
        End If

        ' Sensitivity units depend on both the class and the unit, so they are rebuilt whenever
        ' either changes.
        ChangeSensitivityLabels()

        ' A record's weight is shown before its unit, so a weight marked as too high under the
        ' other unit is checked again.
        If epMain.GetError(txtSensortypesWeight) <> "" Then CheckSensortypeWeight(txtSensortypesWeight)

        ' Focus is what tells a user click apart from a change made by data binding or by code.
        If chbxUnit.Focused Then
            I = bsSensortypes.Position

            MyConn = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
            Using MyCmd As New SqlCeCommand
                MyCmd.Connection = MyConn

                MyConn.Open()

                MyCmd.CommandText = "UPDATE Sensortypes SET Unit = @Metrisch WHERE No = " & txtSensortypeNo.Text
                MyCmd.Parameters.Add("@Metrisch", chbxUnit.Checked)
                MyCmd.ExecuteResultSet(ResultSetOptions.None)
            End Using

            MyConn.Close()

            ' The new unit is already stored at this point. The answer only decides whether the
            ' numbers are converted; No keeps them as they are under the new unit.
            ans = MessageBox.Show(My.Resources.frmMainStrings.strConvertDataAndMeasurement, My.Application.Info.AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If ans = Windows.Forms.DialogResult.Yes Then
                Cursor = Cursors.WaitCursor

                Dim drSensors As SqlCeResultSet
                Dim Gewicht As Decimal
                ' The values come from the text boxes, not from the database, and an empty box
                ' counts as 0. CDec throws on text that is not a number.
                If txtSensortypesWeight.Text <> "" Then
                    Gewicht = CDec(txtSensortypesWeight.Text)
                Else
                    Gewicht = 0
                End If

                Dim RefSensA As Decimal
                If txtSensortypesRefSensA.Text <> "" Then
                    RefSensA = CDec(txtSensortypesRefSensA.Text)
                Else
                    RefSensA = 0
                End If

                Dim RefSensB As Decimal
                If txtSensortypesRefSensB.Text <> "" Then
                    RefSensB = CDec(txtSensortypesRefSensB.Text)
                Else
                    RefSensB = 0
                End If

                ' Classes 3 and 4 have units without g or m/s² (mV/(mm/s) and mV/µm in
                ' ChangeSensitivityLabels), so only their weight is converted.
                Dim FixedSens As Boolean = False
                Select Case cbxClassID.SelectedValue
                    Case 3, 4
                        FixedSens = True
                End Select

                ' Checked means metric. Going to metric: 2 oz × 28.35 = 56.7 g, and sensitivities
                ' of unit-dependent classes are divided by 9.80665 (100 mV/g to about 10.197
                ' mV/(m/s²)). Going back reverses both factors.
                If chbxUnit.CheckState = CheckState.Checked Then
                    Gewicht *= 28.35
                    If Not FixedSens Then
                        RefSensA /= 9.80665
                        RefSensB /= 9.80665
                    End If
                Else
                    Gewicht /= 28.35
                    If Not FixedSens Then
                        RefSensA *= 9.80665
                        RefSensB *= 9.80665
                    End If
                End If

                ' A second connection is opened for the conversion.
                MyConn = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
                Using MyCmd As New SqlCeCommand
                    MyCmd.Connection = MyConn

                    MyConn.Open()

                    MyCmd.CommandText = "UPDATE Sensortypes SET Weight = @Gewicht, ReferenceSensitivityA = @RefSensA, ReferenceSensitivityB = @RefSensB WHERE No = " & txtSensortypeNo.Text
                    MyCmd.Parameters.Add("@Gewicht", Gewicht)
                    MyCmd.Parameters.Add("@RefSensA", RefSensA)
                    MyCmd.Parameters.Add("@RefSensB", RefSensB)
                    MyCmd.ExecuteResultSet(ResultSetOptions.None)
                End Using

                ' A second command on the same open connection lists the type's sensors, and each
                ' sensor's measurements are converted in SQL.
                Using MyCmd As New SqlCeCommand
                    MyCmd.Connection = MyConn

                    MyCmd.CommandText = "SELECT No FROM Sensors WHERE SensortypeID = " & txtSensortypeNo.Text
                    drSensors = MyCmd.ExecuteResultSet(ResultSetOptions.Scrollable)

                    ' HasRows skips the loop when the type has no sensors, so drSensors(0) is
                    ' never read on an empty set.
                    If drSensors.HasRows Then
                        drSensors.ReadFirst()

                        Do
                            If chbxUnit.CheckState = CheckState.Checked Then
                                ' The WHERE clause on the stored unit converts only rows still in
                                ' the source unit. Example: 100 mV/g becomes about 10.197
                                ' mV/(m/s²); a second run the same way finds no mV/g rows and
                                ' changes nothing.
                                MyCmd.CommandText = "UPDATE Measurements SET Unit = 'mV/(m/s²)', Measurement = Measurement / 9.80665 WHERE Unit = 'mV/g' AND SensorID = " & drSensors(0)
                            Else
                                MyCmd.CommandText = "UPDATE Measurements SET Unit = 'mV/g', Measurement = Measurement * 9.80665 WHERE Unit = 'mV/(m/s²)' AND SensorID = " & drSensors(0)
                            End If
                            MyCmd.ExecuteResultSet(ResultSetOptions.Updatable)

                        Loop While drSensors.Read()

                    End If

                    drSensors.Close()
                    drSensors.Dispose()

                End Using
            End If

            ' Closes whichever connection MyConn refers to: the first one after a No, the
            ' conversion one after a Yes.
            MyConn.Close()
            MyConn.Dispose()

            ' Focus moves off the check box before the refill, so any CheckedChanged raised by
            ' rebinding fails the Focused test and writes nothing.
            gbSensortypesDetail.Focus()

            ' Both tables are refilled, since the type row changed and measurements may have been
            ' converted; then the saved position is restored.
            taSensortypes.Fill(VC1xxCDBDataSet.Sensortypes)
            taMeasurements.Fill(VC1xxCDBDataSet.Measurements)
            bsSensortypes.Position = I

            Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Relabels on every index change. On a user change, when the combo has focus and bClosing is
    ''' off, it stores the new ClassID for the shown type, refills the table and restores the
    ''' position. The operating point tolerance label is updated last.
    ''' </summary>
    Private Sub cbxClassID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxClassID.SelectedIndexChanged
        Dim MyConn As SqlCeConnection
        Dim I As Integer

        ChangeSensitivityLabels()

        If cbxClassID.Focused AndAlso Not bClosing Then
            I = bsSensortypes.Position

            MyConn = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
            Using MyCmd As New SqlCeCommand
                MyCmd.Connection = MyConn

                MyConn.Open()

                MyCmd.CommandText = "UPDATE Sensortypes SET ClassID = @Klasse WHERE No = " & txtSensortypeNo.Text
                MyCmd.Parameters.Add("@Klasse", cbxClassID.SelectedValue)
                MyCmd.ExecuteResultSet(ResultSetOptions.None)
            End Using

            MyConn.Close()
            MyConn.Dispose()

            ' Under Mono the refill moves to the first row while the combo still has the focus, and
            ' this handler wrote that row's class to the current type; bClosing holds it off.
            bClosing = True
            taSensortypes.Fill(VC1xxCDBDataSet.Sensortypes)

            ' The position is restored while bClosing is still True, so the index change it causes
            ' does not write again.
            bsSensortypes.Position = I
            bClosing = False
        End If

        ChangeOPToleranceLabel()
    End Sub

    ''' <summary>
    ''' Sets the operating point label and the units of both sensitivity labels from the selected
    ''' class. Classes 0 and 2 use mV and class 1 uses pC with the capacity label; these three
    ''' switch between per g and per m/s² with the unit box. Classes 3 and 4 have fixed units, and
    ''' other values leave the labels as they are.
    ''' </summary>
    Private Sub ChangeSensitivityLabels()
        Select Case cbxClassID.SelectedValue

            Case 0 'Acceleration
                lblSensortypeOP.Text = My.Resources.strOperationPoint

                If chbxUnit.Checked Then
                    lblSensA.Text = My.Resources.strSensitivity & " [mV/(m/s²)]:"
                    lblSensB.Text = My.Resources.strSensitivity & " [mV/(m/s²)]:"
                Else
                    lblSensA.Text = My.Resources.strSensitivity & " [mV/g]:"
                    lblSensB.Text = My.Resources.strSensitivity & " [mV/g]:"
                End If
            Case 1
                lblSensortypeOP.Text = My.Resources.strCapacitypC

                If chbxUnit.Checked Then
                    lblSensA.Text = My.Resources.strSensitivity & " [pC/(m/s²)]:"
                    lblSensB.Text = My.Resources.strSensitivity & " [pC/(m/s²)]:"
                Else
                    lblSensA.Text = My.Resources.strSensitivity & " [pC/g]:"
                    lblSensB.Text = My.Resources.strSensitivity & " [pC/g]:"
                End If
            Case 2
                lblSensortypeOP.Text = My.Resources.strOperationPoint

                If chbxUnit.Checked Then
                    lblSensA.Text = My.Resources.strSensitivity & " [mV/(m/s²)]:"
                    lblSensB.Text = My.Resources.strSensitivity & " [mV/(m/s²)]:"
                Else
                    lblSensA.Text = My.Resources.strSensitivity & " [mV/g]:"
                    lblSensB.Text = My.Resources.strSensitivity & " [mV/g]:"
                End If
            Case 3 'Velocity
                lblSensortypeOP.Text = My.Resources.strOperationPoint

                lblSensA.Text = My.Resources.strSensitivity & " [mV/(mm/s)]:"
                lblSensB.Text = My.Resources.strSensitivity & " [mV/(mm/s)]:"
            Case 4 'Displacement
                lblSensortypeOP.Text = My.Resources.strOperationPoint

                lblSensA.Text = My.Resources.strSensitivity & " [mV/µm]:"
                lblSensB.Text = My.Resources.strSensitivity & " [mV/µm]:"
        End Select
    End Sub

End Class
