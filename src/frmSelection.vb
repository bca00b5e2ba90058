' Lets the user pick a sensor type, serial numbers and optionally single calibration sets from a
' SQL Server Compact database, then shows calibration protocols in ReportViewer tabs on frmReport
' or renders them to EMF pages and prints them. At load, six whole tables go into a form-level
' data set that LocalReport_SubreportProcessing hands to every subreport. The list boxes cascade
' from customer filter to sensor type, serial number and calibration set, each step re-querying
' the database on its own connection. LoadSettings restores report options at load and
' SaveSettings stores them on close. Export must run before Print, since it fills the page streams
' PrintPage reads.
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.IO
Imports Microsoft.Reporting.WinForms

Public Class frmSelection
    ''' <summary>
    ''' Back colour of the text box that currently has the focus, saved by Textboxen_Enter and put
    ''' back by Textboxen_Leave. One field serves both search boxes, which works because only one
    ''' control holds the focus at a time, so each Leave restores the colour its own Enter saved.
    ''' </summary>
    Private myOriginalBackcolor As Color
#Region "Deklarationen"
    'Define the data set.
    Private dsVC1xx As New VC1xxCDBDataSet
    'Define a connection object at module level.
    Private connVC1xxCDB As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
    'Define an adapters at module level.
    Private taSensortypes As New VC1xxCDBDataSetTableAdapters.SensortypesTableAdapter
    ''' <summary>
    ''' Each table adapter fills the matching table of the form-level data set once, in
    ''' frmReport_Load. These tables are never refilled while the form is open, so rows added to the
    ''' database later reach the subreports only after the form is loaded again.
    ''' </summary>
    Private taMeasurements As New VC1xxCDBDataSetTableAdapters.MeasurementsTableAdapter
    Private taMountings As New VC1xxCDBDataSetTableAdapters.MountingsTableAdapter
    Private taCalibrationSet As New VC1xxCDBDataSetTableAdapters.CalibrationSetTableAdapter
    Private taDevices As New VC1xxCDBDataSetTableAdapters.DevicesTableAdapter
    Private taUsers As New VC1xxCDBDataSetTableAdapters.UsersTableAdapter
    'Define Datasources for Reportviewer at module level.
    Private rdsSensortypes As New ReportDataSource("Sensortypes")
    ''' <summary>
    ''' The names given to these report data sources have to match the data set names inside the
    ''' subreport definitions. LocalReport_SubreportProcessing adds them to a subreport by matching
    ''' part of each requested name, and a subreport data set whose name matches none of the six
    ''' gets no data.
    ''' </summary>
    Private rdsMeasurements As New ReportDataSource("Measurements")
    Private rdsMountings As New ReportDataSource("Mountings")
    Private rdsCalibrationSet As New ReportDataSource("CalibrationSet")
    Private rdsDevices As New ReportDataSource("Devices")
    Private rdsUsers As New ReportDataSource("Users")
#End Region

    ''' <summary>
    ''' Runs once when the form opens. The order matters: the tables are filled and bound before any
    ''' report can ask for subreport data, the list boxes are filled before LoadSettings touches the
    ''' controls, and the protocol-type handler runs last so the enabled state of the option
    ''' controls fits the restored radio buttons.
    ''' </summary>
    Private Sub frmReport_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor
        ' Fill reads the whole table with no filter, so all later subreport filtering has to
        ' happen inside the report definitions.
        taSensortypes.Fill(dsVC1xx.Sensortypes)
        taMeasurements.Fill(dsVC1xx.Measurements)
        taMountings.Fill(dsVC1xx.Mountings)
        taCalibrationSet.Fill(dsVC1xx.CalibrationSet)
        taDevices.Fill(dsVC1xx.Devices)
        taUsers.Fill(dsVC1xx.Users)
        ' The data tables themselves, not copies, become the values of the form-level report data
        ' sources, so every report opened from this form shares the same in-memory tables.
        rdsSensortypes.Value = dsVC1xx.Sensortypes
        rdsMeasurements.Value = dsVC1xx.Measurements
        rdsMountings.Value = dsVC1xx.Mountings
        rdsCalibrationSet.Value = dsVC1xx.CalibrationSet
        rdsDevices.Value = dsVC1xx.Devices
        rdsUsers.Value = dsVC1xx.Users
        'Change Labeltext of Checkbox if InternalUse
        If My.Settings.InternalUse = True Then
            ' Only the caption changes; the box still filters by the Customers table in both
            ' cases.
            chbxCustomers.Text = My.Resources.strDevision & ":"
        Else
            chbxCustomers.Text = My.Resources.strCustomer & ":"
        End If
        'Load data to Customers- and Sensortypes-listboxes
        FillCustomerListBox()
        ' Called without a customer, and because chbxCustomers starts unchecked the list shows
        ' every sensor type that has at least one sensor.
        FillSensortypeListbox()
        ' Setting SelectedIndex on an empty list box would throw, hence the count check. Selecting
        ' the first entry raises lbSensortypes_SelectedIndexChanged, which fills the serial
        ' numbers and, through them, the calibration sets.
        If lbSensortypes.Items.Count > 0 Then
            lbSensortypes.SelectedIndex = 0
        End If
        'Load last settings after FillSensortypeListbox()
        LoadSettings()
        ' LoadSettings already calls this handler, so this extra call only matters if a later
        ' change drops that call. It forces the enabled state of the single-protocol options to
        ' follow rbListProtocol even when its Checked value did not change and so raised no event.
        rbListProtocol_CheckedChanged(rbListProtocol, Nothing)
        'Move window to topleft (mainform has locationproblems)
        Dim nLocation As Point
        ' A fixed offset of 5 pixels from the top-left corner of the screen, set after loading so
        ' it overrides wherever the form was placed.
        nLocation.X = 5
        nLocation.Y = 5
        Me.Location = nLocation
        Cursor = Cursors.Default
    End Sub

