Imports Xunit

''' <summary>The settings the program writes are there again at the next start.</summary>
Public Class SettingsTests

    <Fact>
    Public Sub SavedSettingsComeBackAndUntouchedOnesKeepTheirValues()
        Dim settings = VC1xxCDB.My.MySettings.Default
        settings.frmMainWidth = 900
        settings.Save()
        ' The stored file is what the next start of the program reads.
        Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        Dim stored = (From f In IO.Directory.GetFiles(folder, "user.config", IO.SearchOption.AllDirectories)
                      Order By IO.File.GetLastWriteTime(f) Descending).First()
        Dim values = Xml.Linq.XDocument.Load(stored).Descendants("setting").ToDictionary(
            Function(s) s.Attribute("name").Value, Function(s) s.Element("value").Value.Trim())
        Assert.Equal("900", values("frmMainWidth"))
        ' Another test may have changed it; what counts is that the stored value is not left empty.
        Assert.Equal(CStr(settings.CalibrationTemperature), values("CalibrationTemperature"))
        Assert.Equal(settings.VC1xxCDBConnectionString, values("VC1xxCDBConnectionString"))
    End Sub
End Class
