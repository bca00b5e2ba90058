' Exports the sweep chart of the sensor form as an image or a tab-separated text file, prints it
' under a user-chosen title, and builds tooltips for its data points. Save, print and tooltip
' handlers all read the same chart, using its first chart area's axis titles and series 1 to 3,
' while series 0 is never exported or given a tooltip. The save dialog and the print title both
' start from the last-calibration group box caption with its resource label and every colon
' stripped.
Imports System.IO
Imports System.Text
Imports System.Drawing.Printing

Partial Public Class frmNewSensor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Byte-backed enumeration whose members take the values 0 to 3 in declaration order.
    ''' </summary>
    Private Enum VC110Setting As Byte
        INPUT
        UNIT
        GAIN
        ACCURACY
    End Enum
    ''' <summary>
    ''' Integer-backed enumeration whose members take the values 0 to 4 in declaration order.
    ''' </summary>
    Private Enum TemplateStep
        BIAS
        RefSens1
        RefSens2
        Sweep
        FixedFrequencies
    End Enum

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim Result As DialogResult
        ' Colons are removed because Windows file names may not contain them.
        sfdNewSensor.FileName = gbLastCalibrationData.Text.Replace(My.Resources.frmNewSensorStrings.strLastCalibrationData, "").Replace(":", "")
        Result = sfdNewSensor.ShowDialog()

        Dim FileName As String
        Dim FileEncoding As Encoding
        Dim Content As String
        Dim Writer As StreamWriter

        If (Result = DialogResult.OK) Then
            FileName = sfdNewSensor.FileName
            ' Guards against an empty name even though the dialog returned OK.
            If FileName = "" Then Return

            ' The first case whose extension appears anywhere in the name wins, in the order bmp,
            ' emf, jpeg, png, txt, so "data.png.txt" is saved as a PNG image. A name matching none
            ' of them saves nothing and shows no message. Image save errors are not caught here;
            ' only the text branch has a handler.
            Select Case True
                Case FileName.Contains(".bmp")
                    msSweep.SaveImage(FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                Case FileName.Contains(".emf")
                    msSweep.SaveImage(FileName, System.Drawing.Imaging.ImageFormat.Emf)
                Case FileName.Contains(".jpeg")
                    msSweep.SaveImage(FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                Case FileName.Contains(".png")
                    msSweep.SaveImage(FileName, System.Drawing.Imaging.ImageFormat.Png)
                Case FileName.Contains(".txt")
                    ' Each enabled series adds a block in the order 3, 2, 1: a caption line, a
                    ' column header of the X title, a tab and the Y title with its line break
                    ' turned into a space, then one "X<tab>Y" line per point.
                    Content = ""
                    If msSweep.Series(3).Enabled Then
                        Content = Content & My.Resources.Resources.strResponse & ": " & gbLastCalibrationData.Text.Replace(My.Resources.frmNewSensorStrings.strLastCalibrationData, "").Replace(":", "") & vbCrLf
                        Content = Content & msSweep.ChartAreas(0).AxisX.Title & vbTab & msSweep.ChartAreas(0).AxisY.Title.Replace(vbCrLf, " ") & vbCrLf
                        For Each DataPoint As System.Windows.Forms.DataVisualization.Charting.DataPoint In msSweep.Series(3).Points
                            Content = Content & DataPoint.XValue & vbTab & DataPoint.YValues(0) & vbCrLf
                        Next
                    End If
                    If msSweep.Series(2).Enabled Then
                        Content = Content & My.Resources.ChartStrings.strLastFrequencyResponse & ": " & gbLastCalibrationData.Text.Replace(My.Resources.frmNewSensorStrings.strLastCalibrationData, "").Replace(":", "") & vbCrLf
                        Content = Content & msSweep.ChartAreas(0).AxisX.Title & vbTab & msSweep.ChartAreas(0).AxisY.Title.Replace(vbCrLf, " ") & vbCrLf
                        For Each DataPoint As System.Windows.Forms.DataVisualization.Charting.DataPoint In msSweep.Series(2).Points
                            Content = Content & DataPoint.XValue & vbTab & DataPoint.YValues(0) & vbCrLf
                        Next
                    End If
                    If msSweep.Series(1).Enabled Then
                        Content = Content & My.Resources.ChartStrings.strReferenceFrequencyResponse & ": " & gbLastCalibrationData.Text.Replace(My.Resources.frmNewSensorStrings.strLastCalibrationData, "").Replace(":", "") & vbCrLf
                        Content = Content & msSweep.ChartAreas(0).AxisX.Title & vbTab & msSweep.ChartAreas(0).AxisY.Title.Replace(vbCrLf, " ") & vbCrLf
                        For Each DataPoint As System.Windows.Forms.DataVisualization.Charting.DataPoint In msSweep.Series(1).Points
                            Content = Content & DataPoint.XValue & vbTab & DataPoint.YValues(0) & vbCrLf
                        Next
                    End If

                    ' Code page 1252 is used for the text file; the StreamWriter's append flag is
                    ' False, so an existing file is overwritten.
                    FileEncoding = System.Text.Encoding.GetEncoding(1252)
                    Try
                        Writer = New StreamWriter(FileName, False, FileEncoding)
                        Using Writer
                            Writer.Write(Content)
                        End Using
                    Catch ex As Exception
                        ' Open or write failures are reported to the user and the handler returns
                        ' without rethrowing.
                        MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
            End Select
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim Result As DialogResult
        Dim InputBoxFrequencyResponse As frmInputBox

        ' The input box is prefilled with the same derived calibration name used as the default
        ' file name.
        InputBoxFrequencyResponse = New frmInputBox(My.Resources.frmMainStrings.strChartName, 100, False, "", gbLastCalibrationData.Text.Replace(My.Resources.frmNewSensorStrings.strLastCalibrationData, "").Replace(":", ""))
        Result = InputBoxFrequencyResponse.ShowDialog()
        If (Result = DialogResult.OK) Then
            msSweep.Titles(0).Text = InputBoxFrequencyResponse.Value
            ' The title is shown only for the printout and hidden again after Print returns, so
            ' the on-screen chart keeps no title.
            msSweep.Titles(0).Visible = True

            ' True makes the chart show the print dialog before printing.
            msSweep.Printing.Print(True)
            msSweep.Titles(0).Visible = False
        End If
        ' Disposed on both the OK and cancel paths.
        InputBoxFrequencyResponse.Dispose()
    End Sub

    Private Sub msSweep_GetToolTipText(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ToolTipEventArgs) Handles msSweep.GetToolTipText
        If (e.HitTestResult.ChartElementType = System.Windows.Forms.DataVisualization.Charting.ChartElementType.DataPoint) Then
            Dim i = e.HitTestResult.PointIndex
            Dim dp = e.HitTestResult.Series.Points(i)
            Dim strYAxisTitle() As String

            ' Points of series 0 get no tooltip.
            If (e.HitTestResult.Series.Name = msSweep.Series(0).Name) Then Return

            ' The Y title is expected to hold a label and a unit in brackets on two lines;
            ' splitting on CR gives, for "Label" CRLF "[unit]", the parts "Label" and LF "[unit]",
            ' and the substring from "[" yields "[unit]".
            strYAxisTitle = msSweep.ChartAreas(0).AxisY.Title.Split(vbCr)

            If rbNormal.Checked Then
                ' "0.###" keeps up to three decimals, so 1.23456 displays as 1.235 and 2 as 2.
                e.Text = My.Resources.Resources.strFrequency & ": " & dp.XValue & " Hz | " & strYAxisTitle(0) & ": " & Format(dp.YValues(0), "0.###") & " " & strYAxisTitle(1).Substring(strYAxisTitle(1).IndexOf("["))
            ElseIf rbDB.Checked Then
                ' In dB and percent modes the value is shown as a deviation with a fixed unit
                ' instead of the axis unit.
                e.Text = My.Resources.Resources.strFrequency & ": " & dp.XValue & " Hz | " & My.Resources.Resources.strDeviation & ": " & Format(dp.YValues(0), "0.###") & " dB"
            ElseIf rbProzent.Checked Then
                e.Text = My.Resources.Resources.strFrequency & ": " & dp.XValue & " Hz | " & My.Resources.Resources.strDeviation & ": " & Format(dp.YValues(0), "0.###") & " %"
            End If
        End If
    End Sub
End Class
