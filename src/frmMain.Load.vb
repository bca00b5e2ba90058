Imports System.Data.SqlServerCe


Partial Public Class frmMain
    Inherits Form

#Region "Form handling events"

#Region "Handles MyBase.Load"

    ''' <summary>
    ''' Loading runs in two phases. The first Try reads the database, and any failure there is
    ''' treated as a lost database file. The second phase handles login, the device, and restoring
    ''' the screen state; its errors are only shown as a message box, and the form stays open.
    ''' </summary>
    Friend Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim rCheck As DialogResult

        Try

            ' Sets the customer-related captions from the InternalUse setting, then rebuilds the
            ' tree. Any exception from this step or the steps below in the first Try goes to the
            ' lost-database handler.
            ChangeUse()

            ' Seeds empty lookup tables before the table adapters fill the dataset, so the seeded
            ' rows are already in the tables being filled.
            FillInternalTables()

            ' Hooks the shared text box handlers and the ParseNullValue binding handlers. Only
            ' bindings that exist at this point get the Parse handler.
            ProcessControls(Me.Controls)

            ' Fill data sets
            Me.taClasses.Fill(Me.VC1xxCDBDataSet.Classes)
            Me.taSensortypes.Fill(Me.VC1xxCDBDataSet.Sensortypes)
            Me.taCustomers.Fill(Me.VC1xxCDBDataSet.Customers)
            Me.taMountings.Fill(Me.VC1xxCDBDataSet.Mountings)
            Me.taFrequencyResponses.Fill(Me.VC1xxCDBDataSet.FrequencyResponses)
            Me.taSensors.Fill(Me.VC1xxCDBDataSet.Sensors)
            Me.taAxis.Fill(Me.VC1xxCDBDataSet.Axis)
            Me.taTemplates.Fill(Me.VC1xxCDBDataSet.Templates)
            Me.taMeasurements.Fill(Me.VC1xxCDBDataSet.Measurements)
            Me.taDevices.Fill(Me.VC1xxCDBDataSet.Devices)
            Me.taUsers.Fill(Me.VC1xxCDBDataSet.Users)

            ' KeepUnchangedRow is attached only after Sensors has been filled, so the row changes
            ' made by the initial fill never reach it.
            Me.taCalibrationSets.Fill(Me.VC1xxCDBDataSet.CalibrationSet)
            AddHandler Me.VC1xxCDBDataSet.Sensors.RowChanged, AddressOf KeepUnchangedRow

            ' These objects are given the dataset tables only after every fill above has finished,
            ' so each one gets a populated table.
            Me.rdsSensortypes.Value = Me.VC1xxCDBDataSet.Sensortypes
            Me.rdsMeasurements.Value = Me.VC1xxCDBDataSet.Measurements
            Me.rdsMountings.Value = Me.VC1xxCDBDataSet.Mountings
            Me.rdsCalibrationSet.Value = Me.VC1xxCDBDataSet.CalibrationSet
            Me.rdsDevices.Value = Me.VC1xxCDBDataSet.Devices
            Me.rdsUsers.Value = Me.VC1xxCDBDataSet.Users

        Catch ex As Exception
            ' Any exception while opening or filling the data lands here. The user is told the
            ' database is lost and asked to choose a database file.
            MessageBox.Show(My.Resources.frmMainStrings.strDBLost, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ofdMain.Title = My.Resources.frmMainStrings.strofdmainTitle
            ofdMain.Filter = My.Resources.frmMainStrings.strofdmainFilter
            rCheck = ofdMain.ShowDialog

            ' Cancel closes the form. Exit Sub stops the rest of the load from running against a
            ' form that is closing.
            If rCheck = DialogResult.Cancel Then
                Me.Close()
                Exit Sub
            Else
                ' Builds a SQL Server Compact connection string from the chosen file and stores it
                ' in the settings. The form still closes, so this method never retries with the
                ' new path itself.
                My.Settings.VC1xxCDBConnectionString = "Data Source=" & _
                    ofdMain.FileName & ";Password=YOUR_DB_PASSWORD;Persist Security Info=False"

                Me.Close()

            End If
            ' Reached only after a failure in the data phase, so login and device setup are
            ' skipped.
            Exit Sub
        End Try

        Try

            ' Userlogin relies on the Users table filled above. A False result closes the form
            ' before any device event is hooked.
            If Not Userlogin() Then
                Me.Close()
                Exit Sub
            End If

            ' Hooked before LoadDevice so that data-change notifications raised while the device
            ' loads or GetData runs already reach ChangeVC1xxControls.
            AddHandler VC1xx.VC1XXDataChanged, AddressOf ChangeVC1xxControls

            ' With a device loaded, the code waits 2500 ms before refreshing its properties and
            ' reading data, and the USB watch timer starts only in this branch. The combo index is
            ' the Numbers setting minus one, so a setting of 1 selects index 0.
            If VC1xx.LoadDevice = VC1xx.Errorcodes.OK Then
                System.Threading.Thread.Sleep(2500)
                VC1xx.RefreshProperties()
                VC1xx.GetData()
                Me.tWatchUSB.Start()
                Me.cbxDevices_N.SelectedIndex = My.Settings.Numbers - 1
                Me.pbDevicesMeasurement.Image = Me.ilOnOff.Images(2)
                ' The licence check reads type, serial number and licence from the device text
                ' boxes, so those must already hold the device values at this point. A failed
                ' check only disables the device panels; the rest of the form stays usable.
                If Not VC1xx.CheckLicenceKey(Me.txtDevicesType.Text, Me.txtDevicesSerNo.Text, Me.txtDevicesLicence.Text) Then
                    MessageBox.Show(My.Resources.frmMainStrings.strDeviceUnlocked, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.pDeviceControl.Enabled = False
                    Me.gbDevices_Other.Enabled = False
                End If
            Else
                ' Without a loaded device, the same two device areas are disabled and the USB
                ' timer is not started.
                Me.pDeviceControl.Enabled = False
                Me.gbDevices_Other.Enabled = False
            End If

            Me.Refresh()

            ' Default selections: the third chart scale entry, and the first entry in each of the
            ' two device and sensor combos.
            Me.tscbxChartsScale.SelectedIndex = 2
            Me.cbxSensorsMeasuringType.SelectedIndex = 0
            Me.cbxDevicesSweepPoints.SelectedIndex = 0

            ' Bounds the date range pickers by the stored measurements before the user can filter
            ' by date.
            Me.MinMaxDate()

            ' Each chart gets its frequency axis title on its first chart area only.
            msccDevicesSweep.ChartAreas(0).AxisX.Title = My.Resources.frmMainStrings.strFrequencyAxis
            msccSensortypes_FrequencyResponse.ChartAreas(0).AxisX.Title = My.Resources.frmMainStrings.strFrequencyAxis
            msccSensorsResponse.ChartAreas(0).AxisX.Title = My.Resources.frmMainStrings.strFrequencyAxis


            Dim tnCustomers As TreeNode
            Dim tnDevices As TreeNode
            Dim tnSensortypes As TreeNode
            Dim tnSensors As TreeNode
            'TreeView fill
            Me.tvMain.BeginUpdate()

            ' Runs between BeginUpdate and EndUpdate, together with the node expansion and the
            ' auto-complete filling, so the tree repaints once at EndUpdate. The tree is built
            ' here with every dataset table already filled.
            FillTreeView()

            RestoreMainNodes()

            ' Top-level nodes are addressed by position: 0 devices, 1 customers, 2 sensor types, 3
            ' sensors. Each position is paired with its own expansion setting, so reordering the
            ' root nodes would apply the wrong saved state.
            For Each tnDevices In Me.tvMain.Nodes.Item(0).Nodes
                ExpandTreenodes(tnDevices, My.Settings.DeviceNodes)
            Next tnDevices

            For Each tnCustomers In Me.tvMain.Nodes.Item(1).Nodes
                ExpandTreenodes(tnCustomers, My.Settings.CustomerNodes)
            Next tnCustomers

            For Each tnSensortypes In Me.tvMain.Nodes.Item(2).Nodes
                ExpandTreenodes(tnSensortypes, My.Settings.SensortypeNodes)
            Next tnSensortypes

            For Each tnSensors In Me.tvMain.Nodes.Item(3).Nodes
                ExpandTreenodes(tnSensors, My.Settings.SensorNodes)
            Next tnSensors

            FillAutoCompleteSources()

            Me.tvMain.EndUpdate()

            ' Either maximize flag wins. Only when both are False are the saved width, height and
            ' position applied.
            If My.Settings.MaximizedWindow Then
                Me.WindowState = FormWindowState.Maximized

            ElseIf My.Settings.frmMainIsMaximized Then

                Me.WindowState = FormWindowState.Maximized
            Else
                Me.Width = My.Settings.frmMainWidth
                Me.Height = My.Settings.frmMainHeight
                Me.Location = My.Settings.frmMainPosition

            End If

            Me.Refresh()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

#End Region

#End Region

#Region "Changes for Internal Use or Customer Selling"

    ''' <summary>
    ''' Switches the customer tab, labels and grid column header between the strDevision and
    ''' strCustomer(s) resources, depending on InternalUse. It then rebuilds the tree and repaints,
    ''' so it can be called again after the setting changes.
    ''' </summary>
    Friend Sub ChangeUse()

        If My.Settings.InternalUse Then

            Me.tpCustomers.Text = My.Resources.strDevisions
            Me.lblCustomersID.Text = My.Resources.strDevision & " " & My.Resources.strNumber & ".:"
            Me.dgvSensorsCBXCustomer.HeaderText = My.Resources.strDevision
            Me.lblSensorsCustomer.Text = My.Resources.strDevision & ":"
            Me.lblSensor_CustomerSelector.Text = My.Resources.strDevision & ":"

        Else

            Me.tpCustomers.Text = My.Resources.strCustomers
            Me.lblCustomersID.Text = My.Resources.strCustomers & " " & My.Resources.strNumber & ".:"
            Me.dgvSensorsCBXCustomer.HeaderText = My.Resources.strCustomer
            Me.lblSensorsCustomer.Text = My.Resources.strCustomer & ":"
            Me.lblSensor_CustomerSelector.Text = My.Resources.strCustomer & ":"

        End If
        FillTreeView()
        Me.Refresh()
    End Sub

