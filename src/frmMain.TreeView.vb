' Rebuilds the main tree view from the SQL Server Compact database while keeping the user's
' expansion state across the rebuild. FillTreeView first records which nodes are open: the roots
' go through SaveMainNodes into My.Settings, and deeper nodes go through SaveTreenodes into four
' tab-separated strings, one per root. It then clears the tree and adds four roots in a fixed
' order: devices, customers, sensor types and sensors. After the rebuild, RestoreMainNodes and
' ExpandTreenodes reopen nodes by matching node text against the saved state. Node Tags carry a
' kind prefix and a database key ("0-" device, "1-" customer, "2-" sensor type, "3-" sensor),
' while grouping nodes carry a resource string.
Imports System.Data.SqlServerCe

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>Fill the treeview on the startpage with Devices, customers, etc.</summary>
    Friend Sub FillTreeView()
        'if equipment search is cancelled, Me.FillTreeview.
        If bNotFillTreeview Then Exit Sub

        ' Holds one saved-state string per root, in root order 0 to 3. Each string is a list of
        ' lines holding node text, a tab, and "1" for expanded or "0" for collapsed; SaveTreenodes
        ' fills them and ExpandTreenodes reads them after the rebuild.
        Dim oldtnDevice, oldtnCustomer, oldtnSensortype, oldtnSensor As String
        oldtnDevice = ""
        oldtnCustomer = ""
        oldtnSensortype = ""
        oldtnSensor = ""

        ' Must run before Nodes.Clear below, because the expansion flags are read from the nodes
        ' that are about to be discarded.
        SaveMainNodes()

        ' On a first fill the tree may have fewer than four roots, so Nodes(n) throws. The empty
        ' Catch then leaves the remaining strings empty, and no node under those roots is
        ' re-expanded.
        Try
            If tvMain.Nodes(0).Nodes.Count <> 0 Then
                For Each tnMain As TreeNode In tvMain.Nodes(0).Nodes
                    SaveTreenodes(tnMain, oldtnDevice)
                Next
            End If

            If tvMain.Nodes(1).Nodes.Count <> 0 Then
                For Each tnMain As TreeNode In tvMain.Nodes(1).Nodes
                    SaveTreenodes(tnMain, oldtnCustomer)
                Next
            End If

            If tvMain.Nodes(2).Nodes.Count <> 0 Then
                For Each tnMain As TreeNode In tvMain.Nodes(2).Nodes
                    SaveTreenodes(tnMain, oldtnSensortype)
                Next
            End If

            If tvMain.Nodes(3).Nodes.Count <> 0 Then
                For Each tnMain As TreeNode In tvMain.Nodes(3).Nodes
                    SaveTreenodes(tnMain, oldtnSensor)
                Next
            End If
        Catch ex As Exception
        End Try


        'Get connection
        Dim connection As SqlCeConnection

        ' These variables are reused at each depth: root, first-level entry, grouping child,
        ' serial or sensor node, and axis node.
        Dim tnMainNode, tnSubNode, tnChildNode, tnSubChildNode, tnSettings As TreeNode

        ' Suppresses repainting while the tree is cleared and refilled; the EndUpdate call at the
        ' end of the method pairs with it.
        tvMain.BeginUpdate()
        tvMain.Nodes.Clear()

        ' The connection is opened outside the Try, and both the normal path and the Catch close
        ' it.
        connection = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        connection.Open()
        Try
            ' Every query below shares this one command. Each query overwrites CommandText, and
            ' parameterised queries clear Parameters right after execution. Outer result sets stay
            ' open and keep being read while the same command runs the inner queries.
            Using command As New SqlCeCommand
                command.Connection = connection

                '/////////////////////     Devices    \\\\\\\\\\\\\\\\\\\\\
                'Create "Devices-Node"
                tnMainNode = tvMain.Nodes.Add(My.Resources.strDevices)
                ' This is root index 0. The order of the four root Add calls fixes the indexes 0
                ' to 3 that SaveMainNodes, RestoreMainNodes and the expand loops use.
                tnMainNode.Tag = My.Resources.strDevices

                'Search Devices...
                command.CommandText = "SELECT * FROM Devices"
                ' A scrollable result set supports ReadFirst. Each block calls it to reach the
                ' first row, then runs a Do...Loop While that calls Read after each row. The
                ' HasRows check keeps an empty table out of the loop.
                Dim deviceResultSet As SqlCeResultSet = command.ExecuteResultSet(ResultSetOptions.Scrollable)

                'If Devices-Resultset has rows....
                If deviceResultSet.HasRows Then
                    'Read first row...
                    deviceResultSet.ReadFirst()
                    Do
                        'Add row to current node
                        tnSubNode = tnMainNode.Nodes.Add(deviceResultSet("Device").ToString & " - #" & deviceResultSet("SerialNumber").ToString)
                        ' A device row with No 7 gets the Tag "0-7"; the node text joins the
                        ' device name and its serial number after " - #".
                        tnSubNode.Tag = "0-" & deviceResultSet("No").ToString
                    Loop While deviceResultSet.Read()
                End If
                deviceResultSet.Close()

                '/////////////////////     Customers    \\\\\\\\\\\\\\\\\\\\\
                'Select Special settings
                If My.Settings.InternalUse Then
                    'Create "Devisions-Node"
                    tnMainNode = tvMain.Nodes.Add(My.Resources.strDevisions)
                    ' Either label goes to root index 1, so the saved expansion state of this root
                    ' applies whichever label InternalUse selects.
                    tnMainNode.Tag = My.Resources.strDevisions
                Else
                    'Create "Customers-Node"
                    tnMainNode = tvMain.Nodes.Add(My.Resources.strCustomers)
                    tnMainNode.Tag = My.Resources.strCustomers
                End If

                'Search Customers...
                command.CommandText = "SELECT * FROM Customers ORDER BY Name"
                Dim customerResultSet As SqlCeResultSet = command.ExecuteResultSet(ResultSetOptions.Scrollable)

                'If Customer-Resultset has rows....
                If customerResultSet.HasRows Then
                    'Read first row...
                    customerResultSet.ReadFirst()
                    ' The whole sensor type table is queried again for each customer. A sensor
                    ' type child appears only if this customer has at least one sensor of that
                    ' type.
                    Do
                        'Add row to current node
                        tnSubNode = tnMainNode.Nodes.Add(customerResultSet("Name").ToString)
                        tnSubNode.Tag = "1-" & customerResultSet("No")

                        'Is there a sensortype having the current customer?

                        'Search Sensortype...
                        command.CommandText = "SELECT * FROM Sensortypes ORDER BY Name"
                        Dim stResultSet As SqlCeResultSet = command.ExecuteResultSet(ResultSetOptions.Scrollable)

                        'If sensortype resultset has rows...
                        If stResultSet.HasRows Then
                            'Read first row...
                            stResultSet.ReadFirst()
                            Do
                                'Search for sensors....
                                command.CommandText = "SELECT * FROM Sensors WHERE SensortypeID = @SensortypeID AND CustomerID = @CustomerID"
                                ' Both values come from the current rows of the two outer result
                                ' sets, which stay positioned while this inner query runs.
                                command.Parameters.AddWithValue("@SensortypeID", stResultSet("No"))
                                command.Parameters.AddWithValue("@CustomerID", customerResultSet("No"))
                                Dim sensorResultSet As SqlCeResultSet = command.ExecuteResultSet(ResultSetOptions.Scrollable)
                                ' The next query on the shared command adds parameters with the
                                ' same names. Clearing here keeps them from piling up alongside
                                ' these ones.
                                command.Parameters.Clear()

                                'if sensor resultset has rows...
                                If sensorResultSet.HasRows Then
                                    'Add row to current node
                                    tnChildNode = tnSubNode.Nodes.Add(stResultSet("Name"))
                                    ' Added only after the sensor query returned rows, so types
                                    ' without sensors for this customer never appear.
                                    tnChildNode.Tag = "2-" & stResultSet("No")

                                    'read first row...
                                    sensorResultSet.ReadFirst()

                                    'Triaxial?
                                    '/////////////////////////////////////////////TRIAXIAL///////////////////////////////////////////////////////
                                    If stResultSet("Triaxial") = True Then
                                        'Sensor is triaxial, so there are no more items in the sub-node. Be careful if order by serialnumber
                                        Dim SerialList As New ArrayList
                                        ' For triaxial types the code treats rows sharing a serial
                                        ' number as the axes of one sensor. SerialList lets only
                                        ' the first row of each serial create a node. That serial
                                        ' node gets no Tag; only its axis children do.
                                        Do
                                            'If take serial already added to sub-node.
                                            If SerialList.Contains(sensorResultSet("Serialnumber")) = False Then
                                                'If not added until now, serialnumber has to be added. Add serial to list and add to treeview
                                                SerialList.Add(sensorResultSet("Serialnumber"))

                                                'Add parent node for serial and axis.
                                                tnSubChildNode = tnChildNode.Nodes.Add("#" & sensorResultSet("Serialnumber"))

                                                'Search axis for node
                                                command.CommandText = "SELECT * FROM Sensors WHERE SensortypeID = @SensortypeID AND Serialnumber = @Serialnumber ORDER BY AxisID"
                                                ' This axis query filters by sensor type and serial
                                                ' number only, returning every row of that serial in
                                                ' AxisID order.
                                                command.Parameters.AddWithValue("@SensortypeID", stResultSet("No"))
                                                command.Parameters.AddWithValue("@Serialnumber", sensorResultSet("Serialnumber"))
                                                Dim axisResultSet As SqlCeResultSet = command.ExecuteResultSet(ResultSetOptions.Scrollable)
                                                ' Cleared before Read moves the sensor result set
                                                ' on, so the next serial's query starts with no
                                                ' parameters.
                                                command.Parameters.Clear()

                                                'Are there axis to read...
                                                If axisResultSet.HasRows Then
                                                    'Yes...
                                                    axisResultSet.ReadFirst()
                                                    Do
                                                        'Add Axis to node
                                                        Select Case axisResultSet("AxisID")
                                                            ' AxisID 0, 1 and 2 become X, Y and Z nodes, each
                                                            ' tagged with its own sensor row No. A row with any
                                                            ' other AxisID adds no node.
                                                            Case 0
                                                                tnSettings = tnSubChildNode.Nodes.Add("X-" & My.Resources.strAxis)
                                                                tnSettings.Tag = "3-" & axisResultSet("No")
                                                            Case 1
                                                                tnSettings = tnSubChildNode.Nodes.Add("Y-" & My.Resources.strAxis)
                                                                tnSettings.Tag = "3-" & axisResultSet("No")
                                                            Case 2
                                                                tnSettings = tnSubChildNode.Nodes.Add("Z-" & My.Resources.strAxis)
                                                                tnSettings.Tag = "3-" & axisResultSet("No")
                                                        End Select
                                                    Loop While axisResultSet.Read
                                                End If
                                                axisResultSet.Close()
                                            End If
                                        Loop While sensorResultSet.Read()
                                    Else
                                        '/////////////////////////////////////////////NO TRIAXIAL///////////////////////////////////////////////////////
                                        'Sensor isn´t triaxial: Add all sensors...
                                        Do
                                            ' Non-triaxial types get one node per sensor row,
                                            ' tagged directly with the row No; for example, No 15
                                            ' gives "3-15".
                                            tnSubChildNode = tnChildNode.Nodes.Add("#" & sensorResultSet("Serialnumber"))
                                            tnSubChildNode.Tag = "3-" & sensorResultSet("No")
                                        Loop While sensorResultSet.Read
                                    End If
                                End If
                                ' Closed whether or not rows were found, before the next sensor
                                ' type row is read.
                                sensorResultSet.Close()
                            Loop While stResultSet.Read()
                        End If
                        stResultSet.Close()


                        'All sensors not assigned to a sensortype can currently not be given readings.
                        command.CommandText = "SELECT * FROM Sensors WHERE SensortypeID IS NULL AND CustomerID = @CustomerID ORDER BY Serialnumber"
                        ' Sensors with no type are listed per customer, under a red grouping node
                        ' that appears only when such sensors exist.
                        command.Parameters.AddWithValue("@CustomerID", customerResultSet("No"))
                        Dim resultSet As SqlCeResultSet = command.ExecuteResultSet(ResultSetOptions.Scrollable)
                        command.Parameters.Clear()
                        If resultSet.HasRows Then
                            resultSet.ReadFirst()

                            'Create new node for unassigned sensors
                            tnChildNode = tnSubNode.Nodes.Add(My.Resources.frmMainStrings.strUnassignedSensors)
                            ' The grouping node is tagged with its caption rather than a prefixed
                            ' key, unlike the sensor nodes beneath it.
                            tnChildNode.Tag = My.Resources.frmMainStrings.strUnassignedSensors
                            tnChildNode.ForeColor = Color.Red

                            'Write sensor...
                            Do
                                tnSubChildNode = tnChildNode.Nodes.Add("#" & resultSet("Serialnumber"))
                                tnSubChildNode.Tag = "3-" & resultSet("No")
                                tnSubChildNode.ForeColor = Color.Red
                            Loop While resultSet.Read()
                        End If
                        resultSet.Close()

                    Loop While customerResultSet.Read()
                End If
                customerResultSet.Close()

                '/////////////////////     Sensortypes    \\\\\\\\\\\\\\\\\\\\\
                'Create "Sensortypes-Node"
                tnMainNode = tvMain.Nodes.Add(My.Resources.strSensortypes)
                ' Root index 2 lists every sensor type, whether or not any sensor uses it, each
                ' tagged "2-" plus its No.
                tnMainNode.Tag = My.Resources.strSensortypes

                'Select Sensortypes..
                command.CommandText = "SELECT * FROM Sensortypes ORDER BY Name"
                Dim resultSet2 As SqlCeResultSet = command.ExecuteResultSet(ResultSetOptions.Scrollable)

                If resultSet2.HasRows Then
                    'Read first Sensortype...
                    resultSet2.ReadFirst()
                    Do
                        'write Sensortype..
                        tnSubNode = tnMainNode.Nodes.Add(resultSet2("Name").ToString)
                        tnSubNode.Tag = "2-" & resultSet2("No")
                    Loop While resultSet2.Read()
                End If
                resultSet2.Close()

                'Search unassigned Sensors...
                command.CommandText = "SELECT * FROM Sensors WHERE SensortypeID IS NULL ORDER BY Serialnumber"
                ' resultSet2 is reused after being closed. This query has no customer filter, so
                ' every untyped sensor in the database appears here.
                resultSet2 = command.ExecuteResultSet(ResultSetOptions.Scrollable)

                'If unassigned Sensors...
                If resultSet2.HasRows Then
                    'Read first sensor...
                    resultSet2.ReadFirst()

                    'Create new node for unassigned sensors
                    tnSubNode = tnMainNode.Nodes.Add(My.Resources.frmMainStrings.strUnassignedSensors)
                    tnSubNode.Tag = My.Resources.frmMainStrings.strUnassignedSensors
                    tnSubNode.ForeColor = Color.Red

                    'Write sensor...
                    Do
                        tnChildNode = tnSubNode.Nodes.Add("#" & resultSet2("Serialnumber"))
                        tnChildNode.Tag = "3-" & resultSet2("No")
                        tnChildNode.ForeColor = Color.Red
                    Loop While resultSet2.Read()
                End If
                resultSet2.Close()


                '/////////////////////     Sensors    \\\\\\\\\\\\\\\\\\\\\
                'Create "Sensors-Node"
                tnMainNode = tvMain.Nodes.Add(My.Resources.strSensors)
                tnMainNode.Tag = My.Resources.strSensors
                'Search Sensortypes...
                command.CommandText = "SELECT * FROM Sensortypes ORDER BY Name"
                ' Root index 3 repeats the sensor type walk without the customer filter. A type
                ' appears only if some sensor uses it, and its serial and axis nodes are built as
                ' in the customer branch.
                Dim resultSet3 As SqlCeResultSet = command.ExecuteResultSet(ResultSetOptions.Scrollable)

                'sensortype rows to read...
                If resultSet3.HasRows Then

                    'Read first row of all Sensortypes
                    resultSet3.ReadFirst()

                    Do
                        'If sensortypes are not used by sensors, they are not necessary...
                        command.CommandText = "SELECT * FROM Sensors WHERE SensortypeID = @SensortypeID ORDER BY Serialnumber"
                        command.Parameters.AddWithValue("@SensortypeID", resultSet3("No"))
                        Dim resultSet4 As SqlCeResultSet = command.ExecuteResultSet(ResultSetOptions.Scrollable)
                        command.Parameters.Clear()

                        'Are there sensors?
                        If resultSet4.HasRows Then
                            ' This sensor type node is created only after the sensor query proved
                            ' non-empty.
                            tnSubNode = tnMainNode.Nodes.Add(resultSet3("Name").ToString)
                            tnSubNode.Tag = "2-" & resultSet3("No")

                            'read first sensor
                            resultSet4.ReadFirst()

                            '/////////////////////////////////////////////TRIAXIAL///////////////////////////////////////////////////////
                            'is sensortype triaxial...(If sensor: read if serial already written)
                            If resultSet3("Triaxial") = True Then
                                'Sensor is triaxial, so there are no more items in the sub-node. Be careful if order by serialnumber
                                Dim SerialList As New ArrayList
                                ' This uses the same serial de-duplication as the customer branch:
                                ' the first row of each serial creates the untagged serial node
                                ' and fetches all its axes.
                                Do
                                    'Sensors serial already written
                                    If SerialList.Contains(resultSet4("Serialnumber")) = False Then
                                        SerialList.Add(resultSet4("Serialnumber"))

                                        'Add new Node with serial
                                        tnChildNode = tnSubNode.Nodes.Add("#" & resultSet4("Serialnumber"))

                                        'Write axis of serial
                                        command.CommandText = "SELECT * FROM Sensors WHERE SensortypeID = @SensortypeID AND Serialnumber = @Serialnumber ORDER BY AxisID"
                                        command.Parameters.AddWithValue("@SensortypeID", resultSet3("No"))
                                        command.Parameters.AddWithValue("@Serialnumber", resultSet4("Serialnumber"))
                                        Dim resultSet5 As SqlCeResultSet = command.ExecuteResultSet(ResultSetOptions.Scrollable)
                                        command.Parameters.Clear()

                                        'Axis present?
                                        If resultSet5.HasRows Then

                                            'Read first axis...
                                            resultSet5.ReadFirst()
                                            Do
                                                ' Uses the same X, Y, Z mapping as the customer
                                                ' branch; other AxisID values are skipped.
                                                Select Case resultSet5("AxisID")
                                                    Case 0
                                                        tnSubChildNode = tnChildNode.Nodes.Add("X-" & My.Resources.strAxis)
                                                        tnSubChildNode.Tag = "3-" & resultSet5("No")
                                                    Case 1
                                                        tnSubChildNode = tnChildNode.Nodes.Add("Y-" & My.Resources.strAxis)
                                                        tnSubChildNode.Tag = "3-" & resultSet5("No")
                                                    Case 2
                                                        tnSubChildNode = tnChildNode.Nodes.Add("Z-" & My.Resources.strAxis)
                                                        tnSubChildNode.Tag = "3-" & resultSet5("No")
                                                End Select
                                            Loop While resultSet5.Read()


                                        End If
                                        resultSet5.Close()

                                    End If

                                Loop While resultSet4.Read()

                            Else
                                '/////////////////////////////////////////////NO TRIAXIAL///////////////////////////////////////////////////////
                                'No axis present so only sensors of the sensortype are printed...
                                Do
                                    ' For non-triaxial types, each sensor row becomes one node
                                    ' tagged "3-" plus its No.
                                    tnChildNode = tnSubNode.Nodes.Add("#" & resultSet4("Serialnumber"))
                                    tnChildNode.Tag = "3-" & resultSet4("No")
                                Loop While resultSet4.Read()
                            End If
                        End If
                        resultSet4.Close()
                    Loop While resultSet3.Read()
                End If

                'Search unassigned Sensors...
                command.CommandText = "SELECT * FROM Sensors WHERE SensortypeID IS NULL ORDER BY Serialnumber"
                ' Lists all sensors without a type under a red grouping node in this root as well.
                resultSet3 = command.ExecuteResultSet(ResultSetOptions.Scrollable)

                'If unassigned Sensors...
                If resultSet3.HasRows Then

                    'Read first sensor...
                    resultSet3.ReadFirst()

                    'Create new node for unassigned sensors
                    tnSubNode = tnMainNode.Nodes.Add(My.Resources.frmMainStrings.strUnassignedSensors)
                    tnSubNode.Tag = My.Resources.frmMainStrings.strUnassignedSensors
                    tnSubNode.ForeColor = Color.Red

                    'Write sensor...
                    Do
                        tnChildNode = tnSubNode.Nodes.Add("#" & resultSet3("Serialnumber"))
                        tnChildNode.Tag = "3-" & resultSet3("No")
                        tnChildNode.ForeColor = Color.Red
                    Loop While resultSet3.Read()
                End If
                resultSet3.Close()

            End Using

            'Close connection
            connection.Close()
        Catch ex As Exception
            ' Any database or reading error lands here. The connection is closed, the error is not
            ' reported, and the tree keeps whatever nodes were added before the failure.
            connection.Close()
        End Try

        ' Roots are reopened from My.Settings first; the per-node passes below then expand deeper
        ' nodes.
        RestoreMainNodes()

        ' The children of each root are matched against the string saved from the same root index
        ' before the rebuild.
        For Each tnNode As TreeNode In tvMain.Nodes.Item(0).Nodes
            ExpandTreenodes(tnNode, oldtnDevice)
        Next
        For Each tnNode As TreeNode In tvMain.Nodes.Item(1).Nodes
            ExpandTreenodes(tnNode, oldtnCustomer)
        Next
        For Each tnNode As TreeNode In tvMain.Nodes.Item(2).Nodes
            ExpandTreenodes(tnNode, oldtnSensortype)
        Next
        For Each tnNode As TreeNode In tvMain.Nodes.Item(3).Nodes
            ExpandTreenodes(tnNode, oldtnSensor)
        Next

        ' The form cursor is set back to the default pointer before repainting resumes.
        Cursor = System.Windows.Forms.Cursors.Default
        tvMain.EndUpdate()
    End Sub 'FillTreeView

    ''' <summary>Saves whether the nodes of the treeview 'Customers', Sensors', etc. are collapsed or expanded</summary>
    Private Sub SaveMainNodes()
        'Dim Treeview setting...(if n/a or other error
        Try
            ' Stored in My.Settings. If the tree has fewer than four roots, the first missing
            ' index throws, and the Catch leaves that setting and the later ones at their previous
            ' values.
            My.Settings.DeviceNode = tvMain.Nodes(0).IsExpanded
            My.Settings.CustomerNode = tvMain.Nodes(1).IsExpanded
            My.Settings.SensortypeNode = tvMain.Nodes(2).IsExpanded
            My.Settings.SensorNode = tvMain.Nodes(3).IsExpanded
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Restores whether the nodes of the treeview 'Customers', Sensors', etc. are collapsed or expanded</summary>
    Private Sub RestoreMainNodes()
        'Devices
        If My.Settings.DeviceNode = True Then
            ' Only expands. The roots are new after Nodes.Clear and start collapsed, so a False
            ' setting needs no call.
            tvMain.Nodes(0).Expand()
        End If
        'Customers
        If My.Settings.CustomerNode = True Then
            tvMain.Nodes(1).Expand()
        End If
        'Sensortypes
        If My.Settings.SensortypeNode = True Then
            tvMain.Nodes(2).Expand()
        End If
        'Sensors
        If My.Settings.SensorNode = True Then
            tvMain.Nodes(3).Expand()
        End If
    End Sub

    ''' <summary>Save the information whether a tree node is expanded of collapsed and also all the child nodes</summary>
    Private Sub SaveTreenodes(ByVal tn As TreeNode, ByRef oldtreenodes As String)
        ' Appends one line per node. For example, an expanded node with the text "#1234" adds
        ' "#1234", a tab, "1" and CR LF. The string is passed ByRef, so every recursive call
        ' appends to the caller's string.
        If tn.IsExpanded Then
            oldtreenodes &= tn.Text & vbTab & "1" & vbCrLf
        Else
            oldtreenodes &= tn.Text & vbTab & "0" & vbCrLf
        End If

        ' This loop writes the direct children. The recursive call on each grandchild writes that
        ' grandchild and its children, so every descendant of tn is written exactly once, in
        ' depth-first order.
        For Each tnNode As TreeNode In tn.Nodes
            If tnNode.IsExpanded Then
                oldtreenodes &= tnNode.Text & vbTab & "1" & vbCrLf
            Else
                oldtreenodes &= tnNode.Text & vbTab & "0" & vbCrLf
            End If

            For Each child As TreeNode In tnNode.Nodes
                SaveTreenodes(child, oldtreenodes)
            Next
        Next
    End Sub

    ''' <summary>Looks into the string if the tree node has to be expanded and opens it if yes and the child nodes likewise.</summary>
    Private Sub ExpandTreenodes(ByVal tn As TreeNode, ByRef oldtreenodes As String)
        ' The whole saved string is split again for every node visited.
        Dim lines As String() = oldtreenodes.Split(vbCrLf)

        For Each line As String In lines
            Dim values As String() = line.Split(vbTab)
            Try
                ' Matching uses the text alone, and the first matching line wins. Nodes that share
                ' a text, such as axis nodes under different serials, all follow the first saved
                ' line with that text. The code expects lines cut at the carriage return, so
                ' TrimStart drops the line feed left at the start of each later line.
                If values(0).TrimStart(CChar(vbLf)) = tn.Text Then
                    If values(1) = "1" Then
                        tn.Expand()
                    End If
                    ' The search stops at the first match, whether its flag is "1" or "0". A
                    ' matched line with no tab part throws on values(1), and the Catch ends the
                    ' search the same way, leaving the node collapsed.
                    Exit For
                End If
            Catch ex As Exception
                Exit For
            End Try
        Next

        ' The recursion covers every descendant. Each child is matched against the whole string,
        ' not only the lines saved under its old parent.
        For Each child As TreeNode In tn.Nodes
            ExpandTreenodes(child, oldtreenodes)
        Next

    End Sub

End Class
