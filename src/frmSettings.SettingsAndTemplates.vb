Imports VC1xxCDB.VC1xxCDBDataSet
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Data.OleDb
Imports SimpleIO = LCRMeterBuilder.VIRTINS.IO
Imports System.Reflection
Imports System.Data.SqlServerCe
Imports System.Resources

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

#Region "Private Subs"

    ' This sub loads the current settings from the project settings
    ' to the form
    Private Sub LoadSettings()

        ' Company Tab
        txtCompany.Text = My.Settings.Company
        txtCompanyStreet.Text = My.Settings.CompanyStreet
        txtCompnayZip.Text = My.Settings.CompanyZip
        txtCompanyTown.Text = My.Settings.CompanyTown
        txtCompanyLand.Text = My.Settings.CompanyLand
        txtCompanyTel.Text = My.Settings.CompanyTel
        txtCompanyFax.Text = My.Settings.CompanyFax
        txtCompanyWeb.Text = My.Settings.CompanyWeb
        txtCompanyEmail.Text = My.Settings.CompanyEmail

        ' If the image cannot be found is will return an error but that is ok
        Try
            pbLogo.ImageLocation = My.Settings.CompanyLogo
        Catch ex As Exception

        End Try

        ' Global Tab
        rbMaximized.Checked = My.Settings.MaximizedWindow
        rbLastSize.Checked = Not (My.Settings.MaximizedWindow)
        rbInternal.Checked = My.Settings.InternalUse
        rbCalLab.Checked = Not (My.Settings.InternalUse)
        rbMetric.Checked = My.Settings.MetricUnits
        rbImperial.Checked = Not (My.Settings.MetricUnits)
        rbVC1xxOn.Checked = My.Settings.Autostart
        rbVC1xxOff.Checked = Not (My.Settings.Autostart)
        chbxLanguageAutomatic.Checked = My.Settings.ProgramLanguageAutomatic
        Select Case My.Settings.ProgramLanguage
            Case My.AppLanguage.English
                rbLangEnglish.Checked = True
            Case My.AppLanguage.German
                rbLangGerman.Checked = True
            Case Else
                rbLangEnglish.Checked = True
        End Select
        ' Measurement Settings

        Dim temp As Double = My.Settings.ConvidenceIntervall
        If temp = 0.8 Then
            cbxConvidence.SelectedIndex = 0
        ElseIf temp = 0.9 Then
            cbxConvidence.SelectedIndex = 1
        ElseIf temp = 0.95 Then
            cbxConvidence.SelectedIndex = 2
        ElseIf temp = 0.975 Then
            cbxConvidence.SelectedIndex = 3
        ElseIf temp = 0.99 Then
            cbxConvidence.SelectedIndex = 4
        Else
            cbxConvidence.SelectedIndex = 2
        End If
        txtWarmup.Text = CStr(My.Settings.WarmUpTime)
    End Sub

    Private Sub frmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The template's gain offers the gains of the device panel, G0 to G4 as values 0 to 4
        tGain = New DataTable
        tGain.Columns.Add("Gain")
        tGain.Columns.Add("Value", GetType(Integer))
        For i As Integer = 0 To frmMain.cbxDevicesGain.Items.Count - 1
            tGain.Rows.Add(frmMain.cbxDevicesGain.Items(i), i)
        Next
        cbxTemplatesGain.DisplayMember = "Gain"
        cbxTemplatesGain.ValueMember = "Value"
        cbxTemplatesGain.DataSource = tGain
        ' Mono keeps a DropDownList's choice when its bound Text is set to the empty text of a NULL, which
        ' clears it on Windows: the choice is cleared first, so a template without N shows none.
        AddHandler cbxTemplatesN.DataBindings("Text").Format, Sub(o, ev) If IsDBNull(ev.Value) Then cbxTemplatesN.SelectedIndex = -1
        ' Mono placed the error icons whose padding the designer sets beside their controls before the form
        ' was scaled, then scaled their places again, beyond the parent near its right edge. They are placed anew.
        For Each ctrl As Control In {txtTemplatesDescription, cbxMeasuringMode, gbTemplatesSweep, cbxTemplatesPoints, txtMountingsDescription}
            epSettings.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleLeft)
            epSettings.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
        Next
        Me.taMeasuringModes.Fill(Me.VC1xxCDBDataSet.MeasuringModes)
        Me.taTemplates.Fill(Me.VC1xxCDBDataSet.Templates)
        Me.taMountings.Fill(Me.VC1xxCDBDataSet.Mountings)
        Me.taUsers.Fill(Me.VC1xxCDBDataSet.Users)
        LoadSettings()
        LoadReportSettings()

    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        SaveSettings()
        SaveReportSettings()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ' This sub lets the user choose the location of the logo
    Private Sub pbLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbLogo.Click
        bLogo = True
        ofdSettings.ShowDialog()
    End Sub

    ' This sub links the selected logo to the graphic element on the userinterface
    Private Sub ofdLogo_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ofdSettings.FileOk
        If bLogo Then
            pbLogo.ImageLocation = ofdSettings.FileName
            My.Settings.CompanyLogo = ofdSettings.FileName
            bLogo = False
        End If
    End Sub

    ' This sub lets the user change the path to the Database
    ' This is useful for working through a network connection.
    Private Sub llblDatabasePath_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblDatabasePath.LinkClicked
        Dim answer As DialogResult
        answer = MessageBox.Show(My.Resources.frmSettingsStrings.strChangePath, My.Application.Info.AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If answer = Windows.Forms.DialogResult.Yes Then
            answer = fbdSettings.ShowDialog
            If answer = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                Dim FullFileName As String = Assembly.GetExecutingAssembly.Location
                Dim FilePath As String = IO.Path.GetDirectoryName(FullFileName)
                Try
                    If My.Settings.VC1xxCDBConnectionString.Contains("|DataDirectory|") Then
                        My.Computer.FileSystem.CopyFile(FilePath & "\Resources\Database\VC1xxCDB.sdf", fbdSettings.SelectedPath & "\VC1xxCDB.sdf", False)
                    Else
                        My.Computer.FileSystem.CopyFile(My.Settings.VC1xxCDBConnectionString.Substring(My.Settings.VC1xxCDBConnectionString.IndexOf("=") + 1, _
                                                                                                       My.Settings.VC1xxCDBConnectionString.IndexOf(";") - My.Settings.VC1xxCDBConnectionString.IndexOf("=") - 1), _
                                                                                                       fbdSettings.SelectedPath & "\VC1xxCDB.sdf", False)
                    End If
                    My.Settings.VC1xxCDBConnectionString = "Data Source=" & fbdSettings.SelectedPath & "\VC1xxCDB.sdf;Password=YOUR_DATABASE_PASSWORD;Persist Security Info=False"
                Catch ex As Exception
                    My.Settings.VC1xxCDBConnectionString = "Data Source=" & fbdSettings.SelectedPath & "\VC1xxCDB.sdf;Password=YOUR_DATABASE_PASSWORD;Persist Security Info=False"
                End Try
                MessageBox.Show(My.Resources.frmSettingsStrings.strProgramClose, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ' Under Mono the program never ended when the main window was closed from inside this
                ' modal dialog, so the main window closes itself once the dialog has ended.
                frmMain.bCloseImmediatly = True
                Me.Close()
            End If
        End If
    End Sub

    ' This sub saves all the presetted settings to the project 
    ' settings
    Private Sub SaveSettings()

        ' Company Tab
        My.Settings.Company = txtCompany.Text
        My.Settings.CompanyStreet = txtCompanyStreet.Text
        My.Settings.CompanyZip = txtCompnayZip.Text
        My.Settings.CompanyTown = txtCompanyTown.Text
        My.Settings.CompanyLand = txtCompanyLand.Text
        My.Settings.CompanyTel = txtCompanyTel.Text
        My.Settings.CompanyFax = txtCompanyFax.Text
        My.Settings.CompanyWeb = txtCompanyWeb.Text
        My.Settings.CompanyEmail = txtCompanyEmail.Text
        My.Settings.CompanyLogo = pbLogo.ImageLocation

        ' Global Tab
        My.Settings.MaximizedWindow = rbMaximized.Checked
        My.Settings.InternalUse = rbInternal.Checked
        My.Settings.MetricUnits = rbMetric.Checked
        My.Settings.Autostart = rbVC1xxOn.Checked

        My.Settings.ProgramLanguageAutomatic = chbxLanguageAutomatic.Checked
        Select Case True
            Case rbLangEnglish.Checked
                My.Settings.ProgramLanguage = My.AppLanguage.English
            Case rbLangGerman.Checked
                My.Settings.ProgramLanguage = My.AppLanguage.German
        End Select
        Select Case cbxConvidence.SelectedIndex
            Case 0
                My.Settings.ConvidenceIntervall = 0.8
            Case 1
                My.Settings.ConvidenceIntervall = 0.9
            Case 2
                My.Settings.ConvidenceIntervall = 0.95
            Case 3
                My.Settings.ConvidenceIntervall = 0.975
            Case 4
                My.Settings.ConvidenceIntervall = 0.99
        End Select

        Try
            My.Settings.WarmUpTime = CInt(txtWarmup.Text)
        Catch ex As Exception

        End Try
    End Sub

    ' This sub is needed to get the cursor to txtTemplatesDescription
    Private Sub BindingNavigatorAddNewItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorAddNewItem.Click
        gbTemplatesDetails.Enabled = True
        txtTemplatesDescription.Enabled = True
        txtTemplatesDescription.Focus()
    End Sub

    ' This is a workaround to enable the delete button only when recordcount > 0
    Private Sub BindingNavigatorDeleteItem_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorDeleteItem.EnabledChanged
        gbTemplatesDetails.Enabled = BindingNavigatorDeleteItem.Enabled
    End Sub

    ' This sub links the save button of the Templates navigationDatbinding
    ' control to Templateupdate sub
    Private Sub TemplatesBindingNavigatorSaveItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TemplatesBindingNavigatorSaveItem.Click
        Templateupdate()
    End Sub

    ' This sub checks the template name whenever it is changed
    Private Sub txtTemplatesDescription_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTemplatesDescription.TextChanged
        CheckTemplateName(txtTemplatesDescription)
    End Sub

    ' This sud checks if a new written description of a template is not already
    ' used by another template to prevent, that more than one template
    ' with the same name exists
    Private Function CheckTemplateName(ByVal txtbox As TextBox) As Boolean
        If gbTemplatesDetails.Enabled = False Then
            Return False
        Else
            If txtbox.Text = "" Then
                Me.epSettings.SetError(txtbox, My.Resources.frmSettingsStrings.strUniqueTemplate)
                txtbox.Focus()
                Return False
            Else

                Dim connection As New System.Data.SqlServerCe.SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
                Dim reader As SqlCeResultSet
                Dim Anzahl As Integer

                Using Command As New SqlCeCommand()
                    Command.Connection = connection
                    connection.Open()
                    Command.CommandText = "SELECT COUNT(*) FROM Templates WHERE Description = @Description"
                    Command.Parameters.AddWithValue("@Description", txtbox.Text)
                    reader = Command.ExecuteResultSet(ResultSetOptions.Scrollable)
                    reader.ReadFirst()
                    Anzahl = CInt(reader(0))
                End Using
                reader.Close()
                connection.Close()
                connection.Dispose()

                If Anzahl = 0 Then
                    ' If there is not already a template with that name in the database
                    ' then reset the errorprovider for this textbox
                    If Me.epSettings.GetError(txtbox) <> "" Then Me.epSettings.SetError(txtbox, "")
                    Return True
                Else
                    ' Check if it is the same template to which the name (description) should
                    ' be changed - so compare the No
                    connection = New System.Data.SqlServerCe.SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
                    Using Command As New SqlCeCommand()
                        Command.Connection = connection
                        connection.Open()
                        Command.CommandText = "SELECT No FROM Templates WHERE Description = @Description"
                        Command.Parameters.AddWithValue("@Description", txtbox.Text)
                        reader = Command.ExecuteResultSet(ResultSetOptions.Scrollable)
                        reader.ReadFirst()
                        Anzahl = CInt(reader(0))
                    End Using
                    reader.Close()
                    connection.Close()
                    connection.Dispose()
                    If Anzahl <> CInt(txtTemplatesNo.Text) Then
                        Me.epSettings.SetError(txtbox, My.Resources.frmSettingsStrings.strUniqueTemplate)
                        txtbox.Focus()
                        Return False
                    Else
                        ' It is the same template, so we can return TRUE
                        Me.epSettings.SetError(txtbox, "")
                        Return True
                    End If
                End If
            End If
        End If
    End Function

    ' This sub checks if the selected index of the measuring mode combobox has 
    ' changed or not and checks if the combobox is enabled or disabled
    Private Sub cbxMeasuringMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxMeasuringMode.SelectedIndexChanged
        ' If the combobox is not enabled and an error is shown, reset the error
        If gbTemplatesDetails.Enabled = False AndAlso Me.epSettings.GetError(cbxMeasuringMode) <> "" Then
            Me.epSettings.SetError(cbxMeasuringMode, "")
            Exit Sub
        End If

        ' If we are closing this form should not continue
        If bClosing Then Exit Sub

        ' If the selected index is -1
        ' then the user has selected none
        If cbxMeasuringMode.SelectedIndex = -1 Then
            If Me.epSettings.GetError(cbxMeasuringMode) = "" Then Me.epSettings.SetError(cbxMeasuringMode, My.Resources.frmSettingsStrings.strValidateInput)
        Else
            If Me.epSettings.GetError(cbxMeasuringMode) <> "" Then Me.epSettings.SetError(cbxMeasuringMode, "")
        End If
    End Sub

    ' This sub enables or disables the sweep data input
    Private Sub chbxTemplatesSweep_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbxTemplatesSweep.CheckedChanged
        gbTemplatesSweep.Enabled = chbxTemplatesSweep.Checked
        ValidateSweepFrequencies(txtTemplatesSweepStartFrequency)
    End Sub

    ' this sub enables or disables the fixed frequncies table
    Private Sub chbxTemplatesFixedFrequncies_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbxTemplatesFixedFrequencies.CheckedChanged
        gbTemplatesFixedFrequencies.Enabled = chbxTemplatesFixedFrequencies.Checked
    End Sub

    ' This sub calls the CheckTemplatesPoints sub whenever the selected index
    ' of the points combobox is changed
    Private Sub cbxTemplatesPoints_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxTemplatesPoints.SelectedIndexChanged
        CheckTemplatesPoints()
    End Sub

    ' This sub checks if the seletion in the points combobox is still valid
    Private Sub CheckTemplatesPoints()
        ' If we are closing this form should not continue
        If bClosing Then Exit Sub

        If gbTemplatesSweep.Enabled = False Then
            If Me.epSettings.GetError(cbxTemplatesPoints) <> "" Then Me.epSettings.SetError(cbxTemplatesPoints, "")
        Else
            If cbxTemplatesPoints.SelectedIndex = 0 Then
                If Me.epSettings.GetError(cbxTemplatesPoints) = "" Then Me.epSettings.SetError(cbxTemplatesPoints, My.Resources.frmSettingsStrings.strValidateInput)
            Else
                If Me.epSettings.GetError(cbxTemplatesPoints) <> "" Then Me.epSettings.SetError(cbxTemplatesPoints, "")
            End If
        End If
    End Sub

    ' This sub checks the Points selection whenever the sweepdata groupbox is
    ' enabled or disabled
    Private Sub gbTemplatesSweep_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbTemplatesSweep.EnabledChanged
        CheckTemplatesPoints()
    End Sub

    ' This sub checks the sweep frequencies whenever one of them is changed while
    ' Sweep is ticked (unticking it clears the error)
    Private Sub txtTemplatesSweep_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTemplatesSweepStartFrequency.TextChanged, txtTemplatesSweepFlipFrequency.TextChanged, txtTemplatesSweepStopFrequency.TextChanged
        If chbxTemplatesSweep.Checked Then ValidateSweepFrequencies(sender)
    End Sub

    ' This sub is used to synch the radiobuttons for the accuracy
    Private Sub AccuracyRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbLow.CheckedChanged
        rbHigh.Checked = Not (rbLow.Checked)
    End Sub

    ' This sub is used to change the sweep label text dynamically
    Private Sub rbTemplatesGeometric_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbTemplatesGeometric.CheckedChanged
        rbTemplatesLinear.Checked = Not (rbTemplatesGeometric.Checked)
        If rbTemplatesGeometric.Checked Then
            lblTemplatesPoints.Text = My.Resources.frmSettingsStrings.strIncrease & " [P/dec]:"
        Else
            lblTemplatesPoints.Text = My.Resources.frmSettingsStrings.strIncrease & " [Hz]:"
        End If
    End Sub

    ' This Function checks if the entered data in the startfrequency, the stopfrequency
    ' and the flipfrequency textboxes are valid
    Private Function ValidateSweepFrequencies(ByVal txtbox As TextBox) As Boolean
        Dim enable As Boolean = gbTemplatesDetails.Enabled
        ' First I want to check if the frequencies are in range
        If frmMain.CheckNumber(txtbox, 70D, 10000D, True) Then

            ' If the input is ok I want to check more for consistent user entries
            Dim start As Integer = 0
            Dim flip As Integer = 0
            Dim stop_ As Integer = 0

            ' Getting the values of the three textboxes and convert them to integer
            ' if the user wrote a whole number to the textbox, else they stay 0
            ' Please note:
            ' * is interpreted by VC1xxCDB as high frequency flip
            ' meaning that there is no flip
            ' - is interpreted by VC1xxCDB as low frequency flip
            ' meaning that there is no startfrequency
            Integer.TryParse(txtTemplatesSweepStartFrequency.Text, start)
            Integer.TryParse(txtTemplatesSweepFlipFrequency.Text, flip)
            Integer.TryParse(txtTemplatesSweepStopFrequency.Text, stop_)

            If start = 0 And stop_ = 0 And flip = 0 Then
                If gbTemplatesSweep.Enabled Then
                    If Me.epSettings.GetError(gbTemplatesSweep) = "" Then Me.epSettings.SetError(gbTemplatesSweep, My.Resources.frmSettingsStrings.strSweepData)
                    Return False
                Else
                    If Me.epSettings.GetError(gbTemplatesSweep) <> "" Then Me.epSettings.SetError(gbTemplatesSweep, "")
                    Return True
                End If
            ElseIf start = 0 And flip <> 0 And stop_ <> 0 Then
                If Me.epSettings.GetError(gbTemplatesSweep) = "" Then Me.epSettings.SetError(gbTemplatesSweep, My.Resources.frmSettingsStrings.strSweepData)
                Return False
            ElseIf start <> 0 And flip = 0 And stop_ <> 0 Then
                If Me.epSettings.GetError(gbTemplatesSweep) = "" Then Me.epSettings.SetError(gbTemplatesSweep, My.Resources.frmSettingsStrings.strSweepData)
                Return False
            ElseIf start <> 0 And flip <> 0 And stop_ = 0 Then
                If Me.epSettings.GetError(gbTemplatesSweep) = "" Then Me.epSettings.SetError(gbTemplatesSweep, My.Resources.frmSettingsStrings.strSweepData)
                Return False
            ElseIf stop_ <= start Then
                If Me.epSettings.GetError(gbTemplatesSweep) = "" Then Me.epSettings.SetError(gbTemplatesSweep, My.Resources.frmSettingsStrings.strSweepData)
                Return False
            Else
                If Me.epSettings.GetError(gbTemplatesSweep) <> "" Then Me.epSettings.SetError(gbTemplatesSweep, "")
            End If

            ' start frequency is lower than flip frequency and that is lower
            ' than stop frequency
            If start <= flip Then
                If flip <= stop_ Then
                    If Me.epSettings.GetError(gbTemplatesSweep) <> "" Then Me.epSettings.SetError(gbTemplatesSweep, "")
                    Return True
                Else
                    If Me.epSettings.GetError(gbTemplatesSweep) <> "" Then Me.epSettings.SetError(gbTemplatesSweep, "")
                    Return True
                End If
            Else
                If Me.epSettings.GetError(gbTemplatesSweep) = "" Then Me.epSettings.SetError(gbTemplatesSweep, My.Resources.frmSettingsStrings.strSweepData)
                Return False
            End If
        Else
            ' if the testresults false here the user input is out of range and the
            ' error provider is already filled with text in the fuction
            Return False
        End If

    End Function

    ' This sub is making copy and paste of the fixed frequnecies possible in the
    ' templates table
    Private Sub tcSettings_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tcSettings.KeyPress

        ' I want to exit directly if the Fixed frequency groupbox is not visible
        If gbTemplatesFixedFrequencies.Visible = False Then Exit Sub

        ' If the groupbox is visible and it is disabled I do not want to be able to
        ' use this function
        If gbTemplatesFixedFrequencies.Enabled = False Then Exit Sub

        ' Getting the Keychar of the pressed key
        Dim key As Integer = AscW(e.KeyChar)
        Dim outtext As String = ""      ' helping string for the Getting process

        ' Getting out all the information from the fixed frequencies to the clipboard
        ' each data field will be seperated by a tabulator
        ' The first element of the clipboard should be "VC1xxCDB_Fixed_Frequencies
        Select Case True
            Case key = 3                            ' Key=3 means CRTL+C pressed
                Clipboard.Clear()
                Dim Textfrequencies(24) As String
                ' recursive sub is called here to put the text of the data fields of interest 
                ' into an array
                GetTextFromFixedFrequencies(Me.tpTemplates.Controls, Textfrequencies)
                outtext = "VC1xxCDB_Fixed_Frequencies"
                For Each Item As String In Textfrequencies
                    outtext &= vbTab & Item
                Next
                Clipboard.SetText(outtext)
            Case key = 22                           ' Key=22 means CRTL+V presed 
                Dim inText As String = Clipboard.GetText
                If Not inText.Contains("VC1xxCDB_Fixed_Frequencies") Then Exit Sub
                Dim Textfrequencies() As String = inText.Split(vbTab)
                ' recursive sub is called here to put the values into the textboxes
                ' of the fixed frequencies
                SetTextFromFixedFrequencies(Me.tpTemplates.Controls, Textfrequencies)
                Templateupdate()
            Case Else                               ' other key
                Exit Sub
        End Select
    End Sub

    ' This recursive sub gets the text from the fixed frequncies table
    Private Sub GetTextFromFixedFrequencies(ByVal ctrls As Control.ControlCollection, ByRef Text() As String)
        For Each ctrl As Control In ctrls
            If ctrl.Name.Contains("txtF") Then
                Dim FFTextbox As TextBox = CType(ctrl, TextBox)
                Try
                    Text(CInt(ctrl.Name.Substring(4, 2)) - 1) = FFTextbox.Text
                Catch ex As Exception

                End Try
            End If
            GetTextFromFixedFrequencies(ctrl.Controls, Text)
        Next
    End Sub

    ' This recursive sub puts the text into the fixed frequncies table
    Private Sub SetTextFromFixedFrequencies(ByVal ctrls As Control.ControlCollection, ByVal Text() As String)
        For Each ctrl As Control In ctrls
            If ctrl.Name.Contains("txtF") Then
                Dim FFTextbox As TextBox = CType(ctrl, TextBox)
                Try
                    FFTextbox.Text = Text(CInt(ctrl.Name.Substring(4, 2)))
                Catch ex As Exception

                End Try
            End If
            SetTextFromFixedFrequencies(ctrl.Controls, Text)
        Next
    End Sub

    Private Sub Templateupdate()
        ' Some frequency input and names are not allowed that is why we won't update the
        ' database if an error is shown
        If Me.epSettings.GetError(gbTemplatesSweep) = "" AndAlso Me.epSettings.GetError(txtTemplatesDescription) = "" Then
            Try
                ValidateFocused(Me)
                Me.bsTemplates.EndEdit()
                Me.taTemplates.Update(Me.VC1xxCDBDataSet.Templates)
                Me.TableAdapterManager.UpdateAll(Me.VC1xxCDBDataSet)
            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub bniUsersAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bniUsersAdd.Click
        Me.TopMost = False
        Dim UserName As String = ""
        Dim exist As Boolean = False
        Dim pw1 As String = ""
        Dim pw2 As String = ""
        Dim frmIB As New frmInputBox(My.Resources.frmSettingsStrings.strNewUser, _
                                     100, False, "", "")
        If frmIB.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' We want to create a new user with all the rights of selfcalibration
            ' but he/she shouldn't be able to create new users
            UserName = frmIB.Value
            ' just to delete the not longer necessary Inputbox it is closed by default
            frmIB.Dispose()

            If UserName = "" Then Exit Sub

            ' we have to check if the user is already exist in the database
            ' If yes we need to inform the user and quit this sub
            Dim connection As New System.Data.SqlServerCe.SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
            Dim reader As SqlCeResultSet
            Using Command As New SqlCeCommand()
                Command.Connection = connection
                connection.Open()
                Command.CommandText = "SELECT * FROM Users WHERE Name = @Name"
                Command.Parameters.AddWithValue("@Name", UserName)
                reader = Command.ExecuteResultSet(ResultSetOptions.Scrollable)
                If reader.HasRows Then
                    ' The user is already in the database
                    exist = True
                Else
                    ' The user is not in the database yet and can be created
                    ' We want the user to create a password or not - therefore
                    ' the first input is allowed to be empty
                    frmIB = New frmInputBox(My.Resources.frmSettingsStrings.strNewPassword, 20, True, "", "")
                    If frmIB.ShowDialog = Windows.Forms.DialogResult.OK Then pw1 = frmIB.Value
                    frmIB.Dispose()

                    frmIB = New frmInputBox(My.Resources.frmSettingsStrings.strReEnter, 20, True, "", "")
                    If frmIB.ShowDialog = Windows.Forms.DialogResult.OK Then pw2 = frmIB.Value
                    frmIB.Dispose()

                    If pw1 = pw2 Then
                        If pw1 = "" Then
                            ' therefore we create the user just with a name
                            ' VC1xxCDB won't allow this user to login and he/she is obliged
                            ' by the program to set a password
                            Command.CommandText = "INSERT INTO Users (Name, Demo, Activ, Admin) VALUES (@Name, 0, 0, 0)"
                        Else
                            Command.CommandText = "INSERT INTO Users (Name, Password, Demo, Activ, Admin) VALUES (@Name, @Password, 0, 0, 0)"
                            Command.Parameters.AddWithValue("@Password", pw1)
                        End If
                    Else
                        MessageBox.Show(My.Resources.frmSettingsStrings.strNotSame & vbNewLine & My.Resources.frmSettingsStrings.strNoPWcreated, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Command.CommandText = "INSERT INTO Users (Name, Demo, Activ, Admin) VALUES (@Name, 0, 0, 0)"
                    End If
                    Command.ExecuteResultSet(ResultSetOptions.Scrollable)
                End If
            End Using
            reader.Close()
            connection.Close()
            connection.Dispose()

            If exist Then
                ' inform the user
                MessageBox.Show(My.Resources.frmSettingsStrings.strUserExist, My.Application.Info.AssemblyName, _
                         MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' make it possible for the user to change to the name and to the 
                ' password if wanted
                Me.gbUsersDetails.Enabled = True
                Me.taUsers.Fill(Me.VC1xxCDBDataSet.Users)
                UserUpdate()
            End If
            Me.TopMost = True
        End If
    End Sub

    Private Sub tsbtnUserSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnUserSave.Click
        UserUpdate()
    End Sub
#End Region

End Class
