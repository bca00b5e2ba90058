Imports System.Windows.Forms
Imports Xunit
Imports VC1xxCDB
Imports SettingsText = VC1xxCDB.My.Resources.frmSettingsStrings

''' <summary>Calibration templates: Settings › Templates and Database (mountings), and the template's settings on the device.</summary>
Public Class TemplateTests

    <Fact>
    Public Sub EmptyOrTakenTemplateAndMountingNamesAreNotSaved()
        Dim f = MainWindow.StartFresh()
        Dim s As New frmSettings
        Try
            s.Show()
            ' Each anonymous object bundles one table's add and save buttons, its description box
            ' and its duplicate message. The same sequence then runs for templates and for
            ' mountings.
            For Each c In {New With {.Add = CType(s.BindingNavigatorAddNewItem, ToolStripItem), .Save = CType(s.TemplatesBindingNavigatorSaveItem, ToolStripItem), .Box = s.txtTemplatesDescription, .Said = SettingsText.strUniqueTemplate, .Table = "Templates"},
                           New With {.Add = CType(s.bniMountingsAdd, ToolStripItem), .Save = CType(s.tsbtnMountingsSave, ToolStripItem), .Box = s.txtMountingsDescription, .Said = SettingsText.strUniqueMounting, .Table = "Mountings"}}
                ' Templates are on tab 2; mountings share tab 1 with the database settings.
                s.tcSettings.SelectedIndex = If(c.Table = "Templates", 2, 1)
                ' A taken name and an empty one are refused; the next valid one is saved again.
                Dim names = {"Magnet", "Magnet", "", "Stud"}
                For i = 0 To 3
                    c.Add.PerformClick()
                    StartupTests.Fill(c.Box, names(i))
                    ' For "Magnet" again and for the empty name, the duplicate message must be set
                    ' on the box and its icon must be visible.
                    Assert.Equal(If(i = 1 OrElse i = 2, c.Said, ""), s.epSettings.GetError(c.Box))
                    Assert.Equal(i = 1 OrElse i = 2, IconShown(s, c.Box))
                    c.Save.PerformClick()
                Next
                ' Only the two valid names were stored. The refused ones left no row and did not
                ' stop the later save.
                Assert.Equal("Magnet,Stud", CStr(NewSensorTests.Scalar("SELECT group_concat(Description) FROM " & c.Table)))
            Next
        Finally
            s.Dispose()
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub NewTemplateShowsNoNAndAStartAboveStopIsMarkedAndNotSaved()
        Dim f = MainWindow.StartFresh()
        Dim s As New frmSettings
        Try
            s.Show()
            s.tcSettings.SelectedIndex = 2
            s.BindingNavigatorAddNewItem.PerformClick()
            StartupTests.Fill(s.txtTemplatesDescription, "Five")
            s.cbxTemplatesN.Focus()
            ' Index 4 stores N = 5, as read back below.
            s.cbxTemplatesN.SelectedIndex = 4
            s.TemplatesBindingNavigatorSaveItem.PerformClick()
            ' The next template's N is NULL until chosen, so its box shows none.
            s.BindingNavigatorAddNewItem.PerformClick()
            ' A new template's N starts NULL, so the box must show no text.
            Assert.Equal("", s.cbxTemplatesN.Text)
            StartupTests.Fill(s.txtTemplatesDescription, "Downwards")
            s.chbxTemplatesSweep.Checked = True
            StartupTests.Fill(s.txtTemplatesSweepStartFrequency, "5000")
            StartupTests.Fill(s.txtTemplatesSweepFlipFrequency, "2000")
            StartupTests.Fill(s.txtTemplatesSweepStopFrequency, "1000")
            s.TemplatesBindingNavigatorSaveItem.PerformClick()
            ' 5000, 2000, 1000 runs downwards, so the save is refused with the sweep-data error
            ' and its visible icon.
            Assert.Equal(SettingsText.strSweepData, s.epSettings.GetError(s.gbTemplatesSweep))
            Assert.True(IconShown(s, s.gbTemplatesSweep))
            ' Text that is no number in one box leaves it unset while another box is typed in.
            StartupTests.Fill(s.txtTemplatesSweepFlipFrequency, "*")
            StartupTests.Fill(s.txtTemplatesSweepStartFrequency, "500")
            Assert.Equal(SettingsText.strSweepData, s.epSettings.GetError(s.gbTemplatesSweep))
            ' Only "Five" reached the table.
            Assert.Equal("Five=5", CStr(NewSensorTests.Scalar("SELECT group_concat(Description || '=' || IFNULL(N, '')) FROM Templates")))
            s.BindingNavigatorMoveFirstItem.PerformClick()
            Assert.Equal("5", s.cbxTemplatesN.Text)
        Finally
            s.Dispose()
            MainWindow.Close(f)
        End Try
    End Sub

    ''' <summary>Whether an error icon can be seen where it belongs: beside the control, within its parent.</summary>
    Private Shared Function IconShown(s As frmSettings, c As Control) As Boolean
        ' The point lies to the right of the control by the padding plus half the icon's width, at
        ' its vertical middle. For example, Right 200, padding 3 and a 16-pixel icon give x = 211.
        Dim at As New Drawing.Point(c.Right + s.epSettings.GetIconPadding(c) + s.epSettings.Icon.Width \ 2, c.Top + c.Height \ 2)
        Dim icon As Control = c.Parent.GetChildAtPoint(at)
        ' The icon counts as shown only if that point is inside the parent's client area and a
        ' visible child sits there. An icon outside the parent's area would be clipped.
        Return c.Parent.ClientRectangle.Contains(at) AndAlso icon IsNot Nothing AndAlso icon.Visible
    End Function

    <Fact>
    Public Sub TemplateWithoutGainSetsTheCalibrator()
        Dim main = NewSensorTests.Start()
        Try
            ' A template with no gain value is inserted. Its low accuracy is what should reach the
            ' calibrator.
            NewSensorTests.Scalar("INSERT INTO Templates (Description, MeasuringModeID, ReferencePoints, Accuracy, N) VALUES ('No gain', 0, 1, 1, 1)")
            NewSensorTests.Scalar("INSERT INTO Sensors (SensortypeID, Serialnumber, TemplateID, AxisID) SELECT s.No, 'G9009', t.No, 2 FROM Sensortypes s, Templates t WHERE s.Name = 'KS78' AND t.Description = 'No gain'")
            ' The tables are reloaded so the main window sees the rows inserted directly in the
            ' database.
            main.taSensortypes.Fill(main.VC1xxCDBDataSet.Sensortypes)
            main.taTemplates.Fill(main.VC1xxCDBDataSet.Templates)
            main.tcMain.SelectedTab = main.tpSensors
            MainWindow.Pump(300)
            ' Starting from HIGH means a LOW result can only come from the measurement run.
            Dim accuracy = VC1xx.AccuracySelector.HIGH
            NewSensorTests.Run(AddressOf main.btnSensorsTemplateMeasurement.PerformClick, Sub(ns)
                    MainWindow.Pump(500)
                    ' The accuracy is read while the measurement dialog is still open; both
                    ' dialogs are then cancelled.
                    accuracy = VC1xx.Accuracy
                    ns.btnCancel.PerformClick()
                    ns.Cancel_Button.PerformClick()
                End Sub)
            ' The template's low accuracy (L1) reached the calibrator with the rest of the chain.
            Assert.Equal(VC1xx.AccuracySelector.LOW, accuracy)
        Finally
            MainWindow.Close(main)
        End Try
    End Sub
End Class
