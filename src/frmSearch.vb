' Provides a search window over a SQL Server Compact database: on load it opens one connection and
' fills two filter combo boxes from the Sensortypes and Customers tables. Radio buttons choose
' whether customers, sensor types or sensors are searched and by which column, and each change
' rewrites the search label from resource strings, with the InternalUse setting swapping customer
' wording for devision wording. A search builds a SELECT with localized column aliases, binds the
' grid directly to a scrollable result set and adds an open button column. Clicking that button
' finds the row's No in a binding source on frmMain and switches frmMain to the matching tab. The
' connection and the shared result-set field stay open while the grid is bound and are released in
' FormClosed.
Imports System.Data.SqlServerCe
Imports System.Windows.Forms.DataGridView

Public Class frmSearch
    ' Declarations 
    Dim cers As SqlCeResultSet
    ''' <summary>
    ''' Opened once in Load and used by every command in the form; closed and disposed in
    ''' FormClosed.
    ''' </summary>
    Dim ceconn As SqlCeConnection

    ''' <summary>
    ''' Set to True once a search has passed the empty-text check.
    ''' </summary>
    Dim bSearch As Boolean = False

    Private Sub frmSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' If opening the connection or filling the combo boxes throws, the connection is
            ' closed and the form closes itself instead of running without data.
            ceconn = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
            ceconn.Open()
            Call FillComboBoxes()
        Catch ex As Exception
            ceconn.Close()
            Me.Close()
        End Try

        ' Set use for INTERNAL
        If My.Settings.InternalUse Then
            ' InternalUse changes only the visible wording to devision terms; the Customers table
            ' is queried either way.
            rbCustomers.Text = My.Resources.strDevisions
            gbCustomers.Text = My.Resources.frmSearchStrings.strSearchDevisions
            lblCustomer.Text = My.Resources.strDevision
            ' The label is replaced only while it still holds the designer text "Search String",
            ' so a label already set by a CheckedChanged handler during load is kept; with
            ' rbCustName checked it becomes the resource word, a space, rbCustName.Text and a
            ' colon.
            If lblSearchString.Text = "Search String" Then lblSearchString.Text = My.Resources.strDevision + " " + rbCustName.Text + ":"
        Else
            rbCustomers.Text = My.Resources.strCustomers
            gbCustomers.Text = My.Resources.frmSearchStrings.strSearchCustomers
            lblCustomer.Text = My.Resources.strCustomer
            If lblSearchString.Text = "Search String" Then lblSearchString.Text = My.Resources.strCustomer + " " + rbCustName.Text + ":"
        End If

        lblResult.Text = ""

    End Sub

    ''' <summary>
    ''' Fills both combo boxes with a leading "all" entry at index 0 followed by the sorted Name
    ''' values; btnSearch_Click treats index 0 as no filter, and an empty table leaves the box with
    ''' no items so the filter is skipped entirely.
    ''' </summary>
    Private Sub FillComboBoxes()
        ' Write collection of !Sensortypes!, add collection to Combobox
        cbxSensortypes.BeginUpdate()
        cbxCustomers.BeginUpdate()

        lblResult.Text = ""

        cbxCustomers.Items.Clear()
        cbxSensortypes.Items.Clear()

        ' One command serves both queries by swapping CommandText; each result set is closed
        ' before the next one is executed on the shared connection.
        Using  cmd As New SqlCeCommand
            cmd.Connection = ceconn
            cmd.CommandText = "SELECT Name FROM Sensortypes ORDER BY Name"
            cers = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
            ' HasRows guards ReadFirst; the Do loop adds the first row, then continues while Read
            ' returns True, so rows A and B give the items [all, A, B].
            If cers.HasRows Then
                cbxSensortypes.Enabled = True
                cbxSensortypes.Items.Add(My.Resources.frmSearchStrings.strAllSensortypes)
                ' The autocomplete source mirrors the items so typed text can complete to the
                ' "all" entry or any name.
                cbxSensortypes.AutoCompleteCustomSource.Add(My.Resources.frmSearchStrings.strAllSensortypes)
                cers.ReadFirst()
                Do
                    cbxSensortypes.Items.Add(cers.Item("Name"))
                    cbxSensortypes.AutoCompleteCustomSource.Add(CStr(cers.Item("Name")))
                Loop While cers.Read
                ' Index 0 makes the "all" entry the default selection, meaning no filter.
                cbxSensortypes.SelectedIndex = 0
            End If
            cers.Close()
            ' Write collection of !Customers!, add collection to Combobox
            cmd.CommandText = "SELECT Name FROM Customers ORDER BY Name"
            cers = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
            If cers.HasRows Then
                cbxCustomers.Enabled = True
                ' The wording of the "all" entry follows InternalUse like the rest of the form.
                If My.Settings.InternalUse = False Then
                    cbxCustomers.Items.Add(My.Resources.frmSearchStrings.strAllCustomers)
                    cbxCustomers.AutoCompleteCustomSource.Add(My.Resources.frmSearchStrings.strAllCustomers)
                Else
                    cbxCustomers.Items.Add(My.Resources.frmSearchStrings.strAllDevisions)
                    cbxCustomers.AutoCompleteCustomSource.Add(My.Resources.frmSearchStrings.strAllDevisions)
                End If
                cers.ReadFirst()
                Do
                    cbxCustomers.Items.Add(cers.Item("Name"))
                    cbxCustomers.AutoCompleteCustomSource.Add(CStr(cers.Item("Name")))
                Loop While cers.Read
                cbxCustomers.SelectedIndex = 0
            End If
            cers.Close()
        End Using

        cbxSensortypes.EndUpdate()
        cbxCustomers.EndUpdate()
    End Sub

    ''' <summary>
    ''' Enables the customer options only while this button is checked; when it becomes checked,
    ''' Select Case True picks the first checked sub-option and rebuilds the label from it.
    ''' </summary>
    Private Sub rbCustomers_CheckedChanged(sender As Object, e As EventArgs) Handles rbCustomers.CheckedChanged
        gbCustomers.Enabled = rbCustomers.Checked
        Select Case rbCustomers.Checked
            Case Is = True
                Select Case True
                    Case rbCustName.Checked
                        If My.Settings.InternalUse Then
                            lblSearchString.Text = My.Resources.strDevision + " " + rbCustName.Text + ":"
                        Else
                            lblSearchString.Text = My.Resources.strCustomer + " " + rbCustName.Text + ":"
                        End If
                    Case rbCustNumber.Checked
                        If My.Settings.InternalUse Then
                            lblSearchString.Text = My.Resources.strDevision + " " + rbCustNumber.Text + ":"
                        Else
                            lblSearchString.Text = My.Resources.strCustomer + " " + rbCustNumber.Text + ":"
                        End If
                    Case rbCustContact.Checked
                        If My.Settings.InternalUse Then
                            lblSearchString.Text = My.Resources.strDevision + " " + rbCustContact.Text + ":"
                        Else
                            lblSearchString.Text = My.Resources.strCustomer + " " + rbCustContact.Text + ":"
                        End If
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern for sensor types; the label has no InternalUse variant because its wording does
    ''' not involve customers.
    ''' </summary>
    Private Sub rbSensortypes_CheckedChanged(sender As Object, e As EventArgs) Handles rbSensortypes.CheckedChanged
        gbSensortypes.Enabled = rbSensortypes.Checked
        Select Case rbSensortypes.Checked
            Case Is = True
                Select Case True
                    Case rbSensortypesName.Checked
                        lblSearchString.Text = My.Resources.strSensortype + " " + rbSensortypesName.Text + ":"
                    Case rbSensortypesManufacturer.Checked
                        lblSearchString.Text = My.Resources.strSensortype + " " + rbSensortypesManufacturer.Text + ":"
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' The sensor search has a single column, so the label is one fixed resource string.
    ''' </summary>
    Private Sub rbSensors_CheckedChanged(sender As Object, e As EventArgs) Handles rbSensors.CheckedChanged
        gbSensors.Enabled = rbSensors.Checked
        If rbSensors.Checked Then lblSearchString.Text = My.Resources.frmSearchStrings.strSerialNumberDP
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires for the button losing its check, so each sub-option handler acts
    ''' only for the button that became checked.
    ''' </summary>
    Private Sub rbCustName_CheckedChanged(sender As Object, e As EventArgs) Handles rbCustName.CheckedChanged
        If rbCustName.Checked Then
            If My.Settings.InternalUse Then
                lblSearchString.Text = My.Resources.strDevision + " " + rbCustName.Text + ":"
            Else
                lblSearchString.Text = My.Resources.strCustomer + " " + rbCustName.Text + ":"
            End If
        End If
    End Sub

    Private Sub rbCustNumber_CheckedChanged(sender As Object, e As EventArgs) Handles rbCustNumber.CheckedChanged
        If rbCustNumber.Checked Then
            If My.Settings.InternalUse Then
                lblSearchString.Text = My.Resources.strDevision + " " + rbCustNumber.Text + ":"
            Else
                lblSearchString.Text = My.Resources.strCustomer + " " + rbCustNumber.Text + ":"
            End If
        End If
    End Sub

    Private Sub rbCustContact_CheckedChanged(sender As Object, e As EventArgs) Handles rbCustContact.CheckedChanged
        If rbCustContact.Checked Then
            If My.Settings.InternalUse Then
                lblSearchString.Text = My.Resources.strDevision + " " + rbCustContact.Text + ":"
            Else
                lblSearchString.Text = My.Resources.strCustomer + " " + rbCustContact.Text + ":"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Label is the sensor type word, a space, the option text and a colon.
    ''' </summary>
    Private Sub rbSensortypesName_CheckedChanged(sender As Object, e As EventArgs) Handles rbSensortypesName.CheckedChanged
        If rbSensortypesName.Checked Then
            lblSearchString.Text = My.Resources.strSensortype & " " & rbSensortypesName.Text + ":"
        End If
    End Sub

    Private Sub rbSensortypesManufacturer_CheckedChanged(sender As Object, e As EventArgs) Handles rbSensortypesManufacturer.CheckedChanged
        If rbSensortypesManufacturer.Checked Then
            lblSearchString.Text = My.Resources.strSensortype & " " & rbSensortypesManufacturer.Text + ":"
        End If
    End Sub

    ''' <summary>
    ''' Builds the query from the checked radio buttons, binds the grid to its result set and
    ''' appends the open button column that dgvSearchResult_CellClick relies on.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' Search for data...

        If txtSearchString.Text = "" Then
            ' An empty search text aborts with a warning naming the field, taken from the label
            ' without its colon, e.g. "Customer Name:" yields "(Customer Name)!".
            MessageBox.Show(My.Resources.frmSearchStrings.strCriteria + " (" + lblSearchString.Text.Replace(":", "") + ")!", My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        bSearch = True
        ' Disconnect from DataBinding
        dgvSearchResult.DataSource = Nothing
        dgvSearchResult.Columns.Clear()
        If cers IsNot Nothing Then cers.Dispose()

        Dim sqlstatement As String = ""
        ' The user's * wildcard becomes the LIKE wildcard %, so "AB*" matches every value starting
        ' with AB; text without wildcards only matches whole values.
        Dim searchstring As String = txtSearchString.Text.Replace("*", "%")


        ' For INTERNAL Customer is replaced by Devision
        Select Case True
            Case rbCustomers.Checked
                ' Nine columns (indices 0 to 8) with No first, so Cells(0) holds the key used by
                ' CellClick and the button column added later gets index 9.
                sqlstatement = "SELECT No AS [" + My.Resources.frmSearchStrings.strNo + "], Name AS [" + My.Resources.frmSearchStrings.strCustomerDevision + "], CustID AS [" + My.Resources.frmSearchStrings.strCustomerDevisionNo + "], Contact AS [" + My.Resources.frmSearchStrings.strContact + " ], Address AS [" + My.Resources.frmSearchStrings.strStreet + "], Zip as [" + My.Resources.frmSearchStrings.strZip + "], Town AS [" + My.Resources.frmSearchStrings.strTown + "], Telephone AS [" + My.Resources.frmSearchStrings.strTelephone + "], Email FROM Customers"
                Select Case True
                    Case rbCustName.Checked
                        sqlstatement += " WHERE Name LIKE @search ORDER BY Name"
                    Case rbCustNumber.Checked
                        sqlstatement += " WHERE CustID LIKE @search ORDER BY CustID"
                    Case rbCustContact.Checked
                        sqlstatement += " WHERE Contact LIKE @search ORDER BY CONTACT"
                End Select
            Case rbSensortypes.Checked
                ' The picture column makes seven data columns instead of six, which shifts the
                ' button column to index 7 in CellClick.
                If chbxPicture.Checked Then
                    sqlstatement = "SELECT Sensortypes.No AS [" + My.Resources.frmSearchStrings.strNo + "], Sensortypes.Name AS [" + My.Resources.frmSearchStrings.strName + "], Classes.Class AS [" + My.Resources.frmSearchStrings.strType + "], Sensortypes.Description AS [" + My.Resources.frmSearchStrings.strDescription + "], Sensortypes.Triaxial, Sensortypes.Manufacturer AS [" + My.Resources.frmSearchStrings.strManufacturer + "], Sensortypes.Picture AS [" + My.Resources.frmSearchStrings.strPicture + "] FROM Sensortypes INNER JOIN Classes ON Sensortypes.ClassID = Classes.No"
                Else
                    sqlstatement = "SELECT Sensortypes.No AS [" + My.Resources.frmSearchStrings.strNo + "], Sensortypes.Name AS [" + My.Resources.frmSearchStrings.strName + "], Classes.Class AS [" + My.Resources.frmSearchStrings.strType + "], Sensortypes.Description AS [" + My.Resources.frmSearchStrings.strDescription + "], Sensortypes.Triaxial, Sensortypes.Manufacturer AS [" + My.Resources.frmSearchStrings.strManufacturer + "] FROM Sensortypes INNER JOIN Classes ON Sensortypes.ClassID = Classes.No"
                End If
                Select Case True
                    Case rbSensortypesName.Checked
                        sqlstatement += " WHERE Sensortypes.Name LIKE @search ORDER BY Sensortypes.Name"
                    Case rbSensortypesManufacturer.Checked
                        sqlstatement += " WHERE Sensortypes.Manufacturer LIKE @search ORDER BY Sensortypes.Manufacturer"
                End Select
            Case rbSensors.Checked
                ' LEFT JOINs keep sensors with no customer or calibration set (those cells are
                ' empty), while the INNER JOINs drop sensors lacking a matching sensor type or
                ' axis; six columns put the button at index 6, and the WHERE clause is always
                ' present so filters below are appended with AND.
                sqlstatement = "SELECT Sensors.No, Sensortypes.Name AS [" + My.Resources.strSensortype + "], Sensors.Serialnumber AS [" + My.Resources.frmSearchStrings.strSerialNumber + "], Axis.Axis AS [" + My.Resources.frmSearchStrings.strAxis + "], Customers.Name AS [" + My.Resources.frmSearchStrings.strCustomerDevision + "], CalibrationSet.Date AS [" + My.Resources.frmSearchStrings.strLastCal + "] FROM Sensors INNER JOIN Sensortypes ON Sensors.SensortypeID = Sensortypes.No LEFT JOIN Customers ON Sensors.CustomerID = Customers.No INNER JOIN Axis ON Sensors.AxisID = Axis.No LEFT JOIN CalibrationSet ON Sensors.LastCalibrationSetID = CalibrationSet.No WHERE Sensors.Serialnumber LIKE @search"

                ' A filter is added only when an entry other than the "all" entry at index 0 is
                ' selected; the name is looked up to its No, and a name not found adds no filter.
                If cbxSensortypes.Items.Count > 0 Then
                    If cbxSensortypes.SelectedIndex > 0 Then
                        Using cmdGetID As New SqlCeCommand
                            With cmdGetID
                                .Connection = ceconn
                                .CommandText = "SELECT No FROM Sensortypes WHERE Name = @name"
                                .Parameters.AddWithValue("@name", cbxSensortypes.SelectedItem)
                                cers = .ExecuteResultSet(ResultSetOptions.Scrollable)
                                If cers.HasRows Then
                                    cers.ReadFirst()
                                    ' The appended ID comes from the Sensortypes table, not from
                                    ' user input.
                                    sqlstatement += " AND Sensors.SensortypeID = " & cers.Item("No")
                                End If
                                cers.Close()
                            End With
                        End Using
                    End If
                End If

                ' Same lookup for the customer filter, restricting sensors to that customer's No.
                If cbxCustomers.Items.Count > 0 Then
                    If cbxCustomers.SelectedIndex > 0 Then
                        Using cmdGetID As New SqlCeCommand
                            With cmdGetID
                                .Connection = ceconn
                                .CommandText = "SELECT No FROM Customers WHERE Name = @name"
                                .Parameters.AddWithValue("@name", cbxCustomers.SelectedItem)
                                cers = .ExecuteResultSet(ResultSetOptions.Scrollable)
                                If cers.HasRows Then
                                    cers.ReadFirst()
                                    sqlstatement += " AND Sensors.CustomerID = " & cers.Item("No")
                                End If
                                cers.Close()
                            End With
                        End Using
                    End If
                End If

                ' ORDER BY is appended last because it must follow the WHERE clause and any AND
                ' filters.
                sqlstatement += " ORDER BY Sensors.Serialnumber"
        End Select

        ' Every query shape built above contains @search, so the same parameter binding serves all
        ' three.
        Using cmdGetResults As New SqlCeCommand
            With cmdGetResults
                .Connection = ceconn
                .CommandText = sqlstatement
                .Parameters.AddWithValue("@search", searchstring)
                ' This result set is not closed here because the grid reads from it while bound.
                ' It is closed by the next search or in FormClosed.
                cers = .ExecuteResultSet(ResultSetOptions.Scrollable)

                ' Connect to DataBinding
                dgvSearchResult.DataSource = cers
            End With
        End Using

        ' Uses the grid's row count right after binding, e.g. three matches show the records word
        ' followed by ": 3".
        lblResult.Text = My.Resources.frmSearchStrings.strRecords & ": " & CStr(dgvSearchResult.RowCount)

        ' Füge Button zum Öffnen eines Treffers...
        Dim BtnColumn As DataGridViewButtonColumn = New DataGridViewButtonColumn()
        ' Added after binding, the button column comes after all query columns, so its ColumnIndex
        ' equals the query's column count, the value CellClick tests.
        BtnColumn.Name = My.Resources.frmSearchStrings.strRecord
        BtnColumn.Text = My.Resources.frmSearchStrings.strOpen
        BtnColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BtnColumn.UseColumnTextForButtonValue = True
        dgvSearchResult.Columns.Add(BtnColumn)
        ' DisplayIndex 0 shows the button first without changing its ColumnIndex.
        BtnColumn.DisplayIndex = 0

    End Sub

    ''' <summary>
    ''' Enter in the search box runs the same handler as the Search button.
    ''' </summary>
    Private Sub txtSearchString_KeyUp(sender As Object, e As KeyEventArgs) Handles txtSearchString.KeyUp
        If e.KeyCode = Keys.Enter Then
            btnSearch.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Tests e.ColumnIndex against the button column index of each query shape (9 customers, 7 or 6
    ''' sensor types, 6 sensors), looks up the row's No from Cells(0) in frmMain's binding source,
    ''' switches frmMain's tab and moves the source to that position.
    ''' </summary>
    Private Sub dgvSearchResult_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSearchResult.CellClick
        Try
            Select Case True
                Case rbCustomers.Checked
                    If e.ColumnIndex = 9 Then
                        ' A header click has RowIndex -1, so Rows(-1) throws and the Catch below
                        ' ignores it.
                        Dim Pos As Integer = frmMain.bsCustomers.Find("No", dgvSearchResult.Rows(e.RowIndex).Cells(0).Value)
                        frmMain.tcMain.SelectedTab = frmMain.tpCustomers
                        frmMain.bsCustomers.Position = Pos
                    End If
                Case rbSensortypes.Checked
                    If chbxPicture.Checked Then
                        If e.ColumnIndex = 7 Then
                            Dim Pos As Integer = frmMain.bsSensortypes.Find("No", dgvSearchResult.Rows(e.RowIndex).Cells(0).Value)
                            frmMain.tcMain.SelectedTab = frmMain.tpSensortypes
                            frmMain.bsSensortypes.Position = Pos
                        End If
                    Else
                        If e.ColumnIndex = 6 Then
                            Dim Pos As Integer = frmMain.bsSensortypes.Find("No", dgvSearchResult.Rows(e.RowIndex).Cells(0).Value)
                            frmMain.tcMain.SelectedTab = frmMain.tpSensortypes
                            frmMain.bsSensortypes.Position = Pos
                        End If
                    End If
                Case rbSensors.Checked
                    If e.ColumnIndex = 6 Then
                        Dim Pos As Integer = frmMain.bsSensors.Find("No", dgvSearchResult.Rows(e.RowIndex).Cells(0).Value)
                        frmMain.tcMain.SelectedTab = frmMain.tpSensors
                        frmMain.bsSensors.Position = Pos
                    End If
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Having a handler, even an empty one, stops the grid from showing its default error dialog
    ''' for values it cannot display.
    ''' </summary>
    Private Sub dgvSearchResult_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvSearchResult.DataError

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The grid is unbound before the result set it reads from is closed, then the connection is
    ''' released; any exception here is ignored so closing the form is not interrupted.
    ''' </summary>
    Private Sub frmSearch_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            dgvSearchResult.DataSource = Nothing
            dgvSearchResult.Columns.Clear()
            cers.Close()
            cers.Dispose()

            ceconn.Close()            
            ceconn.Dispose()
        Catch ex As Exception

        End Try
        
    End Sub

End Class