#End Region

#Region "Table Filling and User Login"

    ''' <summary>
    ''' Seeds four lookup tables (Classes, MeasuringModes, MeasuringTypes, Axis) with default rows,
    ''' but only when a table's COUNT(*) is 0. A table with even one row is left as it is. One
    ''' connection and one command are reused, and each count result set is closed before the next
    ''' query.
    ''' </summary>
    Private Sub FillInternalTables()

        Dim sqlconC As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Dim strSQL As String
        Dim rsTable As SqlCeResultSet = Nothing
        Dim intTemp As Integer

        '
        'Create empty tables, if necessary
        '
        Try
        ' The Using block disposes the command. The Finally block disposes the last result set and
        ' closes the connection even when a query throws, and the exception still propagates to
        ' frmMain_Load's lost-database handler.
        Using sqlcomC As New SqlCeCommand
            sqlcomC.Connection = sqlconC
            sqlconC.Open()

            'Fill Classes table
            strSQL = "SELECT COUNT(*) FROM Classes"
            sqlcomC.CommandText = strSQL
            ' A scrollable result set lets ReadFirst position on the single COUNT row before the
            ' value is read.
            rsTable = sqlcomC.ExecuteResultSet(ResultSetOptions.Scrollable)
            rsTable.ReadFirst()

            ' Example: a Classes table holding 3 rows gives intTemp = 3, so no insert runs. At 0
            ' rows, all five classes are inserted.
            intTemp = CInt(rsTable(0))
            If intTemp = 0 Then
                sqlcomC.CommandText = "INSERT INTO Classes (Class, Description) VALUES ('U', '-')"
                ' The inserts are run through ExecuteResultSet with ResultSetOptions.None, and no
                ' result is read.
                sqlcomC.ExecuteResultSet(ResultSetOptions.None)
                sqlcomC.CommandText = "INSERT INTO Classes (Class, Description) VALUES ('Q', '-')"
                sqlcomC.ExecuteResultSet(ResultSetOptions.None)
                sqlcomC.CommandText = "INSERT INTO Classes (Class, Description) VALUES ('IEPE', '-')"
                sqlcomC.ExecuteResultSet(ResultSetOptions.None)
                sqlcomC.CommandText = "INSERT INTO Classes (Class, Description) VALUES ('VEL', '-')"
                sqlcomC.ExecuteResultSet(ResultSetOptions.None)
                sqlcomC.CommandText = "INSERT INTO Classes (Class, Description) VALUES ('DISP', '-')"
                sqlcomC.ExecuteResultSet(ResultSetOptions.None)
            End If
            rsTable.Close()

            'Fill MeasuringModes
            strSQL = "SELECT COUNT(*) FROM MeasuringModes"
            sqlcomC.CommandText = strSQL
            rsTable = sqlcomC.ExecuteResultSet(ResultSetOptions.Scrollable)
            rsTable.ReadFirst()

            intTemp = CInt(rsTable(0))
            If intTemp = 0 Then
                ' The mode names come from resource strings, so the stored text is whatever those
                ' resources return when the table is first seeded.
                sqlcomC.CommandText = "INSERT INTO MeasuringModes (Mode) VALUES ('" & My.Resources.strAcceleration & "')"
                sqlcomC.ExecuteResultSet(ResultSetOptions.None)
                sqlcomC.CommandText = "INSERT INTO MeasuringModes (Mode) VALUES ('" & My.Resources.strVelocity & "')"
                sqlcomC.ExecuteResultSet(ResultSetOptions.None)
                sqlcomC.CommandText = "INSERT INTO MeasuringModes (Mode) VALUES ('" & My.Resources.strDisplacement & "')"
                sqlcomC.ExecuteResultSet(ResultSetOptions.None)
            End If
            rsTable.Close()


            'Fill MeasueringTypes

            strSQL = "SELECT COUNT(*) FROM MeasuringTypes"
            sqlcomC.CommandText = strSQL
            rsTable = sqlcomC.ExecuteResultSet(ResultSetOptions.Scrollable)
            rsTable.ReadFirst()

            intTemp = CInt(rsTable(0))
            If intTemp = 0 Then
                ' Unlike the modes, the measuring type names are stored as fixed text.
                sqlcomC.CommandText = "INSERT INTO MeasuringTypes (Type) VALUES ('Bias')"
                sqlcomC.ExecuteResultSet(ResultSetOptions.None)
                sqlcomC.CommandText = "INSERT INTO MeasuringTypes (Type) VALUES ('Single')"
                sqlcomC.ExecuteResultSet(ResultSetOptions.None)
                sqlcomC.CommandText = "INSERT INTO MeasuringTypes (Type) VALUES ('Sweep')"
                sqlcomC.ExecuteResultSet(ResultSetOptions.None)
                sqlcomC.CommandText = "INSERT INTO MeasuringTypes (Type) VALUES ('Fixed Sweep')"
                sqlcomC.ExecuteResultSet(ResultSetOptions.None)
            End If
            rsTable.Close()

            'Fill Axis
            strSQL = "SELECT COUNT(*) FROM Axis"
            sqlcomC.CommandText = strSQL
            rsTable = sqlcomC.ExecuteResultSet(ResultSetOptions.Scrollable)
            rsTable.ReadFirst()

            intTemp = CInt(rsTable(0))
            If intTemp = 0 Then
                sqlcomC.CommandText = "INSERT INTO Axis (Axis) VALUES ('X')"
                sqlcomC.ExecuteResultSet(ResultSetOptions.None)
                sqlcomC.CommandText = "INSERT INTO Axis (Axis) VALUES ('Y')"
                sqlcomC.ExecuteResultSet(ResultSetOptions.None)
                sqlcomC.CommandText = "INSERT INTO Axis (Axis) VALUES ('Z')"
                sqlcomC.ExecuteResultSet(ResultSetOptions.None)
            End If

            rsTable.Close()
        End Using

        Finally
            ' rsTable is still Nothing if the connection or the first query failed, hence the
            ' check.
            If rsTable IsNot Nothing Then rsTable.Dispose()
            sqlconC.Close()
            sqlconC.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Walks the whole control tree recursively. Every control whose Name contains "txt"
    ''' (case-sensitive) is cast to TextBox, so any such control must be a TextBox or DirectCast
    ''' throws. Each one gets the five shared handlers, and each of its bindings gets
    ''' ParseNullValue. Calling this twice would attach every handler twice.
    ''' </summary>
    Private Sub ProcessControls(ByVal ctrls As Control.ControlCollection)

        Dim ctrl As Control

        Dim txt As TextBox

        For Each ctrl In ctrls

            If ctrl.Name.Contains("txt") Then
                txt = DirectCast(ctrl, TextBox)
                AddHandler txt.Enter, AddressOf Me.Textboxen_Enter
                AddHandler txt.KeyUp, AddressOf Me.Textboxen_KeyUP
                AddHandler txt.Validating, AddressOf Me.Textboxen_Validating
                AddHandler txt.TextChanged, AddressOf Me.Textboxen_TextChanged
                AddHandler txt.Leave, AddressOf Me.Textboxen_Leave
                For Each b As Binding In txt.DataBindings
                    AddHandler b.Parse, AddressOf ParseNullValue
                Next
            End If

            ' Recurses into every control, matched text boxes included; an empty child collection
            ' ends the recursion.
            ProcessControls(ctrl.Controls)
        Next ctrl

    End Sub

    ''' <summary>
    ''' With an empty Users table, this creates an Administrator account, logs in as that admin and
    ''' returns True. Otherwise it shows frmLogin and returns its Value, or False when the dialog
    ''' does not return OK.
    ''' </summary>
    Private Function Userlogin() As Boolean

        Dim frmLogin As frmLogin
        Dim bLoggedIn As Boolean
        Dim frmInputPW As frmInputBox

        If Me.VC1xxCDBDataSet.Users.Rows.Count = 0 Then  'First time use, no users

            MessageBox.Show(My.Resources.frmMainStrings.strFirstTime, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim strPW As String = ""
            Dim bPW As Boolean = False
            Dim PWEntered As String = ""
            Dim PWEnteredRe As String = ""

            Dim SQLConnection As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
            Using SQLCommand As New SqlCeCommand()
                SQLCommand.Connection = SQLConnection
                SQLConnection.Open()

                ' If the first prompt is cancelled, both password strings stay empty. They then
                ' match, and the Administrator is created without a password.
                frmInputPW = New frmInputBox(My.Resources.frmMainStrings.strNewDBAdminPW, 20, True, "", "")

                If frmInputPW.ShowDialog = DialogResult.OK Then
                    PWEntered = frmInputPW.Value
                    frmInputPW.Dispose()

                    frmInputPW = New frmInputBox(My.Resources.frmMainStrings.strNewDBAdminPWRe, 20, True, "", "")

                    ' Cancelling the confirmation leaves PWEnteredRe empty. A non-empty first
                    ' entry then counts as a mismatch.
                    If frmInputPW.ShowDialog = DialogResult.OK Then
                        PWEnteredRe = frmInputPW.Value
                    End If
                    frmInputPW.Dispose()
                Else
                    frmInputPW.Dispose()
                End If

                ' Examples: "abc"/"abc" stores the password; ""/"" omits the Password column;
                ' "abc"/"" shows the not-same message and omits it. An Administrator row is
                ' inserted in every branch.
                If PWEntered = PWEnteredRe Then
                    If PWEntered = "" Then
                        SQLCommand.CommandText = "INSERT INTO Users (Name, Demo, Activ, Admin) VALUES ('" & "Administrator" & "', " & "0" & ", " & "0" & ", " & "1" & ")"
                    Else
                        ' Only the password is sent as a parameter; the other values are literals
                        ' in the SQL text.
                        SQLCommand.CommandText = "INSERT INTO Users (Name, Password, Demo, Activ, Admin) VALUES ('" & "Administrator" & "', @Password, " & "0" & ", " & "0" & ", " & "1" & ")"
                        SQLCommand.Parameters.AddWithValue("@Password", PWEntered)
                    End If

                Else    'passwords differ
                    MessageBox.Show(My.Resources.frmSettingsStrings.strNotSame + ControlChars.NewLine + My.Resources.frmSettingsStrings.strNoPWcreated, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    SQLCommand.CommandText = "INSERT INTO Users (Name, Demo, Activ, Admin) VALUES ('" & "Administrator" & "', " & "0" & ", " & "0" & ", " & "1" & ")"
                End If

                ' The insert creates the account with Demo 0, Activ 0 and Admin 1.
                SQLCommand.ExecuteResultSet(ResultSetOptions.Scrollable)

            End Using   'Using SQLCommand as new SqlCeCommand()

            SQLConnection.Close()
            SQLConnection.Dispose()

            ' Refills Users so the dataset contains the newly inserted Administrator row.
            taUsers.Fill(Me.VC1xxCDBDataSet.Users)

            ' The session fields read by the rest of the form are set directly here, with the user
            ' number 0, instead of going through frmLogin.
            bAdmin = True
            strUser = "Administrator"
            intUserNo = 0
            Me.tsslblUser.Text = My.Resources.strUser & ": Administrator"

            Return True

        Else

            ' Regular login. bLoggedIn stays False unless the dialog returns OK, and then it takes
            ' the dialog's Value.
            frmLogin = New frmLogin
            bLoggedIn = False
            If frmLogin.ShowDialog() = DialogResult.OK Then
                bLoggedIn = frmLogin.Value
            End If
            frmLogin.Dispose()

            Return bLoggedIn
        End If

    End Function

    ''' <summary>
    ''' Sets the start picker's minimum and value, and the end picker's minimum, to the earliest
    ''' measurement date, i.e. the first row when ordered by Date. The end picker's value becomes
    ''' today at 23:59:59. With no measurements, only the end value is set.
    ''' </summary>
    Private Sub MinMaxDate()

        Dim sqlconC As SqlCeConnection
        Dim strSQL As String
        Dim rsdata As SqlCeResultSet
        Dim dtTemp As Date
        Dim dtNow As Date = Now()

        ' Using 23:59:59 makes a range ending at dtpEnd include measurements taken at any time
        ' today.
        dtTemp = New Date(dtNow.Year, Now.Month, Now.Day, 23, 59, 59)

        sqlconC = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)

        Using sqlcomC As New SqlCeCommand

            sqlcomC.Connection = sqlconC
            sqlconC.Open()

            strSQL = "SELECT * FROM Measurements ORDER BY Date"
            sqlcomC.CommandText = strSQL
            rsdata = sqlcomC.ExecuteResultSet(ResultSetOptions.Scrollable)

            If rsdata.HasRows Then

                rsdata.ReadFirst()
                ' MinDate is set before Value, so the assigned value is never below the picker's
                ' minimum.
                Me.dtpStart.MinDate = CDate(rsdata("Date"))
                Me.dtpStart.Value = CDate(rsdata("Date"))
                Me.dtpEnd.MinDate = CDate(rsdata("Date"))
            End If

        End Using

        ' The result set and the connection are closed after the command's Using block has ended.
        rsdata.Close()
        rsdata.Dispose()
        sqlconC.Close()
        sqlconC.Dispose()
        Me.dtpEnd.Value = dtTemp
    End Sub