#Region "General used Procedures"
    ''' <summary>
    ''' Restores every report option from one of two groups of settings: the Last* values written by
    ''' SaveSettings when StartSelectionWithLastSettings is on, otherwise the fixed default values,
    ''' which this form reads but never writes. The handlers are called by hand after setting their
    ''' check boxes because assigning a Checked value the box already has raises no CheckedChanged
    ''' event, and the group boxes would keep a stale enabled state.
    ''' </summary>
    Private Sub LoadSettings()
        If My.Settings.StartSelectionWithLastSettings = True Then
            chbxHeaderFooter.Checked = My.Settings.LastHeader
            chbxSensortype.Checked = My.Settings.LastSensortype
            chbxMeasurmentDescription.Checked = My.Settings.LastMeasurementDescription
            chbxSingleMeasurement.Checked = My.Settings.LastSingleMeasurement
            chbxSweep.Checked = My.Settings.LastSweep
            ' Syncs gbSweepSettings with the restored check box whether or not the assignment
            ' above changed it.
            chbxSweep_CheckedChanged(chbxSweep, Nothing)
            chbxFixedSweep.Checked = My.Settings.LastFixedSweep
            chbxFixedSweep_CheckedChanged(chbxFixedSweep, Nothing)
            chbxBarcode.Checked = My.Settings.LastBarcodes
            chbxSweepChart.Checked = My.Settings.LastSweepChart
            chbxSweepTable.Checked = My.Settings.LastSweepTable
            ' Axis codes are 0 = unit, 1 = percent, 2 = dB, the same encoding btnOpen_Click sends
            ' as prmSweepAxis. Any other stored value falls back to unit, so a damaged setting
            ' such as 7 still leaves one radio button checked.
            Select Case My.Settings.LastSweepAxis
                Case 0
                    rbSweepUnit.Checked = True
                Case 1
                    rbSweepPercent.Checked = True
                Case 2
                    rbSweepDB.Checked = True
                Case Else
                    rbSweepUnit.Checked = True
            End Select
            chbxFixedSweepChart.Checked = My.Settings.LastFixedSweepChart
            chbxFixedSweepTable.Checked = My.Settings.LastFixedSweepTable
            Select Case My.Settings.LastFixedSweepAxis
                Case 0
                    rbFixedSweepUnit.Checked = True
                Case 1
                    rbFixedSweepPercent.Checked = True
                Case 2
                    rbFixedSweepDB.Checked = True
                Case Else
                    rbFixedSweepUnit.Checked = True
            End Select
            ' The stored index must lie within cbxLanguage's items, or the assignment throws. Its
            ' position must also match LanguageSelector (0 DE, 1 ENG, 2 CZ), because btnOpen_Click
            ' passes SelectedIndex straight into GetReportResource as a language code.
            cbxLanguage.SelectedIndex = My.Settings.LastLanguage
            ' Protocol type 0 is the single protocol and 1 the list (collective) protocol; unknown
            ' values fall back to single.
            Select Case My.Settings.LastProtocolType
                Case 0
                    rbSingleProtocol.Checked = True
                Case 1
                    rbListProtocol.Checked = True
                Case Else
                    rbSingleProtocol.Checked = True
            End Select
            ' Called explicitly because checking a radio button that is already checked raises no
            ' CheckedChanged, and the enabled state of the option controls depends on this handler
            ' having run.
            rbListProtocol_CheckedChanged(rbListProtocol, Nothing)
        Else
            ' Default branch: the same controls are set from the non-Last settings, with the same
            ' handler calls and the same fallbacks for unknown codes.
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
            cbxLanguage.SelectedIndex = My.Settings.Language
            Select Case My.Settings.Protocoltype
                Case 0
                    rbSingleProtocol.Checked = True
                Case 1
                    rbListProtocol.Checked = True
                Case Else
                    rbSingleProtocol.Checked = True
            End Select
            rbListProtocol_CheckedChanged(rbListProtocol, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Writes the current options back to the Last* settings, but only when
    ''' StartSelectionWithLastSettings is on; otherwise nothing is stored and the next load again
    ''' uses the defaults. The method only changes values in My.Settings and does not call
    ''' My.Settings.Save itself.
    ''' </summary>
    Private Sub SaveSettings()
        If My.Settings.StartSelectionWithLastSettings = True Then
            My.Settings.LastHeader = chbxHeaderFooter.Checked
            My.Settings.LastSensortype = chbxSensortype.Checked
            My.Settings.LastMeasurementDescription = chbxMeasurmentDescription.Checked
            My.Settings.LastSingleMeasurement = chbxSingleMeasurement.Checked
            My.Settings.LastSweep = chbxSweep.Checked
            My.Settings.LastFixedSweep = chbxFixedSweep.Checked
            My.Settings.LastBarcodes = chbxBarcode.Checked
            My.Settings.LastSweepChart = chbxSweepChart.Checked
            My.Settings.LastSweepTable = chbxSweepTable.Checked
            ' Select Case True takes the first radio button that is checked and stores its code (0
            ' unit, 1 percent, 2 dB). If none is checked, no case matches and the stored value
            ' stays as it was.
            Select Case True
                Case rbSweepUnit.Checked
                    My.Settings.LastSweepAxis = 0
                Case rbSweepPercent.Checked
                    My.Settings.LastSweepAxis = 1
                Case rbSweepDB.Checked
                    My.Settings.LastSweepAxis = 2
            End Select
            My.Settings.LastFixedSweepChart = chbxFixedSweepChart.Checked
            My.Settings.LastFixedSweepTable = chbxFixedSweepTable.Checked
            Select Case True
                Case rbFixedSweepUnit.Checked
                    My.Settings.LastFixedSweepAxis = 0
                Case rbFixedSweepPercent.Checked
                    My.Settings.LastFixedSweepAxis = 1
                Case rbFixedSweepDB.Checked
                    My.Settings.LastFixedSweepAxis = 2
            End Select
            ' Stored as the raw list index, which LoadSettings puts back as SelectedIndex; an
            ' index of -1 would make that restore select nothing.
            My.Settings.LastLanguage = cbxLanguage.SelectedIndex
            ' Codes match LoadSettings: 0 for single protocol, 1 for list protocol.
            Select Case True
                Case rbSingleProtocol.Checked
                    My.Settings.LastProtocolType = 0
                Case rbListProtocol.Checked
                    My.Settings.LastProtocolType = 1
            End Select
        End If
    End Sub
#End Region

#Region "Controls"
    ''' <summary>
    ''' Handles Enter for both search boxes. If the box is already khaki, Enter came a second time
    ''' without a Leave in between, and saving khaki now would make Leave "restore" the highlight
    ''' colour; returning early keeps the first saved colour. The members are reached late-bound on
    ''' Object, so this only compiles without Option Strict.
    ''' </summary>
    Private Sub Textboxen_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSensortypes.Enter, txtSensors.Enter
        If sender.BackColor = Color.Khaki Then Exit Sub
        Me.myOriginalBackcolor = sender.BackColor 'speichert Farbe
        sender.BackColor = Color.Khaki
    End Sub

    ''' <summary>
    ''' Puts back the colour saved by the matching Enter; with no Enter before it, the field still
    ''' holds its default, the empty Color.
    ''' </summary>
    Private Sub Textboxen_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSensortypes.Leave, txtSensors.Leave
        sender.BackColor = Me.myOriginalBackcolor
    End Sub

    ''' <summary>
    ''' Settings are stored before closing so the option state at the moment of closing is what
    ''' LoadSettings finds next time; closing the form by other means skips this step.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        SaveSettings()
        Me.Close()
    End Sub

    ''' <summary>
    ''' With the box checked and customers present, the customer list is enabled and its first entry
    ''' chosen; the sensor types are then refilled for that customer and their first entry chosen,
    ''' which cascades down to serial numbers and calibration sets. With no customers the box
    ''' unchecks itself, which raises this handler again and runs the Else branch, reloading the
    ''' unfiltered sensor types.
    ''' </summary>
    Private Sub chbxCustomers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxCustomers.CheckedChanged
        If chbxCustomers.Checked Then
            If lbCustomers.Items.Count > 0 Then
                lbCustomers.Enabled = True
                lbCustomers.SelectedIndex = 0
                FillSensortypeListbox(lbCustomers.SelectedItem)
                lbSensortypes.SelectedIndex = 0
            Else
                lbCustomers.Enabled = False
                chbxCustomers.Checked = False
            End If
        Else
            ' Unfiltered path: every sensor type that has any sensor is listed again, and
            ' selecting the first one refreshes the lower lists.
            lbCustomers.Enabled = False
            FillSensortypeListbox()
            If lbSensortypes.Items.Count > 0 Then
                lbSensortypes.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' A new customer restricts the sensor types to those with sensors of that customer. Choosing
    ''' the first type refreshes the serial numbers, and clearing both search boxes raises their
    ''' TextChanged handlers, which give the focus back to the list boxes.
    ''' </summary>
    Private Sub lbCustomers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbCustomers.SelectedIndexChanged
        FillSensortypeListbox(lbCustomers.SelectedItem)
        lbSensortypes.SelectedIndex = 0
        txtSensortypes.Text = ""
        txtSensors.Text = ""
    End Sub

    ''' <summary>
    ''' The serial numbers are filtered by customer only while chbxCustomers is checked.
    ''' FillSensorListBox selects its first entry, which already refreshes the calibration sets
    ''' through lbSensors_SelectedIndexChanged; the explicit call below also covers an empty serial
    ''' list, where no selection change happens and the calibration list would otherwise keep
    ''' entries of the previous type.
    ''' </summary>
    Private Sub lbSensortypes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbSensortypes.SelectedIndexChanged
        If chbxCustomers.Checked Then
            FillSensorListBox(lbSensortypes.SelectedItem, lbCustomers.SelectedItem)
        Else
            FillSensorListBox(lbSensortypes.SelectedItem)
        End If
        FillCalibrationSetsListBox(lbSensortypes.SelectedItem, lbSensors.SelectedItem)
        txtSensors.Text = ""
    End Sub

    ''' <summary>
    ''' The calibration sets always belong to the first selected serial number; with multi-selection
    ''' further selected sensors do not change this list.
    ''' </summary>
    Private Sub lbSensors_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbSensors.SelectedIndexChanged
        FillCalibrationSetsListBox(lbSensortypes.SelectedItem, lbSensors.SelectedItem)
    End Sub

    ''' <summary>
    ''' Lists only customers that own at least one sensor, in name order. For each customer row a
    ''' second query counts its sensors, so a customer with no Sensors rows never appears. The local
    ''' connection hides the form-level field of the same name and is closed and disposed here.
    ''' </summary>
    Private Sub FillCustomerListBox()
        lbCustomers.BeginUpdate()
        lbCustomers.Items.Clear()
        Dim connVC1xxCDB As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Dim rsCustomers, rsSensors As SqlCeResultSet
        Using cmdMain As New SqlCeCommand
            cmdMain.Connection = connVC1xxCDB
            connVC1xxCDB.Open()
            cmdMain.CommandText = "SELECT * FROM Customers ORDER BY Name"
            rsCustomers = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
            If rsCustomers.HasRows Then
                ' ReadFirst puts the cursor on the first row and the bottom-tested loop handles it
                ' before Read moves on, so every row is visited once and the loop ends when Read
                ' returns False; the HasRows check keeps ReadFirst away from an empty result.
                rsCustomers.ReadFirst()
                Do
                    ' The customer number is joined into the SQL text as a value taken from the
                    ' database, not from user input.
                    cmdMain.CommandText = "SELECT * FROM Sensors WHERE CustomerID = " & rsCustomers("No")
                    rsSensors = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                    If rsSensors.HasRows Then
                        lbCustomers.Items.Add(rsCustomers("Name"))
                    End If
                    rsSensors.Close()
                Loop While rsCustomers.Read()
            End If
            rsCustomers.Close()
        End Using
        rsCustomers.Dispose()
        connVC1xxCDB.Close()
        connVC1xxCDB.Dispose()
        lbCustomers.EndUpdate()
    End Sub

    ''' <summary>
    ''' Fills the sensor type list and the autocomplete source of txtSensortypes in step, so typed
    ''' suggestions always match the list entries. Whether the customer filter applies is decided by
    ''' chbxCustomers.Checked, not by whether Customer was passed; a type is listed only if at least
    ''' one Sensors row refers to it (and to the customer, when filtered).
    ''' </summary>
    Private Sub FillSensortypeListbox(Optional ByVal Customer As String = "")
        lbSensortypes.BeginUpdate()
        lbSensortypes.Items.Clear()
        txtSensortypes.AutoCompleteCustomSource.Clear()
        Dim connVC1xxCDB As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Dim rsSensortypes, rsSensors As SqlCeResultSet
        Using cmdMain As New SqlCeCommand
            cmdMain.Connection = connVC1xxCDB
            connVC1xxCDB.Open()
            If chbxCustomers.Checked Then
                cmdMain.CommandText = "SELECT * FROM Customers WHERE Name = @Name"
                ' If(Customer, "") turns a missing selection (Nothing) into an empty string, so
                ' the parameter always carries a value.
                cmdMain.Parameters.AddWithValue("@Name", If(Customer, ""))
                rsSensortypes = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                cmdMain.Parameters.Clear()
                ' The customer number is read from the first matching row; the name comes from
                ' lbCustomers, which FillCustomerListBox built from the same Customers table.
                rsSensortypes.ReadFirst()
                Dim myCustomerNo As Integer = rsSensortypes("No")
                rsSensortypes.Close()
                cmdMain.CommandText = "SELECT * FROM Sensortypes ORDER BY Name"
                rsSensortypes = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                If rsSensortypes.HasRows Then
                    rsSensortypes.ReadFirst()
                    Do
                        ' One extra query per sensor type checks whether that customer owns a
                        ' sensor of the type; types without such a sensor are skipped.
                        cmdMain.CommandText = "SELECT * FROM Sensors WHERE SensortypeID = " & rsSensortypes("No") & " AND CustomerID = " & myCustomerNo
                        rsSensors = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                        If rsSensors.HasRows Then
                            lbSensortypes.Items.Add(rsSensortypes("Name"))
                            txtSensortypes.AutoCompleteCustomSource.Add(rsSensortypes("Name"))
                        End If
                        rsSensors.Close()
                    Loop While rsSensortypes.Read()
                End If
                rsSensortypes.Close()
            Else
                ' Without the customer filter every type that has any sensor is listed, again in
                ' name order.
                cmdMain.CommandText = "SELECT * FROM Sensortypes ORDER BY Name"
                rsSensortypes = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                If rsSensortypes.HasRows Then
                    rsSensortypes.ReadFirst()
                    Do
                        cmdMain.CommandText = "SELECT * FROM Sensors WHERE SensortypeID = " & rsSensortypes("No")
                        rsSensors = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                        If rsSensors.HasRows Then
                            lbSensortypes.Items.Add(rsSensortypes("Name"))
                            txtSensortypes.AutoCompleteCustomSource.Add(rsSensortypes("Name"))
                        End If
                        rsSensors.Close()
                    Loop While rsSensortypes.Read()
                End If
                rsSensortypes.Close()
            End If
        End Using
        rsSensortypes.Dispose()
        connVC1xxCDB.Close()
        connVC1xxCDB.Dispose()
        lbSensortypes.EndUpdate()
    End Sub

    ''' <summary>
    ''' Fills the serial number list and the autocomplete source of txtSensors for one sensor type.
    ''' Only Sensors rows with AxisID 2 are listed, so a serial number stored as several axis rows
    ''' appears once; rows are ordered by No, highest first. An unknown type name leaves the list
    ''' empty. At the end the first serial is selected, which raises lbSensors_SelectedIndexChanged.
    ''' </summary>
    Private Sub FillSensorListBox(ByVal Sensortype As String, Optional ByVal Customer As String = "")
        lbSensors.BeginUpdate()
        lbSensors.Items.Clear()
        txtSensors.AutoCompleteCustomSource.Clear()
        Dim connVC1xxCDB As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Dim rsSensors, rsCustomers As SqlCeResultSet
        Using cmdMain As New SqlCeCommand
            cmdMain.Connection = connVC1xxCDB
            connVC1xxCDB.Open()
            cmdMain.CommandText = "SELECT * FROM Sensortypes WHERE Name = @Name"
            ' The type name comes from lbSensortypes.SelectedItem; Nothing becomes an empty
            ' string, which matches no type and leaves the list empty.
            cmdMain.Parameters.AddWithValue("@Name", If(Sensortype, ""))
            rsSensors = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
            cmdMain.Parameters.Clear()
            If rsSensors.HasRows Then
                rsSensors.ReadFirst()
                Dim SensortypeNo As Integer = rsSensors("No")
                rsSensors.Close()
                ' An empty Customer means unfiltered, which is the default when the argument is
                ' left out.
                If Customer = "" Then
                    cmdMain.CommandText = "SELECT DISTINCT No,  Serialnumber FROM Sensors WHERE SensortypeID = " & SensortypeNo & " AND AxisID = 2 ORDER BY No DESC"
                Else
                    ' The customer is looked up by name to get its number; if the name is not
                    ' found, the query falls back to all sensors of the type instead of showing
                    ' none.
                    cmdMain.CommandText = "SELECT * FROM Customers WHERE Name = @Name"
                    cmdMain.Parameters.AddWithValue("@Name", Customer)
                    rsCustomers = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                    cmdMain.Parameters.Clear()
                    If rsCustomers.HasRows Then
                        rsCustomers.ReadFirst()
                        cmdMain.CommandText = "SELECT DISTINCT No, Serialnumber FROM Sensors WHERE SensortypeID = " & SensortypeNo & " AND CustomerID = " & rsCustomers("No") & " AND AxisID = 2 ORDER BY No DESC"
                    Else
                        cmdMain.CommandText = "SELECT DISTINCT No, Serialnumber FROM Sensors WHERE SensortypeID = " & SensortypeNo & " AND AxisID = 2 ORDER BY No DESC"
                    End If
                    rsCustomers.Close()
                    rsCustomers.Dispose()
                End If
                ' Runs whichever query text the branches above left in cmdMain.
                rsSensors = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                If rsSensors.HasRows Then
                    rsSensors.ReadFirst()
                    Do
                        lbSensors.Items.Add(rsSensors("Serialnumber"))
                        txtSensors.AutoCompleteCustomSource.Add(rsSensors("Serialnumber"))
                    Loop While rsSensors.Read()
                End If
                rsSensors.Close()
            End If
            rsSensors.Close()
        End Using
        rsSensors.Dispose()
        connVC1xxCDB.Close()
        connVC1xxCDB.Dispose()
        lbSensors.EndUpdate()
        ' Selecting the first serial after EndUpdate refreshes the calibration sets through the
        ' list's SelectedIndexChanged handler; an empty list is left with no selection.
        If lbSensors.Items.Count > 0 Then
            lbSensors.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Lists calibration sets only while chbxCalibrationSets is checked; otherwise the list is just
    ''' emptied. For the chosen type and serial number it reads every axis row of the sensor,
    ''' ordered by AxisID from 2 down to 0, and lists each row's calibration sets newest date first.
    ''' </summary>
    Private Sub FillCalibrationSetsListBox(ByVal Sensortype As String, ByVal Serialnumber As String)
        If chbxCalibrationSets.Checked = False Then
            If lbCalibrationSets.Items.Count > 0 Then
                lbCalibrationSets.BeginUpdate()
                lbCalibrationSets.Items.Clear()
                lbCalibrationSets.EndUpdate()
            End If
        Else
            lbCalibrationSets.BeginUpdate()
            lbCalibrationSets.Items.Clear()
            Dim connVC1xxCDB As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
            Dim rsSensors, rsCalibrationSet As SqlCeResultSet
            Dim Triaxial As Boolean
            Using cmdMain As New SqlCeCommand
                cmdMain.Connection = connVC1xxCDB
                connVC1xxCDB.Open()
                cmdMain.CommandText = "SELECT * FROM Sensortypes WHERE Name = @Name"
                cmdMain.Parameters.AddWithValue("@Name", If(Sensortype, ""))
                rsSensors = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                cmdMain.Parameters.Clear()
                If rsSensors.HasRows Then
                    rsSensors.ReadFirst()
                    Dim SensortypeNo As Integer = rsSensors("No")
                    ' The Triaxial flag of the type decides the entry format below; for a triaxial
                    ' type the axis letter is added so sets of the X, Y and Z rows can be told
                    ' apart.
                    Triaxial = rsSensors("Triaxial")
                    rsSensors.Close()
                    ' The serial number is sent as a parameter; the type number, read from the
                    ' database, is joined into the text.
                    cmdMain.CommandText = "SELECT * FROM Sensors WHERE SensortypeID = " & SensortypeNo & " AND Serialnumber = @Serialnumber ORDER BY AxisID DESC"
                    cmdMain.Parameters.AddWithValue("@Serialnumber", If(Serialnumber, ""))
                    rsSensors = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                    cmdMain.Parameters.Clear()
                    If rsSensors.HasRows Then
                        rsSensors.ReadFirst()
                        Do
                            cmdMain.CommandText = "SELECT * FROM CalibrationSet WHERE SensorID = " & rsSensors("No") & " ORDER BY Date DESC"
                            rsCalibrationSet = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                            If rsCalibrationSet.HasRows Then
                                rsCalibrationSet.ReadFirst()
                                'If sensor is a triaxial set
                                Do
                                    If Triaxial = False Then
                                        ' Entry format "dd.MM.yyyy - ID<No>", or with the axis
                                        ' "dd.MM.yyyy (Y) - ID57" for set 57 on an AxisID 1 row.
                                        ' btnOpen_Click parses these strings back: the set number
                                        ' is everything after the first "D", and the axis is the
                                        ' single letter after "(". Since the date part holds only
                                        ' digits and dots and the axis letters are X, Y or Z, the
                                        ' first "D" is the one in "ID"; changing this format
                                        ' breaks that parsing.
                                        lbCalibrationSets.Items.Add(Format(rsCalibrationSet("Date"), "dd.MM.yyyy") & " - ID" & rsCalibrationSet("No"))
                                    Else
                                        lbCalibrationSets.Items.Add(Format(rsCalibrationSet("Date"), "dd.MM.yyyy") & " (" & Axis(rsSensors("AxisID")) & ")" & " - ID" & rsCalibrationSet("No"))
                                    End If
                                Loop While rsCalibrationSet.Read()
                            End If
                            rsCalibrationSet.Close()
                        Loop While rsSensors.Read()
                    End If
                    rsSensors.Close()
                End If
                rsSensors.Close()
            End Using
            rsSensors.Dispose()
            connVC1xxCDB.Close()
            connVC1xxCDB.Dispose()
            lbCalibrationSets.EndUpdate()
            ' The first, newest set is preselected, so a protocol can be opened without clicking
            ' the list.
            If lbCalibrationSets.Items.Count > 0 Then
                lbCalibrationSets.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calibration sets are always listed for the single selected serial number, so while they are
    ''' in use the sensor list allows one selection; without them several sensors can be selected,
    ''' and btnOpen_Click makes one protocol per selected sensor. The list is refreshed at once,
    ''' which fills or empties it to match the new state.
    ''' </summary>
    Private Sub chbxCalibrationSets_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxCalibrationSets.CheckedChanged
        If chbxCalibrationSets.Checked = True Then
            lbCalibrationSets.Enabled = True
            lbSensors.SelectionMode = SelectionMode.One
        Else
            lbCalibrationSets.Enabled = False
            lbSensors.SelectionMode = SelectionMode.MultiExtended
        End If
        FillCalibrationSetsListBox(lbSensortypes.SelectedItem, lbSensors.SelectedItem)
    End Sub

    ''' <summary>
    ''' Selects a list entry only when the typed text equals an entry exactly, for instance after
    ''' picking an autocomplete suggestion; a partial text such as the first letters of a name
    ''' selects nothing. Clearing the text first raises this handler again with an empty string,
    ''' which only moves the focus to the list box, and only then is the new index set.
    ''' </summary>
    Private Sub txtSensortypes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSensortypes.TextChanged
        If txtSensortypes.Text = "" Then
            lbSensortypes.Focus()
        Else
            Dim Suchergebnis As Integer = lbSensortypes.Items.IndexOf(txtSensortypes.Text)
            If Suchergebnis >= 0 Then
                'Alle anderen abwählen
                lbSensortypes.SelectedItems.Clear()
                'Und schließlich den Index ändern, denn NUR so bekommt das SelectedIndexChanged-Event des ListBox was mit.
                txtSensortypes.Text = ""
                lbSensortypes.SelectedIndex = Suchergebnis
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same exact-match search for the serial numbers; selecting an entry refreshes the calibration
    ''' sets through lbSensors_SelectedIndexChanged.
    ''' </summary>
    Private Sub txtSensors_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSensors.TextChanged
        If txtSensors.Text = "" Then
            lbSensors.Focus()
        Else
            Dim Suchergebnis As Integer = lbSensors.Items.IndexOf(txtSensors.Text)
            If Suchergebnis >= 0 Then
                'Alle anderen abwählen
                lbSensors.SelectedItems.Clear()
                'Und schließlich den Index ändern, denn NUR so bekommt das SelectedIndexChanged-Event des ListBox was mit.
                txtSensors.Text = ""
                lbSensors.SelectedIndex = Suchergebnis
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns an AxisID into its letter for the calibration set entries: 0 gives X, 1 gives Y, 2 and
    ''' any other value give Z. GetAxisID is its inverse for 0 to 2, which btnOpen_Click relies on
    ''' when it reads the letter back out of an entry.
    ''' </summary>
    Private Function Axis(ByVal AxisID As Integer) As String
        Select Case AxisID
            Case 0
                Return "X"
            Case 1
                Return "Y"
            Case 2
                Return "Z"
            Case Else
                Return "Z"
        End Select
    End Function

    ''' <summary>
    ''' The settings group follows the check box; when rbListProtocol is checked,
    ''' rbListProtocol_CheckedChanged disables the group regardless.
    ''' </summary>
    Private Sub chbxSweep_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbxSweep.CheckedChanged
        gbSweepSettings.Enabled = chbxSweep.Checked
    End Sub

    Private Sub chbxFixedSweep_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbxFixedSweep.CheckedChanged
        gbFixedSweepSettings.Enabled = chbxFixedSweep.Checked
    End Sub

    ''' <summary>
    ''' EnabledChanged on the check box fires when rbListProtocol_CheckedChanged enables or disables
    ''' it. Only on enabling does the group box need to follow the check box again; on disabling,
    ''' the protocol handler has already disabled the group.
    ''' </summary>
    Private Sub chbxSweep_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbxSweep.EnabledChanged
        If chbxSweep.Enabled = True Then
            gbSweepSettings.Enabled = chbxSweep.Checked
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the fixed sweep options as for the sweep options above.
    ''' </summary>
    Private Sub chbxFixedSweep_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbxFixedSweep.EnabledChanged
        If chbxFixedSweep.Enabled = True Then
            gbFixedSweepSettings.Enabled = chbxFixedSweep.Checked
        End If
    End Sub

    ''' <summary>
    ''' The list protocol only takes the header, company, barcode and user parameters, so every
    ''' per-sensor option is disabled while it is checked. Setting both group boxes to the protocol
    ''' state would leave them enabled in single mode even when their sweep box is unchecked; the
    ''' two calls at the end set them back to their check box. The handler is also called by hand,
    ''' with Nothing for the event arguments.
    ''' </summary>
    Private Sub rbListProtocol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbListProtocol.CheckedChanged
        chbxSensortype.Enabled = Not (rbListProtocol.Checked)
        chbxMeasurmentDescription.Enabled = Not (rbListProtocol.Checked)
        chbxSingleMeasurement.Enabled = Not (rbListProtocol.Checked)
        chbxSweep.Enabled = Not (rbListProtocol.Checked)
        chbxFixedSweep.Enabled = Not (rbListProtocol.Checked)
        gbSweepSettings.Enabled = Not (rbListProtocol.Checked)
        gbFixedSweepSettings.Enabled = Not (rbListProtocol.Checked)
        chbxSweep_EnabledChanged(chbxSweep, Nothing)
        chbxFixedSweep_EnabledChanged(chbxFixedSweep, Nothing)
    End Sub
#End Region

    ''' <summary>
    ''' Both buttons share this handler and are told apart by control name: Print renders and
    ''' prints, Open shows each report in a new tab of frmReport. Single protocols make one report
    ''' per selected sensor or calibration set, except for triaxial calibration sets, which share
    ''' one report; the list protocol puts every selection into one report. With printing, a print
    ''' dialog is shown for each report.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click, btnPrint.Click
        Cursor = Cursors.WaitCursor
#Region "Deklarationen"
        Dim blnPrint As Boolean = False
        Dim btnSender As Button = CType(Sender, Button)
        If btnSender.Name = btnPrint.Name Then
            blnPrint = True
        Else
            ' Shown before any report is built so the new tabs can be added to a visible form.
            frmReport.Show()
            frmReport.BringToFront()
        End If
        Dim connMultiVC1 As SqlCeConnection
        Dim rsVC1xxCDB, rsCalibrationSet As SqlCeResultSet
#End Region
        If rbSingleProtocol.Checked Then
            'Protokolltyp Einzelprotokoll
            'Verbindung mit der Datenbank herstellen
            connMultiVC1 = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
            ' Only this single-protocol branch is wrapped in Try/Finally, so its connection is
            ' disposed even when a query or report fails; the collective branch closes its
            ' connection explicitly.
            Try
            ' The reference frequencies are set to 0 once, not for each item, and are only
            ' overwritten when the type's column is not null; the same type is read for each item,
            ' so they keep the type's values.
            Dim shtRefF1, shtRefF2 As Int16
            shtRefF1 = 0
            shtRefF2 = 0
            If chbxCalibrationSets.Checked = False Then
#Region "Single Protocol - list of sensors"
                'Arbeitsvariablen
                Dim intSensortypeID, intSensorNo As Integer
                Dim strSensortype, strSerialNumber, strSensors, strSweepReference, strFixedSweepReference As String
                Dim Triaxial As Boolean
                Dim dtmCalibrationDate As Date
                Dim dblSweepReference, dblFixedSweepReference As Double
                'Datensätze mit Serialnumber = aus Sensorlisteauswahl laden
                Using cmdMain As New SqlCeCommand
                    cmdMain.Connection = connMultiVC1
                    connMultiVC1.Open()
                    ' One report per selected serial number. Each item gets a fresh data set, so
                    ' its report's Sensors table holds only that sensor's rows.
                    For Each strItem As Object In lbSensors.SelectedItems
                        Dim dsVC1xx As New VC1xxCDBDataSet
                        intSensortypeID = 0 : strSensortype = "" : strSerialNumber = ""
                        ' Working values are reset for each item; without a calibration set the
                        ' date stays at the current time and appears that way in the tab title.
                        Triaxial = False : dtmCalibrationDate = Now() : strSensors = "" : dblSweepReference = 0 : dblFixedSweepReference = 0 : strSweepReference = "" : strFixedSweepReference = ""
                        cmdMain.CommandText = "SELECT * FROM Sensortypes WHERE Name = @Name"
                        ' The sensor type comes from the list selection and is the same for every
                        ' item, although it is read again in each pass.
                        cmdMain.Parameters.AddWithValue("@Name", If(lbSensortypes.SelectedItem, ""))
                        rsVC1xxCDB = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                        cmdMain.Parameters.Clear()
                        If rsVC1xxCDB.HasRows Then
                            rsVC1xxCDB.ReadFirst()
                            intSensortypeID = rsVC1xxCDB("No")
                            strSensortype = rsVC1xxCDB("Name")
                            If Not System.DBNull.Value.Equals(rsVC1xxCDB("ReferenceFrequencyA")) Then
                                shtRefF1 = rsVC1xxCDB("ReferenceFrequencyA")
                            End If
                            If Not System.DBNull.Value.Equals(rsVC1xxCDB("ReferenceFrequencyB")) Then
                                shtRefF2 = rsVC1xxCDB("ReferenceFrequencyB")
                            End If
                            If Not System.DBNull.Value.Equals(rsVC1xxCDB("Triaxial")) Then
                                Triaxial = rsVC1xxCDB("Triaxial")
                            End If
                        End If
                        rsVC1xxCDB.Close()
                        ' Despite the name this holds the number of the sensor's last calibration
                        ' set; -1 means the column was null, and the calibration queries are then
                        ' skipped.
                        intSensorNo = -1
                        cmdMain.CommandText = "SELECT * FROM Sensors WHERE SensortypeID = " & intSensortypeID & " AND Serialnumber = @Serialnumber"
                        cmdMain.Parameters.AddWithValue("@Serialnumber", strItem.ToString)
                        rsVC1xxCDB = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                        cmdMain.Parameters.Clear()
                        If rsVC1xxCDB.HasRows Then
                            rsVC1xxCDB.ReadFirst()
                            ' For a uniaxial type only the first matching row is used; for a
                            ' triaxial type the loop below takes every axis row of the serial
                            ' number.
                            If Triaxial = False Then
                                Dim se As VC1xxCDBDataSet.SensorsRow
                                se = dsVC1xx.Sensors.NewRow
                                se.No = rsVC1xxCDB("No")
                                ' strSensors collects the sensor numbers as "No|" entries, matched
                                ' by position with the reference lists built alongside it; GetRef
                                ' relies on this alignment.
                                strSensors += rsVC1xxCDB("No") & "|"
                                If Not System.DBNull.Value.Equals(rsVC1xxCDB("SensortypeID")) Then
                                    se.SensortypeID = rsVC1xxCDB("SensortypeID")
                                End If
                                If Not System.DBNull.Value.Equals(rsVC1xxCDB("AxisID")) Then
                                    se.AxisID = rsVC1xxCDB("AxisID")
                                End If
                                If Not System.DBNull.Value.Equals(rsVC1xxCDB("Serialnumber")) Then
                                    se.Serialnumber = rsVC1xxCDB("Serialnumber")
                                    strSerialNumber = rsVC1xxCDB("Serialnumber")
                                End If
                                If Not System.DBNull.Value.Equals(rsVC1xxCDB("LastCalibrationSetID")) Then
                                    se.LastCalibrationSetID = rsVC1xxCDB("LastCalibrationSetID")
                                    intSensorNo = rsVC1xxCDB("LastCalibrationSetID")
                                End If
                                dsVC1xx.Sensors.Rows.Add(se)
                                If intSensorNo <> -1 Then
                                    ' The set's date goes into the tab title; if the set row is
                                    ' missing, the date stays at the current time.
                                    cmdMain.CommandText = "SELECT * FROM CalibrationSet WHERE No = " & intSensorNo
                                    rsCalibrationSet = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                                    If rsCalibrationSet.HasRows Then
                                        rsCalibrationSet.ReadFirst()
                                        dtmCalibrationDate = rsCalibrationSet("Date")
                                    End If
                                    rsCalibrationSet.Close()
                                    ' The measurement of type 2 with the lowest frequency, the
                                    ' first row after ORDER BY Frequency, becomes the sweep
                                    ' reference sent as prmSweepReference.
                                    cmdMain.CommandText = "SELECT * FROM Measurements WHERE CalibrationSetID = " & intSensorNo & " AND MeasuringTypeID = 2 ORDER BY Frequency"
                                    rsCalibrationSet = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                                    If rsCalibrationSet.HasRows Then
                                        rsCalibrationSet.ReadFirst()
                                        dblSweepReference = rsCalibrationSet("Measurement")
                                    Else
                                        ' Nothing assigned to a Double gives 0, so a missing
                                        ' reference is sent to the report as 0.
                                        dblSweepReference = Nothing
                                    End If
                                    rsCalibrationSet.Close()
                                    ' Same rule for measurements of type 3, whose first row by
                                    ' frequency becomes prmFixedSweepReference.
                                    cmdMain.CommandText = "SELECT * FROM Measurements WHERE CalibrationSetID = " & intSensorNo & " AND MeasuringTypeID = 3 ORDER BY Frequency"
                                    rsCalibrationSet = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                                    If rsCalibrationSet.HasRows Then
                                        rsCalibrationSet.ReadFirst()
                                        dblFixedSweepReference = rsCalibrationSet("Measurement")
                                    Else
                                        dblFixedSweepReference = Nothing
                                    End If
                                    rsCalibrationSet.Close()
                                End If
                            Else
                                ' Triaxial: one data row per axis row of the serial number, each
                                ' with its own last calibration set. The references go into pipe
                                ' lists instead of single numbers, so for rows 11, 12 and 13 with
                                ' references 5, 7 and none, strSensors becomes "11|12|13|" and
                                ' strSweepReference "5|7|0|".
                                Do
                                    intSensorNo = -1
                                    Dim se As VC1xxCDBDataSet.SensorsRow
                                    se = dsVC1xx.Sensors.NewRow
                                    se.No = rsVC1xxCDB("No")
                                    strSensors += rsVC1xxCDB("No") & "|"
                                    If Not System.DBNull.Value.Equals(rsVC1xxCDB("SensortypeID")) Then
                                        se.SensortypeID = rsVC1xxCDB("SensortypeID")
                                    End If
                                    If Not System.DBNull.Value.Equals(rsVC1xxCDB("AxisID")) Then
                                        se.AxisID = rsVC1xxCDB("AxisID")
                                    End If
                                    If Not System.DBNull.Value.Equals(rsVC1xxCDB("Serialnumber")) Then
                                        se.Serialnumber = rsVC1xxCDB("Serialnumber")
                                        strSerialNumber = rsVC1xxCDB("Serialnumber")
                                    End If
                                    If Not System.DBNull.Value.Equals(rsVC1xxCDB("LastCalibrationSetID")) Then
                                        se.LastCalibrationSetID = rsVC1xxCDB("LastCalibrationSetID")
                                        intSensorNo = rsVC1xxCDB("LastCalibrationSetID")
                                    End If
                                    dsVC1xx.Sensors.Rows.Add(se)
                                    If intSensorNo <> -1 Then
                                        cmdMain.CommandText = "SELECT * FROM CalibrationSet WHERE No = " & intSensorNo
                                        rsCalibrationSet = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                                        If rsCalibrationSet.HasRows Then
                                            rsCalibrationSet.ReadFirst()
                                            dtmCalibrationDate = rsCalibrationSet("Date")
                                        End If
                                        rsCalibrationSet.Close()
                                        cmdMain.CommandText = "SELECT * FROM Measurements WHERE CalibrationSetID = " & intSensorNo & " AND MeasuringTypeID = 2 ORDER BY Frequency"
                                        rsCalibrationSet = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                                        If rsCalibrationSet.HasRows Then
                                            rsCalibrationSet.ReadFirst()
                                            ' Joining a Double to a string uses the current
                                            ' culture's number format, so the decimal separator
                                            ' inside the list depends on the machine's settings.
                                            strSweepReference += rsCalibrationSet("Measurement") & "|"
                                        Else
                                            strSweepReference += "0" & "|"
                                        End If
                                        rsCalibrationSet.Close()
                                        cmdMain.CommandText = "SELECT * FROM Measurements WHERE CalibrationSetID = " & intSensorNo & " AND MeasuringTypeID = 3 ORDER BY Frequency"
                                        rsCalibrationSet = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                                        If rsCalibrationSet.HasRows Then
                                            rsCalibrationSet.ReadFirst()
                                            strFixedSweepReference += rsCalibrationSet("Measurement") & "|"
                                        Else
                                            strFixedSweepReference += "0" & "|"
                                        End If
                                        rsCalibrationSet.Close()
                                    Else
                                        ' Without a last calibration set "0|" is still appended to
                                        ' both lists, so they stay index-aligned with strSensors.
                                        strSweepReference += "0" & "|"
                                        strFixedSweepReference += "0" & "|"
                                    End If
                                Loop While rsVC1xxCDB.Read()
                            End If
                        End If
                        rsVC1xxCDB.Close()
#Region "Write Data to Report"
                        ' The report reads the local data set through a BindingSource; the data
                        ' source name "Sensors" has to match the data set name in the report
                        ' definition.
                        Dim bindsSe As New BindingSource()
                        bindsSe.DataSource = dsVC1xx
                        bindsSe.DataMember = "Sensors"
                        Dim rdsSensors As New ReportDataSource("Sensors")
                        rdsSensors.Value = bindsSe
                        ' The tab title has the form "type #serial (dd.MM.yyyy)"; for a triaxial
                        ' sensor it shows the serial and date of the last axis row read.
                        Dim strTab As String = strSensortype & " #" & strSerialNumber & " (" & Format(dtmCalibrationDate, "dd.MM.yyyy") & ")"
                        ' Axis codes 0 unit, 1 percent and 2 dB, matching the encoding of the
                        ' settings; with no radio button checked the code stays 0.
                        Dim intSweepAxis As Integer = 0
                        If rbSweepPercent.Checked Then
                            intSweepAxis = 1
                        End If
                        If rbSweepDB.Checked Then
                            intSweepAxis = 2
                        End If
                        Dim intFixedSweepAxis As Integer = 0
                        If rbFixedSweepPercent.Checked Then
                            intFixedSweepAxis = 1
                        End If
                        If rbFixedSweepDB.Checked Then
                            intFixedSweepAxis = 2
                        End If
                        Dim bytLanguage As System.Byte
                        bytLanguage = 0
                        ' The list index is converted to Byte and used by GetReportResource as a
                        ' LanguageSelector code, so a language has to be selected: -1 does not fit
                        ' a Byte.
                        bytLanguage = cbxLanguage.SelectedIndex
                        Dim reportName As String = ""
                        Dim rparams() As Microsoft.Reporting.WinForms.ReportParameter
                        If Triaxial = False Then
                            ' The arguments choose the sheet variant (single sensor) with or
                            ' without the header, in uniaxial form.
                            reportName = GetReportResource(bytLanguage, chbxHeaderFooter.Checked, True, False)
                            rparams = New ReportParameter() _
                                        {New ReportParameter("prmHeaderFooter", chbxHeaderFooter.Checked = False),
                                         New ReportParameter("prmBildpfad", ("file://" & My.Settings.CompanyLogo)),
                                         New ReportParameter("prmFirma", My.Settings.Company),
                                         New ReportParameter("prmFirmaOrt", My.Settings.CompanyTown),
                                         New ReportParameter("prmFirmaStrasse", My.Settings.CompanyStreet),
                                         New ReportParameter("prmFirmaPLZ", My.Settings.CompanyZip),
                                         New ReportParameter("prmFirmaTelefon", My.Settings.CompanyTel),
                                         New ReportParameter("prmFirmaFax", My.Settings.CompanyFax),
                                         New ReportParameter("prmFirmaInternet", My.Settings.CompanyWeb),
                                         New ReportParameter("prmFirmaMail", My.Settings.CompanyEmail),
                                         New ReportParameter("prmSensortype", chbxSensortype.Checked = False),
                                         New ReportParameter("prmMeasurementDescription", chbxMeasurmentDescription.Checked = False),
                                         New ReportParameter("prmSingleMeasurement", chbxSingleMeasurement.Checked = False),
                                         New ReportParameter("prmRefF1", shtRefF1),
                                         New ReportParameter("prmRefF2", shtRefF2),
                                         New ReportParameter("prmSweep", chbxSweep.Checked = False),
                                         New ReportParameter("prmSweepChart", chbxSweepChart.Checked = False),
                                         New ReportParameter("prmSweepTable", chbxSweepTable.Checked = False),
                                         New ReportParameter("prmSweepReference", dblSweepReference),
                                         New ReportParameter("prmSweepAxis", intSweepAxis),
                                         New ReportParameter("prmFixedSweep", chbxFixedSweep.Checked = False),
                                         New ReportParameter("prmFixedSweepChart", chbxFixedSweepChart.Checked = False),
                                         New ReportParameter("prmFixedSweepTable", chbxFixedSweepTable.Checked = False),
                                         New ReportParameter("prmFixedSweepReference", dblFixedSweepReference),
                                         New ReportParameter("prmFixedSweepAxis", intFixedSweepAxis),
                                         New ReportParameter("prmBarcode", chbxBarcode.Checked),
                                         New ReportParameter("prmUser", frmMain.intUserNo)}
                        Else
                            ' The triaxial sheet gets the pipe lists of references instead of
                            ' single numbers, and additionally prmSensors, the list of row numbers
                            ' those references align with.
                            reportName = GetReportResource(bytLanguage, chbxHeaderFooter.Checked, True, True)
                            rparams = New ReportParameter() _
                                        {New ReportParameter("prmHeaderFooter", chbxHeaderFooter.Checked = False),
                                         New ReportParameter("prmBildpfad", ("file://" & My.Settings.CompanyLogo)),
                                         New ReportParameter("prmFirma", My.Settings.Company),
                                         New ReportParameter("prmFirmaOrt", My.Settings.CompanyTown),
                                         New ReportParameter("prmFirmaStrasse", My.Settings.CompanyStreet),
                                         New ReportParameter("prmFirmaPLZ", My.Settings.CompanyZip),
                                         New ReportParameter("prmFirmaTelefon", My.Settings.CompanyTel),
                                         New ReportParameter("prmFirmaFax", My.Settings.CompanyFax),
                                         New ReportParameter("prmFirmaInternet", My.Settings.CompanyWeb),
                                         New ReportParameter("prmFirmaMail", My.Settings.CompanyEmail),
                                         New ReportParameter("prmSensortype", chbxSensortype.Checked = False),
                                         New ReportParameter("prmMeasurementDescription", chbxMeasurmentDescription.Checked = False),
                                         New ReportParameter("prmSingleMeasurement", chbxSingleMeasurement.Checked = False),
                                         New ReportParameter("prmRefF1", shtRefF1),
                                         New ReportParameter("prmRefF2", shtRefF2),
                                         New ReportParameter("prmSweep", chbxSweep.Checked = False),
                                         New ReportParameter("prmSweepChart", chbxSweepChart.Checked = False),
                                         New ReportParameter("prmSweepTable", chbxSweepTable.Checked = False),
                                         New ReportParameter("prmSweepReference", strSweepReference),
                                         New ReportParameter("prmSweepAxis", intSweepAxis),
                                         New ReportParameter("prmFixedSweep", chbxFixedSweep.Checked = False),
                                         New ReportParameter("prmFixedSweepChart", chbxFixedSweepChart.Checked = False),
                                         New ReportParameter("prmFixedSweepTable", chbxFixedSweepTable.Checked = False),
                                         New ReportParameter("prmFixedSweepReference", strFixedSweepReference),
                                         New ReportParameter("prmFixedSweepAxis", intFixedSweepAxis),
                                         New ReportParameter("prmBarcode", chbxBarcode.Checked),
                                         New ReportParameter("prmSensors", strSensors),
                                         New ReportParameter("prmUser", frmMain.intUserNo)}
                        End If
#End Region
#Region "Open Report"
                        If blnPrint = False Then
                            Dim tp As New TabPage(strTab & "   x")
                            frmReport.tcReport.TabPages.Add(tp)
                            Dim rvCalibrationDataList As New ReportViewer
                            tp.Controls.Add(rvCalibrationDataList)
                            rvCalibrationDataList.Dock = DockStyle.Fill
                            ' The handler has to be attached before the report renders; without it
                            ' every subreport would fail for lack of its data sources.
                            AddHandler rvCalibrationDataList.LocalReport.SubreportProcessing, AddressOf LocalReport_SubreportProcessing
                            frmReport.tcReport.SelectedTab = tp
                            rvCalibrationDataList.LocalReport.DataSources.Add(rdsSensors)
                            ' The definition has to be set before SetParameters, which checks the
                            ' parameters against the report definition.
                            rvCalibrationDataList.LocalReport.ReportEmbeddedResource = reportName
                            rvCalibrationDataList.LocalReport.DisplayName = strTab
                            rvCalibrationDataList.LocalReport.EnableExternalImages = True
                            rvCalibrationDataList.Text = My.Resources.frmSelectionStrings.strCalibrationDataList_DE
                            rvCalibrationDataList.LocalReport.SetParameters(rparams)
                            rvCalibrationDataList.RefreshReport()
                        Else
                            'Protokolle zum drucken ausgeben
                            Dim pd As New PrintDialog()
                            Dim printdiagrv As DialogResult = pd.ShowDialog()
                            If printdiagrv = Windows.Forms.DialogResult.OK Then
                                Dim tmpLocalReport As New LocalReport()
                                AddHandler tmpLocalReport.SubreportProcessing, AddressOf LocalReport_SubreportProcessing
                                tmpLocalReport.DisplayName = strTab
                                tmpLocalReport.ReportEmbeddedResource = reportName
                                tmpLocalReport.DataSources.Add(rdsSensors)
                                tmpLocalReport.EnableExternalImages = True
                                tmpLocalReport.SetParameters(rparams)
                                ' Export renders the report into the form's page streams and Print
                                ' then sends them to the printer chosen in the dialog; the order
                                ' is required because Print throws when no pages exist.
                                Export(tmpLocalReport)
                                Print(pd.PrinterSettings.PrinterName)
                            End If
                        End If
#End Region
                    Next
                End Using
#End Region
            Else
#Region "Single Protocol - list of calibrationsets"
                'Datensätze aus Kalibriersetliste laden
                Using cmdMain As New SqlCeCommand
                    'Verbindung mit der Datenbank herstellen
                    cmdMain.Connection = connMultiVC1
                    'Arbeitsvariablen
                    Dim intSensortypeID, intSensorNo As Integer
                    Dim strSensortype, strSerialNumber, strSensors As String
                    Dim strSweepReference, strFixedSweepReference As String
                    Dim Triaxial As Boolean
                    Dim dtmCalibrationDate As Date
                    Dim dblSweepReference, dblFixedSweepReference As Double
                    ' Unlike the sensor-list branch, the sensor type is read only once here,
                    ' before the loop over the selected calibration sets.
                    connMultiVC1.Open()
                    intSensortypeID = 0 : strSensortype = "" : strSerialNumber = ""
                    Triaxial = False : dtmCalibrationDate = Now() : strSensors = "" : dblSweepReference = 0
                    dblFixedSweepReference = 0 : strSweepReference = "" : strFixedSweepReference = ""
                    cmdMain.CommandText = "SELECT * FROM Sensortypes WHERE Name = @Name"
                    cmdMain.Parameters.AddWithValue("@Name", If(lbSensortypes.SelectedItem, ""))
                    rsVC1xxCDB = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                    cmdMain.Parameters.Clear()
                    If rsVC1xxCDB.HasRows Then
                        rsVC1xxCDB.ReadFirst()
                        intSensortypeID = rsVC1xxCDB("No")
                        strSensortype = rsVC1xxCDB("Name")
                        If Not System.DBNull.Value.Equals(rsVC1xxCDB("ReferenceFrequencyA")) Then
                            shtRefF1 = rsVC1xxCDB("ReferenceFrequencyA")
                        End If
                        If Not System.DBNull.Value.Equals(rsVC1xxCDB("ReferenceFrequencyB")) Then
                            shtRefF2 = rsVC1xxCDB("ReferenceFrequencyB")
                        End If
                        If Not System.DBNull.Value.Equals(rsVC1xxCDB("Triaxial")) Then
                            Triaxial = rsVC1xxCDB("Triaxial")
                        End If
                    End If
                    rsVC1xxCDB.Close()
                    ' A uniaxial type gives one report per selected calibration set; a triaxial
                    ' type collects all selected sets into one report in the Else branch.
                    If Triaxial = False Then
                        For Each strItem As Object In lbCalibrationSets.SelectedItems
                            Dim dsVC1xx As New VC1xxCDBDataSet
                            intSensorNo = -1
                            cmdMain.CommandText = "SELECT * FROM Sensors WHERE SensortypeID = " & intSensortypeID & " AND Serialnumber = @Serialnumber"
                            ' The serial number comes from lbSensors.SelectedItem, which is a
                            ' single selection while calibration sets are in use.
                            cmdMain.Parameters.AddWithValue("@Serialnumber", If(lbSensors.SelectedItem, ""))
                            rsVC1xxCDB = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                            cmdMain.Parameters.Clear()
                            If rsVC1xxCDB.HasRows Then
                                rsVC1xxCDB.ReadFirst()
                                Dim se As VC1xxCDBDataSet.SensorsRow
                                se = dsVC1xx.Sensors.NewRow
                                If Not System.DBNull.Value.Equals(rsVC1xxCDB("SensortypeID")) Then
                                    se.SensortypeID = rsVC1xxCDB("SensortypeID")
                                End If
                                If Not System.DBNull.Value.Equals(rsVC1xxCDB("AxisID")) Then
                                    se.AxisID = rsVC1xxCDB("AxisID")
                                End If
                                If Not System.DBNull.Value.Equals(rsVC1xxCDB("Serialnumber")) Then
                                    se.Serialnumber = rsVC1xxCDB("Serialnumber")
                                    strSerialNumber = rsVC1xxCDB("Serialnumber")
                                End If
                                ' The set number is the text after the first "D" of the list
                                ' entry, for example "... - ID57" gives 57; it replaces the
                                ' sensor's own last calibration set, so the report shows the
                                ' chosen set.
                                intSensorNo = CInt(strItem.ToString.Substring(strItem.ToString.IndexOf("D") + 1))
                                se.LastCalibrationSetID = intSensorNo
                                dsVC1xx.Sensors.Rows.Add(se)
                                If intSensorNo <> -1 Then
                                    cmdMain.CommandText = "SELECT * FROM CalibrationSet WHERE No = " & intSensorNo
                                    rsCalibrationSet = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                                    If rsCalibrationSet.HasRows Then
                                        rsCalibrationSet.ReadFirst()
                                        dtmCalibrationDate = rsCalibrationSet("Date")
                                    End If
                                    rsCalibrationSet.Close()
                                    cmdMain.CommandText = "SELECT * FROM Measurements WHERE CalibrationSetID = " & intSensorNo & " AND MeasuringTypeID = 2 ORDER BY Frequency"
                                    rsCalibrationSet = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                                    If rsCalibrationSet.HasRows Then
                                        rsCalibrationSet.ReadFirst()
                                        dblSweepReference = rsCalibrationSet("Measurement")
                                    Else
                                        dblSweepReference = Nothing
                                    End If
                                    rsCalibrationSet.Close()
                                    cmdMain.CommandText = "SELECT * FROM Measurements WHERE CalibrationSetID = " & intSensorNo & " AND MeasuringTypeID = 3 ORDER BY Frequency"
                                    rsCalibrationSet = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                                    If rsCalibrationSet.HasRows Then
                                        rsCalibrationSet.ReadFirst()
                                        dblFixedSweepReference = rsCalibrationSet("Measurement")
                                    Else
                                        dblFixedSweepReference = Nothing
                                    End If
                                    rsCalibrationSet.Close()
                                End If
                            End If
                            rsVC1xxCDB.Close()
#Region "Write Data to Report"
                            Dim bindsSe As New BindingSource()
                            bindsSe.DataSource = dsVC1xx
                            bindsSe.DataMember = "Sensors"
                            Dim rdsSensors As New ReportDataSource("Sensors")
                            rdsSensors.Value = bindsSe
                            ' Same tab title form as the sensor-list branch, here with the date of
                            ' the chosen set.
                            Dim strTab As String = strSensortype & " #" & strSerialNumber & " (" & Format(dtmCalibrationDate, "dd.MM.yyyy") & ")"
                            Dim intSweepAxis As Integer = 0
                            If rbSweepPercent.Checked Then
                                intSweepAxis = 1
                            End If
                            If rbSweepDB.Checked Then
                                intSweepAxis = 2
                            End If
                            Dim intFixedSweepAxis As Integer = 0
                            If rbFixedSweepPercent.Checked Then
                                intFixedSweepAxis = 1
                            End If
                            If rbFixedSweepDB.Checked Then
                                intFixedSweepAxis = 2
                            End If
                            Dim rparams() As Microsoft.Reporting.WinForms.ReportParameter =
                            New ReportParameter() _
                            {New ReportParameter("prmHeaderFooter", chbxHeaderFooter.Checked = False),
                             New ReportParameter("prmBildpfad", ("file://" & My.Settings.CompanyLogo)),
                             New ReportParameter("prmFirma", My.Settings.Company),
                             New ReportParameter("prmFirmaOrt", My.Settings.CompanyTown),
                             New ReportParameter("prmFirmaStrasse", My.Settings.CompanyStreet),
                             New ReportParameter("prmFirmaPLZ", My.Settings.CompanyZip),
                             New ReportParameter("prmFirmaTelefon", My.Settings.CompanyTel),
                             New ReportParameter("prmFirmaFax", My.Settings.CompanyFax),
                             New ReportParameter("prmFirmaInternet", My.Settings.CompanyWeb),
                             New ReportParameter("prmFirmaMail", My.Settings.CompanyEmail),
                             New ReportParameter("prmSensortype", chbxSensortype.Checked = False),
                             New ReportParameter("prmMeasurementDescription", chbxMeasurmentDescription.Checked = False),
                             New ReportParameter("prmSingleMeasurement", chbxSingleMeasurement.Checked = False),
                             New ReportParameter("prmRefF1", shtRefF1),
                             New ReportParameter("prmRefF2", shtRefF2),
                             New ReportParameter("prmSweep", chbxSweep.Checked = False),
                             New ReportParameter("prmSweepChart", chbxSweepChart.Checked = False),
                             New ReportParameter("prmSweepTable", chbxSweepTable.Checked = False),
                             New ReportParameter("prmSweepReference", dblSweepReference),
                             New ReportParameter("prmSweepAxis", intSweepAxis),
                             New ReportParameter("prmFixedSweep", chbxFixedSweep.Checked = False),
                             New ReportParameter("prmFixedSweepChart", chbxFixedSweepChart.Checked = False),
                             New ReportParameter("prmFixedSweepTable", chbxFixedSweepTable.Checked = False),
                             New ReportParameter("prmFixedSweepReference", dblFixedSweepReference),
                             New ReportParameter("prmFixedSweepAxis", intFixedSweepAxis),
                             New ReportParameter("prmBarcode", chbxBarcode.Checked),
                             New ReportParameter("prmUser", frmMain.intUserNo)}
                            Dim bytLanguage As System.Byte
                            bytLanguage = 0
                            bytLanguage = cbxLanguage.SelectedIndex
                            Dim reportName As String
                            ' Same uniaxial sheet resource as in the sensor-list branch.
                            reportName = GetReportResource(bytLanguage, chbxHeaderFooter.Checked, True, False)
#End Region
#Region "Open Report"
                            If blnPrint = False Then
                                Dim tp As New TabPage(strTab & "   x")
                                frmReport.tcReport.TabPages.Add(tp)
                                Dim rvCalibrationDataList As New ReportViewer
                                tp.Controls.Add(rvCalibrationDataList)
                                rvCalibrationDataList.Dock = DockStyle.Fill
                                AddHandler rvCalibrationDataList.LocalReport.SubreportProcessing, AddressOf LocalReport_SubreportProcessing
                                frmReport.tcReport.SelectedTab = tp
                                rvCalibrationDataList.LocalReport.DataSources.Add(rdsSensors)
                                rvCalibrationDataList.LocalReport.ReportEmbeddedResource = reportName
                                rvCalibrationDataList.LocalReport.DisplayName = strTab
                                rvCalibrationDataList.LocalReport.EnableExternalImages = True
                                rvCalibrationDataList.Text = My.Resources.frmSelectionStrings.strCalibrationDataList_DE
                                rvCalibrationDataList.LocalReport.SetParameters(rparams)
                                rvCalibrationDataList.RefreshReport()
                            Else
                                'Protokolle zum drucken ausgeben
                                Dim pd As New PrintDialog()
                                Dim printdiagrv As DialogResult = pd.ShowDialog()
                                If printdiagrv = Windows.Forms.DialogResult.OK Then
                                    Dim tmpLocalReport As New LocalReport()
                                    AddHandler tmpLocalReport.SubreportProcessing, AddressOf LocalReport_SubreportProcessing
                                    tmpLocalReport.DisplayName = strTab
                                    tmpLocalReport.ReportEmbeddedResource = reportName
                                    tmpLocalReport.DataSources.Add(rdsSensors)
                                    tmpLocalReport.EnableExternalImages = True
                                    tmpLocalReport.SetParameters(rparams)
                                    Export(tmpLocalReport)
                                    Print(pd.PrinterSettings.PrinterName)
                                End If
                            End If
#End Region
                        Next
                    Else
                        'Triaxialer Sensor
                        Dim intCounter As Integer = 0
                        Dim dsVC1xx As New VC1xxCDBDataSet
                        For Each strItem As Object In lbCalibrationSets.SelectedItems
                            intSensorNo = -1
                            cmdMain.CommandText = "SELECT * FROM Sensors WHERE SensortypeID = " & intSensortypeID & " AND Serialnumber = @Serialnumber"
                            cmdMain.Parameters.AddWithValue("@Serialnumber", If(lbSensors.SelectedItem, ""))
                            rsVC1xxCDB = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                            cmdMain.Parameters.Clear()
                            If rsVC1xxCDB.HasRows Then
                                rsVC1xxCDB.ReadFirst()
                                Dim se As VC1xxCDBDataSet.SensorsRow
                                se = dsVC1xx.Sensors.NewRow
                                se.No = intCounter
                                strSensors = strSensors & intCounter & "|"
                                If Not System.DBNull.Value.Equals(rsVC1xxCDB("SensortypeID")) Then
                                    se.SensortypeID = rsVC1xxCDB("SensortypeID")
                                End If
                                ' The axis is read from the letter after "(" in the entry, for
                                ' example "(Y)" gives AxisID 1 through GetAxisID, not from the
                                ' sensor row, which is always the first row found for the serial
                                ' number.
                                se.AxisID = GetAxisID(strItem.ToString.Substring(strItem.ToString.IndexOf("(") + 1, 1))
                                If Not System.DBNull.Value.Equals(rsVC1xxCDB("Serialnumber")) Then
                                    se.Serialnumber = rsVC1xxCDB("Serialnumber")
                                    strSerialNumber = rsVC1xxCDB("Serialnumber")
                                End If
                                intSensorNo = CInt(strItem.ToString.Substring(strItem.ToString.IndexOf("D") + 1))
                                se.LastCalibrationSetID = intSensorNo
                                dsVC1xx.Sensors.Rows.Add(se)
                                ' The parsed set number replaces -1, so the references are always
                                ' looked up here; a missing measurement still appends "0|" to keep
                                ' the lists aligned with the counters.
                                If intSensorNo <> -1 Then
                                    cmdMain.CommandText = "SELECT * FROM Measurements WHERE CalibrationSetID = " & intSensorNo & " AND MeasuringTypeID = 2 ORDER BY Frequency"
                                    rsCalibrationSet = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                                    If rsCalibrationSet.HasRows Then
                                        rsCalibrationSet.ReadFirst()
                                        strSweepReference += rsCalibrationSet("Measurement") & "|"
                                    Else
                                        strSweepReference += "0" & "|"
                                    End If
                                    rsCalibrationSet.Close()
                                    cmdMain.CommandText = "SELECT * FROM Measurements WHERE CalibrationSetID = " & intSensorNo & " AND MeasuringTypeID = 3 ORDER BY Frequency"
                                    rsCalibrationSet = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                                    If rsCalibrationSet.HasRows Then
                                        rsCalibrationSet.ReadFirst()
                                        strFixedSweepReference += rsCalibrationSet("Measurement") & "|"
                                    Else
                                        strFixedSweepReference += "0" & "|"
                                    End If
                                    rsCalibrationSet.Close()
                                Else
                                    strSweepReference += "0" & "|"
                                    strFixedSweepReference += "0" & "|"
                                End If
                            End If
                            intCounter += 1
                        Next
#Region "Write Data to Report"
                        Dim bindsSe As New BindingSource()
                        bindsSe.DataSource = dsVC1xx
                        bindsSe.DataMember = "Sensors"
                        Dim rdsSensors As New ReportDataSource("Sensors")
                        rdsSensors.Value = bindsSe
                        ' No date in the title, since the selected sets may come from different
                        ' dates.
                        Dim strTab As String = strSensortype & " #" & strSerialNumber
                        Dim intSweepAxis As Integer = 0
                        If rbSweepPercent.Checked Then
                            intSweepAxis = 1
                        End If
                        If rbSweepDB.Checked Then
                            intSweepAxis = 2
                        End If
                        Dim intFixedSweepAxis As Integer = 0
                        If rbFixedSweepPercent.Checked Then
                            intFixedSweepAxis = 1
                        End If
                        If rbFixedSweepDB.Checked Then
                            intFixedSweepAxis = 2
                        End If
                        Dim rparams() As Microsoft.Reporting.WinForms.ReportParameter =
                        New ReportParameter() _
                        {New ReportParameter("prmHeaderFooter", chbxHeaderFooter.Checked = False),
                         New ReportParameter("prmBildpfad", ("file://" & My.Settings.CompanyLogo)),
                         New ReportParameter("prmFirma", My.Settings.Company),
                         New ReportParameter("prmFirmaOrt", My.Settings.CompanyTown),
                         New ReportParameter("prmFirmaStrasse", My.Settings.CompanyStreet),
                         New ReportParameter("prmFirmaPLZ", My.Settings.CompanyZip),
                         New ReportParameter("prmFirmaTelefon", My.Settings.CompanyTel),
                         New ReportParameter("prmFirmaFax", My.Settings.CompanyFax),
                         New ReportParameter("prmFirmaInternet", My.Settings.CompanyWeb),
                         New ReportParameter("prmFirmaMail", My.Settings.CompanyEmail),
                         New ReportParameter("prmSensortype", chbxSensortype.Checked = False),
                         New ReportParameter("prmMeasurementDescription", chbxMeasurmentDescription.Checked = False),
                         New ReportParameter("prmSingleMeasurement", chbxSingleMeasurement.Checked = False),
                         New ReportParameter("prmRefF1", shtRefF1),
                         New ReportParameter("prmRefF2", shtRefF2),
                         New ReportParameter("prmSweep", chbxSweep.Checked = False),
                         New ReportParameter("prmSweepChart", chbxSweepChart.Checked = False),
                         New ReportParameter("prmSweepTable", chbxSweepTable.Checked = False),
                         New ReportParameter("prmSweepReference", strSweepReference),
                         New ReportParameter("prmSweepAxis", intSweepAxis),
                         New ReportParameter("prmFixedSweep", chbxFixedSweep.Checked = False),
                         New ReportParameter("prmFixedSweepChart", chbxFixedSweepChart.Checked = False),
                         New ReportParameter("prmFixedSweepTable", chbxFixedSweepTable.Checked = False),
                         New ReportParameter("prmFixedSweepReference", strFixedSweepReference),
                         New ReportParameter("prmFixedSweepAxis", intFixedSweepAxis),
                         New ReportParameter("prmBarcode", chbxBarcode.Checked),
                         New ReportParameter("prmSensors", strSensors),
                         New ReportParameter("prmUser", frmMain.intUserNo)}
                        Dim bytLanguage As System.Byte
                        bytLanguage = 0
                        bytLanguage = cbxLanguage.SelectedIndex
                        Dim reportName As String
                        reportName = GetReportResource(bytLanguage, chbxHeaderFooter.Checked, True, True)
#End Region
#Region "Open Report"
                        If blnPrint = False Then
                            Dim tp As New TabPage(strTab & "   x")
                            frmReport.tcReport.TabPages.Add(tp)
                            Dim rvCalibrationDataList As New ReportViewer
                            tp.Controls.Add(rvCalibrationDataList)
                            rvCalibrationDataList.Dock = DockStyle.Fill
                            AddHandler rvCalibrationDataList.LocalReport.SubreportProcessing, AddressOf LocalReport_SubreportProcessing
                            frmReport.tcReport.SelectedTab = tp
                            rvCalibrationDataList.LocalReport.DataSources.Add(rdsSensors)
                            rvCalibrationDataList.LocalReport.ReportEmbeddedResource = reportName
                            rvCalibrationDataList.LocalReport.DisplayName = strTab
                            rvCalibrationDataList.LocalReport.EnableExternalImages = True
                            rvCalibrationDataList.Text = My.Resources.frmSelectionStrings.strCalibrationDataList_DE
                            rvCalibrationDataList.LocalReport.SetParameters(rparams)
                            rvCalibrationDataList.RefreshReport()
                        Else
                            'Protokolle zum drucken ausgeben
                            Dim pd As New PrintDialog()
                            Dim printdiagrv As DialogResult = pd.ShowDialog()
                            If printdiagrv = Windows.Forms.DialogResult.OK Then
                                Dim tmpLocalReport As New LocalReport()
                                AddHandler tmpLocalReport.SubreportProcessing, AddressOf LocalReport_SubreportProcessing
                                tmpLocalReport.DisplayName = strTab
                                tmpLocalReport.ReportEmbeddedResource = reportName
                                tmpLocalReport.DataSources.Add(rdsSensors)
                                tmpLocalReport.EnableExternalImages = True
                                tmpLocalReport.SetParameters(rparams)
                                Export(tmpLocalReport)
                                Print(pd.PrinterSettings.PrinterName)
                            End If
                        End If
#End Region
                    End If
                End Using
#End Region
            End If
            Finally
                connMultiVC1.Dispose()
            End Try
        Else
            'Protokolltyp Sammelprotokoll
            Dim connGroupProt As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
            Dim dsVC1xx As New VC1xxCDBDataSet
            If chbxCalibrationSets.Checked = False Then
#Region "Collective Protocol - list of sensors"
                'Datensätze mit Seriennummern aus Sensorlisteauswahl laden
                Using cmdMain As New SqlCeCommand
                    cmdMain.Connection = connGroupProt
                    connGroupProt.Open()
                    ' Each selected serial number adds all its rows, one per axis for a triaxial
                    ' sensor, with their own last calibration set.
                    For Each strItem As Object In lbSensors.SelectedItems
                        cmdMain.CommandText = "SELECT * FROM Sensortypes WHERE Name = @Name"
                        cmdMain.Parameters.AddWithValue("@Name", If(lbSensortypes.SelectedItem, ""))
                        rsVC1xxCDB = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                        cmdMain.Parameters.Clear()
                        Dim intSensortypeID As Integer = 0
                        If rsVC1xxCDB.HasRows Then
                            rsVC1xxCDB.ReadFirst()
                            intSensortypeID = rsVC1xxCDB("No")
                        End If
                        rsVC1xxCDB.Close()
                        cmdMain.CommandText = "SELECT * FROM Sensors WHERE SensortypeID = " & intSensortypeID & " AND Serialnumber = @Serialnumber"
                        cmdMain.Parameters.AddWithValue("@Serialnumber", strItem.ToString)
                        rsVC1xxCDB = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                        cmdMain.Parameters.Clear()
                        If rsVC1xxCDB.HasRows Then
                            rsVC1xxCDB.ReadFirst()
                            Do
                                Dim se As VC1xxCDBDataSet.SensorsRow
                                se = dsVC1xx.Sensors.NewRow
                                se.No = rsVC1xxCDB("No")
                                If Not System.DBNull.Value.Equals(rsVC1xxCDB("SensortypeID")) Then
                                    se.SensortypeID = rsVC1xxCDB("SensortypeID")
                                End If
                                If Not System.DBNull.Value.Equals(rsVC1xxCDB("AxisID")) Then
                                    se.AxisID = rsVC1xxCDB("AxisID")
                                End If
                                If Not System.DBNull.Value.Equals(rsVC1xxCDB("Serialnumber")) Then
                                    se.Serialnumber = rsVC1xxCDB("Serialnumber")
                                End If
                                If Not System.DBNull.Value.Equals(rsVC1xxCDB("LastCalibrationSetID")) Then
                                    se.LastCalibrationSetID = rsVC1xxCDB("LastCalibrationSetID")
                                End If
                                dsVC1xx.Sensors.Rows.Add(se)
                            Loop While rsVC1xxCDB.Read()
                        End If
                        rsVC1xxCDB.Close()
                    Next
                End Using
                connGroupProt.Close()
                connGroupProt.Dispose()
#End Region
            Else
#Region "Collective Protocol - list of calibrationsets"
                'Datensätze aus Kalibriersetliste laden
                Using cmdMain As New SqlCeCommand
                    'Verbindung mit der Datenbank herstellen
                    cmdMain.Connection = connGroupProt
                    connGroupProt.Open()
                    ' Each selected set entry adds rows for the serial number. An entry with "("
                    ' adds only the row whose AxisID equals its axis letter, for example "(Y)"
                    ' matches AxisID 1; an entry without it adds every row of the serial number.
                    ' The set number after "D" becomes LastCalibrationSetID, converted implicitly
                    ' from the string.
                    For Each strItem As Object In lbCalibrationSets.SelectedItems
                        cmdMain.CommandText = "SELECT * FROM Sensortypes WHERE Name = @Name"
                        cmdMain.Parameters.AddWithValue("@Name", If(lbSensortypes.SelectedItem, ""))
                        rsVC1xxCDB = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                        cmdMain.Parameters.Clear()
                        Dim intSensortypeID2 As Integer = 0
                        If rsVC1xxCDB.HasRows Then
                            rsVC1xxCDB.ReadFirst()
                            intSensortypeID2 = rsVC1xxCDB("No")
                        End If
                        rsVC1xxCDB.Close()
                        cmdMain.CommandText = "SELECT * FROM Sensors WHERE SensortypeID = " & intSensortypeID2 & " AND Serialnumber = @Serialnumber"
                        cmdMain.Parameters.AddWithValue("@Serialnumber", If(lbSensors.SelectedItem, ""))
                        rsVC1xxCDB = cmdMain.ExecuteResultSet(ResultSetOptions.Updatable)
                        cmdMain.Parameters.Clear()
                        If rsVC1xxCDB.HasRows Then
                            rsVC1xxCDB.ReadFirst()
                            Do
                                If strItem.ToString.Contains("(") = True Then
                                    If Not System.DBNull.Value.Equals(rsVC1xxCDB("AxisID")) Then
                                        If rsVC1xxCDB("AxisID") = GetAxisID(strItem.ToString.Substring(strItem.ToString.IndexOf("(") + 1, 1)) Then
                                            Dim se As VC1xxCDBDataSet.SensorsRow
                                            se = dsVC1xx.Sensors.NewRow
                                            If Not System.DBNull.Value.Equals(rsVC1xxCDB("SensortypeID")) Then
                                                se.SensortypeID = rsVC1xxCDB("SensortypeID")
                                            End If
                                            se.AxisID = rsVC1xxCDB("AxisID")
                                            If Not System.DBNull.Value.Equals(rsVC1xxCDB("Serialnumber")) Then
                                                se.Serialnumber = rsVC1xxCDB("Serialnumber")
                                            End If
                                            se.LastCalibrationSetID = strItem.ToString.Substring(strItem.ToString.IndexOf("D") + 1)
                                            dsVC1xx.Sensors.Rows.Add(se)
                                        End If
                                    End If
                                Else
                                    Dim se As VC1xxCDBDataSet.SensorsRow
                                    se = dsVC1xx.Sensors.NewRow
                                    If Not System.DBNull.Value.Equals(rsVC1xxCDB("SensortypeID")) Then
                                        se.SensortypeID = rsVC1xxCDB("SensortypeID")
                                    End If
                                    If Not System.DBNull.Value.Equals(rsVC1xxCDB("AxisID")) Then
                                        se.AxisID = rsVC1xxCDB("AxisID")
                                    End If
                                    If Not System.DBNull.Value.Equals(rsVC1xxCDB("Serialnumber")) Then
                                        se.Serialnumber = rsVC1xxCDB("Serialnumber")
                                    End If
                                    se.LastCalibrationSetID = strItem.ToString.Substring(strItem.ToString.IndexOf("D") + 1)
                                    dsVC1xx.Sensors.Rows.Add(se)
                                End If
                            Loop While rsVC1xxCDB.Read()
                        End If
                        rsVC1xxCDB.Close()
                    Next
                End Using
                connGroupProt.Close()
                connGroupProt.Dispose()
#End Region
            End If
#Region "Write Data to Report"
            Dim bindsSe As New BindingSource()
            bindsSe.DataSource = dsVC1xx
            bindsSe.DataMember = "Sensors"
            Dim rdsSensors As New ReportDataSource("Sensors")
            rdsSensors.Value = bindsSe
            ' The list report gets a fixed title from the resources instead of a sensor
            ' description.
            Dim strTab As String = My.Resources.frmSelectionStrings.strGroupOfProtocols
            ' Only header, company, barcode and user parameters are sent; the per-sensor options
            ' are disabled in this mode by rbListProtocol_CheckedChanged.
            Dim rparams() As Microsoft.Reporting.WinForms.ReportParameter =
                        New ReportParameter() _
                        {New ReportParameter("prmHeaderFooter", chbxHeaderFooter.Checked = False),
                         New ReportParameter("prmBildpfad", ("file://" & My.Settings.CompanyLogo)),
                         New ReportParameter("prmFirma", My.Settings.Company),
                         New ReportParameter("prmFirmaOrt", My.Settings.CompanyTown),
                         New ReportParameter("prmFirmaStrasse", My.Settings.CompanyStreet),
                         New ReportParameter("prmFirmaPLZ", My.Settings.CompanyZip),
                         New ReportParameter("prmFirmaTelefon", My.Settings.CompanyTel),
                         New ReportParameter("prmFirmaFax", My.Settings.CompanyFax),
                         New ReportParameter("prmFirmaInternet", My.Settings.CompanyWeb),
                         New ReportParameter("prmFirmaMail", My.Settings.CompanyEmail),
                         New ReportParameter("prmBarcode", chbxBarcode.Checked),
                         New ReportParameter("prmUser", frmMain.intUserNo)}
#End Region
#Region "Open Report"
            Dim bytLanguage As System.Byte
            bytLanguage = 0
            bytLanguage = cbxLanguage.SelectedIndex
            Dim reportName As String
            ' Sheet = False selects the list resources, for which the Triaxial argument has no
            ' effect.
            reportName = GetReportResource(bytLanguage, chbxHeaderFooter.Checked, False, False)
            If blnPrint = False Then
                Dim tp As New TabPage(strTab & "   x")
                frmReport.tcReport.TabPages.Add(tp)
                Dim rvSensorList As New ReportViewer
                tp.Controls.Add(rvSensorList)
                rvSensorList.Dock = DockStyle.Fill
                AddHandler rvSensorList.LocalReport.SubreportProcessing, AddressOf LocalReport_SubreportProcessing
                frmReport.tcReport.SelectedTab = tp
                rvSensorList.LocalReport.DataSources.Add(rdsSensors)
                rvSensorList.LocalReport.ReportEmbeddedResource = reportName
                rvSensorList.LocalReport.DisplayName = strTab
                rvSensorList.LocalReport.EnableExternalImages = True
                rvSensorList.Text = My.Resources.frmSelectionStrings.strCalibrationDataList_DE
                rvSensorList.LocalReport.SetParameters(rparams)
                rvSensorList.RefreshReport()
            Else
                'Protokolle zum drucken ausgeben
                Dim pd As New PrintDialog()
                Dim printdiagrv As DialogResult = pd.ShowDialog()
                If printdiagrv = Windows.Forms.DialogResult.OK Then
                    Dim tmpLocalReport As New LocalReport()
                    AddHandler tmpLocalReport.SubreportProcessing, AddressOf LocalReport_SubreportProcessing
                    tmpLocalReport.DisplayName = strTab
                    tmpLocalReport.ReportEmbeddedResource = reportName
                    tmpLocalReport.DataSources.Add(rdsSensors)
                    tmpLocalReport.EnableExternalImages = True
                    tmpLocalReport.SetParameters(rparams)
                    Export(tmpLocalReport)
                    Print(pd.PrinterSettings.PrinterName)
                End If
            End If
#End Region
        End If
        ' Reached on the normal path only; an exception leaves the wait cursor in place.
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Inverse of Axis for the letters X, Y and Z (0, 1, 2); any other text, including an empty
    ''' string, gives 2, the same fallback Axis uses for unknown codes.
    ''' </summary>
    Private Function GetAxisID(ByVal Axis As String) As Byte
        Select Case True
            Case Axis = "X"
                Return 0
            Case Axis = "Y"
                Return 1
            Case Axis = "Z"
                Return 2
            Case Else
                Return 2
        End Select
    End Function

    ''' <summary>
    ''' Returns the reference that belongs to one sensor from two pipe lists built in btnOpen_Click.
    ''' Both strings are split on "|", the sensor number's position in the first list picks the
    ''' entry of the second, and that string is converted to Double. Example: ("11|12|13|",
    ''' "5|7|0|", 12) finds position 1 and returns 7. If the number is not in the list, IndexOf
    ''' returns -1, the indexing throws, and the Catch returns Nothing, which is 0 for a Double.
    ''' </summary>
    Public Function GetRef(ByVal Sensors As String, ByVal Sensitivities As String, ByVal Sensor As Integer) As Double
        Dim strSensor() As String
        Dim strSensitivity() As String
        Dim intIndex As Integer
        Try
            strSensor = Sensors.Split("|")
            strSensitivity = Sensitivities.Split("|")
            intIndex = Array.IndexOf(strSensor, Sensor.ToString)
            Return strSensitivity(intIndex)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Picks the embedded report resource name from three switches: Header chooses the variant with
    ''' or without header, Sheet chooses a single-sensor sheet over the list, and Triaxial chooses
    ''' the TRIAX sheet over the UNI one, but only for sheets. Callers pass the combo box index as a
    ''' Byte, converted to LanguageSelector. Example: (1, True, True, True) returns
    ''' strCalibrationDataSheetTRIAX_ENG.
    ''' </summary>
    Friend Function GetReportResource(ByVal Language As LanguageSelector, ByVal Header As Boolean, ByVal Sheet As Boolean, ByVal Triaxial As Boolean) As String
        Select Case Language
            Case LanguageSelector.DE
                If Header = True Then
                    If Sheet = True Then
                        If Triaxial = False Then
                            Return My.Resources.frmSelectionStrings.strCalibrationDataSheetUNI_DE
                        Else
                            Return My.Resources.frmSelectionStrings.strCalibrationDataSheetTRIAX_DE
                        End If
                    Else
                        Return My.Resources.frmSelectionStrings.strCalibrationDataList_DE
                    End If
                Else
                    If Sheet = True Then
                        If Triaxial = False Then
                            Return My.Resources.frmSelectionStrings.strCalibrationDataTableUNI_DE
                        Else
                            Return My.Resources.frmSelectionStrings.strCalibrationDataTableTRIAX_DE
                        End If
                    Else
                        Return My.Resources.frmSelectionStrings.strCalibrationDataListTable_DE
                    End If
                End If
            Case LanguageSelector.ENG
                If Header = True Then
                    If Sheet = True Then
                        If Triaxial = False Then
                            Return My.Resources.frmSelectionStrings.strCalibrationDataSheetUNI_ENG
                        Else
                            Return My.Resources.frmSelectionStrings.strCalibrationDataSheetTRIAX_ENG
                        End If
                    Else
                        Return My.Resources.frmSelectionStrings.strCalibrationDataList_ENG
                    End If
                Else
                    If Sheet = True Then
                        If Triaxial = False Then
                            Return My.Resources.frmSelectionStrings.strCalibrationDataTableUNI_ENG
                        Else
                            Return My.Resources.frmSelectionStrings.strCalibrationDataTableTRIAX_ENG
                        End If
                    Else
                        Return My.Resources.frmSelectionStrings.strCalibrationDataListTable_ENG
                    End If
                End If
            Case LanguageSelector.CZ
                If Header = True Then
                    If Sheet = True Then
                        If Triaxial = False Then
                            Return My.Resources.frmSelectionStrings.strCalibrationDataSheetUNI_CZ
                        Else
                            Return My.Resources.frmSelectionStrings.strCalibrationDataSheetTRIAX_CZ
                        End If
                    Else
                        Return My.Resources.frmSelectionStrings.strCalibrationDataList_CZ
                    End If
                Else
                    If Sheet = True Then
                        If Triaxial = False Then
                            Return My.Resources.frmSelectionStrings.strCalibrationDataTableUNI_CZ
                        Else
                            Return My.Resources.frmSelectionStrings.strCalibrationDataTableTRIAX_CZ
                        End If
                    Else
                        Return My.Resources.frmSelectionStrings.strCalibrationDataListTable_CZ
                    End If
                End If
            ' Any language code other than 0, 1 or 2 gets the English resources.
            Case Else
                'Default-Wert auf Englisch setzen
                If Header = True Then
                    If Sheet = True Then
                        If Triaxial = False Then
                            Return My.Resources.frmSelectionStrings.strCalibrationDataSheetUNI_ENG
                        Else
                            Return My.Resources.frmSelectionStrings.strCalibrationDataSheetTRIAX_ENG
                        End If
                    Else
                        Return My.Resources.frmSelectionStrings.strCalibrationDataList_ENG
                    End If
                Else
                    If Sheet = True Then
                        If Triaxial = False Then
                            Return My.Resources.frmSelectionStrings.strCalibrationDataTableUNI_ENG
                        Else
                            Return My.Resources.frmSelectionStrings.strCalibrationDataTableTRIAX_ENG
                        End If
                    Else
                        Return My.Resources.frmSelectionStrings.strCalibrationDataListTable_ENG
                    End If
                End If
        End Select
    End Function

    ''' <summary>
    ''' The values must follow the order of cbxLanguage's items and the stored language settings,
    ''' because the list index is used directly as this code.
    ''' </summary>
    Friend Enum LanguageSelector As System.Byte
        DE = 0
        ENG = 1
        CZ = 2
    End Enum

    ''' <summary>
    ''' Gives each subreport the form-level tables it asks for. Each requested name is matched by
    ''' substring against the six table names in a fixed order, and only the first match is added,
    ''' so a name containing both "Sensortypes" and another table name gets Sensortypes. Names that
    ''' match none get no data source.
    ''' </summary>
    Friend Sub LocalReport_SubreportProcessing(ByVal sender As Object, ByVal e As Microsoft.Reporting.WinForms.SubreportProcessingEventArgs)
        For ii As Integer = 0 To e.DataSourceNames.Count - 1
            Select Case True
                Case e.DataSourceNames(ii).Contains("Sensortypes")
                    e.DataSources.Add(rdsSensortypes)
                Case e.DataSourceNames(ii).Contains("Measurements")
                    e.DataSources.Add(rdsMeasurements)
                Case e.DataSourceNames(ii).Contains("Mountings")
                    e.DataSources.Add(rdsMountings)
                Case e.DataSourceNames(ii).Contains("CalibrationSet")
                    e.DataSources.Add(rdsCalibrationSet)
                Case e.DataSourceNames(ii).Contains("Devices")
                    e.DataSources.Add(rdsDevices)
                Case e.DataSourceNames(ii).Contains("Users")
                    e.DataSources.Add(rdsUsers)
            End Select
        Next
    End Sub

#Region "Global objects for report printing"
    ' a list of streams(memorystreams in this case) to print
    Private m_streams As IList(Of Stream)
    ''' <summary>
    ''' Index of the next page for PrintPage; Print sets it back to 0 before each print job.
    ''' </summary>
    Private m_currentPageIndex As Integer
