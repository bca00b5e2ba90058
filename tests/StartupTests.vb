Imports Xunit

''' <summary>Start-up jobs: the first-run administrator and the login.</summary>
Public Class StartupTests

    <Fact>
    Public Sub FirstRunCreatesTheAdministratorAndLogsIn()
        Dim f = MainWindow.StartFresh("secret")
        Try
            Assert.Equal("Administrator", f.strUser)
            Assert.True(f.bAdmin)
            Assert.Equal(1, f.VC1xxCDBDataSet.Users.Rows.Count)
            Assert.Equal("secret", f.VC1xxCDBDataSet.Users.Rows(0)("Password"))
        Finally
            MainWindow.Close(f)
        End Try
    End Sub
End Class
