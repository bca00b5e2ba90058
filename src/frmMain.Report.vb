' Builds a calibration report for the sensor named in the sensortype and serial-number text boxes.
' It either shows the report in a new tab of frmReport or exports and prints it. The click handler
' reads the sensortype, the matching sensor rows and their latest calibration sets from the SQL
' Server Compact database. It fills a fresh typed dataset with the sensor rows and turns
' application settings plus the values it read into report parameters. Single-axis and triaxial
' sensortypes take separate paths, yielding scalar or pipe-delimited reference values and
' different embedded report definitions, and every report built here gets its subreport data from
' LocalReport_SubreportProcessing.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Buttons"
    ''' <summary>
    ''' Serves both the open and print buttons. Database reads and parameter building run
    ''' identically for both, and only the final display-or-print step differs.
    ''' </summary>
    Private Sub btnOpenReport_Click(sender As Object, e As EventArgs) Handles btnOpenReport.Click, btnReportPrint.Click
        Me.Cursor = Cursors.WaitCursor
        Dim boolPrint As Boolean = False

        Dim buttonPressed As Button = CType(sender, Button)
        ' The buttons are matched by Name rather than by reference. Any sender whose Name equals
        ' btnReportPrint's takes the print path, and every other sender opens the viewer.
        If buttonPressed.Name = btnReportPrint.Name Then
            boolPrint = True
        Else
            ' The report window is shown before any database work, so it appears even if the
            ' sensor lookup finds nothing. The print path never shows it.
            frmReport.Show()
            frmReport.BringToFront()
        End If

        'Einstellungen
        Dim boolReportTriaxial As Boolean
        Dim bytLanguage As Byte
        ' The connection is opened inside the Using block below and closed and disposed explicitly
        ' after it, because the Using owns only the command.
        Dim conn As SqlCeConnection = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Dim resultset As SqlCeResultSet

        'Für Sensortypen Zeichen fehlerfrei auf 0 setzen
        Dim shortRefF1 As Int16 = 0
        ' Both reference frequencies stay 0 when the sensortype is not found or its columns are
        ' DBNull, and are then passed unchanged as prmRefF1 and prmRefF2.
        Dim shortRefF2 As Int16 = 0

        'Eigener DataSource
        Dim VC1xxCDBDataSet As VC1xxCDBDataSet = New VC1xxCDBDataSet

        ' strSensorsY ends up holding the serial number of the last sensor row read. It becomes
        ' the middle part of the report name.
        Dim strSensortypeName As String = ""
        Dim strSensorsY As String = ""

        'Variablen mit Default-Werten füllen
        boolReportTriaxial = False
        ' Keeps the current time unless a calibration set row is found, so a sensor without one
        ' gets today's date in the report name.
        Dim dtmCalibrationDate As Date = Now
        Dim dblSweepReference As Double = 0
        Dim dblFixedSweepReference As Double = 0
        ' In the triaxial path, strSensorsX, strSensorsZ and strSensorsNoCollection each gain one
        ' "|"-terminated entry per sensor row. Their Nth entries therefore belong to the same
        ' sensor.
        Dim strSensorsX As String = ""
        Dim strSensorsZ As String = ""
        Dim strSensorsNoCollection As String = ""

        'Datensätze
        Using command As SqlCeCommand = New SqlCeCommand
            command.Connection = conn
            conn.Open()

            'Für Sensortypen No fehlerfrei auf 0 setzen
            Dim shortSensortypeNo As Integer = 0

            'Sensortype
            command.CommandText = "SELECT * FROM Sensortypes WHERE Name = @Name"
            ' The sensortype is looked up by the exact text in the sensortype box, and only the
            ' first matching row is used.
            command.Parameters.AddWithValue("@Name", txtSensorsSensortype.Text)
            resultset = command.ExecuteResultSet(ResultSetOptions.Insensitive)
            ' If no sensortype matches, shortSensortypeNo stays 0 and the sensor query below
            ' filters on SensortypeID = 0. The triaxial flag also stays False, so the single-axis
            ' path runs.
            If resultset.HasRows Then
                resultset.ReadFirst()

                'Read Sensortype-Data
                shortSensortypeNo = resultset("No")
                strSensortypeName = resultset("Name")

                If Not (DBNull.Value.Equals(resultset("ReferenceFrequencyA"))) Then shortRefF1 = resultset("ReferenceFrequencyA")
                If Not (DBNull.Value.Equals(resultset("ReferenceFrequencyB"))) Then shortRefF2 = resultset("ReferenceFrequencyB")
                ' The Triaxial flag decides how sensor rows are read, which parameter set is built
                ' and which report resource is loaded.
                If Not (DBNull.Value.Equals(resultset("Triaxial"))) Then boolReportTriaxial = resultset("Triaxial")

            End If
            resultset.Close()

            'Für Sensors No zurücksetzen
            Dim shortLastCalibrationSetID As Integer = -1

            'Sensor
            command.Parameters.Clear()
            ' Every row with this sensortype and serial number is returned. The single-axis path
            ' uses only the first one, and the triaxial path uses each of them.
            command.CommandText = String.Concat("SELECT * FROM Sensors WHERE SensortypeID = ", shortSensortypeNo, " AND Serialnumber = @Serialnumber")
            command.Parameters.AddWithValue("@Serialnumber", txtSensorsSerialnumber.Text)
            resultset = command.ExecuteResultSet(ResultSetOptions.Insensitive)
            ' Clearing after execution leaves the command with no parameters for the later
            ' queries, which build their values directly into the SQL text.
            command.Parameters.Clear()
            If resultset.HasRows Then
                resultset.ReadFirst()

                ' Single-axis path: only the first matching sensor row is copied into the dataset,
                ' and scalar sweep references are read for it.
                If boolReportTriaxial = False Then
                    ' The row comes from the local dataset's Sensors table and is added only after
                    ' its columns are set. Columns that are DBNull in the database are left unset
                    ' on the row.
                    Dim newSensorRow As VC1xxCDBDataSet.SensorsRow = VC1xxCDBDataSet.Sensors.NewRow
                    newSensorRow.No = resultset("No")
                    strSensorsNoCollection += resultset("No") & "|"
                    If Not (DBNull.Value.Equals(resultset("SensortypeID"))) Then newSensorRow.SensortypeID = resultset("SensortypeID")
                    If Not (DBNull.Value.Equals(resultset("AxisID"))) Then newSensorRow.AxisID = resultset("AxisID")
                    If Not (DBNull.Value.Equals(resultset("Serialnumber"))) Then
                        newSensorRow.Serialnumber = resultset("Serialnumber")
                        strSensorsY = resultset("Serialnumber")
                    End If
                    If Not (DBNull.Value.Equals(resultset("LastCalibrationSetID"))) Then
                        newSensorRow.LastCalibrationSetID = resultset("LastCalibrationSetID")
                        shortLastCalibrationSetID = resultset("LastCalibrationSetID")
                    End If

                    VC1xxCDBDataSet.Sensors.Rows.Add(newSensorRow)

                    ' A value of -1 means the sensor row had no LastCalibrationSetID. In that case
                    ' the date and both references keep their defaults of now and 0.
                    If shortLastCalibrationSetID <> -1 Then
                        'Calibrationset zur Sensor Id
                        command.CommandText = "SELECT * FROM CalibrationSet WHERE No = " & shortLastCalibrationSetID

                        Dim resultsetCalibrationSet As SqlCeResultSet = command.ExecuteResultSet(ResultSetOptions.Insensitive)
                        If resultsetCalibrationSet.HasRows Then
                            resultsetCalibrationSet.ReadFirst()
                            ' The set's date goes into the report name. In the triaxial path the
                            ' last axis with a calibration set wins.
                            dtmCalibrationDate = CType(resultsetCalibrationSet("Date"), Date)
                        End If
                        resultsetCalibrationSet.Close()

                        'Sweep
                        command.CommandText = "SELECT * FROM Measurements WHERE CalibrationSetID = " & shortLastCalibrationSetID & " AND MeasuringTypeID = " & 2 & " ORDER BY Frequency"

                        ' ORDER BY Frequency means ReadFirst returns the lowest-frequency
                        ' measurement of MeasuringTypeID 2. That one value becomes the sweep
                        ' reference, or 0 when the set has no such rows.
                        resultsetCalibrationSet = command.ExecuteResultSet(ResultSetOptions.Insensitive)
                        If resultsetCalibrationSet.HasRows Then
                            resultsetCalibrationSet.ReadFirst()
                            dblSweepReference = resultsetCalibrationSet("Measurement")
                        Else
                            dblSweepReference = 0
                        End If
                        resultsetCalibrationSet.Close()

                        'FixedSweep
                        command.CommandText = "SELECT * FROM Measurements WHERE CalibrationSetID = " & shortLastCalibrationSetID & " AND MeasuringTypeID = " & 3 & " ORDER BY Frequency"

                        ' Same lookup for MeasuringTypeID 3, which gives the fixed-sweep
                        ' reference.
                        resultsetCalibrationSet = command.ExecuteResultSet(ResultSetOptions.Insensitive)
                        If resultsetCalibrationSet.HasRows Then
                            resultsetCalibrationSet.ReadFirst()
                            dblFixedSweepReference = resultsetCalibrationSet("Measurement")
                        Else
                            dblFixedSweepReference = 0
                        End If
                        resultsetCalibrationSet.Close()

                    End If
                Else
                    'Triaxial
                    Do
                        ' Triaxial path: the Do loop starts on the row already positioned by
                        ' ReadFirst and advances with Read, so each matching sensor row is
                        ' processed exactly once.
                        Dim newSensorRow As VC1xxCDBDataSet.SensorsRow = VC1xxCDBDataSet.Sensors.NewRow
                        ' Reset for every row so that a sensor without a calibration set does not
                        ' reuse the previous sensor's set ID.
                        shortLastCalibrationSetID = -1

                        newSensorRow.No = resultset("No")
                        strSensorsNoCollection += resultset("No") & "|"
                        If Not (DBNull.Value.Equals(resultset("SensortypeID"))) Then newSensorRow.SensortypeID = resultset("SensortypeID")
                        If Not (DBNull.Value.Equals(resultset("AxisID"))) Then newSensorRow.AxisID = resultset("AxisID")
                        If Not (DBNull.Value.Equals(resultset("Serialnumber"))) Then
                            newSensorRow.Serialnumber = resultset("Serialnumber")
                            strSensorsY = resultset("Serialnumber")
                        End If
                        If Not (DBNull.Value.Equals(resultset("LastCalibrationSetID"))) Then
                            newSensorRow.LastCalibrationSetID = resultset("LastCalibrationSetID")
                            shortLastCalibrationSetID = resultset("LastCalibrationSetID")
                        End If

                        VC1xxCDBDataSet.Sensors.Rows.Add(newSensorRow)

                        If shortLastCalibrationSetID <> -1 Then
                            'Sweep
                            command.CommandText = "SELECT * FROM Measurements WHERE CalibrationSetID = " & shortLastCalibrationSetID & " AND MeasuringTypeID = " & 2 & " ORDER BY Frequency"

                            Dim resultsetCalibrationSet As SqlCeResultSet = command.ExecuteResultSet(ResultSetOptions.Insensitive)
                            If resultsetCalibrationSet.HasRows Then
                                resultsetCalibrationSet.ReadFirst()
                                ' Appends this sensor's lowest-frequency type-2 value, converted
                                ' to text with the current culture by &. For example, sensors 11
                                ' and 12, where only 11 has a set whose first sweep value is 1.05,
                                ' give "11|12|" and "1.05|0|".
                                strSensorsX += resultsetCalibrationSet("Measurement") & "|"
                            Else
                                strSensorsX = strSensorsX & "0|"
                            End If
                            resultsetCalibrationSet.Close()

                            'FixedSweep
                            command.CommandText = "SELECT * FROM Measurements WHERE CalibrationSetID = " & shortLastCalibrationSetID & " AND MeasuringTypeID = " & 3 & " ORDER BY Frequency"

                            resultsetCalibrationSet = command.ExecuteResultSet(ResultSetOptions.Insensitive)
                            If resultsetCalibrationSet.HasRows Then
                                resultsetCalibrationSet.ReadFirst()
                                strSensorsZ += resultsetCalibrationSet("Measurement") & "|"
                            Else
                                strSensorsZ = strSensorsZ & "0|"
                            End If
                            resultsetCalibrationSet.Close()

                            'Calibrationset zur Sensor Id
                            command.CommandText = "SELECT * FROM CalibrationSet WHERE No = " & shortLastCalibrationSetID

                            resultsetCalibrationSet = command.ExecuteResultSet(ResultSetOptions.Insensitive)
                            If resultsetCalibrationSet.HasRows Then
                                resultsetCalibrationSet.ReadFirst()
                                dtmCalibrationDate = CType(resultsetCalibrationSet("Date"), Date)
                            End If
                            resultsetCalibrationSet.Close()

                        Else
                            ' A sensor without a calibration set still contributes "0|" to both
                            ' strings, which keeps their positions aligned with
                            ' strSensorsNoCollection.
                            strSensorsX = strSensorsX & "0|"
                            strSensorsZ = strSensorsZ & "0|"
                        End If

                    Loop While resultset.Read
                End If
            End If
            ' Closes the sensor result set on both paths, including when it had no rows.
            resultset.Close()

        End Using
        conn.Close()
        conn.Dispose()

        'BindingSource setzen
        Dim bindingSourceSensors As BindingSource = New BindingSource
        ' The binding source exposes only the rows added above, because this dataset instance is
        ' created locally and never filled from the database.
        bindingSourceSensors.DataSource = VC1xxCDBDataSet
        bindingSourceSensors.DataMember = "Sensors"

        'ReportDataSource holen
        Dim reportDataSourceSensors As ReportDataSource = New ReportDataSource("Sensors")
        ' The name "Sensors" given to the ReportDataSource must match the dataset name in the
        ' report definition for these rows to bind.
        reportDataSourceSensors.Value = bindingSourceSensors

        'Var. Parameter des Reports
        Dim strReportName As String = String.Concat(strSensortypeName, " #", strSensorsY, " (", Format(dtmCalibrationDate, "dd.MM.yyyy"), ")")

        Dim shortSweepAxis As Integer = My.Settings.SweepAxis
        Dim shortFixedSweepAxis As Integer = My.Settings.FixedSweepAxis
        ' The language setting is used only to select the embedded report resource through
        ' GetReportResource.
        bytLanguage = My.Settings.Language
        Dim strReportResource As String = ""
        Dim ReportParameterCollection As ReportParameter()

        'Parameter abhängig von Triaxial erstellen
        If boolReportTriaxial = False Then
            ' The fourth argument is False here and True in the triaxial branch. The two paths
            ' therefore load different report definitions for the same language and header
            ' setting.
            strReportResource = frmSelection.GetReportResource(bytLanguage, My.Settings.Header, True, False)
            ' Most display flags are passed as the negation of their setting, while company data,
            ' prmBarcode and prmUser are passed as stored. This set carries numeric sweep
            ' references and has no prmSensors.
            ReportParameterCollection = New ReportParameter() _
                {New ReportParameter("prmHeaderFooter", Not My.Settings.Header), _
                 New ReportParameter("prmBildpfad", String.Concat("file://", My.Settings.CompanyLogo)), _
                 New ReportParameter("prmFirma", My.Settings.Company), _
                 New ReportParameter("prmFirmaOrt", My.Settings.CompanyTown), _
                 New ReportParameter("prmFirmaStrasse", My.Settings.CompanyStreet), _
                 New ReportParameter("prmFirmaPLZ", My.Settings.CompanyZip), _
                 New ReportParameter("prmFirmaTelefon", My.Settings.CompanyTel), _
                 New ReportParameter("prmFirmaFax", My.Settings.CompanyFax), _
                 New ReportParameter("prmFirmaInternet", My.Settings.CompanyWeb), _
                 New ReportParameter("prmFirmaMail", My.Settings.CompanyEmail), _
                 New ReportParameter("prmSensortype", Not My.Settings.Sensortype), _
                 New ReportParameter("prmMeasurementDescription", Not My.Settings.MeasurementDescription), _
                 New ReportParameter("prmSingleMeasurement", Not My.Settings.SingleMeasurement), _
                 New ReportParameter("prmRefF1", shortRefF1), _
                 New ReportParameter("prmRefF2", shortRefF2), _
                 New ReportParameter("prmSweep", Not My.Settings.Sweep), _
                 New ReportParameter("prmSweepChart", Not My.Settings.SweepChart), _
                 New ReportParameter("prmSweepTable", Not My.Settings.SweepTable), _
                 New ReportParameter("prmSweepReference", dblSweepReference), _
                 New ReportParameter("prmSweepAxis", CStr(shortSweepAxis)), _
                 New ReportParameter("prmFixedSweep", Not My.Settings.FixedSweep), _
                 New ReportParameter("prmFixedSweepChart", Not My.Settings.FixedSweepChart), _
                 New ReportParameter("prmFixedSweepTable", Not My.Settings.FixedSweepTable), _
                 New ReportParameter("prmFixedSweepReference", dblFixedSweepReference), _
                 New ReportParameter("prmFixedSweepAxis", CStr(shortFixedSweepAxis)), _
                 New ReportParameter("prmBarcode", My.Settings.Barcodes), _
                 New ReportParameter("prmUser", intUserNo)}
        Else
            strReportResource = frmSelection.GetReportResource(bytLanguage, My.Settings.Header, True, True)
            ' Same as the single-axis set, except that both reference parameters carry the
            ' pipe-delimited per-sensor strings. prmSensors adds the sensor numbers in the same
            ' order.
            ReportParameterCollection = New ReportParameter() _
                {New ReportParameter("prmHeaderFooter", Not My.Settings.Header), _
                 New ReportParameter("prmBildpfad", String.Concat("file://", My.Settings.CompanyLogo)), _
                 New ReportParameter("prmFirma", My.Settings.Company), _
                 New ReportParameter("prmFirmaOrt", My.Settings.CompanyTown), _
                 New ReportParameter("prmFirmaStrasse", My.Settings.CompanyStreet), _
                 New ReportParameter("prmFirmaPLZ", My.Settings.CompanyZip), _
                 New ReportParameter("prmFirmaTelefon", My.Settings.CompanyTel), _
                 New ReportParameter("prmFirmaFax", My.Settings.CompanyFax), _
                 New ReportParameter("prmFirmaInternet", My.Settings.CompanyWeb), _
                 New ReportParameter("prmFirmaMail", My.Settings.CompanyEmail), _
                 New ReportParameter("prmSensortype", Not My.Settings.Sensortype), _
                 New ReportParameter("prmMeasurementDescription", Not My.Settings.MeasurementDescription), _
                 New ReportParameter("prmSingleMeasurement", Not My.Settings.SingleMeasurement), _
                 New ReportParameter("prmRefF1", shortRefF1), _
                 New ReportParameter("prmRefF2", shortRefF2), _
                 New ReportParameter("prmSweep", Not My.Settings.Sweep), _
                 New ReportParameter("prmSweepChart", Not My.Settings.SweepChart), _
                 New ReportParameter("prmSweepTable", Not My.Settings.SweepTable), _
                 New ReportParameter("prmSweepReference", strSensorsX), _
                 New ReportParameter("prmSweepAxis", CStr(shortSweepAxis)), _
                 New ReportParameter("prmFixedSweep", Not My.Settings.FixedSweep), _
                 New ReportParameter("prmFixedSweepChart", Not My.Settings.FixedSweepChart), _
                 New ReportParameter("prmFixedSweepTable", Not My.Settings.FixedSweepTable), _
                 New ReportParameter("prmFixedSweepReference", strSensorsZ), _
                 New ReportParameter("prmFixedSweepAxis", CStr(shortFixedSweepAxis)), _
                 New ReportParameter("prmBarcode", My.Settings.Barcodes), _
                 New ReportParameter("prmSensors", strSensorsNoCollection), _
                 New ReportParameter("prmUser", intUserNo)}
        End If

        If boolPrint = False Then
            'Create a new Tab for the new report
            Dim tabNewReport As TabPage = New TabPage(strReportName & "   x")
            ' The tab caption is the report name followed by "   x". The name is the sensortype
            ' name, " #", the last serial read and the calibration date as dd.MM.yyyy in
            ' parentheses, e.g. "T3 #407 (" + date + ")".
            frmReport.tcReport.TabPages.Add(tabNewReport)

            Dim newReportViewer As ReportViewer = New ReportViewer
            tabNewReport.Controls.Add(newReportViewer)
            newReportViewer.Dock = DockStyle.Fill

            'Subreports verlinken
            AddHandler newReportViewer.LocalReport.SubreportProcessing, AddressOf LocalReport_SubreportProcessing

            'Switch to the selected report
            frmReport.tcReport.SelectedTab = tabNewReport

            'Create the Report
            newReportViewer.LocalReport.DataSources.Add(reportDataSourceSensors)

            newReportViewer.LocalReport.ReportEmbeddedResource = strReportResource
            newReportViewer.LocalReport.DisplayName = strReportName
            newReportViewer.LocalReport.EnableExternalImages = True 'für Logo
            newReportViewer.Text = My.Resources.frmSelectionStrings.strCalibrationDataList_DE

            newReportViewer.LocalReport.SetParameters(ReportParameterCollection)
            ' RefreshReport renders the report. During rendering, subreports request their data
            ' through the handler attached above.
            newReportViewer.RefreshReport()
        Else
            ' Print path: nothing is built unless the dialog returns OK. Cancelling only leads to
            ' the cursor reset at the end.
            Dim myPrintDialog As PrintDialog = New PrintDialog
            Dim PrintDialogResult As Windows.Forms.DialogResult

            'set the PrintDialogResult to the return value from the ShowDialog method.
            PrintDialogResult = myPrintDialog.ShowDialog()
            If PrintDialogResult = Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor

                ' A LocalReport without a viewer is configured like the viewer path and passed to
                ' frmSelection.Export. frmSelection.Print is then called with only the chosen
                ' printer name, not the report.
                Dim newReport As LocalReport = New LocalReport
                'Create the Report
                AddHandler newReport.SubreportProcessing, AddressOf LocalReport_SubreportProcessing
                newReport.DisplayName = strReportName
                newReport.ReportEmbeddedResource = strReportResource
                newReport.DataSources.Add(reportDataSourceSensors)
                newReport.EnableExternalImages = True
                newReport.SetParameters(ReportParameterCollection)

                'PDF
                frmSelection.Export(newReport)

                'Ausdruck
                frmSelection.Print(myPrintDialog.PrinterSettings.PrinterName)
            End If
        End If
        ' Restores the normal cursor on both the viewer and print paths once the work is done.
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "subreport"

    ''' <summary>
    ''' Subreport handler attached to every report built in this file. For each data source name a
    ''' subreport asks for, it adds one of the form's shared report data sources to the event
    ''' arguments.
    ''' </summary>
    Friend Sub LocalReport_SubreportProcessing(
          ByVal sender As Object,
          ByVal e As SubreportProcessingEventArgs)
        Dim i As Integer = 0

        For i = 0 To e.DataSourceNames.Count - 1
            ' Select Case True takes the first Case whose substring test matches, so the order of
            ' the cases matters. A name containing both "Measurements" and "CalibrationSet" gets
            ' rdsMeasurements, and a name matching none of the six adds nothing.
            Select Case True
                Case e.DataSourceNames.Item(i).Contains("Sensortypes")
                    e.DataSources.Add(rdsSensortypes)
                    ' DoEvents lets the window process pending messages after each data source is
                    ' added while the report renders.
                    Application.DoEvents()
                Case e.DataSourceNames.Item(i).Contains("Measurements")
                    e.DataSources.Add(rdsMeasurements)
                    Application.DoEvents()
                Case e.DataSourceNames.Item(i).Contains("Mountings")
                    e.DataSources.Add(rdsMountings)
                    Application.DoEvents()
                Case e.DataSourceNames.Item(i).Contains("CalibrationSet")
                    e.DataSources.Add(rdsCalibrationSet)
                    Application.DoEvents()
                Case e.DataSourceNames.Item(i).Contains("Devices")
                    e.DataSources.Add(rdsDevices)
                    Application.DoEvents()
                Case e.DataSourceNames.Item(i).Contains("Users")
                    e.DataSources.Add(rdsUsers)
                    Application.DoEvents()
            End Select
        Next
    End Sub
#End Region

End Class
