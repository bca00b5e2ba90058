Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports VC1xxCDB
Imports P = VC1xxCDB.My
Imports D = VC1xxCDB.Tests.DialogDriver
Imports SettingsText = VC1xxCDB.My.Resources.frmSettingsStrings

''' <summary>Start-up, login, the tree, Settings, Search, About and Exit.</summary>
Public Class StartupTests

    ''' <summary>Runs SQL on the test's database through sqlite3, returning what it prints.</summary>
    Private Shared Function Sql(file As String, query As String) As String
        ' Feeding the query on standard input lets one call run several statements. The path is
        ' quoted so a folder with spaces still works. Redirection needs UseShellExecute off.
        Dim info As New ProcessStartInfo("sqlite3", """" & file & """") With {.RedirectStandardInput = True, .RedirectStandardOutput = True, .UseShellExecute = False}
        Using p As Process = Process.Start(info)
            p.StandardInput.Write(query)
            ' Closing standard input ends sqlite3's script, so it runs the statements and exits.
            ' If the pipe stayed open, ReadToEnd below would wait forever.
            p.StandardInput.Close()
            ' Output is read before WaitForExit so a full output pipe cannot stall both processes.
            ' Trim drops the trailing newline, so a one-row result such as "Administrator|"
            ' compares directly.
            Dim result As String = p.StandardOutput.ReadToEnd().Trim()
            p.WaitForExit()
            Return result
        End Using
    End Function

    ''' <summary>
    ''' The same settings object the program's forms read, so values set or reloaded here are what
    ''' the next window sees.
    ''' </summary>
    Private Shared ReadOnly Settings As P.MySettings = P.MySettings.Default
    ''' <summary>The texts of the dialogs of the last Start.</summary>
    Private Shared shown As List(Of String)

    ''' <summary>The first start's dialogs: the administrator without a password, the licence warning.</summary>
    Private Shared ReadOnly FirstStart As Action(Of Form)() = {D.Click("OK"), D.Type(""), D.Type(""), D.Click("OK")}

    ''' <summary>Shows a new main window on the database as it is.</summary>
    Private Shared Function Start(ParamArray replies() As Action(Of Form)) As frmMain
        ' An earlier window of this process still handles the device's events; the program has one.
        GetType(VC1xx).GetField("VC1XXDataChangedEvent", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        Using driver As New DialogDriver(replies)
            ' My.Forms makes a new frmMain when the default instance is Nothing or disposed, so
            ' each Start gets a fresh window after the previous one was closed or cleared.
            Dim f As frmMain = P.MyProject.Forms.frmMain
            f.Show()
            ' Pumping lets the load code, its dialogs and the replies run before the window is
            ' handed back. Shown is copied before the Using block disposes the driver.
            MainWindow.Pump(500)
            shown = driver.Shown
            Return f
        End Using
    End Function

    Private Shared Function Png() As String
        Dim bytes As New IO.MemoryStream
        Using bmp As New Drawing.Bitmap(2, 2)
            bmp.Save(bytes, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' BitConverter writes bytes as "1A-2B"; dropping the dashes gives X'1A2B', SQLite's blob
        ' literal, so the image can sit inline in an INSERT.
        Return "X'" & BitConverter.ToString(bytes.ToArray()).Replace("-", "") & "'"
    End Function

    ''' <summary>Mono writes a bound value only when the focus leaves its box.</summary>
    Friend Shared Sub Fill(box As Control, text As String)
        ' Focus is moved here first so that the next Focus or Fill elsewhere makes the box lose
        ' focus, which is when its bound value is written.
        box.Focus()
        MainWindow.Pump(30)
        box.Text = text
    End Sub

    Private Shared Function Login(password As String) As Action(Of Form)
        Return Sub(d)
                   Dim l As frmLogin = CType(d, frmLogin)
                   l.txtPassword.Text = password
                   ' The click is posted rather than called, so the reply returns first and the
                   ' dialog then closes from its own message loop.
                   l.BeginInvoke(New MethodInvoker(AddressOf l.OK_Button.PerformClick))
               End Sub
    End Function

    <Fact>
    Public Sub FirstRunCreatesTheAdministratorAndLogsIn()
        Dim f = MainWindow.StartFresh("secret")
        Try
            Assert.Equal("Administrator", f.strUser)
            Assert.True(f.bAdmin)
            Assert.Equal(1, f.VC1xxCDBDataSet.Users.Rows.Count)
            ' With a confirmed password the administrator's row keeps it exactly as typed.
            Assert.Equal("secret", f.VC1xxCDBDataSet.Users.Rows(0)("Password"))
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub FirstRunPasswordMismatchCreatesTheAdministratorWithoutPassword()
        Dim db As String = FreshDatabase()
        ' Same as a first start with matching passwords, plus one extra OK for the mismatch
        ' message.
        Dim f = Start(D.Click("OK"), D.Type("one"), D.Type("two"), D.Click("OK"), D.Click("OK"))
        Try
            Assert.True(shown.Exists(Function(s) s.Contains(SettingsText.strNotSame) AndAlso s.Contains(SettingsText.strNoPWcreated)))
            ' IFNULL turns a NULL password into an empty string, so the row reads "Administrator|"
            ' whether the column is NULL or empty.
            Assert.Equal("Administrator|", Sql(db, "SELECT Name || '|' || IFNULL(Password, '') FROM Users;"))
            Assert.Equal("Administrator", f.strUser)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub LoginAtTheNextStartChecksThePassword()
        ' The first start creates the administrator with the password "secret", so the next start
        ' shows the login.
        MainWindow.Close(MainWindow.StartFresh("secret"))
        ' Wrong password: Retry, then the right one.
        Dim retry As Action(Of Form) = Sub(d)
            ' The reply to the wrong-password message answers Retry. The right password then goes
            ' into the login form that is open at that moment.
            d.DialogResult = DialogResult.Retry
            Login("secret")(Application.OpenForms.OfType(Of frmLogin).First())
        End Sub
        Dim f = Start(Login("bad"), retry, D.Click("OK"))
        Assert.True(shown.Exists(Function(s) s.Contains(SettingsText.strPWNotcorrect)))
        Assert.Equal("Administrator", f.strUser)
        ' This button is only checked as visible for an administrator login.
        Assert.True(f.tsbtnDeleteDevice.Visible)
        MainWindow.Close(f)
        ' Wrong password and Cancel closes the program.
        f = Start(Login("bad"), D.Click("Cancel"))
        ' After Cancel the window may already be disposed or only hidden, so either state passes.
        ' No user was ever set.
        Assert.True(f.IsDisposed OrElse Not f.Visible)
        Assert.True(String.IsNullOrEmpty(f.strUser))
        MainWindow.Close(f)
    End Sub

    <Fact>
    Public Sub TreeNodesMoveToTheirRecordOrTabWithoutRebuildingTheTree()
        Dim db As String = FreshDatabase()
        ' One customer, a single-axis type and a triaxial type, three axis rows for serial 200 and
        ' one sensor with no type. This gives the tree record nodes and unassigned-sensor nodes.
        Sql(db, "INSERT INTO Customers (Name) VALUES ('Acme');" &
            "INSERT INTO Sensortypes (Name, ClassID, Triaxial, Picture) VALUES ('KS76', 2, 0, " & Png() & "), ('KS943', 2, 1, " & Png() & ");" &
            "INSERT INTO Sensors (SensortypeID, Serialnumber, AxisID, CustomerID) VALUES (1, '100', 2, 1), (2, '200', 0, 1), (2, '200', 1, 1), (2, '200', 2, 1), (NULL, '300', 2, 1);")
        Dim f = Start(FirstStart)
        Try
            Dim all As New List(Of TreeNode)
            ' Walks the tree depth first and collects every node at every level.
            Dim walk As Action(Of TreeNodeCollection) = Sub(nodes)
                For Each n As TreeNode In nodes
                    all.Add(n)
                    walk(n.Nodes)
                Next
            End Sub
            walk(f.tvMain.Nodes)
            ' Counts the nodes with the unassigned-sensors text one level below a root; exactly
            ' two are expected.
            Assert.Equal(2, all.FindAll(Function(n) n.Text = P.Resources.frmMainStrings.strUnassignedSensors AndAlso n.Parent.Parent Is Nothing).Count)
            Dim root As TreeNode = f.tvMain.Nodes(0)
            For Each n As TreeNode In all
                If n.Tag Is Nothing Then Continue For ' a triaxial sensor's serial node carries no record
                Dim tag As String = CStr(n.Tag)
                f.tvMain.SelectedNode = n
                ' Selecting a node must not rebuild the tree. The first root stays the very same
                ' object, not an equal copy.
                Assert.Same(root, f.tvMain.Nodes(0))
                Dim expected As TabPage
                ' Select Case True takes the first case whose test holds. Tags are a category's
                ' name or a prefix plus a record number; anything else means sensor types.
                Select Case True
                    Case tag = P.Resources.strDevices OrElse tag.StartsWith("0-") : expected = f.tpDevices
                    Case tag = P.Resources.strCustomers OrElse tag.StartsWith("1-") : expected = f.tpCustomers
                    Case tag = P.Resources.strSensors OrElse tag.StartsWith("3-") : expected = f.tpSensors
                    Case Else : expected = f.tpSensortypes
                End Select
                Assert.Same(expected, f.tcMain.SelectedTab)
                ' The text after the two-character prefix is the record's No. For example, tag
                ' "1-1" must leave customer No 1 (Acme) current.
                If tag.StartsWith("1-") Then Assert.Equal(tag.Substring(2), CStr(f.bsCustomers.Current("No")))
                If tag.StartsWith("2-") Then Assert.Equal(tag.Substring(2), CStr(f.bsSensortypes.Current("No")))
                If tag.StartsWith("3-") Then Assert.Equal(tag.Substring(2), CStr(f.bsSensors.Current("No")))
            Next
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub ExitSavesTheLayoutAndTheNextStartRestoresIt()
        Sql(FreshDatabase(), "INSERT INTO Customers (Name) VALUES ('Acme');")
        Dim f = Start(FirstStart)
        ' The size and the expand state set here are what Exit is expected to store.
        f.Size = New Drawing.Size(900, 700)
        f.tvMain.Nodes(1).Expand()
        f.tvMain.Nodes(3).Collapse()
        f.tsmiExit.PerformClick()
        f.Dispose()
        ' Clearing the default instance makes the next Start build a new window instead of reusing
        ' the disposed one.
        P.MyProject.Forms.frmMain = Nothing
        Settings.Save()
        ' Saving and reloading sends the values through the stored file, so the restore below
        ' cannot come from memory.
        Settings.Reload()
        ' The first start set no password, so the next start's login is answered with an empty
        ' one.
        f = Start(Login(""), D.Click("OK"))
        Try
            Assert.Equal(New Drawing.Size(900, 700), f.Size)
            Assert.True(f.tvMain.Nodes(1).IsExpanded)
            Assert.False(f.tvMain.Nodes(3).IsExpanded)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub SettingsShowTheStoredValuesAndOKKeepsThemOverARestart()
        Dim f = MainWindow.StartFresh()
        Try
            ' Set only in memory; each Settings dialog must still show it in its company box.
            Settings.Company = "Old Lab"
            Dim seen As New List(Of String)
            Dim look As Action(Of Form) = Sub(d)
                Dim s As frmSettings = CType(d, frmSettings)
                seen.Add(s.tcSettings.SelectedIndex & s.txtCompany.Text)
                ' The fifth dialog is the report settings. Its check boxes and protocol buttons
                ' are toggled to read how they enable each other's groups.
                If seen.Count = 5 Then ' the report tab's check boxes enable their groups
                    s.chbxSweep.Checked = False
                    s.chbxFixedSweep.Checked = True
                    seen.Add(s.gbSweepSettings.Enabled & " " & s.gbFixedSweepSettings.Enabled)
                    s.chbxSweep.Checked = True
                    s.rbListProtocol.Checked = True
                    seen.Add(s.chbxSweep.Enabled & " " & s.gbSweepSettings.Enabled)
                    s.rbSingleProtocol.Checked = True
                    seen.Add(s.chbxSweep.Enabled & " " & s.gbSweepSettings.Enabled)
                End If
                s.Cancel_Button.PerformClick()
            End Sub
            ' There are five replies, one for each dialog the five menu items open. Each reply
            ' cancels so nothing is stored.
            Using New DialogDriver(look, look, look, look, look)
                For Each item In {f.tsmiGeneral, f.tsmiDatabase, f.tsmiMountings, f.tsmiTemplates, f.tsmiReportSettings}
                    item.PerformClick()
                Next
            End Using
            ' Each menu item opens its own tab. Mountings opens tab 1 like Database. The last
            ' three entries are the enable states read on the report tab.
            Assert.Equal({"0Old Lab", "1Old Lab", "1Old Lab", "2Old Lab", "3Old Lab", "False True", "False False", "True True"}, seen)
            ' Cancel drops a change, OK keeps it; the program language is ProgramLanguage.
            Dim change As Func(Of String, Action(Of Form)) = Function(button) Sub(d)
                Dim s As frmSettings = CType(d, frmSettings)
                s.txtCompany.Text = "New Lab"
                s.rbLangGerman.Checked = True
                If button = "OK" Then s.OK_Button.PerformClick() Else s.Cancel_Button.PerformClick()
            End Sub
            Dim language As Integer = Settings.Language
            ' Cancel after editing must leave the company as it was.
            Using New DialogDriver(change("Cancel"))
                f.tsmiGeneral.PerformClick()
            End Using
            Assert.Equal("Old Lab", Settings.Company)
            Using New DialogDriver(change("OK"))
                f.tsmiGeneral.PerformClick()
            End Using
            ' Choosing German on OK sets ProgramLanguage to 1 and leaves Language unchanged.
            Assert.Equal(1, Settings.ProgramLanguage)
            Assert.Equal(language, Settings.Language)
            ' An empty value must come back empty after a reload, not as a default.
            Settings.CompanyStreet = ""
            Dim connection As String = Settings.VC1xxCDBConnectionString
            Settings.Save()
            Settings.Reload()
            Assert.Equal("New Lab", Settings.Company)
            Assert.Equal("", Settings.CompanyStreet)
            Assert.Equal(connection, Settings.VC1xxCDBConnectionString)
            ' A new user's defaults are there again after a restart as well.
            For Each file In IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", IO.SearchOption.AllDirectories)
                ' Removing every stored user.config that holds the program's settings makes Reload
                ' fall back to the defaults, as for a new user.
                If IO.File.ReadAllText(file).Contains("MySettings") Then IO.File.Delete(file)
            Next
            Settings.Reload()
            Dim defaults As String = Settings.VC1xxCDBConnectionString
            ' The defaults are saved and reloaded once more. They must survive that round trip
            ' unchanged.
            Settings.Save()
            Settings.Reload()
            Assert.Equal(defaults, Settings.VC1xxCDBConnectionString)
            ' Restores the connection and the language so later tests run on their own database in
            ' the default language.
            Settings.VC1xxCDBConnectionString = connection
            Settings.ProgramLanguage = 0
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub GermanChosenStartsTheMainWindowInGerman()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        ' The culture and the three settings are kept here and put back in Finally, so other tests
        ' keep their language.
        Dim automatic As Boolean = Settings.ProgramLanguageAutomatic, language As Integer = Settings.ProgramLanguage, upgraded As Boolean = Settings.Upgraded
        Settings.ProgramLanguageAutomatic = False
        Settings.ProgramLanguage = P.AppLanguage.German
        Settings.Upgraded = True ' else OnStartup's Upgrade reloads the stored settings
        ' OnStartup is private, so it is called by reflection. Its effect on the thread's UI
        ' culture is what the main window below is built with.
        CallPrivate(P.MyProject.Application, "OnStartup", New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)({})))
        ' A fresh database makes the first-start message appear, so its German text can be
        ' checked.
        FreshDatabase()
        Dim f = Start(FirstStart)
        Try
            Assert.StartsWith("Dies ist der erste Start des Programms.", shown(0))
            Assert.Equal("Datei", f.tsmiFile.Text.Replace("&", ""))
        Finally
            MainWindow.Close(f)
            Threading.Thread.CurrentThread.CurrentUICulture = culture
            Settings.ProgramLanguageAutomatic = automatic
            Settings.ProgramLanguage = language
            Settings.Upgraded = upgraded
        End Try
    End Sub

    <Fact>
    Public Sub DatabaseTabAddsUsersChangesThePasswordAndSavesMountings()
        Dim db As String = FreshDatabase()
        ' A first start with the administrator password "secret" confirmed.
        Dim f = Start(D.Click("OK"), D.Type("secret"), D.Type("secret"), D.Click("OK"))
        ' The settings form is made directly with the main window's user and admin flag, so the
        ' user controls on tab 1 work without the menu.
        Dim s As New frmSettings With {.strUser = f.strUser, .bAdmin = f.bAdmin}
        Try
            s.Show()
            s.tcSettings.SelectedIndex = 1
            ' These answers cover three actions in order. Bob gets mismatched passwords, so Bob is
            ' saved without one. "bob" is refused as an existing name despite the different case.
            ' The administrator's password then changes from "secret" to "new".
            Using driver As New DialogDriver(D.Type("Bob"), D.Type("x"), D.Type("y"), D.Click("OK"),
                D.Type("bob"), D.Click("OK"),
                D.Type("secret"), D.Type("new"), D.Type("new"), D.Click("OK"))
                s.bniUsersAdd.PerformClick()
                s.bniUsersAdd.PerformClick()
                s.bsUsers.Position = s.bsUsers.Find("Name", "Administrator")
                s.btnChangePW.PerformClick()
                For Each said As String In {SettingsText.strNotSame, SettingsText.strUserExist, SettingsText.strPWChanged}
                    Assert.True(driver.Shown.Exists(Function(t) t.Contains(said)))
                Next
            End Using
            ' LENGTH(Sign) is NULL for a missing signature, so IFNULL gives 0. The carriage
            ' returns are removed so multi-row output compares the same on every line ending.
            Assert.Equal("Administrator|new|0" & vbLf & "Bob||0", Sql(db, "SELECT Name || '|' || IFNULL(Password, '') || '|' || IFNULL(LENGTH(Sign), 0) FROM Users ORDER BY No;").Replace(vbCr, ""))
            s.bniMountingsAdd.PerformClick()
            Fill(s.txtMountingsDescription, "Magnet")
            ' Each mounting is saved right after its description is typed, so two rows result,
            ' read back joined with "|".
            s.tsbtnMountingsSave.PerformClick()
            s.bniMountingsAdd.PerformClick()
            Fill(s.txtMountingsDescription, "Stud")
            s.tsbtnMountingsSave.PerformClick()
            Assert.Equal("Magnet|Stud", Sql(db, "SELECT GROUP_CONCAT(Description, '|') FROM Mountings;"))
        Finally
            s.Dispose()
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub TemplatesTabValidatesTheSweepAndSavesTheTemplate()
        Dim f = MainWindow.StartFresh()
        Dim s As New frmSettings
        Try
            s.Show()
            s.tcSettings.SelectedIndex = 2
            s.BindingNavigatorAddNewItem.PerformClick()
            Fill(s.txtTemplatesDescription, "Sweep 100 Hz")
            ' Each combo box is focused before its index changes, so the value is written when
            ' focus moves on to the next box.
            s.cbxMeasuringMode.Focus()
            s.cbxMeasuringMode.SelectedIndex = 0
            s.cbxTemplatesPoints.Focus()
            s.cbxTemplatesPoints.SelectedIndex = 2
            s.cbxTemplatesGain.Focus()
            s.cbxTemplatesGain.SelectedIndex = 2
            ' Sweep ticked before its frequencies: typing them clears the error.
            s.chbxTemplatesSweep.Focus()
            ' Ticking the sweep while the frequencies are still empty marks the sweep group with
            ' the sweep-data error.
            s.chbxTemplatesSweep.Checked = True
            Assert.Equal(SettingsText.strSweepData, s.epSettings.GetError(s.gbTemplatesSweep))
            Fill(s.txtTemplatesSweepStartFrequency, "100")
            Fill(s.txtTemplatesSweepFlipFrequency, "200")
            Fill(s.txtTemplatesSweepStopFrequency, "5000")
            Assert.Equal("", s.epSettings.GetError(s.gbTemplatesSweep))
            ' Types three frequencies, then unticks and reticks the sweep to run the check again.
            ' The sweep counts as valid only if neither the group nor the main window's error
            ' provider reports anything.
            Dim check = Function(start As String, flip As String, [stop] As String) As Boolean
                Fill(s.txtTemplatesSweepStartFrequency, start)
                Fill(s.txtTemplatesSweepFlipFrequency, flip)
                Fill(s.txtTemplatesSweepStopFrequency, [stop])
                s.chbxTemplatesSweep.Focus()
                s.chbxTemplatesSweep.Checked = False
                s.chbxTemplatesSweep.Checked = True
                Return s.epSettings.GetError(s.gbTemplatesSweep) = "" AndAlso f.epMain.GetError(s.txtTemplatesSweepStartFrequency) = ""
            End Function
            ' Text that is no number, a missing flip or stop frequency, a start above the stop,
            ' and an empty start are all refused.
            Assert.False(check("-", "", ""))
            Assert.False(check("-", "200", "5000"))
            Assert.False(check("100", "", "5000"))
            Assert.False(check("100", "200", ""))
            Assert.False(check("5000", "6000", "100"))
            ' A start of 50 is refused even though 50 < 200 < 5000, so order alone does not make a
            ' sweep valid.
            Assert.False(check("50", "200", "5000"))
            Assert.False(check("", "200", "5000"))
            Assert.True(check("100", "200", "5000"))
            ' Moving focus off the stop box writes its value before the save.
            s.txtTemplatesDescription.Focus()
            s.TemplatesBindingNavigatorSaveItem.PerformClick()
            ' Splitting "Data Source=file;..." on '=' and ';' leaves the database file at index 1.
            Dim file As String = Settings.VC1xxCDBConnectionString.Split({"="c, ";"c})(1)
            ' Index 2 of the points list stores 25 and index 2 of the gain list stores 2.
            Assert.Equal("Sweep 100 Hz|100|200|5000|25|2", Sql(file, "SELECT Description || '|' || StartFrequency || '|' || FlipFrequency || '|' || StopFrequency || '|' || Points || '|' || Gain FROM Templates;"))
        Finally
            s.Dispose()
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub SearchFindsWithWildcardsAndOpensTheHit()
        Dim db As String = FreshDatabase()
        Sql(db, "INSERT INTO Customers (Name, CustID) VALUES ('Acme', 'C1'), ('Zeta', 'C2');" &
            "INSERT INTO Sensortypes (Name, ClassID, Picture) VALUES ('KS76', 2, " & Png() & "), ('S1', 2, " & Png() & ");" &
            "INSERT INTO Sensors (SensortypeID, Serialnumber, AxisID, CustomerID) VALUES (1, '4711', 2, 1), (2, '815', 2, 1);")
        Dim f = Start(FirstStart)
        Dim s As frmSearch = P.MyProject.Forms.frmSearch
        Try
            s.Show()
            s.rbCustomers.Checked = True
            Using driver As New DialogDriver(D.Click("OK"))
                s.txtSearchString.Text = ""
                ' An empty search text must be answered with the criteria message, not a result
                ' list.
                s.btnSearch.PerformClick()
                MainWindow.Pump(200)
                Assert.True(driver.Shown.Exists(Function(t) t.Contains(P.Resources.frmSearchStrings.strCriteria)))
            End Using
            ' The * wildcards match any text around "et", so only Zeta is found and Acme is not.
            s.txtSearchString.Text = "*et*"
            s.btnSearch.PerformClick()
            Assert.Equal(1, s.dgvSearchResult.RowCount)
            Assert.Equal("Zeta", CStr(s.dgvSearchResult.Rows(0).Cells(1).Value))
            ' CellClick is raised through the protected OnCellClick, reached by reflection, which
            ' acts as a click on a result row.
            Dim onCellClick = GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance)
            onCellClick.Invoke(s.dgvSearchResult, {New DataGridViewCellEventArgs(9, 0)})
            Assert.Same(f.tpCustomers, f.tcMain.SelectedTab)
            Assert.Equal("Zeta", CStr(f.bsCustomers.Current("Name")))
            s.rbSensortypes.Checked = True
            ' Lowercase "ks*" still finds KS76 first, and S1 does not match.
            s.txtSearchString.Text = "ks*"
            s.btnSearch.PerformClick()
            Assert.Equal("KS76", CStr(s.dgvSearchResult.Rows(0).Cells(1).Value))
            s.rbSensors.Checked = True
            s.txtSearchString.Text = "47*"
            s.btnSearch.PerformClick()
            Assert.Equal(1, s.dgvSearchResult.RowCount)
            ' Column 6 of the sensor results opens the sensor in the main window.
            onCellClick.Invoke(s.dgvSearchResult, {New DataGridViewCellEventArgs(6, 0)})
            Assert.Same(f.tpSensors, f.tcMain.SelectedTab)
            Assert.Equal("4711", CStr(f.bsSensors.Current("Serialnumber")))
        Finally
            s.Close()
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Dim f = MainWindow.StartFresh()
        Try
            Dim version As String = Nothing
            Using New DialogDriver(Sub(d)
                ' The version label is read inside the reply, while the dialog is still open.
                version = CType(d, frmAbout).LabelVersion.Text
                CType(d, frmAbout).btnOK.PerformClick()
            End Sub)
                f.AboutToolStripMenuItem.PerformClick()
            End Using
            Assert.StartsWith("Version: ", version)
        Finally
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub HelpSupportRequestAndTheWebLinkOpenThroughXdgOpen()
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "xdg-" & Guid.NewGuid().ToString("N"))).FullName
        Dim log As String = IO.Path.Combine(folder, "log")
        IO.File.WriteAllText(IO.Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & log & """" & vbLf)
        Process.Start("chmod", "+x " & folder & "/xdg-open").WaitForExit()
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Dim f = MainWindow.StartFresh()
        Try
            ' Putting the folder first on PATH makes the program's xdg-open call find the script.
            Environment.SetEnvironmentVariable("PATH", folder & ":" & path)
            ' The first reply runs the About dialog's link handler. The OK answers the message
            ' shown later, when xdg-open is missing.
            Using driver As New DialogDriver(Sub(d) CallPrivate(d, "llPELSANOR_LinkClicked", Nothing, Nothing), D.Click("OK"))
                f.HelpToolStripMenuItem.PerformClick()
                f.tsmiSupportRequest.PerformClick()
                f.AboutToolStripMenuItem.PerformClick()
                ' The script runs in separate processes, so time is given for all three lines to
                ' reach the log.
                MainWindow.Pump(1000)
                Dim opened = IO.File.ReadAllLines(log)
                ' Help, the support request and the web link each open one target through the
                ' script.
                Assert.Equal(3, opened.Length)
                Assert.Contains(opened, Function(l) l.EndsWith("/VC1xxCDB.html"))
                Assert.Contains("mailto:support@vendor.example?subject=VC1xxCDB Support Request", opened)
                Assert.Contains(P.Resources.strInternet, opened)
                ' Without xdg-open the support request says that no program can send it.
                Environment.SetEnvironmentVariable("PATH", IO.Path.Combine(folder, "none"))
                f.tsmiSupportRequest.PerformClick()
                Assert.Equal(P.Resources.strNoCompatibleProgram, driver.Shown.Last())
            End Using
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
            MainWindow.Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub MovingTheDatabaseCopiesItAndClosesTheMainWindowOnceTheDialogHasEnded()
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "moved-" & Guid.NewGuid().ToString("N"))).FullName
        Dim connection As String = Settings.VC1xxCDBConnectionString
        Dim f = MainWindow.StartFresh()
        Dim s As frmSettings = Nothing
        Dim dialogOpen As Boolean = True
        ' Records whether the settings dialog was still modal when the main window started
        ' closing.
        AddHandler f.FormClosing, Sub() dialogOpen = s.Modal
        Try
            ' The reply picks the target folder, then posts the link click. The move then runs
            ' inside the dialog's own loop after the reply returns.
            Using New DialogDriver(Sub(d)
                s = CType(d, frmSettings)
                s.fbdSettings.SelectedPath = folder
                s.BeginInvoke(New MethodInvoker(Sub() CallPrivate(s, "llblDatabasePath_LinkClicked", s.llblDatabasePath, Nothing)))
            End Sub, D.Click("Yes"), D.Click("OK"), D.Click("OK"))
                f.tsmiDatabase.PerformClick()
            End Using
            Assert.True(IO.File.Exists(IO.Path.Combine(folder, "VC1xxCDB.sdf")))
            ' Only the first part of the connection string is compared; the path is built with a
            ' backslash before the file name.
            Assert.Equal("Data Source=" & folder & "\VC1xxCDB.sdf", Settings.VC1xxCDBConnectionString.Split(";"c)(0))
            ' Under Mono the program ends only if the main window closes after the dialog's loop.
            Assert.False(dialogOpen)
            Assert.False(f.Visible)
        Finally
            ' Puts back the old connection so later tests use their own database again.
            Settings.VC1xxCDBConnectionString = connection
            MainWindow.Close(f)
        End Try
    End Sub
End Class
