' Seeds the SQL Server Compact database with a full demo data set and removes it again, then
' refreshes the main form's bound tables. CreateDemoRecord first calls DeleteDemoRecord. It then
' opens one connection and drives a single reused command through users, mountings, sensor types,
' a customer, sensors, frequency responses, calibration sets and measurements. After each parent
' insert it reads the new row's No back with a SELECT, so that later inserts can reference it.
' Most inserted rows carry Demo = 1, which is the marker DeleteDemoRecord searches for;
' calibration sets have no such flag and are removed through their sensor instead. The
' module-level frequency and sensitivity arrays supply the sweep values, and both Friend routines
' end by calling UpdateTables.
Imports System.Data.SqlServerCe

Module DemoRecord

    ''' <summary>
    ''' Inserts follow key dependencies: each child row embeds an ID read back from its parent, so
    ''' the customer and sensor type lookups must precede the sensors, and the calibration sets must
    ''' exist before the measurements that name them. No transaction wraps the work. An exception
    ''' part way through, such as a missing picture file, leaves the rows inserted so far in the
    ''' database until DeleteDemoRecord next runs.
    ''' </summary>
    Friend Sub CreateDemoRecord()

        ' Each of these holds the No of the row most recently looked up and is overwritten as the
        ' method moves from one sensor to the next. Every block therefore re-reads the IDs it
        ' needs before concatenating them into SQL.
        Dim lngUserID, lngSensorID, lngMountingID, lngSensortypeID, lngCustomerID As Integer
        Dim lngFrequencyResponseID1, lngFrequencyResponseID2, lngCalibrationSetID1, lngCalibrationSetID2 As Integer
        ' The earlier and later calibration date of the current sensor. They reach SQL only
        ' through the @Date1 and @Date2 parameters, never as concatenated text, so no
        ' culture-specific date format enters the command string.
        Dim dtmDate1, dtmDate2 As Date
        Dim strFilename As String
        Dim arrPicture As Byte()

        ' Clearing first makes the routine repeatable. Without it a second run would add another
        ' set of identically named rows, and the name-based lookups below could return the No of
        ' an old row instead of the new one.
        DeleteDemoRecord()

        Using conDemoData As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        ' One result-set variable serves every lookup: each use opens a scrollable set, reads the
        ' first row (and the second for frequency responses) and closes it before the command text
        ' changes again.
        Dim rdWork As SqlCeResultSet

        Using cmdInsert As New SqlCeCommand
        With cmdInsert
            .Connection = conDemoData
            ' Opened only after the command is bound to it; every statement in this method runs on
            ' this single connection.
            conDemoData.Open()

            ' Demo-Benutzer anlegen
            ' ---------------------
            .CommandText = "INSERT INTO Users (Name, Password, Demo) VALUES ('Anna Beispiel', '<DEMO_PASSWORD>', 1)"
            ' ExecuteResultSet with ResultSetOptions.None is used here purely to execute the
            ' INSERT; its return value is discarded.
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Users (Name, Password, Demo) VALUES ('Bernd Muster', '<DEMO_PASSWORD>', 1)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Users (Name, Password, Demo) VALUES ('Carla Probe', '<DEMO_PASSWORD>', 1)"
            .ExecuteResultSet(ResultSetOptions.None)

            ' Keys are generated by the database, so the new row is found again by its unique demo
            ' name and its No taken from column 0.
            .CommandText = "SELECT No FROM Users WHERE Name = 'Carla Probe'"
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngUserID = rdWork(0)
            rdWork.Close()

            ' Demo-Montagen anlegen
            ' ---------------------
            .CommandText = "INSERT INTO Mountings (Description, Demo) VALUES ('screwed with 1 Nm', 1)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Mountings (Description, Demo) VALUES ('screwed with 2 Nm', 1)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Mountings (Description, Demo) VALUES ('glued', 1)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Mountings (Description, Demo) VALUES ('magnetic', 1)"
            .ExecuteResultSet(ResultSetOptions.None)

            ' The 2 Nm mounting's No becomes the MountingID for all four sensor types below,
            ' concatenated into their SQL as a plain integer.
            .CommandText = "SELECT No FROM Mountings WHERE Description = 'screwed with 2 Nm'"
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngMountingID = rdWork(0)
            rdWork.Close()

            ' Demo-Sensortypen anlegen
            ' ------------------------

            ' 1. KS76C.100
            ' ------------

            strFilename = "C:\Users\Public\Documents\Belvora Torlebex\VC1xxCDB\Resources\Pictures\KS76.png"
            ' FileMode.Open throws if the picture is missing, which aborts the method. ReadBytes
            ' is given the stream's full Length, so the whole file ends up in arrPicture. The same
            ' stream and reader variables are re-created for each of the four types.
            Dim fsReadPic As New System.IO.FileStream(strFilename, IO.FileMode.Open)
            Dim bwReadPic As New System.IO.BinaryReader(fsReadPic)
            arrPicture = bwReadPic.ReadBytes(fsReadPic.Length)
            fsReadPic.Close()
            bwReadPic.Close()

            ' Column list and value list must stay aligned position by position, because only
            ' MountingID and the picture are inserted dynamically. The picture goes in as
            ' parameter @Bild, since a byte array cannot be spliced into SQL text. This type gets
            ' ClassID 2 and Triaxial 0.
            .CommandText = "INSERT INTO Sensortypes (Name, ClassID, Description, MountingID, Unit, Picture, OperationPoint, " & _
                                                        "OPTolerance, ReferenceFrequencyA, ReferenceSensitivityA, RSATolerance, " & _
                                                        "ReferenceFrequencyB, ReferenceSensitivityB, RSBTolerance, Triaxial, Weight, Manufacturer, Demo, " & _
                                                        "TEDS, FivePBorder, TenPBorder, ThreedBBorder) " & _
                                    "VALUES ('KS76C.100', 2, 'IEPE-Transducer with 100 mV/g', " & lngMountingID & ", " & _
                                            "1, @Bild, 12.0, 10, " & _
                                            "80, 10.2, 5, " & _
                                            "160, 10.34, 5, " & _
                                            "0, 23, 'Belvora Torlebex', 1, " & _
                                            "0, 18000, 19000, 24000)"
            ' The parameter is bound after the command text is set; it is matched by name when the
            ' command executes.
            .Parameters.Add("@Bild", arrPicture)
            .ExecuteResultSet(ResultSetOptions.None)
            ' Cleared so that the next type's insert can add @Bild again without the collection
            ' holding two parameters with the same name.
            .Parameters.Clear()

            ' 2. KS57
            ' -------

            strFilename = "C:\Users\Public\Documents\Belvora Torlebex\VC1xxCDB\Resources\Pictures\KS57.png"
            fsReadPic = New System.IO.FileStream(strFilename, IO.FileMode.Open)
            bwReadPic = New System.IO.BinaryReader(fsReadPic)
            arrPicture = bwReadPic.ReadBytes(fsReadPic.Length)
            fsReadPic.Close()
            bwReadPic.Close()

            ' Same column layout as the first type, but ClassID 1 and its own operation point,
            ' reference sensitivities and border values; it shares lngMountingID with the others.
            .CommandText = "INSERT INTO Sensortypes (Name, ClassID, Description, MountingID, Unit, Picture, OperationPoint, " & _
                                                        "OPTolerance, ReferenceFrequencyA, ReferenceSensitivityA, RSATolerance, " & _
                                                        "ReferenceFrequencyB, ReferenceSensitivityB, RSBTolerance, Triaxial, Weight, Manufacturer, Demo, " & _
                                                        "TEDS, FivePBorder, TenPBorder, ThreedBBorder) " & _
                                    "VALUES ('KS57', 1, 'Charge-Transducer with 18 pC/g', " & lngMountingID & ", " & _
                                            "1, @Bild, 370, 10, " & _
                                            "80, 1.85, 20, " & _
                                            "160, 17,20, 0, " & _
                                            "23, 'Belvora Torlebex', 1, " & _
                                            "0, 10000, 11000, 17000)"
            .Parameters.Add("@Bild", arrPicture)
            .ExecuteResultSet(ResultSetOptions.None)
            .Parameters.Clear()

            ' 3. KS943B.100
            ' -------------

            strFilename = "C:\Users\Public\Documents\Belvora Torlebex\VC1xxCDB\Resources\Pictures\KS943.png"
            fsReadPic = New System.IO.FileStream(strFilename, IO.FileMode.Open)
            bwReadPic = New System.IO.BinaryReader(fsReadPic)
            arrPicture = bwReadPic.ReadBytes(fsReadPic.Length)
            fsReadPic.Close()
            bwReadPic.Close()

            ' This is the only sensor type inserted with Triaxial = 1. The sensors created for it
            ' further down are three rows sharing one serial number, told apart by AxisID.
            .CommandText = "INSERT INTO Sensortypes (Name, ClassID, Description, MountingID, Unit, Picture, OperationPoint, " & _
                                                        "OPTolerance, ReferenceFrequencyA, ReferenceSensitivityA, RSATolerance, " & _
                                                        "ReferenceFrequencyB, ReferenceSensitivityB, RSBTolerance, Triaxial, Weight, Manufacturer, Demo, " & _
                                                        "TEDS, FivePBorder, TenPBorder, ThreedBBorder) " & _
                                    "VALUES ('KS943B.100', 2, 'Triaxial IEPE-Transducer with 100 mV/g', " & lngMountingID & ", " & _
                                            "1, @Bild, 12.0, 10, " & _
                                            "80, 10.2, 5, " & _
                                            "160, 10.5, 5, " & _
                                            "1, 16, 'Belvora Torlebex', 1, " & _
                                            "0, 14000, 16000, 22000)"
            .Parameters.Add("@Bild", arrPicture)
            .ExecuteResultSet(ResultSetOptions.None)
            .Parameters.Clear()

            ' 4. KS78.10
            ' ----------

            strFilename = "C:\Users\Public\Documents\Belvora Torlebex\VC1xxCDB\Resources\Pictures\ks78.jpg"
            fsReadPic = New System.IO.FileStream(strFilename, IO.FileMode.Open)
            bwReadPic = New System.IO.BinaryReader(fsReadPic)
            arrPicture = bwReadPic.ReadBytes(fsReadPic.Length)
            fsReadPic.Close()
            bwReadPic.Close()

            ' The '&' in the Description lies inside the SQL string literal, so it is stored as
            ' text and is not VB concatenation. TEDS is 1 only for this type; the other three
            ' insert 0.
            .CommandText = "INSERT INTO Sensortypes (Name, ClassID, Description, MountingID, Unit, Picture, OperationPoint, " & _
                                                        "OPTolerance, ReferenceFrequencyA, ReferenceSensitivityA, RSATolerance, " & _
                                                        "ReferenceFrequencyB, ReferenceSensitivityB, RSBTolerance, Triaxial, Weight, Manufacturer, Demo, " & _
                                                        "TEDS, FivePBorder, TenPBorder, ThreedBBorder) " & _
                                    "VALUES ('KS78.10', 2, 'Low cost IEPE-Transducer with 10 mV/g & TEDS', " & lngMountingID & ", " & _
                                            "1, @Bild, 12.0, 10.2, " & _
                                            "80, 1.02, 20, " & _
                                            "160, 1.05, 20, " & _
                                            "0, 16, 'Belvora Torlebex', 1, " & _
                                            "1, 13000, 16000, 22000)"

            .Parameters.Add("@Bild", arrPicture)
            .ExecuteResultSet(ResultSetOptions.None)
            ' Leaves the parameter collection empty, which the first frequency-response insert
            ' below relies on before it adds @Date1.
            .Parameters.Clear()

            ' Demo-Kunde anlegen
            ' ------------------------
            .CommandText = "INSERT INTO Customers (Name, CustID, Contact, Address, Zip, Town, Country, Telephone, Fax, Email, Demo) " & _
                                    "VALUES ('Example Dynamics Lab', 213448, 'Herr Max Mustermann', " & _
                                            "'Musterstrasse 1', '12345', 'Stuttgart', 'Germany', '0123-4567890', '0123-4567891', 'm.mustermann@customer.example', 1)"
            ' Customer values are literal text; no parameter is bound at this point.
            .ExecuteResultSet(ResultSetOptions.None)

            ' The customer's No is read back by name and reused as CustomerID for every demo
            ' sensor in this method, including the triaxial rows.
            .CommandText = "SELECT No FROM Customers WHERE Name = 'Example Dynamics Lab'"
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngCustomerID = rdWork(0)
            rdWork.Close()

            ' Demo-Sensoren anlegen
            ' ---------------------

            ' KS76C.100 #12025
            ' ----------------

            .CommandText = "SELECT No FROM Sensortypes WHERE Name = 'KS76C.100'"
            ' The type No is kept in lngSensortypeID for all three KS76C.100 sensors (serials
            ' 12025, 12031, 12034) until the KS943B.100 lookup replaces it.
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngSensortypeID = rdWork(0)
            rdWork.Close()

            ' These single-axis sensors are stored with AxisID 2, the same value later given to
            ' the third row of the triaxial sensor.
            .CommandText = "INSERT INTO Sensors (SensortypeID, Serialnumber, CustomerID, AxisID, Demo) " & _
                                    "VALUES (" & lngSensortypeID & ", '12025', " & lngCustomerID & ", 2, 1)"
            .ExecuteResultSet(ResultSetOptions.None)

            ' Type plus serial number picks the row just inserted, as long as no other sensor of
            ' this type carries serial 12025.
            .CommandText = "SELECT No FROM Sensors WHERE SensortypeID = " & lngSensortypeID & " AND Serialnumber = '12025'"
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngSensorID = rdWork(0)
            rdWork.Close()

            ' Frequency Response anlegen 
            ' --------------------------
            dtmDate1 = New DateTime(2012, 6, 3, 10, 15, 0)
            dtmDate2 = New DateTime(2013, 1, 31, 9, 10, 0)

            ' Placeholders only; both are overwritten by the CalibrationSet lookups before any
            ' measurement uses them.
            lngCalibrationSetID1 = 0
            lngCalibrationSetID2 = 0

            .CommandText = "INSERT INTO FrequencyResponses (Date, SensorID, SensortypeID, Comment, Demo) " & _
                                    "VALUES (@Date1, " & _
                                            lngSensorID & ", " & lngSensortypeID & ", " & _
                                            "'KS76.100 #12025 (03.06.2012, Sweep)', 1)"
            ' Nothing clears the parameters between here and the next sensor. The @Date2 insert
            ' therefore carries both dates, and the CalibrationSet inserts and SELECTs further
            ' down depend on both still being bound.
            .Parameters.Add("@Date1", dtmDate1)
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO FrequencyResponses (Date, SensorID, SensortypeID, Comment, Demo) " & _
                                    "VALUES (@Date2, " & _
                                            lngSensorID & ", " & lngSensortypeID & ", " & _
                                            "'KS76.100 #12025 (31.01.2013, Sweep)', 1)"
            .Parameters.Add("@Date2", dtmDate2)
            .ExecuteResultSet(ResultSetOptions.None)

            ' Resultset initialisieren
            .CommandText = "SELECT No FROM FrequencyResponses WHERE SensorID = " & lngSensorID
            ' One query returns both frequency responses of this sensor. ReadFirst takes the first
            ' row as the @Date1 sweep and Read moves to the second as the @Date2 sweep, so exactly
            ' these two rows are expected. Which row comes first is left to the database.
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngFrequencyResponseID1 = rdWork(0)
            rdWork.Read()
            lngFrequencyResponseID2 = rdWork(0)
            rdWork.Close()

            ' CalibrationSet rows get no Demo flag, so DeleteDemoRecord can only remove them
            ' through its per-sensor delete keyed on SensorID.
            .CommandText = "INSERT INTO CalibrationSet (Date, SensorID) VALUES (@Date1, " & lngSensorID & ")"
            .ExecuteResultSet(ResultSetOptions.Updatable)

            .CommandText = "INSERT INTO CalibrationSet (Date, SensorID) VALUES (@Date2, " & lngSensorID & ")"
            .ExecuteResultSet(ResultSetOptions.Updatable)

            ' Date is compared with the bound @Date1 parameter, so the match is on the exact
            ' DateTime inserted above. The key is read by column name because SELECT * does not
            ' fix its position.
            .CommandText = "SELECT * FROM CalibrationSet WHERE Date = @Date1 AND SensorID = " & lngSensorID
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngCalibrationSetID1 = rdWork("No")
            rdWork.Close()

            .CommandText = "SELECT * FROM CalibrationSet WHERE Date = @Date2 AND SensorID = " & lngSensorID
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngCalibrationSetID2 = rdWork("No")
            rdWork.Close()

            ' LastCalibrationSetID eintragen
            .CommandText = "UPDATE Sensors SET LastCalibrationSetID = " & lngCalibrationSetID2 & " WHERE No = " & lngSensorID
            ' The sensor ends up pointing at the later (@Date2) calibration set as its most recent
            ' one.
            .ExecuteResultSet(ResultSetOptions.Updatable)

            ' Messungen
            For intIndex = 0 To (intDemoFrequencies.Length - 1)
                ' Runs once per entry of intDemoFrequencies (22 frequencies, 80 to 10000) and
                ' writes two rows each time, one per sweep. Each row is MeasuringTypeID 2 and
                ' MeasuringModeID 0, linked to its frequency response and calibration set. Every
                ' sensitivity array used here needs at least as many entries as
                ' intDemoFrequencies.
                .CommandText = "INSERT INTO Measurements (SensorID, Date, FrequencyResponseID, MeasuringTypeID, MeasuringModeID, Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID) VALUES (" & _
                                        lngSensorID & ", @Date1, " & _
                                        lngFrequencyResponseID1 & ", 2, 0, " & _
                                        intDemoFrequencies(intIndex) & ", " & _
                                        decDemoFGA1(intIndex).ToString.Replace(",", ".") & ", 'mV/(m/s²)', 23, 1, " & _
                                        lngCalibrationSetID1 & ")"
                .ExecuteResultSet(ResultSetOptions.None)

                ' Decimal.ToString follows the current culture, so on a comma-decimal culture
                ' 10.191D renders as "10,191". Spliced into VALUES unchanged, that would read as
                ' two numbers; Replace turns it back into "10.191".
                .CommandText = "INSERT INTO Measurements (SensorID, Date, FrequencyResponseID, MeasuringTypeID, MeasuringModeID, Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID) VALUES (" & _
                                        lngSensorID & ", @Date2, " & _
                                        lngFrequencyResponseID2 & ", 2, 0, " & _
                                        intDemoFrequencies(intIndex) & ", " & _
                                        decDemoFGA2(intIndex).ToString.Replace(",", ".") & ", 'mV/(m/s²)', 23, 1, " & _
                                        lngCalibrationSetID2 & ")"
                .ExecuteResultSet(ResultSetOptions.None)
            Next

            ' Single-point rows with MeasuringTypeID 1 at frequencies 80 and 160, the same values
            ' stored as ReferenceFrequencyA and B for the type, one per calibration date with a
            ' Deviation. They carry no FrequencyResponseID and belong only to their calibration
            ' set.
            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID, Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date1, 1,  80, 10.268, 'mV/(m/s²)', 23, 1, " & _
                                        lngCalibrationSetID1 & ", 0.002)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID, Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date2, 1,  80, 10.205, 'mV/(m/s²)', 24, 1, " & _
                                        lngCalibrationSetID2 & ", 0.003)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,  Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date1, 1,  160, 10.271, 'mV/(m/s²)', 23, 1, " & _
                                        lngCalibrationSetID1 & ", 0.002)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,  Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date2, 1,  160, 10.203, 'mV/(m/s²)', 24, 1, " & _
                                        lngCalibrationSetID2 & ", 0.001)"
            .ExecuteResultSet(ResultSetOptions.None)

            ' MeasuringTypeID 0 rows have unit 'V' and no Frequency column. The values sit near
            ' the OperationPoint 12.0 stored for the KS76C.100 type.
            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,  Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date1, 0, 12.4, 'V', 23, 1, " & _
                                        lngCalibrationSetID1 & ", 0.03)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,   Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date2, 0, 12.3, 'V', 24, 1, " & _
                                        lngCalibrationSetID2 & ", 0.01)"
            .ExecuteResultSet(ResultSetOptions.None)


            ' KS76C.100 #12031
            ' ----------------

            .CommandText = "INSERT INTO Sensors (SensortypeID, Serialnumber, CustomerID, AxisID, Demo) " & _
                                    "VALUES (" & lngSensortypeID & ", '12031', " & lngCustomerID & ", 2, 1)"
            ' Only the serial number changes; lngSensortypeID and lngCustomerID still hold the
            ' values read earlier.
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "SELECT No FROM Sensors WHERE SensortypeID = " & lngSensortypeID & " AND Serialnumber = '12031'"
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngSensorID = rdWork(0)
            rdWork.Close()

            ' Frequency Response anlegen 
            ' --------------------------
            dtmDate1 = New DateTime(2012, 8, 6, 10, 15, 0)
            dtmDate2 = New DateTime(2012, 12, 22, 9, 10, 0)

            ' Required here: @Date1 and @Date2 from the previous sensor are still bound, and
            ' adding them again without clearing would leave duplicate names in the collection.
            .Parameters.Clear()

            .CommandText = "INSERT INTO FrequencyResponses (Date, SensorID, SensortypeID, Comment, Demo) " & _
                                   "VALUES (@Date1, " & _
                                           lngSensorID & ", " & lngSensortypeID & ", " & _
                                           "'KS76.100 #12031 (06.08.2012, Sweep)', 1)"
            .Parameters.Add("@Date1", dtmDate1)
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO FrequencyResponses (Date, SensorID, SensortypeID, Comment, Demo) " & _
                                    "VALUES (@Date2, " & _
                                            lngSensorID & ", " & lngSensortypeID & ", " & _
                                            "'KS76.100 #12031 (22.12.2012, Sweep)', 1)"
            .Parameters.Add("@Date2", dtmDate2)
            .ExecuteResultSet(ResultSetOptions.None)

            ' Resultset initialisieren
            .CommandText = "SELECT No FROM FrequencyResponses WHERE SensorID = " & lngSensorID
            ' Same two-row read as for the first sensor; with new dates the first row is again
            ' taken as the @Date1 sweep.
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngFrequencyResponseID1 = rdWork(0)
            rdWork.Read()
            lngFrequencyResponseID2 = rdWork(0)
            rdWork.Close()

            .CommandText = "INSERT INTO CalibrationSet (Date, SensorID) VALUES (@Date1, " & lngSensorID & ")"
            .ExecuteResultSet(ResultSetOptions.Updatable)

            .CommandText = "INSERT INTO CalibrationSet (Date, SensorID) VALUES (@Date2, " & lngSensorID & ")"
            .ExecuteResultSet(ResultSetOptions.Updatable)

            .CommandText = "SELECT * FROM CalibrationSet WHERE Date = @Date1 AND SensorID = " & lngSensorID
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngCalibrationSetID1 = rdWork("No")
            rdWork.Close()

            .CommandText = "SELECT * FROM CalibrationSet WHERE Date = @Date2 AND SensorID = " & lngSensorID
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngCalibrationSetID2 = rdWork("No")
            rdWork.Close()

            ' LastCalibrationSetID eintragen
            .CommandText = "UPDATE Sensors SET LastCalibrationSetID = " & lngCalibrationSetID2 & " WHERE No = " & lngSensorID
            .ExecuteResultSet(ResultSetOptions.Updatable)

            ' Messungen
            For intIndex = 0 To (intDemoFrequencies.Length - 1)
                ' This sensor's sweeps come from decDemoFGB1 (first date) and decDemoFGB2 (second
                ' date) instead of the A arrays.
                .CommandText = "INSERT INTO Measurements (SensorID, Date, FrequencyResponseID, MeasuringTypeID, MeasuringModeID, Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID) VALUES (" & _
                                        lngSensorID & ", @Date1, " & _
                                        lngFrequencyResponseID1 & ", 2, 0, " & _
                                        intDemoFrequencies(intIndex) & ", " & _
                                        decDemoFGB1(intIndex).ToString.Replace(",", ".") & ", 'mV/(m/s²)', 23, 1, " & _
                                        lngCalibrationSetID1 & ")"
                .ExecuteResultSet(ResultSetOptions.None)

                .CommandText = "INSERT INTO Measurements (SensorID, Date, FrequencyResponseID, MeasuringTypeID, MeasuringModeID, Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID) VALUES (" & _
                                        lngSensorID & ", @Date2, " & _
                                        lngFrequencyResponseID2 & ", 2, 0, " & _
                                        intDemoFrequencies(intIndex) & ", " & _
                                        decDemoFGB2(intIndex).ToString.Replace(",", ".") & ", 'mV/(m/s²)', 23, 1, " & _
                                        lngCalibrationSetID2 & ")"
                .ExecuteResultSet(ResultSetOptions.None)
            Next

            ' Reference-frequency and voltage rows follow the same shape as for the first sensor,
            ' with different values, temperatures and deviations.
            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID, Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date1, 1,  80, 10.015, 'mV/(m/s²)', 23, 1, " & _
                                        lngCalibrationSetID1 & ", 0.003)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID, Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date2, 1,  80, 10.001, 'mV/(m/s²)', 24, 1, " & _
                                        lngCalibrationSetID2 & ", 0.001)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,  Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date1, 1,  160, 10.026, 'mV/(m/s²)', 23, 1, " & _
                                        lngCalibrationSetID1 & ", 0.002)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,  Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date2, 1,  160, 10.011, 'mV/(m/s²)', 24, 1, " & _
                                        lngCalibrationSetID2 & ", 0.002)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,  Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date1, 0, 12.0, 'V', 23, 1, " & _
                                        lngCalibrationSetID1 & ", 0.1)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,   Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date2, 0, 11.9, 'V', 24, 1, " & _
                                        lngCalibrationSetID2 & ", 0.05)"
            .ExecuteResultSet(ResultSetOptions.None)

            ' KS76C.100 #12034
            ' ----------------

            .CommandText = "INSERT INTO Sensors (SensortypeID, Serialnumber, CustomerID, AxisID, Demo) " & _
                                    "VALUES (" & lngSensortypeID & ", '12034', " & lngCustomerID & ", 2, 1)"
            .ExecuteResultSet(ResultSetOptions.None)

            ' The third KS76C.100 sensor goes through the same insert and lookup sequence, keyed
            ' on serial 12034.
            .CommandText = "SELECT No FROM Sensors WHERE SensortypeID = " & lngSensortypeID & " AND Serialnumber = '12034'"
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngSensorID = rdWork(0)
            rdWork.Close()

            ' Frequency Response anlegen 
            ' --------------------------
            dtmDate1 = New DateTime(2012, 3, 20, 10, 15, 0)
            dtmDate2 = New DateTime(2012, 8, 24, 9, 10, 0)

            ' Cleared again for the same reason as for the previous sensor before the new dates
            ' are bound.
            .Parameters.Clear()

            .CommandText = "INSERT INTO FrequencyResponses (Date, SensorID, SensortypeID, Comment, Demo) " & _
                                   "VALUES (@Date1, " & _
                                           lngSensorID & ", " & lngSensortypeID & ", " & _
                                           "'KS76.100 #12034 (20.03.2012, Sweep)', 1)"
            .Parameters.Add("@Date1", dtmDate1)
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO FrequencyResponses (Date, SensorID, SensortypeID, Comment, Demo) " & _
                                    "VALUES (@Date2, " & _
                                            lngSensorID & ", " & lngSensortypeID & ", " & _
                                            "'KS76.100 #12034 (24.08.2012, Sweep)', 1)"
            .Parameters.Add("@Date2", dtmDate2)
            .ExecuteResultSet(ResultSetOptions.None)

            ' Resultset initialisieren
            .CommandText = "SELECT No FROM FrequencyResponses WHERE SensorID = " & lngSensorID
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngFrequencyResponseID1 = rdWork(0)
            rdWork.Read()
            lngFrequencyResponseID2 = rdWork(0)
            rdWork.Close()

            .CommandText = "INSERT INTO CalibrationSet (Date, SensorID) VALUES (@Date1, " & lngSensorID & ")"
            .ExecuteResultSet(ResultSetOptions.Updatable)

            .CommandText = "INSERT INTO CalibrationSet (Date, SensorID) VALUES (@Date2, " & lngSensorID & ")"
            .ExecuteResultSet(ResultSetOptions.Updatable)

            .CommandText = "SELECT * FROM CalibrationSet WHERE Date = @Date1 AND SensorID = " & lngSensorID
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngCalibrationSetID1 = rdWork("No")
            rdWork.Close()

            .CommandText = "SELECT * FROM CalibrationSet WHERE Date = @Date2 AND SensorID = " & lngSensorID
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngCalibrationSetID2 = rdWork("No")
            rdWork.Close()

            ' LastCalibrationSetID eintragen
            .CommandText = "UPDATE Sensors SET LastCalibrationSetID = " & lngCalibrationSetID2 & " WHERE No = " & lngSensorID
            .ExecuteResultSet(ResultSetOptions.Updatable)

            ' Messungen
            For intIndex = 0 To (intDemoFrequencies.Length - 1)
                ' The sweep is synthesized rather than stored. Rnd returns a value in [0, 1), so
                ' the factor 0.98 + Rnd * 0.04 lies in [0.98, 1.02). For example, 10.199 at
                ' frequency 80 becomes a value from 9.99502 up to, but not including, 10.40298.
                ' CDbl converts the Decimal so the product is a Double, whose ToString is passed
                ' through the same comma-to-dot Replace.
                .CommandText = "INSERT INTO Measurements (SensorID, Date, FrequencyResponseID, MeasuringTypeID, MeasuringModeID, Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID) VALUES (" & _
                                        lngSensorID & ", @Date1, " & _
                                        lngFrequencyResponseID1 & ", 2, 0, " & _
                                        intDemoFrequencies(intIndex) & ", " & _
                                        ((0.98 + (Rnd() * 0.04)) * CDbl(decDemoFGA1(intIndex))).ToString.Replace(",", ".") & ", 'mV/(m/s²)', 23, 1, " & _
                                        lngCalibrationSetID1 & ")"
                .ExecuteResultSet(ResultSetOptions.None)

                ' The second sweep scales decDemoFGB1 rather than an A array; each Rnd call draws
                ' a fresh factor, so the two sweeps vary independently at every point.
                .CommandText = "INSERT INTO Measurements (SensorID, Date, FrequencyResponseID, MeasuringTypeID, MeasuringModeID, Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID) VALUES (" & _
                                        lngSensorID & ", @Date2, " & _
                                        lngFrequencyResponseID2 & ", 2, 0, " & _
                                        intDemoFrequencies(intIndex) & ", " & _
                                        ((0.98 + (Rnd() * 0.04)) * CDbl(decDemoFGB1(intIndex))).ToString.Replace(",", ".") & ", 'mV/(m/s²)', 23, 1, " & _
                                        lngCalibrationSetID2 & ")"
                .ExecuteResultSet(ResultSetOptions.None)
            Next

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID, Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date1, 1,  80, 10.325, 'mV/(m/s²)', 22, 1, " & _
                                        lngCalibrationSetID1 & ", 0.001)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID, Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date2, 1,  80, 10.228, 'mV/(m/s²)', 23, 1, " & _
                                        lngCalibrationSetID2 & ", 0.003)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,  Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date1, 1,  160, 10.331, 'mV/(m/s²)', 22, 1, " & _
                                        lngCalibrationSetID1 & ", 0.002)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,  Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date2, 1,  160, 10.231, 'mV/(m/s²)', 23, 1, " & _
                                        lngCalibrationSetID2 & ", 0.001)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,  Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date1, 0, 12.3, 'V', 23, 1, " & _
                                        lngCalibrationSetID1 & ", 0.03)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,   Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date2, 0, 12.2, 'V', 24, 1, " & _
                                        lngCalibrationSetID2 & ", 0.04)"
            .ExecuteResultSet(ResultSetOptions.None)

            ' Demo-Sensoren anlegen
            ' ---------------------

            ' KS943.100
            ' #12018 Z-Achse
            ' --------------

            .CommandText = "SELECT No FROM Sensortypes WHERE Name = 'KS943B.100'"
            ' Switches the type to KS943B.100; all three axis rows of serial 12018 below use this
            ' value.
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngSensortypeID = rdWork(0)
            rdWork.Close()

            .CommandText = "INSERT INTO Sensors (SensortypeID, Serialnumber, CustomerID, AxisID, Demo) " & _
                                    "VALUES (" & lngSensortypeID & ", '12018', " & lngCustomerID & ", 0, 1)"
            .ExecuteResultSet(ResultSetOptions.None)

            ' AxisID is needed in the filter because all three axis rows share type and serial.
            ' Without it ReadFirst could return another axis's No.
            .CommandText = "SELECT No FROM Sensors WHERE SensortypeID = " & lngSensortypeID & " AND Serialnumber = '12018' AND AxisID = 0"
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngSensorID = rdWork(0)
            rdWork.Close()

            ' Frequency Response anlegen 
            ' --------------------------
            dtmDate1 = New DateTime(2012, 5, 5, 10, 15, 0)
            dtmDate2 = New DateTime(2012, 12, 22, 9, 10, 0)

            ' Bound once and never cleared afterwards. The AxisID 1 and AxisID 2 rows below reuse
            ' these two dates, so every later insert and SELECT in this method relies on these
            ' bindings.
            .Parameters.Clear()
            .Parameters.Add("@Date1", dtmDate1)
            .Parameters.Add("@Date2", dtmDate2)

            ' This axis gets two calibration sets with reference-frequency and voltage
            ' measurements, but no frequency responses and no sweep.
            .CommandText = "INSERT INTO CalibrationSet (Date, SensorID) VALUES (@Date1, " & lngSensorID & ")"
            .ExecuteResultSet(ResultSetOptions.Updatable)

            .CommandText = "INSERT INTO CalibrationSet (Date, SensorID) VALUES (@Date2, " & lngSensorID & ")"
            .ExecuteResultSet(ResultSetOptions.Updatable)

            .CommandText = "SELECT * FROM CalibrationSet WHERE Date = @Date1 AND SensorID = " & lngSensorID
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngCalibrationSetID1 = rdWork("No")
            rdWork.Close()

            .CommandText = "SELECT * FROM CalibrationSet WHERE Date = @Date2 AND SensorID = " & lngSensorID
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngCalibrationSetID2 = rdWork("No")
            rdWork.Close()

            ' LastCalibrationSetID eintragen
            .CommandText = "UPDATE Sensors SET LastCalibrationSetID = " & lngCalibrationSetID2 & " WHERE No = " & lngSensorID
            .ExecuteResultSet(ResultSetOptions.Updatable)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID, Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date1, 1,  80, 9.98, 'mV/(m/s²)', 23, 1, " & _
                                        lngCalibrationSetID1 & ", 0.001)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID, Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date2, 1,  80, 9.99, 'mV/(m/s²)', 24, 1, " & _
                                        lngCalibrationSetID2 & ", 0.003)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,  Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date1, 1,  160, 10.001, 'mV/(m/s²)', 23, 1, " & _
                                        lngCalibrationSetID1 & ", 0.002)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,  Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date2, 1,  160, 10.002, 'mV/(m/s²)', 24, 1, " & _
                                        lngCalibrationSetID2 & ", 0.003)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,  Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date1, 0, 12.5, 'V', 23, 1, " & _
                                        lngCalibrationSetID1 & ", 0.01)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,   Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date2, 0, 12.5, 'V', 24, 1, " & _
                                        lngCalibrationSetID2 & ", 0.02)"
            .ExecuteResultSet(ResultSetOptions.None)


            ' KS943.100
            ' #12018 X-Achse
            ' #12018 Y-Achse

            .CommandText = "INSERT INTO Sensors (SensortypeID, Serialnumber, CustomerID, AxisID, Demo) " & _
                                    "VALUES (" & lngSensortypeID & ", '12018', " & lngCustomerID & ", 1, 1)"
            ' The AxisID 1 row gets only its two calibration sets and one voltage measurement per
            ' date.
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "SELECT No FROM Sensors WHERE SensortypeID = " & lngSensortypeID & " AND Serialnumber = '12018' AND AxisID = 1"
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngSensorID = rdWork(0)
            rdWork.Close()

            .CommandText = "INSERT INTO CalibrationSet (Date, SensorID) VALUES (@Date1, " & lngSensorID & ")"
            .ExecuteResultSet(ResultSetOptions.Updatable)

            .CommandText = "INSERT INTO CalibrationSet (Date, SensorID) VALUES (@Date2, " & lngSensorID & ")"
            .ExecuteResultSet(ResultSetOptions.Updatable)

            .CommandText = "SELECT * FROM CalibrationSet WHERE Date = @Date1 AND SensorID = " & lngSensorID
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngCalibrationSetID1 = rdWork("No")
            rdWork.Close()

            .CommandText = "SELECT * FROM CalibrationSet WHERE Date = @Date2 AND SensorID = " & lngSensorID
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngCalibrationSetID2 = rdWork("No")
            rdWork.Close()

            ' LastCalibrationSetID eintragen
            .CommandText = "UPDATE Sensors SET LastCalibrationSetID = " & lngCalibrationSetID2 & " WHERE No = " & lngSensorID
            .ExecuteResultSet(ResultSetOptions.Updatable)

            ' These voltage rows differ between dates (12.8 then 15.9), unlike the other sensors,
            ' whose two values are close together.
            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,  Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date1, 0, 12.8, 'V', 23, 1, " & _
                                        lngCalibrationSetID1 & ", 0.01)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Measurements (SensorID, Date, MeasuringTypeID,   Measurement, Unit, Temperature, Demo, CalibrationSetID, Deviation) VALUES (" & _
                                        lngSensorID & ", @Date2, 0, 15.9, 'V', 24, 1, " & _
                                        lngCalibrationSetID2 & ", 0.02)"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO Sensors (SensortypeID, Serialnumber, CustomerID, AxisID, Demo) " & _
                                    "VALUES (" & lngSensortypeID & ", '12018', " & lngCustomerID & ", 2, 1)"
            ' The AxisID 2 row is the only axis that receives frequency responses and a sweep.
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "SELECT No FROM Sensors WHERE SensortypeID = " & lngSensortypeID & " AND Serialnumber = '12018' AND AxisID = 2"
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngSensorID = rdWork(0)
            rdWork.Close()

            ' Frequency Response anlegen 
            ' --------------------------

            .CommandText = "INSERT INTO FrequencyResponses (Date, SensorID, SensortypeID, Comment, Demo) " & _
                                    "VALUES (@Date1, " & _
                                            lngSensorID & ", " & lngSensortypeID & ", " & _
                                            "'KS943B.100 #12018 Z-axis (05.05.2012, Sweep)', 1)"
            ' No Parameters.Add precedes this insert; @Date1 and @Date2 are still bound from the
            ' AxisID 0 block.
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "INSERT INTO FrequencyResponses (Date, SensorID, SensortypeID, Comment, Demo) " & _
                                    "VALUES (@Date2, " & _
                                            lngSensorID & ", " & lngSensortypeID & ", " & _
                                            "'KS943B.100 #12018 Z-axis (22.12.2012, Sweep)', 1)"
            .ExecuteResultSet(ResultSetOptions.None)

            ' Resultset initialisieren
            .CommandText = "SELECT No FROM FrequencyResponses WHERE SensorID = " & lngSensorID
            ' A fresh sensor row, so exactly the two responses just inserted are expected here.
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngFrequencyResponseID1 = rdWork(0)
            rdWork.Read()
            lngFrequencyResponseID2 = rdWork(0)
            rdWork.Close()

            .CommandText = "INSERT INTO CalibrationSet (Date, SensorID) VALUES (@Date1, " & lngSensorID & ")"
            .ExecuteResultSet(ResultSetOptions.Updatable)

            .CommandText = "INSERT INTO CalibrationSet (Date, SensorID) VALUES (@Date2, " & lngSensorID & ")"
            .ExecuteResultSet(ResultSetOptions.Updatable)

            .CommandText = "SELECT * FROM CalibrationSet WHERE Date = @Date1 AND SensorID = " & lngSensorID
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngCalibrationSetID1 = rdWork("No")
            rdWork.Close()

            .CommandText = "SELECT * FROM CalibrationSet WHERE Date = @Date2 AND SensorID = " & lngSensorID
            rdWork = .ExecuteResultSet(ResultSetOptions.Scrollable)
            rdWork.ReadFirst()
            lngCalibrationSetID2 = rdWork("No")
            rdWork.Close()

            ' LastCalibrationSetID eintragen
            .CommandText = "UPDATE Sensors SET LastCalibrationSetID = " & lngCalibrationSetID2 & " WHERE No = " & lngSensorID
            .ExecuteResultSet(ResultSetOptions.Updatable)

            ' Messungen
            For intIndex = 0 To (intDemoFrequencies.Length - 1)
                ' The first sweep scales decDemoFGB1 and the second scales decDemoFGA2, each point
                ' by its own random factor in [0.98, 1.02).
                .CommandText = "INSERT INTO Measurements (SensorID, Date, FrequencyResponseID, MeasuringTypeID, MeasuringModeID, Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID) VALUES (" & _
                                        lngSensorID & ", @Date1, " & _
                                        lngFrequencyResponseID1 & ", 2, 0, " & _
                                        intDemoFrequencies(intIndex) & ", " & _
                                        ((0.98 + (Rnd() * 0.04)) * CDbl(decDemoFGB1(intIndex))).ToString.Replace(",", ".") & ", 'mV/(m/s²)', 23, 1, " & _
                                        lngCalibrationSetID1 & ")"
                .ExecuteResultSet(ResultSetOptions.None)

                .CommandText = "INSERT INTO Measurements (SensorID, Date, FrequencyResponseID, MeasuringTypeID, MeasuringModeID, Frequency, Measurement, Unit, Temperature, Demo, CalibrationSetID) VALUES (" & _
                                        lngSensorID & ", @Date2, " & _
                                        lngFrequencyResponseID2 & ", 2, 0, " & _
                                        intDemoFrequencies(intIndex) & ", " & _
                                        ((0.98 + (Rnd() * 0.04)) * CDbl(decDemoFGA2(intIndex))).ToString.Replace(",", ".") & ", 'mV/(m/s²)', 23, 1, " & _
                                        lngCalibrationSetID2 & ")"
                .ExecuteResultSet(ResultSetOptions.None)
            Next

        End With
        End Using

        ' Runs after the command's Using block has ended; the last set assigned to rdWork was
        ' already closed inside it.
        rdWork.Dispose()
        End Using

        ' Anzeige aktualisieren
        UpdateTables()

    End Sub

    ''' <summary>
    ''' Removes the demo data in an order that keeps references valid. First, Sensors.CustomerID and
    ''' SensortypeID are set to NULL where they point at demo customers or types; non-demo sensors
    ''' linked to them survive with nulls. Next, each demo sensor's calibration sets, measurements
    ''' and frequency responses are deleted. Finally, the flagged rows are removed table by table.
    ''' With no demo rows present, every loop is skipped and the deletes affect nothing.
    ''' </summary>
    Friend Sub DeleteDemoRecord()

        Using conDemoData As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)

        Using cmdDelete As New SqlCeCommand
        With cmdDelete
            .Connection = conDemoData
            conDemoData.Open()

            ' FK in Demo-Kunden löschen
            ' -------------------------
            .CommandText = "Select * FROM Customers WHERE Demo = 1"
            ' Walks every demo customer. HasRows guards against an empty set; ReadFirst positions
            ' on the first row, the body runs, and Read advances, returning False after the last
            ' row to end the Do loop.
            Dim rdCustomers As SqlCeResultSet = .ExecuteResultSet(ResultSetOptions.Scrollable)

            If rdCustomers.HasRows Then
                rdCustomers.ReadFirst()
                Do
                    ' Nulling instead of deleting lets any sensor that references a demo customer
                    ' stay in the table while the customer row itself is deleted further down.
                    .CommandText = "UPDATE Sensors SET CustomerID = NULL WHERE CustomerID = " & rdCustomers("No")
                    .ExecuteResultSet(ResultSetOptions.None)
                Loop While rdCustomers.Read
            End If
            rdCustomers.Close()

            ' FK in Demo-Sensortypes löschen
            ' ------------------------------
            .CommandText = "Select * FROM Sensortypes WHERE Demo = 1"
            Dim rdSensortypes As SqlCeResultSet = .ExecuteResultSet(ResultSetOptions.Scrollable)

            If rdSensortypes.HasRows Then
                rdSensortypes.ReadFirst()
                Do
                    ' Same detach step for sensor types, so the Sensortypes delete below no longer
                    ' has sensors referencing those rows.
                    .CommandText = "UPDATE Sensors SET SensortypeID = NULL WHERE SensortypeID = " & rdSensortypes("No")
                    .ExecuteResultSet(ResultSetOptions.None)
                Loop While rdSensortypes.Read
            End If
            rdSensortypes.Close()

            ' FK in Sensoren löschen (incl. Messung & Frequency Response)
            ' -----------------------------

            .CommandText = "SELECT * FROM Sensors WHERE Demo = 1"
            Dim rdSensors As SqlCeResultSet = .ExecuteResultSet(ResultSetOptions.Scrollable)

            If rdSensors.HasRows Then
                rdSensors.ReadFirst()
                Do
                    ' CalibrationSet rows carry no Demo flag, so this per-sensor delete is the
                    ' only way they are removed. Measurements and FrequencyResponses of demo
                    ' sensors go here whatever their own Demo value.
                    .CommandText = "DELETE FROM CalibrationSet WHERE SensorID = " & rdSensors("No")
                    .ExecuteResultSet(ResultSetOptions.None)

                    .CommandText = "DELETE FROM Measurements WHERE SensorID = " & rdSensors("No")
                    .ExecuteResultSet(ResultSetOptions.None)

                    .CommandText = "DELETE FROM FrequencyResponses WHERE SensorID = " & rdSensors("No")
                    .ExecuteResultSet(ResultSetOptions.None)
                Loop While rdSensors.Read
            End If
            rdSensors.Close()


            ' Demo-Daten aus Datenbank löschen
            ' --------------------------------
            .CommandText = "Delete FROM Customers WHERE Demo = 1"
            ' Customers can go first because the loop above already cleared every
            ' Sensors.CustomerID pointing at them.
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "Delete FROM Templates WHERE Demo = 1"
            ' Removes flagged templates as well, although CreateDemoRecord inserts none.
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "Delete FROM Sensors WHERE Demo = 1"
            ' Demo sensors are deleted only after their calibration sets, measurements and
            ' frequency responses are gone.
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "Delete FROM Measurements WHERE Demo = 1"
            ' Catches flagged measurements and frequency responses that belong to sensors other
            ' than the demo ones.
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "Delete FROM FrequencyResponses WHERE Demo = 1"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "Delete FROM Users WHERE Demo = 1"
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "Delete FROM Sensortypes WHERE Demo = 1"
            ' Sensor types are deleted before mountings because each type references a mounting
            ' through MountingID.
            .ExecuteResultSet(ResultSetOptions.None)

            .CommandText = "Delete FROM Mountings WHERE Demo = 1"
            .ExecuteResultSet(ResultSetOptions.None)

        End With
        End Using
        End Using

        ' Anzeige aktualisieren
        UpdateTables()

    End Sub

    ''' <summary>
    ''' Refills each of frmMain's table adapters from the database so the bound controls show the
    ''' current rows. Both Friend routines call it, so CreateDemoRecord refreshes twice: once inside
    ''' DeleteDemoRecord and once at its end.
    ''' </summary>
    Private Sub UpdateTables()

        ' Anzeige aktualisieren
        frmMain.taMountings.Fill(frmMain.VC1xxCDBDataSet.Mountings)
        frmMain.taSensortypes.Fill(frmMain.VC1xxCDBDataSet.Sensortypes)
        frmMain.taTemplates.Fill(frmMain.VC1xxCDBDataSet.Templates)
        frmMain.dgvSensors.DataSource = Nothing  ' Damit Anzeige wg. GetSensorDetails aktualisiert wird
        ' The Sensors table is filled while the grid is unbound; rebinding to bsSensors afterwards
        ' makes the grid pick up the reloaded rows.
        frmMain.taSensors.Fill(frmMain.VC1xxCDBDataSet.Sensors)
        frmMain.dgvSensors.DataSource = frmMain.bsSensors
        frmMain.taCustomers.Fill(frmMain.VC1xxCDBDataSet.Customers)
        frmMain.taFrequencyResponses.Fill(frmMain.VC1xxCDBDataSet.FrequencyResponses)
        frmMain.taMeasurements.Fill(frmMain.VC1xxCDBDataSet.Measurements)

    End Sub

    ''' <summary>
    ''' Sweep frequencies from 80 to 10000. The array's length sets the loop count for every sweep,
    ''' and index i lines up with index i of each sensitivity array.
    ''' </summary>
    Private intDemoFrequencies() As Integer = {80, 101, 127, 160, 202, 254, 320, 403, 508, 640, 807, 1017, 1281, 1614, 2034, 2562, 3228, 4068, 5125, 6458, 8137, 10000}

    ''' <summary>
    ''' Sensitivities in mV/(m/s²), read in parallel with intDemoFrequencies: decDemoFGA1(0) =
    ''' 10.199 is the value at frequency 80 and decDemoFGA1(3) = 10.357 the value at 160. FGA1
    ''' supplies the first sensor's first sweep and the base of the third sensor's first sweep. FGA2
    ''' supplies the first sensor's second sweep and the base of the triaxial AxisID 2 second sweep.
    ''' </summary>
    Private decDemoFGA1() As Decimal = {10.199D, 10.299D, 10.368D, 10.357D, 10.363D, 10.357D, 10.332D, 10.323D, 10.313D, 10.3D, 10.329D, 10.372D, 10.325D, 10.279D, 10.293D, 10.313D, 10.206D, 10.238D, 10.026D, 9.925D, 10.001D, 9.934D, 10.149D, 10.2D}
    Private decDemoFGA2() As Decimal = {10.191D, 10.312D, 10.331D, 10.329D, 10.328D, 10.32D, 10.27D, 10.255D, 10.293D, 10.26D, 10.247D, 10.282D, 10.229D, 10.192D, 10.204D, 10.202D, 10.107D, 10.124D, 9.935D, 9.833D, 9.874D, 9.839D, 10.113D, 10.227D}

    ''' <summary>
    ''' FGB1 supplies the second sensor's first sweep and is the random-scaled base for the third
    ''' sensor's second sweep and the triaxial AxisID 2 first sweep. FGB2 supplies the second
    ''' sensor's second sweep.
    ''' </summary>
    Private decDemoFGB1() As Decimal = {10.276D, 10.307D, 10.335D, 10.341D, 10.374D, 10.361D, 10.434D, 10.312D, 10.359D, 10.303D, 10.315D, 10.338D, 10.361D, 10.279D, 10.313D, 10.324D, 10.223D, 10.131D, 10.101D, 10.088D, 10.063D, 10.049D, 10.287D, 10.378D}
    Private decDemoFGB2() As Decimal = {10.376D, 10.407D, 10.435D, 10.441D, 10.474D, 10.461D, 10.534D, 10.412D, 10.459D, 10.403D, 10.415D, 10.438D, 10.461D, 10.379D, 10.413D, 10.424D, 10.323D, 10.231D, 10.001D, 10.008D, 10.003D, 10.009D, 10.387D, 10.478D}

    Private decDemoFGC1() As Decimal = {1.876D, 1.807D, 1.835D, 1.841D, 1.874D, 1.836D, 1.844D, 1.812D, 1.893D, 1.833D, 1.815D, 1.838D, 1.861D, 1.827D, 1.813D, 1.824D, 1.822D, 1.813D, 1.813D, 1.808D, 1.863D, 1.804D, 1.887D, 1.837D}
    Private decDemoFGC2() As Decimal = {1.876D, 1.84D, 1.835D, 1.841D, 1.874D, 1.814D, 1.853D, 1.841D, 1.845D, 1.84D, 1.815D, 1.838D, 1.861D, 1.837D, 1.841D, 1.842D, 1.832D, 1.823D, 1.801D, 1.808D, 1.8D, 1.8D, 1.887D, 1.878D}

End Module