#End Region

    ''' <summary>
    ''' Adds the distinct manufacturers and descriptions from Sensortypes to the auto-complete lists
    ''' of the two matching text boxes. Entries are appended to what the lists already hold.
    ''' </summary>
    Private Sub FillAutoCompleteSources()
        Dim sqlconC As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Dim strSQL As String
        Dim rsdata As SqlCeResultSet

        Using sqlcommC As New SqlCeCommand
            sqlcommC.Connection = sqlconC
            sqlconC.Open()

            strSQL = "SELECT DISTINCT Manufacturer FROM Sensortypes"
            sqlcommC.CommandText = strSQL
            rsdata = sqlcommC.ExecuteResultSet(ResultSetOptions.Scrollable)
            ' ReadFirst positions on the first row so that the Do body handles it before Read
            ' advances. The loop ends when Read returns False.
            If rsdata.HasRows Then
                rsdata.ReadFirst()
                Do
                    Try
                        ' The empty Catch skips rows whose value cannot be added, for example a
                        ' DBNull, which CStr cannot convert. The remaining rows are still added.
                        Me.txtSensortypesManufacturer.AutoCompleteCustomSource.Add(CStr(rsdata("Manufacturer")))
                    Catch ex As Exception

                    End Try
                Loop While rsdata.Read
            End If

            rsdata.Close()
            strSQL = "SELECT DISTINCT Description FROM Sensortypes"
            sqlcommC.CommandText = strSQL
            rsdata = sqlcommC.ExecuteResultSet(ResultSetOptions.Scrollable)
            If rsdata.HasRows Then
                rsdata.ReadFirst()
                Do
                    Try
                        Me.txtSensortypesDescription.AutoCompleteCustomSource.Add(CStr(rsdata("Description")))
                    Catch ex As Exception

                    End Try
                Loop While rsdata.Read
            End If

        End Using

        rsdata.Close()
        sqlconC.Close()
        sqlconC.Dispose()
    End Sub

