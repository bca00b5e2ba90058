' Handles the main form's navigation tree, main menu, search buttons, closing, and the charts'
' context menu. Selecting a tree node maps its Tag either to a top-level tab or, for tags of the
' form "division-number", to a record in one of four binding sources, whose Position is then
' moved. Closing writes the tree's node state and the window geometry into My.Settings, then
' closes the device. The chart menu acts on the first visible chart among four, checked in a fixed
' order. It shows that chart's title only while printing or saving, and hides it again afterwards.
Imports System.ComponentModel
Imports Microsoft.Reporting.WinForms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles
Imports System.Windows
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.TabAppearance


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resolves the selected node's Tag to a tab or a record. Plain category tags are matched
    ''' against resource strings first; any other tag containing "-" is read as division and record
    ''' number. Any exception, such as no selected node or a non-numeric part, is caught at the end
    ''' and the tree is rebuilt.
    ''' </summary>
    Private Sub tvMain_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles tvMain.AfterSelect
        Dim strNode As String
        Dim iDevision As Integer
        Dim iNo As Integer
        Dim iIndex As Integer
        Dim strCutNode() As String

        Try
            strNode = tvMain.SelectedNode.Tag

            ' Select Case True runs the first case that is true, so a tag equal to a category
            ' resource never reaches the "-" branch.
            Select Case True
                Case strNode = My.Resources.strDevices
                    tcMain.SelectedTab = tpDevices
                    Return
                Case strNode = My.Resources.strCustomers
                    tcMain.SelectedTab = tpCustomers
                    Return
                Case strNode = My.Resources.strDevisions
                    tcMain.SelectedTab = tpCustomers
                    Return
                Case strNode = My.Resources.strSensortypes
                    tcMain.SelectedTab = tpSensortypes
                    Return
                Case strNode = My.Resources.frmMainStrings.strUnassignedSensors
                    tcMain.SelectedTab = tpSensortypes
                    Return
                Case strNode = My.Resources.strSensors
                    tcMain.SelectedTab = tpSensors
                    Return
                ' For example, a tag "3-17" gives division 3 and number 17, which selects the
                ' sensor whose No is 17. Only the first two parts are read, so "1-2-3" is treated
                ' as "1-2".
                Case strNode.Contains("-")
                    strCutNode = strNode.Split(CChar("-"))
                    iDevision = CInt(strCutNode(0))
                    iNo = CInt(strCutNode(1))
                    iIndex = 0

                    Select Case True
                        Case iDevision = 0
                            If tcMain.SelectedTab.Name <> tpDevices.Name Then tcMain.SelectedTab = tpDevices
                            Try
                                ' If Find throws, iIndex stays 0 and the first device is selected;
                                ' devices have no fallback lookup by name.
                                iIndex = bsDevices.Find("No", iNo)
                            Catch ex As Exception

                            End Try
                            bsDevices.Position = iIndex

                        Case iDevision = 1
                            Try
                                ' If the lookup by No throws, the node's display text is matched
                                ' against the Name column instead.
                                iIndex = bsCustomers.Find("No", iNo)
                            Catch ex As Exception
                                iIndex = bsCustomers.Find("Name", tvMain.SelectedNode.Text)
                            End Try
                            ' Customers and sensor types switch tabs after the lookup, whereas
                            ' devices and sensors switch before it.
                            If tcMain.SelectedTab.Name <> tpCustomers.Name Then tcMain.SelectedTab = tpCustomers
                            bsCustomers.Position = iIndex
                            gbCustomerDetails.Focus()

                        Case iDevision = 2
                            Try
                                iIndex = bsSensortypes.Find("No", iNo)
                            Catch ex As Exception
                                iIndex = bsSensortypes.Find("Name", tvMain.SelectedNode.Text)
                            End Try
                            If tcMain.SelectedTab.Name <> tpSensortypes.Name Then tcMain.SelectedTab = tpSensortypes
                            bsSensortypes.Position = iIndex
                            gbSensortypesDetail.Focus()

                        Case iDevision = 3
                            If tcMain.SelectedTab.Name <> tpSensors.Name Then tcMain.SelectedTab = tpSensors
                            Try
                                iIndex = bsSensors.Find("No", iNo)
                            Catch ex As Exception
                                iIndex = bsSensors.Find("Name", tvMain.SelectedNode.Text)
                            End Try
                            bsSensors.Position = iIndex
                            tcSensors.Focus()

                    End Select
            End Select

        Catch ex As Exception
            ' A failed navigation rebuilds the tree; the flag is cleared both before and after
            ' FillTreeView.
            bNotFillTreeview = False
            FillTreeView()
            bNotFillTreeview = False
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a node that is already selected raises no AfterSelect, so the handler is called
    ''' directly to navigate again. Passing Nothing works because the handler reads
    ''' tvMain.SelectedNode, not its arguments.
    ''' </summary>
    Private Sub tvMain_NodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvMain.NodeMouseClick
        If e.Node.IsSelected Then
            tvMain_AfterSelect(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' A single handler serves all listed menu items and dispatches by comparing the sender's Name
    ''' with each item's Name. The cast fails for any sender that is not a ToolStripMenuItem.
    ''' </summary>
    Private Sub MainMenue_Click(sender As Object, e As System.EventArgs) Handles _
        tsmiExit.Click, tsmiCreateDemo.Click, tsmiDeleteDemo.Click, tsmiGeneral.Click,
        tsmiDatabase.Click, tsmiTemplates.Click, tsmiReportSettings.Click, tsmiReports.Click,
        HelpToolStripMenuItem.Click, tsmiSupportRequest.Click, AboutToolStripMenuItem.Click,
        SearchToolStripMenuItem.Click, tsmiCalibration.Click, tsmiMountings.Click

        Dim tsmiSender As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim result As DialogResult

        Select Case True
            Case tsmiSender.Name = tsmiExit.Name
                Me.Close()

            Case tsmiSender.Name = tsmiCalibration.Name
                ' Calibration reuses the add-sensor toolbar button by raising its click.
                tsbtnSensorsAddNewSensor.PerformClick()

            Case tsmiSender.Name = tsmiGeneral.Name
                ' The argument is the tab index that the settings dialog opens on.
                OpenSettings(0)

            Case tsmiSender.Name = tsmiDatabase.Name
                OpenSettings(1)

            Case tsmiSender.Name = tsmiMountings.Name
                OpenSettings(1)

            Case tsmiSender.Name = tsmiTemplates.Name
                OpenSettings(2)

            Case tsmiSender.Name = tsmiReportSettings.Name
                OpenSettings(3)

            Case tsmiSender.Name = tsmiReports.Name
                ' Reports opens frmSelection without blocking the main form and brings it to the
                ' front if it is already shown.
                frmSelection.Show()
                frmSelection.BringToFront()

            Case tsmiSender.Name = SearchToolStripMenuItem.Name
                result = frmSearch.ShowDialog()

            Case tsmiSender.Name = tsmiCreateDemo.Name
                ' The tree is rebuilt after a demo record is created or deleted, so it reflects
                ' the change.
                DemoRecord.CreateDemoRecord()
                FillTreeView()

            Case tsmiSender.Name = tsmiDeleteDemo.Name
                DemoRecord.DeleteDemoRecord()
                FillTreeView()

            Case tsmiSender.Name = HelpToolStripMenuItem.Name
                Try
                    ' The help path is the application directory joined directly to the resource
                    ' value, so that value supplies any leading separator. Failures are ignored.
                    OpenDocument(My.Application.Info.DirectoryPath & My.Resources.strHelpfile)
                Catch ex As Exception
                End Try

            Case tsmiSender.Name = tsmiSupportRequest.Name
                Try
                    ' The support request opens a mail link through OpenDocument. If that throws,
                    ' the user is told that no compatible program is available.
                    OpenDocument("mailto:support@vendor.example?subject=VC1xxCDB Support Request")
                Catch ex As Exception
                    MessageBox.Show(My.Resources.strNoCompatibleProgram, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try

            Case tsmiSender.Name = AboutToolStripMenuItem.Name
                frmAbout.ShowDialog()
        End Select
    End Sub

    ''' <summary>
    ''' Creates a fresh settings dialog on each call, passes the current user and admin flag, and
    ''' preselects tab Page, which must be a valid index of tcSettings. The dialog is shown modally
    ''' and disposed. If bCloseImmediatly is set afterwards, the main form closes.
    ''' </summary>
    Private Sub OpenSettings(Page As Byte)
        Dim frmSettingsObj As New frmSettings
        frmSettingsObj.strUser = strUser
        frmSettingsObj.bAdmin = bAdmin
        frmSettingsObj.tcSettings.SelectedIndex = Page
        Dim result As DialogResult = frmSettingsObj.ShowDialog
        frmSettingsObj.Dispose()
        If bCloseImmediatly Then Close()
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' bClosing is set before anything else, so other handlers can tell that the form is
        ' closing.
        bClosing = True

        Try
            SaveMainNodes()

            ' The four settings are emptied first so SaveTreenodes starts from blank strings. The
            ' root nodes are expected at positions 0 to 3 for devices, customers, sensor types and
            ' sensors.
            My.Settings.DeviceNodes = ""
            My.Settings.CustomerNodes = ""
            My.Settings.SensortypeNodes = ""
            My.Settings.SensorNodes = ""

            If tvMain.Nodes.Item(0).Nodes.Count <> 0 Then
                ' Each child subtree of a root is passed in turn, together with that root's
                ' setting.
                For Each nd As TreeNode In tvMain.Nodes.Item(0).Nodes
                    SaveTreenodes(nd, My.Settings.DeviceNodes)
                Next
            End If
            If tvMain.Nodes.Item(1).Nodes.Count <> 0 Then
                For Each nd As TreeNode In tvMain.Nodes.Item(1).Nodes
                    SaveTreenodes(nd, My.Settings.CustomerNodes)
                Next
            End If
            If tvMain.Nodes.Item(2).Nodes.Count <> 0 Then
                For Each nd As TreeNode In tvMain.Nodes.Item(2).Nodes
                    SaveTreenodes(nd, My.Settings.SensortypeNodes)
                Next
            End If
            If tvMain.Nodes.Item(3).Nodes.Count <> 0 Then
                For Each nd As TreeNode In tvMain.Nodes.Item(3).Nodes
                    SaveTreenodes(nd, My.Settings.SensorNodes)
                Next
            End If


        Catch ex As Exception

        End Try

        ' Geometry is stored only when the MaximizedWindow setting is False. A maximized window
        ' stores just the flag, which keeps the last normal size and position.
        If My.Settings.MaximizedWindow = False Then
            If WindowState = FormWindowState.Maximized Then
                My.Settings.frmMainIsMaximized = True
            Else
                My.Settings.frmMainIsMaximized = False
                My.Settings.frmMainWidth = Me.Width
                My.Settings.frmMainHeight = Me.Height
                My.Settings.frmMainPosition = Me.Location
            End If
        End If

        ' The device is closed even if saving the nodes failed, because that failure is caught
        ' above.
        VC1xx.CloseDevice()
    End Sub

    ''' <summary>
    ''' Each toolbar search button preselects the matching record type in the search form before
    ''' showing it modally.
    ''' </summary>
    Private Sub tsbtnSearchDB_Click(sender As Object, e As System.EventArgs) Handles tsbtnCustomersSearchDB.Click, _
        tsbtnSensortypesSearchDatabase.Click, _
        tsbtnSensorsSearchDatabase.Click

        Dim tsbtnSender As ToolStripButton = CType(sender, ToolStripButton)

        Select Case True
            Case tsbtnSender.Name = tsbtnCustomersSearchDB.Name
                frmSearch.rbCustomers.Checked = True

            Case tsbtnSender.Name = tsbtnSensortypesSearchDatabase.Name
                frmSearch.rbSensortypes.Checked = True

            Case tsbtnSender.Name = tsbtnSensorsSearchDatabase.Name
                frmSearch.rbSensors.Checked = True

        End Select

        frmSearch.ShowDialog()

    End Sub

    ''' <summary>
    ''' Shows only the menu items that apply to the visible chart. Axis and scale items apply to the
    ''' two frequency-response charts and the sweep; chart scale applies to the trend; the
    ''' reference-response item applies only to the sensor response.
    ''' </summary>
    Private Sub cmsCharts_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsCharts.Opening
        tsmiReferenceFrequencyResponse.Visible = msccSensorsResponse.Visible
        tsmiYAxis.Visible = msccSensorsResponse.Visible Or msccSensortypes_FrequencyResponse.Visible Or msccDevicesSweep.Visible
        tsmiScaleChart.Visible = msccSensorsResponse.Visible Or msccSensortypes_FrequencyResponse.Visible Or msccDevicesSweep.Visible
        tsSep1.Visible = msccSensorsResponse.Visible Or msccSensortypes_FrequencyResponse.Visible Or msccDevicesSweep.Visible
        tsmiChartScale.Visible = msccSensorsTrend.Visible
        tsSep2.Visible = msccSensorsTrend.Visible
        tsmiFrequencyRange.Visible = msccSensorsResponse.Visible Or msccSensortypes_FrequencyResponse.Visible
        tsmiXAxis.Visible = msccSensorsResponse.Visible Or msccSensortypes_FrequencyResponse.Visible Or msccDevicesSweep.Visible
    End Sub

    ''' <summary>
    ''' Prints the first visible chart in case order. Print(True) shows the print dialog first.
    ''' Titles are made visible only for the print and hidden again afterwards; the trend chart
    ''' prints with its title as it stands.
    ''' </summary>
    Private Sub tsmiChartsPrint_Click(sender As System.Object, e As System.EventArgs) Handles tsmiChartsPrint.Click
        Select Case True
            Case msccSensortypes_FrequencyResponse.Visible
                msccSensortypes_FrequencyResponse.Titles(0).Text = My.Resources.strReference & "-" & My.Resources.strResponse & " " & txtSensortypesName.Text
                msccSensortypes_FrequencyResponse.Titles(0).Visible = True
                msccSensortypes_FrequencyResponse.Printing.Print(True)
                msccSensortypes_FrequencyResponse.Titles(0).Visible = False

            Case msccSensorsTrend.Visible
                msccSensorsTrend.Printing.Print(True)

            Case msccSensorsResponse.Visible
                msccSensorsResponse.Titles(0).Text = cbxSensorsFrequencyResponses.Text
                msccSensorsResponse.Titles(0).Visible = True
                msccSensorsResponse.Printing.Print(True)
                msccSensorsResponse.Titles(0).Visible = False

            Case msccDevicesSweep.Visible
                ' The sweep chart has no stored name, so the user types a title. Cancelling prints
                ' nothing.
                Dim frmActionObj As New frmInputBox(My.Resources.frmMainStrings.strChartName, 100, False, "", "")
                Dim result As DialogResult

                result = frmActionObj.ShowDialog

                If result = Windows.Forms.DialogResult.OK Then
                    msccDevicesSweep.Titles(0).Text = frmActionObj.Value
                    msccDevicesSweep.Titles(0).Visible = True
                    msccDevicesSweep.Printing.Print(True)
                    msccDevicesSweep.Titles(0).Visible = False
                End If

                frmActionObj.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' Exports the visible chart into a folder the user picks. Cancelling or an empty path returns
    ''' before anything changes. The title is shown so it appears in the image, and the file name is
    ''' derived from the title. The menu item's name chooses the format.
    ''' </summary>
    Private Sub tsmiSave_Click(sender As Object, e As System.EventArgs) Handles tsmiChartsTXT.Click, tsmiChartsPNG.Click, tsmiChartsJPEG.Click, tsmiChartsEMF.Click, tsmiChartsBMP.Click
        Dim strPath As String
        Dim tsmiSender As ToolStripMenuItem

        Dim result As DialogResult = fbdMain.ShowDialog

        If result = Windows.Forms.DialogResult.Cancel Then Return
        If fbdMain.SelectedPath = "" Then Return

        Dim chart As New Chart
        Dim strFilename As String = ""

        Select Case True
            Case msccSensortypes_FrequencyResponse.Visible
                ' The title puts the type name first, unlike the printed title. A name "T 1" gives
                ' a file name starting "T_1_", followed by the two resource strings joined by "-".
                msccSensortypes_FrequencyResponse.Titles(0).Text = txtSensortypesName.Text & " " & My.Resources.strReference & "-" & My.Resources.strResponse
                msccSensortypes_FrequencyResponse.Titles(0).Visible = True
                chart = msccSensortypes_FrequencyResponse
                strFilename = msccSensortypes_FrequencyResponse.Titles(0).Text.Replace(" ", "_")

            Case msccSensorsTrend.Visible
                chart = msccSensorsTrend
                strFilename = msccSensorsTrend.Titles(0).Text.Replace(" ", "_")

            Case msccSensorsResponse.Visible
                msccSensorsResponse.Titles(0).Text = cbxSensorsFrequencyResponses.Text
                msccSensorsResponse.Titles(0).Visible = True
                chart = msccSensorsResponse
                ' For example, "Resp 1.5 kHz" becomes "Resp_1_5_kHz".
                strFilename = cbxSensorsFrequencyResponses.Text.Replace(" ", "_").Replace(".", "_")

            Case msccDevicesSweep.Visible
                Dim frmActionObj As New frmInputBox(My.Resources.frmMainStrings.strChartName, 100, False, "", "")
                Dim result2 As DialogResult

                result2 = frmActionObj.ShowDialog

                If result2 = Windows.Forms.DialogResult.OK Then
                    msccDevicesSweep.Titles(0).Text = frmActionObj.Value
                    msccDevicesSweep.Titles(0).Visible = True
                    chart = msccDevicesSweep
                    ' Sweep titles are typed freely, so slashes and backslashes are also replaced.
                    strFilename = msccDevicesSweep.Titles(0).Text.Replace(" ", "_").Replace(".", "_").Replace("/", "_").Replace("\", "_")
                Else
                    frmActionObj.Dispose()
                    ' Cancelling the title prompt disposes the input box and saves nothing.
                    Return
                End If

                frmActionObj.Dispose()
        End Select
        ' Type names, serial numbers and response names may hold characters a file name cannot.
        strFilename = String.Join("_", strFilename.Split(System.IO.Path.GetInvalidFileNameChars()))

        ' For example, folder C:\Out and title "Sweep 2" with PNG chosen give C:\Out\Sweep_2.png.
        strPath = fbdMain.SelectedPath
        tsmiSender = CType(sender, ToolStripMenuItem)

        Select Case True
            ' The format is chosen by a substring of the item's name, tested in the order BMP,
            ' EMF, JPEG, PNG, TXT.
            Case tsmiSender.Name.Contains("BMP")
                strPath = strPath & "\" & strFilename & ".bmp"
                chart.SaveImage(strPath, System.Drawing.Imaging.ImageFormat.Bmp)

            Case tsmiSender.Name.Contains("EMF")
                strPath = strPath & "\" & strFilename & ".emf"
                chart.SaveImage(strPath, System.Drawing.Imaging.ImageFormat.Emf)

            Case tsmiSender.Name.Contains("JPEG")
                strPath = strPath & "\" & strFilename & ".jpeg"
                chart.SaveImage(strPath, System.Drawing.Imaging.ImageFormat.Jpeg)

            Case tsmiSender.Name.Contains("PNG")
                strPath = strPath & "\" & strFilename & ".png"
                chart.SaveImage(strPath, System.Drawing.Imaging.ImageFormat.Png)

            Case tsmiSender.Name.Contains("TXT")
                strPath = strPath & "\" & strFilename & ".txt"

                ' Text export passes only the path; SaveChartAsText does not receive the chosen
                ' chart.
                SaveChartAsText(strPath)
        End Select

        ' Only the titles this method may have shown are hidden again; the trend chart's title was
        ' never changed.
        msccSensorsResponse.Titles(0).Visible = False
        msccSensortypes_FrequencyResponse.Titles(0).Visible = False
        msccDevicesSweep.Titles(0).Visible = False

        strPath = fbdMain.SelectedPath
        ' Explorer opens on the chosen folder without waiting. The path is quoted so that spaces
        ' survive.
        Shell("explorer /e,""" & strPath & """", AppWinStyle.NormalFocus, False)
    End Sub

End Class
