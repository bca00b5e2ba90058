' Validates input in the sensor type detail panel, draws a sensor type's reference frequency
' response in a chart, sets grid cursors and saves sensor type edits. The validators share the
' form's ErrorProvider epMain: a failure sets a message and moves focus to the textbox, a success
' clears the message, and in the numeric checks the text "-" means "no value" and passes. The
' validation and chart code each open their own SQL Server Compact connection from the settings
' connection string. The chart is redrawn only while the reference-response tab is selected, and
' menu check states decide how it looks. SensortypeUpdate commits binding-source edits before
' writing the dataset back through the table adapters.
Imports System.Data.SqlServerCe
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.DataVisualization

Partial Public Class frmMain
    Inherits Form

    Private Sub btnMountings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMountings.Click

        ' Reuses the menu item's Click handler so the button and the menu behave the same.
        tsmiMountings.PerformClick()

    End Sub

#Region "Check User Input Sensortypes"

    ''' <summary>
    ''' Returns True only when the name is non-empty and no other sensor type uses it. A disabled
    ''' detail panel returns False without any check. The method compares the name's row count with
    ''' the table's total, and when that does not settle it, compares the number of the row owning
    ''' the name with txtSensortypeNo.
    ''' </summary>
    Private Function CheckSensortypeName(ByVal txtbox As TextBox) As Boolean

        If gbSensortypesDetail.Enabled Then

            ' An empty name gets the same uniqueness message as a duplicate.
            If txtbox.Text = "" Then

                epMain.SetError(txtbox, My.Resources.frmMainStrings.strUniqueSensortype)
                txtbox.Focus()
                Return False

            Else

                Dim sqlcon As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
                Dim sqlrs As SqlCeResultSet
                Dim iCount As Integer
                Dim iCurrentSensortypeCount As Integer

                Using sqlcmd As New SqlCeCommand

                    sqlcmd.Connection = sqlcon
                    sqlcon.Open()

                    ' The first query counts rows already carrying this name. The second query
                    ' counts all rows in the table.
                    sqlcmd.CommandText = "SELECT COUNT(*) FROM Sensortypes WHERE Name = @Name"
                    sqlcmd.Parameters.AddWithValue("@Name", txtbox.Text)
                    sqlrs = sqlcmd.ExecuteResultSet(ResultSetOptions.Scrollable)
                    sqlrs.ReadFirst()
                    iCount = sqlrs.Item(0)
                    sqlrs.Close()

                    sqlcmd.CommandText = "SELECT COUNT(*) FROM Sensortypes"
                    ' The @Name parameter is cleared because the total-count query has no
                    ' placeholder.
                    sqlcmd.Parameters.Clear()
                    sqlrs = sqlcmd.ExecuteResultSet(ResultSetOptions.Scrollable)
                    sqlrs.ReadFirst()
                    iCurrentSensortypeCount = sqlrs.Item(0)

                End Using

                sqlrs.Close()
                sqlcon.Close()
                sqlcon.Dispose()

                ' A count of 0 means the name is not in the database. This is the usual case for a
                ' new name.
                If iCount = 0 Then
                    ' no entry of current sensortypename in db found => everything is fine.

                    If epMain.GetError(txtbox) <> "" Then
                        epMain.SetError(txtbox, "")
                    End If
                    Return True

                ElseIf iCount = iCurrentSensortypeCount Then
                    ' change is not saved to db => sensortypename never saved before moving cursor to a different sensortype

                    If epMain.GetError(txtbox) <> "" Then
                        epMain.SetError(txtbox, "")
                    End If
                    Return True

                Else
                    ' check if sensortypename is original name of current sensortype

                    sqlcon = New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
                    Using sqlcmd As New SqlCeCommand

                        sqlcmd.Connection = sqlcon
                        sqlcon.Open()

                        ' ReadFirst takes the first matching row. When exactly one row has the
                        ' name, its No decides whether the name belongs to the sensor type being
                        ' edited.
                        sqlcmd.CommandText = "SELECT No FROM Sensortypes WHERE Name = @Name"
                        sqlcmd.Parameters.AddWithValue("@Name", txtbox.Text)
                        sqlrs = sqlcmd.ExecuteResultSet(ResultSetOptions.Scrollable)
                        sqlrs.ReadFirst()
                        iCount = sqlrs.Item(0)

                    End Using

                    sqlrs.Close()
                    sqlcon.Close()
                    sqlcon.Dispose()

                    ' Example: editing No 7 and the lookup returns 7. The name is that type's own
                    ' saved name and is accepted. A lookup returning 3 means another type owns the
                    ' name, so the entry is rejected.
                    If iCount <> CInt(txtSensortypeNo.Text) Then

                        epMain.SetError(txtbox, My.Resources.frmMainStrings.strUniqueSensortype)
                        txtbox.Focus()
                        Return False

                    Else

                        epMain.SetError(txtbox, "")
                        Return True

                    End If

                End If

            End If

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' Accepts "-" or a positive number whose load, after unit conversion, is at most 400. Exactly
    ''' 400 passes, and zero or negative values are rejected as not numeric.
    ''' </summary>
    Private Function CheckSensortypeWeight(ByVal txtbox As TextBox) As Boolean

        Dim dbl As Decimal

        If txtbox.Text = "-" Then

            If epMain.GetError(txtbox) <> "" Then
                epMain.SetError(txtbox, "")
            End If
            Return True

        Else

            Try

                ' CDec parses with the current culture. Text it cannot convert throws, and the
                ' Catch turns that into the only-numbers error.
                dbl = CDec(txtbox.Text)

            Catch ex As Exception

                epMain.SetError(txtbox, My.Resources.strOnlyNumbers)
                txtbox.Focus()
                Return False

            End Try

            If dbl <= 0 Then

                epMain.SetError(txtbox, My.Resources.strOnlyNumbers)
                txtbox.Focus()
                Return False

            Else

                If Not chbxUnit.Checked Then

                    ' When chbxUnit is unchecked, the entry in oz is multiplied by 28.35 before the
                    ' limit check. For example, 14.1 becomes 399.7 and is accepted, while 20 becomes
                    ' 567 and is rejected.
                    dbl = dbl * 28.35

                End If

                ' The limit is applied to the converted value, so the comparison always happens in
                ' the same unit whichever unit the checkbox selects.
                If dbl > 400D Then

                    epMain.SetError(txtbox, My.Resources.frmMainStrings.strTooMuchLoad)
                    txtbox.Focus()
                    Return False

                Else

                    If epMain.GetError(txtbox) <> "" Then
                        epMain.SetError(txtbox, "")
                    End If
                    Return True

                End If

            End If

        End If

    End Function

    ''' <summary>
    ''' A shared numeric check with inclusive bounds. With IntegerValue set, any '.' or ',' is
    ''' rejected before parsing, whatever the culture's separator is. Example: LowLimit 0, HighLimit
    ''' 100, text "150". Parsing succeeds, 150 &gt; 100, and the message reads the enter-a-number
    ''' text, then "0", the and text, and "100!".
    ''' </summary>
    Friend Function CheckNumber(ByVal txtbox As TextBox, ByVal LowLimit As Decimal, ByVal HighLimit As Decimal, ByVal IntegerValue As Boolean) As Boolean

        Dim dbl As Decimal

        If txtbox.Text = "-" Then

            ' aktueller Text in txtbox == "-" => wird nicht geprüft

            If epMain.GetError(txtbox) <> "" Then
                epMain.SetError(txtbox, "")
            End If
            Return True

        Else

            If IntegerValue AndAlso (txtbox.Text.Contains(".") Or txtbox.Text.Contains(",")) Then

                epMain.SetError(txtbox, My.Resources.strOnlyInteger)
                txtbox.Focus()
                Return False

            End If

            Try

                dbl = CDec(txtbox.Text)

            Catch ex As Exception

                epMain.SetError(txtbox, My.Resources.strOnlyNumbers)
                txtbox.Focus()
                Return False

            End Try

            ' The high and low branches set the same message and differ only in which bound was
            ' broken.
            If dbl > HighLimit Then

                epMain.SetError(txtbox, My.Resources.strEnterANumber & " " & LowLimit & " " & My.Resources.strAnd & " " & HighLimit & "!")
                txtbox.Focus()
                Return False

            ElseIf dbl < LowLimit Then

                epMain.SetError(txtbox, My.Resources.strEnterANumber & " " & LowLimit & " " & My.Resources.strAnd & " " & HighLimit & "!")
                txtbox.Focus()
                Return False

            Else

                If epMain.GetError(txtbox) <> "" Then
                    epMain.SetError(txtbox, "")
                End If
                Return True

            End If

        End If

    End Function

    ''' <summary>
    ''' Shows the operating point's tolerance band as OP ± OP·Tol/100 in the label. Any "-" field or
    ''' unparsable text gives "(-)". Nothing changes while the detail panel is disabled.
    ''' </summary>
    Private Sub ChangeOPToleranceLabel()

        If gbSensortypesDetail.Enabled Then

            If txtSensortypesOP.Text = "-" Then

                lblSensortypesOPZone.Text = "(-)"

            Else

                If txtSensortypesOPTol.Text = "-" Then

                    lblSensortypesOPZone.Text = "(-)"

                Else

                    Try

                        ' Only index 1 uses pF with whole-number formatting. Every other class
                        ' index is shown in volts with one decimal. Example: OP 200 and Tol 10 on
                        ' index 1 give "(180 pF - 220 pF)". OP 5 and Tol 4 on another index give
                        ' "(4.8 V - 5.2 V)".
                        If cbxClassID.SelectedIndex = 1 Then

                            ' capacitive parameter

                            lblSensortypesOPZone.Text = "(" & Format(CDbl(txtSensortypesOP.Text) - CDbl(txtSensortypesOP.Text) * CDbl(txtSensortypesOPTol.Text) / 100, "#") & " pF - " &
                                                                Format(CDbl(txtSensortypesOP.Text) + CDbl(txtSensortypesOP.Text) * CDbl(txtSensortypesOPTol.Text) / 100, "#") & " pF)"

                        Else

                            ' voltage parameter

                            lblSensortypesOPZone.Text = "(" & Format(CDbl(txtSensortypesOP.Text) - CDbl(txtSensortypesOP.Text) * CDbl(txtSensortypesOPTol.Text) / 100, "#.0") & " V - " &
                                                                Format(CDbl(txtSensortypesOP.Text) + CDbl(txtSensortypesOP.Text) * CDbl(txtSensortypesOPTol.Text) / 100, "#.0") & " V)"

                        End If

                    Catch ex As Exception

                        ' CDbl throws on non-numeric text, so a partly typed value shows "(-)"
                        ' instead of an error.
                        lblSensortypesOPZone.Text = "(-)"

                    End Try

                End If

            End If

        End If

    End Sub

