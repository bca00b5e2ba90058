Imports Xunit
Imports System.Windows.Forms
Imports VC1xxCDB.My.Resources

''' <summary>Customers, sensortypes, the chart menu on the reference response, and the demo record.</summary>
Public Class CustomerSensortypeTests

    ''' <summary>
    ''' Each call opens its own connection on the program's connection string and returns the first
    ''' column of the first row. Because the file is opened through SQLite, COUNT(*) comes back as a
    ''' Long, so the asserts compare with 4L and not 4, and SQLite's GROUP_CONCAT can be used in the
    ''' queries.
    ''' </summary>
    Private Shared Function Db(sql As String) As Object
        Using c As New System.Data.SqlServerCe.SqlCeConnection(VC1xxCDB.My.MySettings.Default.VC1xxCDBConnectionString)
            c.Open()
            Using cmd As New System.Data.SqlServerCe.SqlCeCommand(sql, c)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Raises a protected On… method of a control, as a key press or a click would.</summary>
    Private Shared Sub Raise(c As Control, method As String, e As EventArgs)
        ' The method is looked up by the exact runtime type of e, so the arguments must match the
        ' On… method's parameter, for example KeyEventArgs for OnKeyUp and plain EventArgs for
        ' OnClick. Otherwise GetMethod finds nothing and Invoke fails on Nothing.
        c.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' The box is focused first, and the queue is pumped, so the focus change is handled before the
    ''' text changes. The Enter key-up is then raised, and the second pump lets the form's handlers
    ''' finish before the test reads the database.
    ''' </summary>
    Private Shared Sub Enter(t As TextBox, text As String)
        t.Focus()
        MainWindow.Pump(50)
        t.Text = text
        Raise(t, "OnKeyUp", New KeyEventArgs(Keys.Enter))
        MainWindow.Pump(100)
    End Sub

    ''' <summary>Starts on a fresh database, creates the demo record and shows the named tab.</summary>
    Private Shared Function StartWithDemo(tab As String) As VC1xxCDB.frmMain
        ' The 300 ms pump lets the tab change and the refill it starts finish before the test
        ' touches the controls.
        Dim f = MainWindow.StartFresh()
        f.tsmiCreateDemo.PerformClick()
        f.tcMain.SelectedTab = f.tcMain.TabPages(tab)
        MainWindow.Pump(300)
        Return f
    End Function

    <Fact>
    Public Sub DemoRecordCreatesAndDeletesTheDemoData()
        Dim f = MainWindow.StartFresh()
        Try
            ' The demo record gives four sensortypes with pictures, one customer and six sensors,
            ' and the form's own dataset is refilled with those six sensors.
            f.tsmiCreateDemo.PerformClick()
            Assert.Equal(4L, Db("SELECT COUNT(*) FROM Sensortypes WHERE Picture IS NOT NULL AND Demo = 1"))
            Assert.Equal("Example Dynamics Lab", Db("SELECT Name FROM Customers"))
            Assert.Equal(6L, Db("SELECT COUNT(*) FROM Sensors WHERE Demo = 1"))
            Assert.Equal(6, f.VC1xxCDBDataSet.Sensors.Rows.Count)
            ' A second creation adds nothing, so the sensor count stays at six.
            f.tsmiCreateDemo.PerformClick()
            Assert.Equal(6L, Db("SELECT COUNT(*) FROM Sensors"))
            f.tsmiDeleteDemo.PerformClick()
            ' After the delete, each of these tables is empty, not only the rows flagged Demo.
            For Each table In {"Sensortypes", "Customers", "Sensors", "Measurements", "FrequencyResponses", "CalibrationSet", "Mountings"}
                Assert.Equal(0L, Db("SELECT COUNT(*) FROM " & table))
            Next
            ' The one user row is kept by the demo delete.
            Assert.Equal(1L, Db("SELECT COUNT(*) FROM Users"))
        Finally
            ' Closing in Finally keeps a failed assert from leaving the form open for the next
            ' test, which runs on the same message loop.
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub NewCustomerIsSavedByEnterInTheNameBox()
        Dim f = StartWithDemo("tpCustomers")
        Try
            ' The new record comes from the navigator's add button, and typing the name and
            ' pressing Enter is all that saves it.
            f.bnCustomersAddNewItem.PerformClick()
            Enter(f.txtCustomersName, "ACME")
            ' The new record is the one typed into; the one shown before keeps its name.
            Assert.Equal("Example Dynamics Lab|ACME", Db("SELECT GROUP_CONCAT(Name, '|') FROM Customers"))
            ' The box moved on to shows the No the database gave, so the name is not flagged as taken.
            Assert.Equal(CStr(Db("SELECT No FROM Customers WHERE Name = 'ACME'")), f.txtCustomersNo.Text)
            ' No error mark stays on the name, and the add button is enabled again after the save.
            Assert.Equal("", f.epMain.GetError(f.txtCustomersName))
            Assert.True(f.bnCustomersAddNewItem.Enabled)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub CustomerEditsAreSavedBySaveButtonAndTabLeave()
        Dim f = StartWithDemo("tpCustomers")
        Try
            ' The town is saved by the toolbar button, and the zip code further down only by
            ' leaving the tab.
            f.txtCustomersTown.Focus()
            f.txtCustomersTown.Text = "Berlin"
            f.tsbtnCustomersSave.PerformClick()
            Assert.Equal("Berlin", Db("SELECT Town FROM Customers"))
            f.txtCustomersZip.Focus()
            f.txtCustomersZip.Text = "10115"
            f.tcMain.SelectedTab = f.tpSensortypes
            ' The pump lets the tab-change handlers save the pending edit before the database is
            ' read.
            MainWindow.Pump(200)
            Assert.Equal("10115", Db("SELECT Zip FROM Customers"))
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub CustomerNameMustBeFilledAndUnique()
        Dim f = StartWithDemo("tpCustomers")
        Try
            ' The row is written behind the form's back, so the table is refilled to let the
            ' uniqueness check see "Other Lab". Position 0 then shows the demo customer.
            Db("INSERT INTO Customers (Name) VALUES ('Other Lab')")
            f.taCustomers.Fill(f.VC1xxCDBDataSet.Customers)
            f.bsCustomers.Position = 0
            ' An empty name gets the same mark as a name that is taken.
            Enter(f.txtCustomersName, "")
            Assert.Equal(frmMainStrings.strUniqueCustomer, f.epMain.GetError(f.txtCustomersName))
            Enter(f.txtCustomersName, "Other Lab")
            Assert.Equal(frmMainStrings.strUniqueCustomer, f.epMain.GetError(f.txtCustomersName))
            ' The rejected names were not saved, and the demo customer still has its name.
            Assert.Equal(1L, Db("SELECT COUNT(*) FROM Customers WHERE Name = 'Example Dynamics Lab'"))
            ' Entering the record's own name again is not a clash with itself.
            Enter(f.txtCustomersName, "Example Dynamics Lab")
            Assert.Equal("", f.epMain.GetError(f.txtCustomersName))
            ' A valid new name is saved by Enter.
            Enter(f.txtCustomersName, "Renamed Lab")
            Assert.Equal(1L, Db("SELECT COUNT(*) FROM Customers WHERE Name = 'Renamed Lab'"))
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub CustomerDeleteAsksAboutItsSensors()
        Dim f = StartWithDemo("tpCustomers")
        Try
            ' The driver answers the first dialog with No, and Shown.Single() checks that exactly
            ' one message appeared, with this text. Answering No deletes the customer but keeps
            ' its six sensors, whose CustomerID becomes NULL.
            Using driver As New DialogDriver(DialogDriver.Click("No"))
                f.tsbtnCustomersDelete.PerformClick()
                MainWindow.Pump(200)
                Assert.Equal(frmMainStrings.strDeleteSensortypesChildRecords, driver.Shown.Single())
            End Using
            Assert.Equal(0L, Db("SELECT COUNT(*) FROM Customers"))
            Assert.Equal(6L, Db("SELECT COUNT(*) FROM Sensors WHERE CustomerID IS NULL"))
            ' The demo customer is created again and made current. This time Yes is answered, and
            ' afterwards no sensor or measurement is left in the database.
            f.tsmiCreateDemo.PerformClick()
            f.bsCustomers.Position = 0
            Using driver As New DialogDriver(DialogDriver.Click("Yes"))
                f.tsbtnCustomersDelete.PerformClick()
                MainWindow.Pump(200)
            End Using
            Assert.Equal(0L, Db("SELECT COUNT(*) FROM Sensors"))
            Assert.Equal(0L, Db("SELECT COUNT(*) FROM Measurements"))
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub SensorGridLinksOpenTheSensortypeAndTheSensor()
        Dim f = StartWithDemo("tpCustomers")
        Try
            ' DataGridViewCellEventArgs takes the column first and then the row. A click on column
            ' 1 of row 3 opens that row's sensortype on the Sensortypes tab.
            Assert.Equal(6, f.dgvCustomers_Sensors.Rows.Count)
            Assert.Equal("KS943B.100", f.dgvCustomers_Sensors.Rows(3).Cells(1).FormattedValue)
            Raise(f.dgvCustomers_Sensors, "OnCellContentClick", New DataGridViewCellEventArgs(1, 3))
            MainWindow.Pump(200)
            Assert.Same(f.tpSensortypes, f.tcMain.SelectedTab)
            Assert.Equal("KS943B.100", f.txtSensortypesName.Text)
            f.tcMain.SelectedTab = f.tpCustomers
            ' A click on column 2 of row 4 opens the Sensors tab, with the current sensor's No
            ' equal to column 0 of that grid row.
            Raise(f.dgvCustomers_Sensors, "OnCellContentClick", New DataGridViewCellEventArgs(2, 4))
            MainWindow.Pump(200)
            Assert.Same(f.tpSensors, f.tcMain.SelectedTab)
            Assert.Equal(f.dgvCustomers_Sensors.Rows(4).Cells(0).Value, CType(f.bsSensors.Current, Data.DataRowView)("No"))
        Finally
            MainWindow.Close(f)
        End Try
    End Sub
    <Fact>
    Public Sub SensortypeInputIsChecked()
        Dim f = StartWithDemo("tpSensortypes")
        Try
            ' An empty name and the name of another demo type ("KS57") are both marked, while the
            ' type's own name is accepted.
            Enter(f.txtSensortypesName, "")
            Assert.Equal(frmMainStrings.strUniqueSensortype, f.epMain.GetError(f.txtSensortypesName))
            Enter(f.txtSensortypesName, "KS57")
            Assert.Equal(frmMainStrings.strUniqueSensortype, f.epMain.GetError(f.txtSensortypesName))
            Enter(f.txtSensortypesName, "KS76C.100")
            Assert.Equal("", f.epMain.GetError(f.txtSensortypesName))
            ' Weight: metric grams up to 400; text, zero and more give their messages.
            For Each c In {({"abc", Resources.strOnlyNumbers}), ({"0", Resources.strOnlyNumbers}), ({"401", frmMainStrings.strTooMuchLoad}), ({"400", ""})}
                Enter(f.txtSensortypesWeight, c(0))
                Assert.Equal(c(1), f.epMain.GetError(f.txtSensortypesWeight))
            Next
            Assert.Equal(400.0, CDbl(Db("SELECT Weight FROM Sensortypes WHERE Name = 'KS76C.100'")))
            ' Imperial: oz are turned into grams, so 20 oz (567 g) is too much and 14 oz is not; a metric
            ' type shown next, whose weight comes before its unit, gets no mark.
            f.chbxUnit.Focus()
            MainWindow.Pump(50)
            ' Answering No leaves the stored values unconverted, and only the unit box changes to
            ' imperial.
            Using driver As New DialogDriver(DialogDriver.Click("No"))
                Raise(f.chbxUnit, "OnClick", EventArgs.Empty)
            End Using
            Enter(f.txtSensortypesWeight, "20")
            Assert.Equal(frmMainStrings.strTooMuchLoad, f.epMain.GetError(f.txtSensortypesWeight))
            ' 14 oz is about 396.9 g, just under the 400 g limit.
            Enter(f.txtSensortypesWeight, "14")
            Assert.Equal("", f.epMain.GetError(f.txtSensortypesWeight))
            f.bsSensortypes.Position = 1
            Assert.Equal("", f.epMain.GetError(f.txtSensortypesWeight))
            f.bsSensortypes.Position = 0
            ' CheckNumber: inclusive ranges, whole numbers where asked, "-" for no value.
            Dim cases = {(f.txtSensortypesRefFreqA, "69", False), (f.txtSensortypesRefFreqA, "70", True), (f.txtSensortypesRefFreqB, "10001", False),
                         (f.txtSensortypesRefFreqB, "80.5", False), (f.txtSensortypesOPTol, "101", False), (f.txtSensortypesOPTol, "-", True),
                         (f.txtSensortypesOP, "1000001", False), (f.txtSensortypesOP, "12.5", True), (f.txtSensortypesRefSensA, "-1", False),
                         (f.txtSensortypes3dB, "200001", False), (f.txtSensortypes3dB, "200000", True)}
            For Each c In cases
                Enter(c.Item1, c.Item2)
                ' The box name and the input are given as the message, so a failing case shows
                ' which one it was.
                Assert.True(c.Item3 = (f.epMain.GetError(c.Item1) = ""), c.Item1.Name & " " & c.Item2)
            Next
            ' Only the valid 70 reached the database, and the rejected 69 did not.
            Assert.Equal(70L, Db("SELECT ReferenceFrequencyA FROM Sensortypes WHERE Name = 'KS76C.100'"))
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub SensortypeDeleteAsksAboutItsSensors()
        Dim f = StartWithDemo("tpSensortypes")
        Try
            ' Answering No deletes the type but keeps its three sensors, with SensortypeID set to
            ' NULL, and leaves three of the four demo types in the binding source.
            Using driver As New DialogDriver(DialogDriver.Click("No"))
                f.tsbtnDeleteSensortype.PerformClick()
                MainWindow.Pump(200)
            End Using
            Assert.Equal(0L, Db("SELECT COUNT(*) FROM Sensortypes WHERE Name = 'KS76C.100'"))
            Assert.Equal(3L, Db("SELECT COUNT(*) FROM Sensors WHERE SensortypeID IS NULL"))
            Assert.Equal(3, f.bsSensortypes.Count)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub
    <Fact>
    Public Sub NewSensortypeIsSavedByEnterInTheNameBox()
        Dim f = StartWithDemo("tpSensortypes")
        Try
            f.bnSensortypesAddNewItem.PerformClick()
            ' The new record, which has no picture, is shown.
            Assert.Equal("", f.txtSensortypesName.Text)
            ' The new type is saved without a picture, and the type shown before it is still
            ' stored once.
            Enter(f.txtSensortypesName, "T100")
            Assert.Equal(1L, CLng(Db("SELECT COUNT(*) FROM Sensortypes WHERE Name = 'T100' AND Picture IS NULL")))
            Assert.Equal(1L, CLng(Db("SELECT COUNT(*) FROM Sensortypes WHERE Name = 'KS76C.100'")))
            ' The No box shows the number the database assigned, and the add button is enabled
            ' again.
            Assert.Equal(CStr(Db("SELECT No FROM Sensortypes WHERE Name = 'T100'")), f.txtSensortypeNo.Text)
            Assert.Equal("", f.epMain.GetError(f.txtSensortypesName))
            Assert.True(f.bnSensortypesAddNewItem.Enabled)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub SensortypeEditsAreSavedOnLeavingTheBox()
        Dim f = StartWithDemo("tpSensortypes")
        Try
            ' A new type's boxes show "-": they can be left unchanged and stay empty.
            f.bnSensortypesAddNewItem.PerformClick()
            Enter(f.txtSensortypesName, "T100")
            ' Moving on from Weight to the tolerance box without typing must not hold the focus
            ' back with an error. The Focused check proves this, and the unchanged boxes are
            ' stored as NULL.
            f.txtSensortypesWeight.Focus()
            MainWindow.Pump(50)
            f.txtSensortypesOPTol.Focus()
            MainWindow.Pump(100)
            Assert.True(f.txtSensortypesOPTol.Focused)
            Assert.Equal(1L, CLng(Db("SELECT COUNT(*) FROM Sensortypes WHERE Name = 'T100' AND Weight IS NULL AND Description IS NULL")))
            ' A value typed is kept and saved when the box is left for another one.
            f.bsSensortypes.Position = 1
            f.txtSensortypesManufacturer.Focus()
            MainWindow.Pump(50)
            f.txtSensortypesManufacturer.Text = "ACME"
            f.txtSensortypesDescription.Focus()
            MainWindow.Pump(100)
            Assert.Equal("ACME", Db("SELECT Manufacturer FROM Sensortypes WHERE Name = 'KS57'"))
            Assert.Equal("ACME", f.txtSensortypesManufacturer.Text)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub SensortypeClassIsStored()
        Dim f = StartWithDemo("tpSensortypes")
        Try
            f.bsSensortypes.Position = 1
            f.cbxClassID.Focus()
            MainWindow.Pump(50)
            ' Picking a class saves it at once, with no save button. Only KS57, the second of the
            ' four types in stored order, gets class 0, and the sensitivity label then shows mV.
            f.cbxClassID.SelectedIndex = 0
            Assert.Equal("2|0|2|2", Db("SELECT GROUP_CONCAT(ClassID, '|') FROM Sensortypes"))
            Assert.Equal("KS57", f.txtSensortypesName.Text)
            Assert.Contains("mV", f.lblSensA.Text)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub UnitSwitchConvertsOnlyWhenTheUserAgrees()
        Dim f = StartWithDemo("tpSensortypes")
        ' The first helper reads one column of type No 1. The second sums the measurements stored
        ' in mV/g, so a conversion can be told apart from a mere change of label.
        Dim type = Function(column As String) CDbl(Db("SELECT " & column & " FROM Sensortypes WHERE No = 1"))
        Dim perG = Function() CDbl(Db("SELECT SUM(Measurement) FROM Measurements WHERE Unit = 'mV/g'"))
        Try
            f.chbxUnit.Focus()
            MainWindow.Pump(50)
            Using driver As New DialogDriver(DialogDriver.Click("Yes"))
                Raise(f.chbxUnit, "OnClick", EventArgs.Empty)
                Assert.Equal(frmMainStrings.strConvertDataAndMeasurement, driver.Shown.Single())
            End Using
            ' After Yes, Unit is 0 and the values are converted: a weight of 23 g becomes 23/28.35
            ' ≈ 0.811 oz, and a sensitivity of 10.2 per m/s² becomes 10.2 × 9.80665 ≈ 100.03 mV/g.
            ' The last argument of Assert.Equal asks for three decimal places.
            Assert.Equal(0.0, type("Unit"))
            Assert.Equal(23 / 28.35, type("Weight"), 3)
            Assert.Equal(10.2 * 9.80665, type("ReferenceSensitivityA"), 3)
            ' Only the measurements of this type's sensors (1 to 3) change unit.
            Assert.Equal(0L, CLng(Db("SELECT COUNT(*) FROM Measurements WHERE SensorID <= 3 AND Unit = 'mV/(m/s²)'")))
            Assert.Equal(0L, CLng(Db("SELECT COUNT(*) FROM Measurements WHERE SensorID > 3 AND Unit = 'mV/g'")))
            ' This sum is kept so that the No answer below can be shown to leave the measurements
            ' as they are.
            Dim converted = perG()
            Assert.Contains("[mV/g]", f.lblSensA.Text)
            f.chbxUnit.Focus()
            MainWindow.Pump(50)
            Using driver As New DialogDriver(DialogDriver.Click("No"))
                Raise(f.chbxUnit, "OnClick", EventArgs.Empty)
            End Using
            ' After No, the unit flips, but the sensitivity stays at about 100.03 and the
            ' measurement sum is unchanged to six places.
            Assert.NotEqual(0.0, type("Unit"))
            Assert.Equal(10.2 * 9.80665, type("ReferenceSensitivityA"), 3)
            Assert.Equal(converted, perG(), 6)
            ' A velocity type's sensitivity, in mV/(mm/s), does not depend on the unit box.
            f.cbxClassID.SelectedValue = 3
            f.chbxUnit.Focus()
            MainWindow.Pump(50)
            Using driver As New DialogDriver(DialogDriver.Click("Yes"))
                Raise(f.chbxUnit, "OnClick", EventArgs.Empty)
            End Using
            ' For class 3, Yes still sets Unit to 0, but the sensitivity keeps its value.
            Assert.Equal(0.0, type("Unit"))
            Assert.Equal(10.2 * 9.80665, type("ReferenceSensitivityA"), 3)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub TheStoredReferenceResponseIsShownOnReturnToTheType()
        Dim f = StartWithDemo("tpSensortypes")
        Dim chart = f.msccSensortypes_FrequencyResponse
        ' The curve is turned into a string of the Y values of series 1, so two drawings can be
        ' compared exactly.
        Dim points = Function() String.Join("|", chart.Series(1).Points.Select(Function(p) p.YValues(0)))
        Try
            f.tcSensortypes.SelectedTab = f.tpReferenceResponse
            ' Back from KS57 to KS76C.100, which has responses but none stored: none is shown.
            f.bsSensortypes.Position = 1
            f.bsSensortypes.Position = 0
            Assert.Equal(-1, f.cbxSensortypesReferenceResponse.SelectedIndex)
            Assert.False(chart.Visible)
            f.cbxSensortypesReferenceResponse.Focus()
            ' Picking entry 2 draws a curve. It is kept, saved, and then compared after moving to
            ' KS57 and back, which must show the stored RefernceFRID and the same points.
            f.cbxSensortypesReferenceResponse.SelectedIndex = 2
            Dim drawn = points()
            f.tsbtnSaveSensortype.PerformClick()
            f.bsSensortypes.Position = 1
            f.bsSensortypes.Position = 0
            Assert.Equal(CInt(Db("SELECT RefernceFRID FROM Sensortypes WHERE Name = 'KS76C.100'")), f.cbxSensortypesReferenceResponse.SelectedValue)
            Assert.True(chart.Visible)
            Assert.Equal(drawn, points())
            ' Back through the tab strip from another type: the refill shows KS76C.100 with its own
            ' stored response, and the focused combo left unchanged writes nothing over it.
            f.bsSensortypes.Position = 2
            f.tcMain.SelectedTab = f.tpCustomers
            f.tcMain.SelectedTab = f.tpSensortypes
            MainWindow.Pump(100)
            Assert.Equal(CInt(Db("SELECT RefernceFRID FROM Sensortypes WHERE Name = 'KS76C.100'")), f.cbxSensortypesReferenceResponse.SelectedValue)
            Assert.Equal(drawn, points())
            ' Focusing the combo and then leaving it without a choice, while moving to another
            ' type and tab, must not clear the stored id to NULL.
            f.cbxSensortypesReferenceResponse.Focus()
            MainWindow.Pump(50)
            f.lbSensortypes.Focus()
            f.bsSensortypes.Position = 1
            f.tcMain.SelectedTab = f.tpCustomers
            MainWindow.Pump(100)
            Assert.NotEqual(DBNull.Value, Db("SELECT RefernceFRID FROM Sensortypes WHERE Name = 'KS76C.100'"))
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub ChartMenuRedrawsAndSavesTheReferenceResponse()
        Dim f = StartWithDemo("tpSensortypes")
        Dim chart = f.msccSensortypes_FrequencyResponse
        ' A fresh folder for each run keeps old exports from being counted among the files checked
        ' below.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "vc1xxcdb-charts-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        ' The stubs/explorer folder, resolved from the working directory four levels up, is put
        ' first on PATH with the Unix ':' separator. A program looked up there by name is then
        ' found before any other.
        Environment.SetEnvironmentVariable("PATH", IO.Path.GetFullPath("../../../../stubs/explorer") & ":" & Environment.GetEnvironmentVariable("PATH"))
        Try
            f.tcSensortypes.SelectedTab = f.tpReferenceResponse
            ' Entry 1 draws 22 points. The dB view puts its first point at 0 within six decimals.
            f.cbxSensortypesReferenceResponse.SelectedIndex = 1
            Assert.True(chart.Visible)
            Assert.Equal(22, chart.Series(1).Points.Count)
            Assert.StartsWith(Resources.strSensitivity, chart.ChartAreas(0).AxisY.Title)
            f.tsmiYdB.PerformClick()
            Assert.Contains("[dB]", chart.ChartAreas(0).AxisY.Title)
            Assert.Equal(0.0, chart.Series(1).Points(0).YValues(0), 6)
            f.tsmiYProzent.PerformClick()
            Assert.Contains("[%]", chart.ChartAreas(0).AxisY.Title)
            f.tsmiLinear.PerformClick()
            Assert.False(chart.ChartAreas(0).AxisX.IsLogarithmic)
            f.tsmiLogaritmic.PerformClick()
            Assert.True(chart.ChartAreas(0).AxisX.IsLogarithmic)
            ' The frequency range series is switched on and has points, and hiding data points
            ' removes the markers of the curve.
            f.tsmiFrequencyRange.PerformClick()
            Assert.True(chart.Series(0).Enabled)
            Assert.NotEqual(0, chart.Series(0).Points.Count)
            f.tsmiHideDataPonits.PerformClick()
            Assert.Equal(DataVisualization.Charting.MarkerStyle.None, chart.Series(1).MarkerStyle)
            f.tsmiScaleChart.PerformClick()
            ' The two typed answers go to the two input dialogs in order, upper limit 5 and then
            ' lower limit -5.
            Using driver As New DialogDriver(DialogDriver.Type("5"), DialogDriver.Type("-5"))
                f.UpperLimitToolStripMenuItem.PerformClick()
                f.LowerLimitToolStripMenuItem.PerformClick()
            End Using
            Assert.Equal(5.0, chart.ChartAreas(0).AxisY.Maximum)
            Assert.Equal(-5.0, chart.ChartAreas(0).AxisY.Minimum)
            ' The exports go to the temporary folder, and each one is confirmed with OK.
            f.fbdMain.SelectedPath = folder
            For Each item In {f.tsmiChartsPNG, f.tsmiChartsJPEG, f.tsmiChartsBMP, f.tsmiChartsEMF, f.tsmiChartsTXT}
                Using driver As New DialogDriver(DialogDriver.Click("OK"))
                    item.PerformClick()
                End Using
            Next
            ' Sorted by name the files are .bmp, .emf, .jpeg, .png and .txt, so index 3 is the PNG
            ' and index 4 is the text file.
            Dim files = IO.Directory.GetFiles(folder).Select(Function(p) IO.Path.GetFileName(p)).OrderBy(Function(p) p).ToArray()
            Assert.Equal({".bmp", ".emf", ".jpeg", ".png", ".txt"}.Select(Function(x) "KS76C.100_Reference-Response" & x), files)
            Using png As New Drawing.Bitmap(IO.Path.Combine(folder, files(3)))
                Assert.Equal(chart.Width, png.Width)
            End Using
            ' The text export has 25 lines, three more than the 22 points drawn.
            Assert.Equal(25, IO.File.ReadAllLines(IO.Path.Combine(folder, files(4))).Length)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub
End Class