#Region "Textbox things"

    ''' <summary>
    ''' Saves the box's current color and paints it Khaki. A box that is already Khaki returns
    ''' early, so the saved color is not overwritten with Khaki. The saved-color field is shared by
    ''' all hooked boxes and holds the color of the most recently entered one.
    ''' </summary>
    Private Sub Textboxen_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Textboxes color when focused
        If CType(sender.BackColor, Color) = Color.Khaki Then
            Exit Sub
        End If

        Me.myOriginalBackcolor = sender.BackColor
        sender.BackColor = Color.Khaki
    End Sub

    ''' <summary>
    ''' Acts only on Enter. Select Case True takes the first case whose condition is True, comparing
    ''' names. A value that passes its check is saved through the matching update method; a failing
    ''' value is selected for re-entry. Focus moves on in both cases.
    ''' </summary>
    Private Sub Textboxen_KeyUP(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Dim tbxBox As TextBox = DirectCast(sender, TextBox)
            Select Case True
                Case tbxBox.Name = Me.txtCustomersName.Name
                    If CheckCustomerName(tbxBox) Then
                        Me.CustomersUpdate()
                    Else
                        tbxBox.SelectAll()
                    End If

                Case tbxBox.Name = Me.txtSensortypesName.Name
                    If CheckSensortypeName(tbxBox) Then
                        Me.SensortypeUpdate()
                    Else
                        tbxBox.SelectAll()
                    End If

                Case tbxBox.Name = Me.txtSensortypesWeight.Name
                    If CheckSensortypeWeight(tbxBox) Then
                        Me.SensortypeUpdate()
                    Else
                        tbxBox.SelectAll()
                    End If

                Case tbxBox.Name = Me.txtSensortypesOP.Name
                    ' The operating point must lie between 0 and 1000000. A valid value also
                    ' refreshes the tolerance label.
                    If CheckNumber(tbxBox, 0, 1000000, False) Then
                        Me.SensortypeUpdate()
                        Me.ChangeOPToleranceLabel()
                    Else
                        tbxBox.SelectAll()
                    End If

                Case tbxBox.Name = Me.txtSensortypesOPTol.Name
                    If CheckNumber(tbxBox, 0, 100, True) Then
                        Me.SensortypeUpdate()
                        Me.ChangeOPToleranceLabel()
                    Else
                        tbxBox.SelectAll()
                    End If

                Case tbxBox.Name = Me.txtSensortypesRefFreqA.Name
                    ' Reference frequencies are limited to the form's
                    ' intMinFrequency..intMaxFrequency range.
                    If CheckNumber(tbxBox, intMinFrequency, intMaxFrequency, True) Then
                        Me.SensortypeUpdate()
                    Else
                        tbxBox.SelectAll()
                    End If

                Case tbxBox.Name = Me.txtSensortypesRefSensA.Name
                    If CheckNumber(tbxBox, 0, 1000000, False) Then
                        Me.SensortypeUpdate()
                    Else
                        tbxBox.SelectAll()
                    End If

                Case tbxBox.Name = Me.txtSensortypesRefSensTolA.Name
                    If CheckNumber(tbxBox, 0, 100, True) Then
                        Me.SensortypeUpdate()
                    Else
                        tbxBox.SelectAll()
                    End If

                Case tbxBox.Name = Me.txtSensortypesRefFreqB.Name
                    If CheckNumber(tbxBox, intMinFrequency, intMaxFrequency, True) Then
                        Me.SensortypeUpdate()
                    Else
                        tbxBox.SelectAll()
                    End If

                Case tbxBox.Name = Me.txtSensortypesRefSensB.Name
                    If CheckNumber(tbxBox, 0, 1000000, False) Then
                        Me.SensortypeUpdate()
                    Else
                        tbxBox.SelectAll()
                    End If

                Case tbxBox.Name = Me.txtSensortypesRefSensTolB.Name
                    If CheckNumber(tbxBox, 0, 100, True) Then
                        Me.SensortypeUpdate()
                    Else
                        tbxBox.SelectAll()
                    End If

                ' Or evaluates all three comparisons, so any of the three frequency limit boxes
                ' takes this case, with a range of 0 to 200000.
                Case tbxBox.Name = Me.txtSensortypes5P.Name Or tbxBox.Name = Me.txtSensortypes10P.Name Or tbxBox.Name = Me.txtSensortypes3dB.Name
                    If CheckNumber(tbxBox, 0, 200000, True) Then
                        Me.SensortypeUpdate()
                    Else
                        tbxBox.SelectAll()
                    End If

                ' Fallback for every other sensor type text box: saves without validation. The
                ' specific cases above take precedence because Select Case stops at the first
                ' match. Names matching no case change nothing, but focus still advances.
                Case tbxBox.Name.Contains("txtSensortypes")
                    Me.SensortypeUpdate()


            End Select
            ' Moves forward to the next tab-stop control, including nested ones, without wrapping.
            ' On the last control, focus stays put.
            Me.SelectNextControl(tbxBox, True, True, True, False)
        End If
    End Sub

#End Region


End Class