#End Region

#Region "Charts"

#Region "ReferenceResponse"

    Private Sub tpReferenceResponse_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpReferenceResponse.Enter

        ' Entering the tab redraws so the chart matches the current selection and menu options.
        DrawSensortypeReferenceResponse()

    End Sub

    Private Sub msccSensortypes_FrequencyResponse_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles msccSensortypes_FrequencyResponse.VisibleChanged

        ' The caption label is shown and hidden together with the chart.
        lblSensortypesChartCM.Visible = msccSensortypes_FrequencyResponse.Visible

    End Sub

    Private Sub cbxSensortypesReferenceResponse_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxSensortypesReferenceResponse.SelectedValueChanged

        ' Selection changes on other tabs are ignored. Entering the tab redraws anyway.
        If Not tcSensortypes.SelectedTab.Name = tpReferenceResponse.Name Then Exit Sub

        DrawSensortypeReferenceResponse()

    End Sub

    ''' <summary>
    ''' Rebuilds Series(1) from the Measurements rows of the selected frequency response. The first
    ''' row supplies the unit and the reference value for relative scales. The method then sets the
    ''' axes, the optional tolerance zone (Series(0)) and the marker style. Any exception anywhere
    ''' hides the chart instead of showing an error.
    ''' </summary>
    Private Sub DrawSensortypeReferenceResponse()

        Try
            If Not tcSensortypes.SelectedTab.Name = tpReferenceResponse.Name Then Exit Sub

            ' Logarithmic scaling is switched off before the points are cleared and refilled, and
            ' set again later if the menu asks for it.
            msccSensortypes_FrequencyResponse.ChartAreas(0).AxisX.IsLogarithmic = False
            msccSensortypes_FrequencyResponse.Series(0).Points.Clear()
            msccSensortypes_FrequencyResponse.Series(1).Points.Clear()

            ' With no reference selected there is nothing to plot, so the chart is hidden.
            If cbxSensortypesReferenceResponse.SelectedIndex = -1 Then
                msccSensortypes_FrequencyResponse.ChartAreas(0).AxisX.IsLogarithmic = False
                msccSensortypes_FrequencyResponse.Visible = False
                Exit Sub
            End If

            Dim decFirstMeasurement As Decimal
            ' The current row of the frequency-response binding source must be a
            ' FrequencyResponsesRow, or the cast throws into the outer Catch.
            Dim CMDrv As DataRowView = DirectCast(bsSensortypesFrequencyResponses.Current, DataRowView)
            Dim CMSrow As VC1xxCDBDataSet.FrequencyResponsesRow = DirectCast(CMDrv.Row, VC1xxCDBDataSet.FrequencyResponsesRow)
            Dim intSensor As Integer = CMSrow.SensorID

            Dim sqlcon As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
            Dim CREFRS As SqlCeResultSet = Nothing
            Dim sName As String = ""
            Dim strUnit As String

            Using sqlcmd As New SqlCeCommand
                Try

                sqlcmd.Connection = sqlcon
                sqlcon.Open()

                sqlcmd.CommandText = "SELECT * FROM Measurements WHERE FrequencyResponseID = @FrequencyResponseID"
                sqlcmd.Parameters.AddWithValue("@FrequencyResponseID", cbxSensortypesReferenceResponse.SelectedValue)
                CREFRS = sqlcmd.ExecuteResultSet(ResultSetOptions.Scrollable)
                ' The first row is read here for the unit and decFirstMeasurement. An empty result
                ' makes the Item access fail, and the outer Catch then hides the chart.
                CREFRS.ReadFirst()
                strUnit = CStr(CREFRS.Item("Unit"))
                decFirstMeasurement = CDec(CREFRS.Item("Measurement"))

                ' Select Case True runs the first branch whose menu item is checked. If none is
                ' checked, sName stays "" and no points are added.
                Select Case True

                    Case tsmiYNormal.Checked

                        sName = My.Resources.Resources.strSensitivity & ChrW(13) & ChrW(10) & "[" & strUnit & "]"

                    Case tsmiYdB.Checked

                        sName = My.Resources.Resources.strDeviation & " [dB]" & ChrW(13) & ChrW(10) & "Basis: " & CREFRS.Item("Frequency") & " Hz"

                    Case tsmiYProzent.Checked

                        sName = My.Resources.Resources.strDeviation & " [%]" & ChrW(13) & ChrW(10) & "Basis: " & CREFRS.Item("Frequency") & " Hz"

                End Select

                ' ReadFirst already sits on the first row, so the loop body processes it before
                ' Read moves forward. The loop stops when Read returns False. Rows with a null
                ' Frequency are skipped.
                Do

                    Select Case True

                        Case tsmiYNormal.Checked

                            If Not DBNull.Value.Equals(CREFRS.Item("Frequency")) Then
                                msccSensortypes_FrequencyResponse.Series(1).Points.AddXY(CREFRS.Item("Frequency"), CREFRS.Item("Measurement"))
                            End If

                        Case tsmiYdB.Checked

                            If Not DBNull.Value.Equals(CREFRS.Item("Frequency")) Then
                                ' The dB scale is relative to the first measurement. Example: a
                                ' measurement twice the first gives 20·log10(2) ≈ 6.02 dB, and the
                                ' first point itself is 0 dB.
                                msccSensortypes_FrequencyResponse.Series(1).Points.AddXY(CREFRS.Item("Frequency"), 20 * Math.Log10(CREFRS.Item("Measurement") / decFirstMeasurement))
                            End If

                        Case tsmiYProzent.Checked

                            If Not DBNull.Value.Equals(CREFRS.Item("Frequency")) Then
                                ' The percent scale uses the same reference. Example: 1.1 times
                                ' the first measurement plots as (1.1 − 1)·100 = 10.
                                msccSensortypes_FrequencyResponse.Series(1).Points.AddXY(CREFRS.Item("Frequency"), (CREFRS.Item("Measurement") / decFirstMeasurement - 1) * 100)
                            End If

                    End Select

                Loop Until Not CREFRS.Read

                CREFRS.Close()

                ' The border frequencies for the tolerance zone come from the sensor type row
                ' matching txtSensortypeNo. A null border is stored as 0.
                If tsmiFrequencyRange.Checked Then

                    sqlcmd.CommandText = "SELECT * FROM Sensortypes WHERE No = @No"
                    sqlcmd.Parameters.Clear()
                    sqlcmd.Parameters.AddWithValue("@No", CInt(txtSensortypeNo.Text))
                    CREFRS = sqlcmd.ExecuteResultSet(ResultSetOptions.Scrollable)

                    If CREFRS.HasRows Then

                        CREFRS.ReadFirst()

                        If Not DBNull.Value.Equals(CREFRS.Item("FivePBorder")) Then
                            intF5 = CREFRS.Item("FivePBorder")
                        Else
                            intF5 = 0
                        End If

                        If Not DBNull.Value.Equals(CREFRS.Item("TenPBorder")) Then
                            intF10 = CREFRS.Item("TenPBorder")
                        Else
                            intF10 = 0
                        End If

                        If Not DBNull.Value.Equals(CREFRS.Item("ThreeDBBorder")) Then
                            intF3dB = CREFRS.Item("ThreeDBBorder")
                        Else
                            intF3dB = 0
                        End If

                    Else
                        ' With no matching sensor type row, the zone series is switched off and
                        ' the border fields keep their previous values.
                        msccSensortypes_FrequencyResponse.Series(0).Enabled = False
                    End If

                    CREFRS.Close()

                End If

                Finally
                    ' The result set and connection are disposed here even when a query throws.
                    ' The Using block disposes the command.
                    If CREFRS IsNot Nothing Then CREFRS.Dispose()
                    sqlcon.Dispose()
                End Try

            End Using

            ' Achse und Schrift formatieren

            If tsmiLogaritmic.Checked Then

                msccSensortypes_FrequencyResponse.ChartAreas(0).AxisX.IsLogarithmic = True
                ' The logarithmic axis is fixed from 10 to 100000 with grid interval 1, one line
                ' per decade on a log axis. In the linear branch, NaN lets the chart choose the
                ' maximum and the intervals automatically.
                msccSensortypes_FrequencyResponse.ChartAreas(0).AxisX.Minimum = 10
                msccSensortypes_FrequencyResponse.ChartAreas(0).AxisX.Maximum = 100000
                msccSensortypes_FrequencyResponse.ChartAreas(0).AxisX.MajorGrid.Interval = 1
                msccSensortypes_FrequencyResponse.ChartAreas(0).AxisX.MinorGrid.Interval = 1

            Else

                msccSensortypes_FrequencyResponse.ChartAreas(0).AxisX.IsLogarithmic = False
                msccSensortypes_FrequencyResponse.ChartAreas(0).AxisX.Minimum = 0
                msccSensortypes_FrequencyResponse.ChartAreas(0).AxisX.Maximum = Double.NaN
                msccSensortypes_FrequencyResponse.ChartAreas(0).AxisX.MajorGrid.Interval = Double.NaN
                msccSensortypes_FrequencyResponse.ChartAreas(0).AxisX.MinorGrid.Interval = Double.NaN

            End If

            Dim fontAxis As New Font("Arial", 9, FontStyle.Bold)

            msccSensortypes_FrequencyResponse.ChartAreas(0).AxisX.TitleFont = fontAxis
            msccSensortypes_FrequencyResponse.ChartAreas(0).AxisY.Title = sName
            msccSensortypes_FrequencyResponse.ChartAreas(0).AxisY.TitleFont = fontAxis

            ' A checked scale option applies the form-wide limits dblUpperLimit and dblLowerLimit
            ' to the Y axis. Otherwise the absolute scale gets limits from the values passed
            ' through CalculateBorders, and the dB and percent scales auto-scale through NaN.
            If tsmiScaleChart.Checked Then

                msccSensortypes_FrequencyResponse.ChartAreas(0).AxisY.Maximum = dblUpperLimit
                msccSensortypes_FrequencyResponse.ChartAreas(0).AxisY.Minimum = dblLowerLimit

            Else

                If tsmiYNormal.Checked Then

                    Dim dblTopBorder, dblDownBorder As Double
                    Dim PointHigh, PointLow As DataVisualization.Charting.DataPoint

                    ' FindMaxByValue and FindMinByValue need at least one point. If no point was
                    ' added they return Nothing, the YValues access fails, and the outer Catch
                    ' hides the chart.
                    PointHigh = msccSensortypes_FrequencyResponse.Series(1).Points.FindMaxByValue
                    PointLow = msccSensortypes_FrequencyResponse.Series(1).Points.FindMinByValue

                    dblTopBorder = PointHigh.YValues(0)
                    dblDownBorder = PointLow.YValues(0)

                    CalculateBorders(dblTopBorder, dblDownBorder)

                    msccSensortypes_FrequencyResponse.ChartAreas(0).AxisY.Maximum = dblTopBorder
                    msccSensortypes_FrequencyResponse.ChartAreas(0).AxisY.Minimum = dblDownBorder

                Else

                    msccSensortypes_FrequencyResponse.ChartAreas(0).AxisY.Maximum = Double.NaN
                    msccSensortypes_FrequencyResponse.ChartAreas(0).AxisY.Minimum = Double.NaN

                End If

            End If

            If tsmiFrequencyRange.Checked Then

                ' The first measurement is passed on as the reference level for the zone drawing.
                DrawLinearFrequencyRangeZone(msccSensortypes_FrequencyResponse, decFirstMeasurement)
                msccSensortypes_FrequencyResponse.Series(0).Enabled = True

            Else

                msccSensortypes_FrequencyResponse.Series(0).Enabled = False

            End If

            If tsmiHideDataPonits.Checked Then

                ' Without markers the line is drawn 2 wide so it stays visible. With triangle
                ' markers it is 1 wide.
                msccSensortypes_FrequencyResponse.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.None
                msccSensortypes_FrequencyResponse.Series(1).BorderWidth = 2

            Else

                msccSensortypes_FrequencyResponse.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Triangle
                msccSensortypes_FrequencyResponse.Series(1).BorderWidth = 1

            End If

            msccSensortypes_FrequencyResponse.ChartAreas(0).AxisX.Title = My.Resources.ChartStrings.strFrequency
            msccSensortypes_FrequencyResponse.Series(0).LegendText = My.Resources.ChartStrings.strToleranceZone
            msccSensortypes_FrequencyResponse.Series(1).LegendText = My.Resources.ChartStrings.strFrequencyResponse

            msccSensortypes_FrequencyResponse.Visible = True

        Catch ex As Exception

            msccSensortypes_FrequencyResponse.Visible = False

        End Try

        ' Resets the cursor on both the success and the failure path.
        Me.Cursor = Cursors.Default

    End Sub

