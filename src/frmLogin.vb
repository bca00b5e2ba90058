Imports System.Data.SqlServerCe

Public Class frmLogin
    ''' <summary>
    ''' Set only after a password match; callers read it through Value.
    ''' </summary>
    Private M_Successfull As Boolean

    Public ReadOnly Property Value() As Boolean
        Get
            Value = M_Successfull
        End Get
    End Property

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tLogin.Start()

        ' Filling the Users table populates the name list, whose selected value is the user number
        ' used in the query below.
        Me.taUsers.Fill(Me.VC1xxCDBDataSet.Users)

        If cbxName.Items.Count > 0 Then
            Try
                ' The saved index may be out of range, for example after users were removed; the
                ' exception is swallowed and the list keeps its default selection.
                cbxName.SelectedIndex = My.Settings.LastDBUser
            Catch ex As Exception

            End Try
            Me.txtPassword.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Clears the password on every change of user so a password typed for one name is never
    ''' checked against another.
    ''' </summary>
    Private Sub cbxName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxName.SelectedIndexChanged
        txtPassword.Text = ""
        txtPassword.Focus()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim MatchResult As Boolean = False

        ' With no user selected the click is ignored and the dialog stays open.
        If cbxName.SelectedIndex = -1 Then
            Exit Sub
        End If

        Dim sqlConnection1 As New SqlCeConnection(My.Settings.VC1xxCDBConnectionString)
        Dim sqlResults As SqlCeResultSet

        Dim strPwd As String = ""
        Dim bAd As Boolean = False
        Dim strName As String = ""
        Using cmd As SqlCeCommand = New SqlCeCommand
            cmd.Connection = sqlConnection1
            sqlConnection1.Open()

            cmd.CommandText = "SELECT * FROM Users WHERE No = @No"
            cmd.Parameters.AddWithValue("@No", cbxName.SelectedValue)
            sqlResults = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)

            ' Moves to the first row with the selected number; a null column leaves its default of
            ' empty name, empty password or non-admin.
            sqlResults.ReadFirst()
            If Not (DBNull.Value.Equals(sqlResults.Item("Name"))) Then
                strName = CStr(sqlResults.Item("Name"))
            End If
            If Not (DBNull.Value.Equals(sqlResults.Item("Password"))) Then
                strPwd = CStr(sqlResults.Item("Password"))
            End If
            If Not (DBNull.Value.Equals(sqlResults.Item("Admin"))) Then
                bAd = CBool(sqlResults.Item("Admin"))
            End If
            sqlResults.Dispose()
        End Using
        sqlConnection1.Close()
        sqlConnection1.Dispose()

        ' An empty or null stored password accepts any entry: a stored "" with "abc" typed
        ' matches.
        If strPwd = "" Then
            MatchResult = True
        ElseIf strPwd = txtPassword.Text Then
            MatchResult = True
        Else
            MatchResult = False
        End If

        If MatchResult Then
            M_Successfull = MatchResult
            ' On success the user's name, admin flag and number go to frmMain, where the admin
            ' flag also shows or hides the delete button.
            frmMain.strUser = strName
            frmMain.bAdmin = bAd
            frmMain.tsbtnDeleteDevice.Visible = bAd
            frmMain.intUserNo = CInt(Me.cbxName.SelectedValue)
            frmMain.tsslblUser.Text = My.Resources.strUser & ": " & strName
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            tLogin.Stop()
            ' The index is saved so the next Load preselects the same user.
            My.Settings.LastDBUser = cbxName.SelectedIndex
            Me.Close()
        Else
            Dim result As DialogResult = MessageBox.Show(My.Resources.frmSettingsStrings.strPWNotcorrect, _
                                                         My.Application.Info.AssemblyName, _
                                                         MessageBoxButtons.RetryCancel, MessageBoxIcon.Information)
            ' Retry keeps the dialog open with a cleared password; Cancel closes it with a Cancel
            ' result.
            If result = DialogResult.Cancel Then
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                tLogin.Stop()
                Me.Close()
            Else
                Me.txtPassword.Text = ""
                Me.txtPassword.Focus()
            End If
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        tLogin.Stop()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each tick toggles the label, making it blink until tLogin is stopped on success or cancel.
    ''' </summary>
    Private Sub tLogin_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tLogin.Tick
        If lblLogin.Visible = True Then
            lblLogin.Visible = False
        Else
            lblLogin.Visible = True
        End If

    End Sub
End Class
