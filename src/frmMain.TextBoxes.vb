' Routes the main form's text box events by comparing the sender's Name with known boxes and
' calling a per-field check. Validating and TextChanged only run checks, and TextChanged also
' refilters and redraws for the sensor type number box. Leave first writes the box's bindings,
' then saves through CustomersUpdate or SensortypeUpdate only when the field's check returns True.
' FillTreeView reruns only after name changes. The bClosing flag gates Validating and TextChanged
' but not Leave.
Imports SimpleIO.CSV

Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "NACH LEAVE"
    ''' <summary>
    ''' The check results are discarded and e.Cancel is never set, so this handler never keeps focus
    ''' in the box; saving happens only in Leave.
    ''' </summary>
    Private Sub Textboxen_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)

        If bClosing Then Exit Sub

        Dim myTextbox As TextBox = CType(sender, TextBox)

        ' Select Case True takes the first Case whose expression is True, so each branch is picked
        ' by name equality with one known box.
        Select Case True
            Case myTextbox.Name = txtCustomersName.Name
                CheckCustomerName(myTextbox)

            Case myTextbox.Name = txtSensortypesName.Name
                CheckSensortypeName(myTextbox)

            Case myTextbox.Name = txtSensortypesWeight.Name
                CheckSensortypeWeight(myTextbox)

            Case myTextbox.Name = txtSensortypesOP.Name
                ' The operating point and reference sensitivity boxes pass False as the last
                ' argument, while frequency, tolerance and the 5P/10P/3dB boxes pass True.
                CheckNumber(myTextbox, 0, 1000000, False)

            Case myTextbox.Name = txtSensortypesOPTol.Name
                CheckNumber(myTextbox, 0, 100, True)

            Case myTextbox.Name = txtSensortypesRefFreqA.Name
                ' The frequency bounds come from the fields intMinFrequency and intMaxFrequency
                ' rather than literals, so both reference frequency boxes follow whatever those
                ' hold.
                CheckNumber(myTextbox, intMinFrequency, intMaxFrequency, True)

            Case myTextbox.Name = txtSensortypesRefSensA.Name
                CheckNumber(myTextbox, 0, 1000000, False)

            Case myTextbox.Name = txtSensortypesRefSensTolA.Name
                CheckNumber(myTextbox, 0, 100, True)

            Case myTextbox.Name = txtSensortypesRefFreqB.Name
                CheckNumber(myTextbox, intMinFrequency, intMaxFrequency, True)

            Case myTextbox.Name = txtSensortypesRefSensB.Name
                CheckNumber(myTextbox, 0, 1000000, False)

            Case myTextbox.Name = txtSensortypesRefSensTolB.Name
                CheckNumber(myTextbox, 0, 100, True)

            ' Any of txtSensortypes5P, txtSensortypes10P or txtSensortypes3dB gets the same 0 to
            ' 200000 check.
            Case myTextbox.Name = txtSensortypes5P.Name Or myTextbox.Name = txtSensortypes10P.Name Or myTextbox.Name = txtSensortypes3dB.Name
                CheckNumber(myTextbox, 0, 200000, True)

        End Select

    End Sub

    Private Sub Textboxen_TextChanged(sender As Object, e As System.EventArgs)
        If bClosing Then Exit Sub
        ' When gbSensortypesDetail is disabled this handler does nothing at all, including for
        ' txtCustomersName and txtSensorsNo, which sit outside the sensor type details.
        If Not gbSensortypesDetail.Enabled Then Exit Sub

        Dim myTextbox As TextBox = CType(sender, TextBox)

        Select Case True
            Case myTextbox.Name = txtCustomersName.Name
                CheckCustomerName(myTextbox)

            Case myTextbox.Name = txtSensortypeNo.Name
                ' Each keystroke in the number box refilters the frequency responses to the sensor
                ' type whose ID is typed, when the text is a whole number.
                Dim lSensortypeID As Long
                ' For example, text "12" sets Filter to "SensortypeID = 12". Text "abc" leaves the
                ' previous filter in place, but the ReadValue and the redraw below still run.
                If Long.TryParse(myTextbox.Text, lSensortypeID) Then bsSensortypesFrequencyResponses.Filter = "SensortypeID = " & lSensortypeID
                ' Under Mono the response combo's binding is pushed before this box's, so the refilter
                ' drops the stored response it has just selected: it is read again, and the chart follows.
                cbxSensortypesReferenceResponse.DataBindings(0).ReadValue()
                DrawSensortypeReferenceResponse()

            Case myTextbox.Name = txtSensortypesName.Name
                CheckSensortypeName(myTextbox)

            Case myTextbox.Name = txtSensortypesWeight.Name
                CheckSensortypeWeight(myTextbox)

            Case myTextbox.Name = txtSensortypesOP.Name
                CheckNumber(myTextbox, 0, 1000000, False)
                ' The label is refreshed on every keystroke in either the operating point box or
                ' its tolerance box, whether or not the check passed.
                ChangeOPToleranceLabel()

            Case myTextbox.Name = txtSensortypesOPTol.Name
                CheckNumber(myTextbox, 0, 100, True)
                ChangeOPToleranceLabel()

            Case myTextbox.Name = txtSensortypesRefFreqA.Name
                CheckNumber(myTextbox, intMinFrequency, intMaxFrequency, True)

            Case myTextbox.Name = txtSensortypesRefSensA.Name
                CheckNumber(myTextbox, 0, 1000000, False)

            Case myTextbox.Name = txtSensortypesRefSensTolA.Name
                CheckNumber(myTextbox, 0, 100, True)

            Case myTextbox.Name = txtSensortypesRefFreqB.Name
                CheckNumber(myTextbox, intMinFrequency, intMaxFrequency, True)

            Case myTextbox.Name = txtSensortypesRefSensB.Name
                CheckNumber(myTextbox, 0, 1000000, False)

            Case myTextbox.Name = txtSensortypesRefSensTolB.Name
                CheckNumber(myTextbox, 0, 100, True)

            Case myTextbox.Name = txtSensortypes5P.Name Or myTextbox.Name = txtSensortypes10P.Name Or myTextbox.Name = txtSensortypes3dB.Name
                CheckNumber(myTextbox, 0, 200000, True)

            Case myTextbox.Name = txtSensorsNo.Name
                ' Typing in the sensor number box runs no check here and goes straight to
                ' SensorDataUpdate(False).
                SensorDataUpdate(False)

        End Select
    End Sub

    ''' <summary>
    ''' Unlike the other two handlers, this one runs even when bClosing is set.
    ''' </summary>
    Private Sub Textboxen_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim myTextbox As TextBox = CType(sender, TextBox)

        ' Under Mono the next box is already the active control during Leave, so ValidateFocused
        ' would write that one: this box's bindings are written here, as Validate does on Windows.
        ' Text that is no number stays unwritten.
        Try
            ' The catch swallows a failure from any binding, and ForEach stops at the first
            ' exception, so bindings after the failing one are not written.
            myTextbox.DataBindings.Cast(Of Binding).ToList().ForEach(Sub(b) b.WriteValue())
        Catch ex As Exception
        End Try

        Select Case True
            Case myTextbox.Name = txtCustomersName.Name
                If CheckCustomerName(myTextbox) Then
                    CustomersUpdate()
                    ' Only the name fields rerun FillTreeView, because they are the ones followed
                    ' by a tree refresh; weight and numeric fields save without it.
                    FillTreeView()
                Else
                    ' A failed check skips the save and selects the whole text so that typing
                    ' replaces it. The binding write above has already run regardless of the
                    ' check.
                    myTextbox.SelectAll()
                End If

            Case myTextbox.Name = txtSensortypesName.Name
                If CheckSensortypeName(myTextbox) Then
                    SensortypeUpdate()
                    FillTreeView()
                Else
                    myTextbox.SelectAll()
                End If

            Case myTextbox.Name = txtSensortypesWeight.Name
                If CheckSensortypeWeight(myTextbox) Then
                    SensortypeUpdate()
                Else
                    myTextbox.SelectAll()
                End If

            Case myTextbox.Name = txtSensortypesOP.Name
                If CheckNumber(myTextbox, 0, 1000000, False) Then
                    SensortypeUpdate()
                    ChangeOPToleranceLabel()
                Else
                    myTextbox.SelectAll()
                End If

            Case myTextbox.Name = txtSensortypesOPTol.Name
                If CheckNumber(myTextbox, 0, 100, True) Then
                    SensortypeUpdate()
                    ChangeOPToleranceLabel()
                Else
                    myTextbox.SelectAll()
                End If

            Case myTextbox.Name = txtSensortypesRefFreqA.Name
                If CheckNumber(myTextbox, intMinFrequency, intMaxFrequency, True) Then
                    SensortypeUpdate()
                Else
                    myTextbox.SelectAll()
                End If

            Case myTextbox.Name = txtSensortypesRefSensA.Name
                If CheckNumber(myTextbox, 0, 1000000, False) Then
                    SensortypeUpdate()
                Else
                    myTextbox.SelectAll()
                End If

            Case myTextbox.Name = txtSensortypesRefSensTolA.Name
                If CheckNumber(myTextbox, 0, 100, True) Then
                    SensortypeUpdate()
                Else
                    myTextbox.SelectAll()
                End If

            Case myTextbox.Name = txtSensortypesRefFreqB.Name
                If CheckNumber(myTextbox, intMinFrequency, intMaxFrequency, True) Then
                    SensortypeUpdate()
                Else
                    myTextbox.SelectAll()
                End If

            Case myTextbox.Name = txtSensortypesRefSensB.Name
                If CheckNumber(myTextbox, 0, 1000000, False) Then
                    SensortypeUpdate()
                Else
                    myTextbox.SelectAll()
                End If

            Case myTextbox.Name = txtSensortypesRefSensTolB.Name
                If CheckNumber(myTextbox, 0, 100, True) Then
                    SensortypeUpdate()
                Else
                    myTextbox.SelectAll()
                End If

            Case myTextbox.Name = txtSensortypes5P.Name Or myTextbox.Name = txtSensortypes10P.Name Or myTextbox.Name = txtSensortypes3dB.Name
                If CheckNumber(myTextbox, 0, 200000, True) Then
                    SensortypeUpdate()
                Else
                    myTextbox.SelectAll()
                End If

            ' This branch saves any other sensor type box whose name contains "txtSensortypes".
            ' txtSensortypeNo does not contain that text (no "s" before "No"), so it saves nothing
            ' here, nor do txtSensorsNo and other customer boxes.
            Case Else
                Select Case True
                    Case myTextbox.Name.Contains("txtSensortypes")
                        SensortypeUpdate()
                End Select
        End Select

        ' sender is typed Object, so BackColor is set late-bound. It is reset to
        ' myOriginalBackcolor after every Leave, pass or fail.
        sender.BackColor = myOriginalBackcolor

    End Sub

#End Region

End Class