#End Region

#End Region

#Region "DataGridView Mouse Pointer"

    ''' <summary>
    ''' Columns 2 and 5 show a hand pointer and column 4 an I-beam. Other columns and the header row
    ''' (RowIndex −1) get the default pointer.
    ''' </summary>
    Private Sub dgvSensortypes_Sensors_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        If e.RowIndex >= 0 Then

            Select Case e.ColumnIndex
                Case 2 ' Sensorname
                    Me.Cursor = Cursors.Hand
                Case 4 ' Type
                    Me.Cursor = Cursors.IBeam
                Case 5 ' Measurescreen
                    Me.Cursor = Cursors.Hand
                Case Else
                    Me.Cursor = Cursors.Default
            End Select

        Else
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub dgvSensortypes_Sensors_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        Me.Cursor = Cursors.Default

    End Sub

#End Region

    ''' <summary>
    ''' When attached to the grid's DataError event, this empty handler keeps the grid from showing
    ''' its own error dialog for bad cell values.
    ''' </summary>
    Private Sub dgvSensortypes_Sensors_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs)
        'do nothing
    End Sub

#Region "Update"

    ''' <summary>
    ''' Saves sensor type changes. Pending edits are resolved in a fixed order before anything is
    ''' written, so the adapters see committed rows.
    ''' </summary>
    Friend Sub SensortypeUpdate()

        Try

            ' Validating the focused control first pushes any half-typed value into its binding
            ' before EndEdit runs.
            ValidateFocused(Me)

            bsSensortypes.EndEdit()

            ' Pending edits on the sensor binding sources are discarded, not saved. Only edits to
            ' sensor types and frequency responses are committed.
            bsSensortypes_Sensors.CancelEdit()
            bsSensortypesFrequencyResponses.EndEdit()
            bsSensors.CancelEdit()

            Try

                ' Sensors is written first, then the whole dataset through the manager, then
                ' Sensortypes. A failure in any of the three skips the rest and shows the
                ' exception message.
                taSensors.Update(Me.VC1xxCDBDataSet.Sensors)
                TableAdapterManager.UpdateAll(Me.VC1xxCDBDataSet)
                taSensortypes.Update(Me.VC1xxCDBDataSet.Sensortypes)

            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' The add button is enabled again after the save attempt, whether it succeeded or not.
            ' Errors outside the inner Try are swallowed silently.
            bnSensortypesAddNewItem.Enabled = True

        Catch ex As Exception
            'do nothing...
        End Try

    End Sub

#End Region


End Class
