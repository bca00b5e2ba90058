Imports System.Windows.Forms
Imports System.Data.SqlServerCe
Imports Xunit
Imports VC1xxCDB

''' <summary>The Sensors tab and the reports of frmSelection, on the demo record of a fresh database.</summary>
Public Class SensorReportTests
    Implements IDisposable

    ''' <summary>
    ''' The main window for one test. xUnit creates a new instance for each test, with a fresh
    ''' database and demo record, and calls Dispose after the test.
    ''' </summary>
    Private ReadOnly f As frmMain

    ''' <summary>Starts the program, creates the demo record and opens the Sensors tab.</summary>
    Public Sub New()
        f = MainWindow.StartFresh()
        f.tsmiCreateDemo.PerformClick()
        f.tcMain.SelectedTab = f.tpSensors
        ' Pumping lets the Sensors tab load its data before the test asserts on it.
        MainWindow.Pump(300)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes the report forms if the test opened them. Clearing the default instances makes
        ' the next test's access create new forms instead of reaching closed ones.
        If Forms.frmSelection IsNot Nothing Then Forms.frmSelection.Close()
        If Forms.frmReport IsNot Nothing Then Forms.frmReport.Close()
        Forms.frmSelection = Nothing
        Forms.frmReport = Nothing
        MainWindow.Close(f)
    End Sub

    Private Shared Function Forms() As VC1xxCDB.My.MyProject.MyForms
        Return VC1xxCDB.My.MyProject.Forms
    End Function

    Private Shared Function Settings() As VC1xxCDB.My.MySettings
        Return VC1xxCDB.My.MySettings.Default
    End Function

    ''' <summary>Runs SQL on the program's database; the first value of the result.</summary>
    Private Shared Function Sql(text As String) As Object
        ' A new connection for each call. It returns the first column of the first row, or Nothing
        ' when the statement returns no rows.
        Using cn As New SqlCeConnection(Settings.VC1xxCDBConnectionString), cmd As New SqlCeCommand(text, cn)
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Sub SelectSensor(no As Integer)
        ' Find locates the row by its No column and Position moves the binding source there. The
        ' pump then lets the bound detail fields refresh.
        f.bsSensors.Position = f.bsSensors.Find("No", no)
        MainWindow.Pump(100)
    End Sub

    Private Shared Function Num(text As String) As Long
        ' Used for counts and ids; a NULL result cannot be converted and would throw.
        Return CLng(Sql(text))
    End Function

    Private Shared Function No(bs As BindingSource) As Integer
        ' The No column of the binding source's current row; this needs a current row.
        Return CType(bs.Current, Data.DataRowView)("No")
    End Function

    Private Shared Function ViewerText(tab As TabPage) As String
        ' The tab's first control is the report viewer, and the text of the viewer's first child
        ' is where the tests find the report file name, parameters and row counts.
        Return tab.Controls(0).Controls(0).Text
    End Function

    <Fact>
    Public Sub EnteringTheTabShowsTheSensorsAndItsLastCalibrationColouredByTheLimits()
        ' The demo record holds six sensors.
        Assert.Equal(6, f.bsSensors.Count)
        SelectSensor(1)
        Assert.Equal("KS76C.100", f.txtSensorsSensortype.Text)
        ' 12.30 V lies inside 12 V ± 10 %, which is 10.8 to 13.2, so the field is green.
        Assert.Equal("12.30 V", f.txtSensorsLastOP.Text)
        Assert.Equal(Drawing.Color.LightGreen, f.txtSensorsLastOP.BackColor)
        ' Operating point 12 V ± 10 %: 13.20 V is on the edge and still inside, 13.21 V is outside.
        Sql("UPDATE Measurements SET Measurement = 13.2 WHERE SensorID = 1 AND MeasuringTypeID = 0")
        ' UpdateReferenceData reloads the last operating point after the direct SQL change.
        f.UpdateReferenceData()
        Assert.Equal(Drawing.Color.LightGreen, f.txtSensorsLastOP.BackColor)
        Sql("UPDATE Measurements SET Measurement = 13.21 WHERE SensorID = 1 AND MeasuringTypeID = 0")
        f.UpdateReferenceData()
        Assert.Equal(Drawing.Color.OrangeRed, f.txtSensorsLastOP.BackColor)
        ' Sensor 6 has no operating-point measurement, so it shows a dash in the default colour.
        SelectSensor(6)
        Assert.Equal("-", f.txtSensorsLastOP.Text)
        Assert.Equal(Control.DefaultBackColor, f.txtSensorsLastOP.BackColor)
    End Sub

    <Fact>
    Public Sub TheFilterNarrowsTheGridByTypeSerialAndCustomerAndUncheckingShowsAllAgain()
        ' Sensor 5 loses its customer and sensor 3 gets a serial containing an apostrophe. The
        ' Fill loads both changes into the grid.
        Sql("UPDATE Sensors SET CustomerID = NULL WHERE No = 5")
        Sql("UPDATE Sensors SET Serialnumber = '12''034' WHERE No = 3")
        f.taSensors.Fill(f.VC1xxCDBDataSet.Sensors)
        ' The last row is selected, beyond the rows the filter leaves.
        SelectSensor(6)
        f.chbxSensorsFilter.Checked = True
        f.cbxSensors_SensortypeSelector.SelectedItem = "KS943B.100"
        ' Three sensors are of that type.
        Assert.Equal(3, f.bsSensors.Count)
        Assert.Equal(2, f.cbxSensors_SerialnumberSelector.Items.Count)
        f.cbxSensors_CustomerSelector.SelectedItem = "Example Dynamics Lab"
        ' Sensor 5, now without a customer, drops out, leaving 2 of the 3.
        Assert.Equal(2, f.bsSensors.Count)
        f.cbxSensors_SensortypeSelector.SelectedIndex = 0
        f.cbxSensors_SerialnumberSelector.SelectedItem = "12031"
        Assert.Equal(1, f.bsSensors.Count)
        ' The serial with the apostrophe still matches its row, so the quote does not break the
        ' filter.
        f.cbxSensors_SerialnumberSelector.SelectedItem = "12'034"
        Assert.Equal(1, f.bsSensors.Count)
        f.chbxSensorsFilter.Checked = False
        ' Unchecking the filter brings back all six.
        Assert.Equal(6, f.bsSensors.Count)
    End Sub

    ''' <summary>
    ''' Depth-first search comparing each node's Tag as a string. It returns the first match, or
    ''' Nothing when no node in the subtree matches.
    ''' </summary>
    Private Shared Function Node(nodes As TreeNodeCollection, tag As String) As TreeNode
        For Each n As TreeNode In nodes
            If CStr(n.Tag) = tag Then Return n
            Dim found As TreeNode = Node(n.Nodes, tag)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub TreeNodesOfAxesAndOfSensorsWithoutTypeOpenTheSensor()
        ' Sensor 3 loses its type and the tree is rebuilt, so it appears among the sensors without
        ' a type.
        Sql("UPDATE Sensors SET SensortypeID = NULL WHERE No = 3")
        f.FillTreeView()
        ' Starting on another tab shows that selecting a sensor node switches back to the Sensors
        ' tab.
        f.tcMain.SelectedTab = f.tpCustomers
        f.tvMain.SelectedNode = Node(f.tvMain.Nodes, "3-5")
        Assert.Same(f.tpSensors, f.tcMain.SelectedTab)
        Assert.Equal(5, No(f.bsSensors))
        Dim unassigned As TreeNode = Node(f.tvMain.Nodes, "3-3")
        f.tvMain.SelectedNode = unassigned
        Assert.Equal(3, No(f.bsSensors))
    End Sub

    <Fact>
    Public Sub TheGridsTypeAndCustomerCellsOpenTheirTabsAtTheRecord()
        SelectSensor(4)
        ' The grid row is taken from the binding source's position, so grid rows must follow its
        ' order.
        Dim row As Integer = f.bsSensors.Position
        ' Column 1 is the type cell; the click opens the Sensortypes tab at type 3. Column 5, used
        ' next, opens the customer.
        CallPrivate(f, "dgvSensors_CellContentClick", f.dgvSensors, New DataGridViewCellEventArgs(1, row))
        Assert.Same(f.tpSensortypes, f.tcMain.SelectedTab)
        Assert.Equal(3, No(f.bsSensortypes))
        f.tcMain.SelectedTab = f.tpSensors
        CallPrivate(f, "dgvSensors_CellContentClick", f.dgvSensors, New DataGridViewCellEventArgs(5, row))
        Assert.Same(f.tpCustomers, f.tcMain.SelectedTab)
        Assert.Equal(1, No(f.bsCustomers))
    End Sub

    <Fact>
    Public Sub SavingAndLeavingStoreTheEditsAndDropResponsesWithoutMeasurements()
        SelectSensor(2)
        ' The box gets focus before the edit, as it would when a user types.
        f.CommentTextBox.Focus()
        f.CommentTextBox.Text = "checked"
        f.tsbtnSensorsSpeichern.PerformClick()
        Assert.Equal("checked", Sql("SELECT Comment FROM Sensors WHERE No = 2"))
        ' A frequency response with no measurements, which leaving the tab is expected to remove.
        Sql("INSERT INTO FrequencyResponses (Date, SensorID, SensortypeID, Comment) VALUES ('2014-01-01', 2, 1, 'aborted')")
        f.tcMain.SelectedTab = f.tpCustomers
        MainWindow.Pump(200)
        Assert.Equal(0L, Num("SELECT COUNT(*) FROM FrequencyResponses WHERE Comment = 'aborted'"))
        ' The demo's eight responses that do have measurements remain.
        Assert.Equal(8L, Num("SELECT COUNT(*) FROM FrequencyResponses"))
    End Sub

    <Fact>
    Public Sub DeletingAsksAndNoKeepsTheSensorWhileYesRemovesItWithItsData()
        SelectSensor(3)
        ' Answering No keeps the sensor, so the count stays at six.
        Using driver As New DialogDriver(DialogDriver.Click("No"))
            f.tsbtnSensorsDelete.PerformClick()
        End Using
        Assert.Equal(6L, Num("SELECT COUNT(*) FROM Sensors"))
        ' Sensor 3 is selected again before the second attempt.
        SelectSensor(3)
        Using driver As New DialogDriver(DialogDriver.Click("Yes"))
            f.tsbtnSensorsDelete.PerformClick()
            Assert.Equal(VC1xxCDB.My.Resources.frmMainStrings.strDeleteSensor, driver.Shown(0))
        End Using
        Assert.Equal(0L, Num("SELECT COUNT(*) FROM Sensors WHERE No = 3"))
        ' Deleting the sensor also removes its measurements.
        Assert.Equal(0L, Num("SELECT COUNT(*) FROM Measurements WHERE SensorID = 3"))
    End Sub

    <Fact>
    Public Sub TheDetailCombosChangeCustomerAndTemplateOnlyAfterTheUsersChoice()
        ' A second customer and two templates give the combos something to change to, once the
        ' tables are refilled.
        Sql("INSERT INTO Customers (Name) VALUES ('Second Lab')")
        Sql("INSERT INTO Templates (Description) VALUES ('Full sweep')")
        Sql("INSERT INTO Templates (Description) VALUES ('Quick check')")
        f.taCustomers.Fill(f.VC1xxCDBDataSet.Customers)
        f.taTemplates.Fill(f.VC1xxCDBDataSet.Templates)
        SelectSensor(1)
        ' A selection made by code alone is not saved.
        f.cbxSensors_Customer.SelectedIndex = f.cbxSensors_Customer.FindStringExact("Second Lab")
        Assert.Equal(1L, Num("SELECT CustomerID FROM Sensors WHERE No = 1"))
        ' Set back to the stored customer, still by code, before the choices that count as the
        ' user's.
        f.cbxSensors_Customer.SelectedIndex = f.cbxSensors_Customer.FindStringExact("Example Dynamics Lab")
        f.cbxSensors_Templates.Focus()
        ' Focus plus the private MouseUp handler act as a user opening the combo, so the next
        ' selection is saved.
        CallPrivate(f, "cbxSensors_Templates_MouseUp", f.cbxSensors_Templates, Nothing)
        f.cbxSensors_Templates.SelectedIndex = f.cbxSensors_Templates.FindStringExact("Quick check")
        ' Choosing a template enables the template measurement button.
        Assert.True(f.btnSensorsTemplateMeasurement.Enabled)
        Assert.Equal(2L, Num("SELECT TemplateID FROM Sensors WHERE No = 1"))
        f.cbxSensors_Customer.Focus()
        CallPrivate(f, "cbxSensors_Customer_MouseUp", f.cbxSensors_Customer, Nothing)
        f.cbxSensors_Customer.SelectedIndex = f.cbxSensors_Customer.FindStringExact("Second Lab")
        ' Through the same user path the customer change is saved.
        Assert.Equal(2L, Num("SELECT CustomerID FROM Sensors WHERE No = 1"))
    End Sub

    <Fact>
    Public Sub TheTrendChartPlotsTheOperatingPointAndReferencesOverTheirDates()
        SelectSensor(1)
        f.tcSensors.SelectedTab = f.tpSensorsTrendChart
        ' Series 0 holds the operating points; their X values are OLE Automation dates, read back
        ' with Date.FromOADate.
        Dim op = f.msccSensorsTrend.Series(0).Points
        Assert.Equal(2, op.Count)
        Assert.Equal(New Date(2012, 6, 3, 10, 15, 0), Date.FromOADate(op(0).XValue))
        ' Compared to three decimal places.
        Assert.Equal(12.3, op(1).YValues(0), 3)
        Assert.Equal(2, f.msccSensorsTrend.Series(2).Points.Count)
    End Sub

    <Fact>
    Public Sub TheFrequencyResponseChartShowsTheResponseTheReferenceAndTheToleranceZone()
        ' Gives type 1 a reference frequency response, so that the reference and tolerance series
        ' have data to draw.
        Sql("UPDATE Sensortypes SET RefernceFRID = 2 WHERE No = 1")
        SelectSensor(1)
        f.tsmiReferenceFrequencyResponse.Checked = True
        f.tsmiFrequencyRange.Checked = True
        f.tcSensors.SelectedTab = f.tpSensorsFrequencyResponse
        ' The reference and tolerance series have 22 points each, and the measured response is not
        ' empty.
        Assert.Equal(22, f.msccSensorsResponse.Series(2).Points.Count)
        Assert.Equal(22, f.msccSensorsResponse.Series(1).Points.Count)
        Assert.NotEqual(0, f.msccSensorsResponse.Series(0).Points.Count)
    End Sub

    <Fact>
    Public Sub AllMeasurementsAreFilteredByTypeAndWholeDaysAndTheStartNeverPassesTheEnd()
        SelectSensor(1)
        f.tcSensors.SelectedTab = f.tpSensorsAllMeasurements
        ' The start is set after the end on the same day.
        f.dtpStart.Value = New Date(2013, 1, 31, 12, 0, 0)
        f.dtpEnd.Value = New Date(2013, 1, 31, 8, 0, 0)
        f.cbxSensorsMeasuringType.SelectedIndex = 1
        ' The end day counts whole, so the bias measured at 09:10 on it is in.
        Assert.Equal(1, f.bsSensors_Measurements.Count)
        ' The start is pulled back to the end's day.
        Assert.Equal(New Date(2013, 1, 31).Date, f.dtpStart.Value.Date)
        ' A start after the end is set equal to the end.
        f.dtpStart.Value = New Date(2013, 2, 1)
        Assert.Equal(f.dtpEnd.Value, f.dtpStart.Value)
        f.dtpStart.Value = New Date(2012, 1, 1)
        f.cbxSensorsMeasuringType.SelectedIndex = 3
        ' A start far back and measuring type index 3 take in the sensor's 44 measurements of that
        ' type.
        Assert.Equal(44, f.bsSensors_Measurements.Count)
    End Sub

    <Fact>
    Public Sub TheGridMenuListsCustomersWithNoneAndSetsCustomerAndSensortype()
        Sql("UPDATE Sensors SET SensortypeID = NULL WHERE No = 3")
        f.taSensors.Fill(f.VC1xxCDBDataSet.Sensors)
        SelectSensor(3)
        ' The grid row is selected, as the menu works on the selected rows.
        f.dgvSensors.Rows(f.bsSensors.Position).Selected = True
        ' The private Opening handler is called directly to fill the menu's lists and set its
        ' items.
        CallPrivate(f, "cmsSensors_Opening", f.cmsSensors, New System.ComponentModel.CancelEventArgs())
        ' The first customer entry, "-", stands for no customer.
        Assert.Equal("-", f.tscbxSensorsNewCustomer.Items(0).ToString())
        ' Changing the type is offered while the sensor has none.
        Assert.True(f.tsmiSensorsChangeSensortype.Enabled)
        ' Index 3 is expected to assign type 4.
        f.tscbxSensorsNewSensortype.SelectedIndex = 3
        Assert.Equal(4L, Num("SELECT SensortypeID FROM Sensors WHERE No = 3"))
        ' The changed sensor stays selected.
        Assert.Equal(3, CInt(DirectCast(f.bsSensors.Current, DataRowView)("No")))
        SelectSensor(3)
        f.dgvSensors.Rows(f.bsSensors.Position).Selected = True
        CallPrivate(f, "cmsSensors_Opening", f.cmsSensors, New System.ComponentModel.CancelEventArgs())
        ' Now that the sensor has a type, changing it is disabled.
        Assert.False(f.tsmiSensorsChangeSensortype.Enabled)
        ' Choosing "-" clears the customer to NULL.
        f.tscbxSensorsNewCustomer.SelectedIndex = 0
        Assert.IsType(Of DBNull)(Sql("SELECT CustomerID FROM Sensors WHERE No = 3"))
    End Sub

    <Fact>
    Public Sub TheCertificateButtonsShowTheSensorsReportAndPrintItsPages()
        SelectSensor(1)
        ' Opens frmReport with the selected sensor's certificate.
        f.btnOpenReport.PerformClick()
        Dim tab As TabPage = Forms.frmReport.tcReport.SelectedTab
        Assert.StartsWith("KS76C.100 #12025 (31.01.2013)", tab.Text)
        Dim text As String = ViewerText(tab)
        Assert.Contains("CalibrationDataSheetUNI_ENG.rdlc", text)
        Assert.Contains("prmRefF1 = 80", text)
        Assert.Contains("Sensors (1 rows):", text)
        ' The tab closes by its "x", the right end of its caption.
        Dim tabs As TabControl = Forms.frmReport.tcReport
        Dim r As Drawing.Rectangle = tabs.GetTabRect(0)
        ' A mouse-up 2 px inside the tab's right edge and 5 px below its top lands on the
        ' caption's "x" and closes the tab.
        CallPrivate(Forms.frmReport, "tcReport_MouseUp", tabs, New MouseEventArgs(MouseButtons.Left, 1, r.Right - 2, r.Top + 5, 0))
        Assert.Equal(0, tabs.TabCount)
        ' OK where a printer is set up, else Cancel.
        Dim printer As Boolean = New Drawing.Printing.PrinterSettings().IsValid
        Using driver As New DialogDriver(DialogDriver.Click(If(printer, "OK", "Cancel")))
            f.btnReportPrint.PerformClick()
        End Using
        ' Rendered pages exist only when printing actually ran.
        If printer Then Assert.NotEqual(0, Pages())
        ' After the dialog the certificate is the sensor's again.
        f.btnOpenReport.PerformClick()
        Assert.StartsWith("KS76C.100 #12025", Forms.frmReport.tcReport.SelectedTab.Text)
    End Sub

    ''' <summary>The pages that frmSelection.Export rendered last, loaded as the printing code loads them.</summary>
    Private Shared Function Pages() As Integer
        ' Reads frmSelection's private stream list through reflection.
        Dim streams As IList(Of IO.Stream) = GetType(frmSelection).GetField("m_streams", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Forms.frmSelection)
        ' Seek returns the new position, so each stream is rewound to 0 before being loaded as a
        ' metafile. Only streams with a positive width are counted.
        Return streams.Where(Function(st) st.Seek(0, IO.SeekOrigin.Begin) = 0 AndAlso New Drawing.Imaging.Metafile(st).Width > 0).Count()
    End Function

    <Fact>
    Public Sub ReportsOpensSingleTriaxialAndListProtocolsAndExportsTheirPages()
        ' The Reports menu opens frmSelection; its open button shows protocols in frmReport.
        f.tsmiReports.PerformClick()
        Dim sel As frmSelection = Forms.frmSelection
        Dim report As frmReport = Forms.frmReport
        sel.lbSensortypes.SelectedItem = "KS76C.100"
        sel.lbSensors.SelectedItem = "12025"
        sel.btnOpen.PerformClick()
        Assert.Contains("CalibrationDataSheetUNI_ENG.rdlc", ViewerText(report.tcReport.SelectedTab))
        ' The triaxial type with the dB sweep display gives the triaxial sheet for its three
        ' sensors.
        sel.lbSensortypes.SelectedItem = "KS943B.100"
        sel.rbSweepDB.Checked = True
        sel.btnOpen.PerformClick()
        Dim triax As String = ViewerText(report.tcReport.SelectedTab)
        Assert.Contains("CalibrationDataSheetTRIAX_ENG.rdlc", triax)
        Assert.Contains("prmSensors = 4|5|6|", triax)
        Assert.Contains("prmSweepAxis = 2", triax)
        sel.rbListProtocol.Checked = True
        sel.btnOpen.PerformClick()
        Dim list As TabPage = report.tcReport.SelectedTab
        Assert.Contains("CalibrationDataList_ENG.rdlc", ViewerText(list))
        Assert.Contains("Sensors (3 rows):", ViewerText(list))
        ' Export renders the list report into the streams that Pages then counts.
        sel.Export(CType(list.Controls(0), Microsoft.Reporting.WinForms.ReportViewer).LocalReport)
        Assert.NotEqual(0, Pages())
        Dim printer As Boolean = New Drawing.Printing.PrinterSettings().IsValid
        Using driver As New DialogDriver(DialogDriver.Click(If(printer, "OK", "Cancel")))
            sel.btnPrint.PerformClick()
            ' The print button brings up exactly one dialog.
            Assert.Single(driver.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub WithoutALanguageOpeningAProtocolFails()
        f.tsmiReports.PerformClick()
        Dim sel As frmSelection = Forms.frmSelection
        ' With no language selected, the open click is expected to throw OverflowException, which
        ' PerformClick passes to the caller.
        sel.cbxLanguage.SelectedIndex = -1
        Assert.Throws(Of OverflowException)(Sub() sel.btnOpen.PerformClick())
    End Sub

    <Fact>
    Public Sub CloseKeepsTheLastChoicesForTheNextOpening()
        ' Enabled inside Try and restored in Finally, so later tests open the selection with
        ' defaults.
        Settings.StartSelectionWithLastSettings = True
        Try
            f.tsmiReports.PerformClick()
            Dim sel As frmSelection = Forms.frmSelection
            sel.rbSweepPercent.Checked = True
            sel.cbxLanguage.SelectedIndex = 0
            sel.rbListProtocol.Checked = True
            ' Closing writes the current choices into the settings read below.
            sel.btnClose.PerformClick()
            Assert.Equal(1, Settings.LastSweepAxis)
            Assert.Equal(0, Settings.LastLanguage)
            Assert.Equal(1, Settings.LastProtocolType)
            ' Clearing the default instance makes the next opening build a new form from the saved
            ' settings.
            Forms.frmSelection = Nothing
            f.tsmiReports.PerformClick()
            sel = Forms.frmSelection
            Assert.True(sel.rbSweepPercent.Checked)
            Assert.True(sel.rbListProtocol.Checked)
            Assert.Equal(0, sel.cbxLanguage.SelectedIndex)
        Finally
            Settings.StartSelectionWithLastSettings = False
        End Try
    End Sub
End Class