#End Region
#Region "Export to MetaFile"
    ''' <summary>
    ''' Render calls this once per rendered page; each page gets a new MemoryStream appended to
    ''' m_streams, so the list ends up in page order no matter what name or extension Render
    ''' supplies.
    ''' </summary>
    Private Function CreateStream(ByVal name As String, ByVal fileNameExtension As String, ByVal encoding As System.Text.Encoding, ByVal mimeType As String, ByVal willSeek As Boolean) As Stream
        Dim stream As Stream = New MemoryStream()
        m_streams.Add(stream)
        Return stream
    End Function
    ' Export the given report as an EMF (Enhanced Metafile) file.
    Friend Sub Export(ByVal report As LocalReport)
        ' EMF output on a 21 by 29.7 cm page with 0.5 cm margins top, right and bottom and 2 cm on
        ' the left.
        Dim deviceInfo As String = "<DeviceInfo><OutputFormat>EMF</OutputFormat><PageWidth>21cm</PageWidth><PageHeight>29.7cm</PageHeight><MarginTop>0.5cm</MarginTop><MarginLeft>2cm</MarginLeft><MarginRight>0.5cm</MarginRight><MarginBottom>0.5cm</MarginBottom></DeviceInfo>"
        Dim warnings As Warning() = New Warning() {}
        ' A new list for each export drops the pages of the previous report, so Print always sends
        ' only the report exported last.
        m_streams = New List(Of Stream)
        report.Render("Image", deviceInfo, AddressOf CreateStream, warnings)
        ' The streams are rewound after rendering so each Metafile reads its page from the start.
        For Each stream As Stream In m_streams
            stream.Position = 0
        Next
    End Sub
#End Region
#Region "Print"
    ' Handler for PrintPageEvents
    Private Sub PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        ' Each call draws the page at m_currentPageIndex; the Metafile is disposed after drawing,
        ' while its stream stays in the list.
        Dim pageImage As New Metafile(m_streams(m_currentPageIndex))
        ' Adjust rectangular area with printer margins.
        Dim adjustedRect As New Rectangle(ev.PageBounds.Left - CInt(ev.PageSettings.HardMarginX), ev.PageBounds.Top - CInt(ev.PageSettings.HardMarginY), ev.PageBounds.Width, ev.PageBounds.Height)
        ' Draw a white background for the report
        ev.Graphics.FillRectangle(Brushes.White, adjustedRect)
        ' Draw the report content
        ev.Graphics.DrawImage(pageImage, adjustedRect)
        pageImage.Dispose()
        ' Prepare for the next page. Make sure we haven't hit the end.
        m_currentPageIndex += 1
        ' More pages follow while the index is below the page count; with 3 pages the third call
        ' raises the index to 3 and ends the job.
        ev.HasMorePages = (m_currentPageIndex < m_streams.Count)
    End Sub
    ''' <summary>
    ''' Prints the pages that Export left in m_streams on the named printer and throws if nothing
    ''' has been exported or the name does not refer to a valid printer. The page index is reset
    ''' before Print starts, because PrintPage uses and advances it for every page.
    ''' </summary>
    Friend Sub Print(ByVal Printername As String)
        If m_streams Is Nothing OrElse m_streams.Count = 0 Then Throw New Exception("Error: no stream to print.")
        Dim printDoc As New PrintDocument()
        printDoc.PrinterSettings.PrinterName = Printername
        If Not printDoc.PrinterSettings.IsValid Then
            Throw New Exception("Error: cannot find the default printer.")
        Else
            AddHandler printDoc.PrintPage, AddressOf PrintPage
            m_currentPageIndex = 0
            printDoc.Print()
        End If
    End Sub
#End Region
End Class
