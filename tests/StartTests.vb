''' <summary>
''' Checks that starting with no settings file writes the default settings line and shows the
''' licence agreement, and that a three-field file is reported as outdated and rewritten with those
''' defaults.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MissingSettingsAreWrittenWithDefaultsAndAMalformedFileIsReset()
        Dim f As elveTec.Form1 = FreshForm()
        Dim file As String = modSupport.SettingsFile.Replace("\", "/")
        IO.File.Delete(file)

        f = FreshForm()
        Assert.Equal("1,0,250000,0,False,False", IO.File.ReadAllText(file))
        Assert.StartsWith("elveTec ", f.Text)
        Assert.Contains(ClosedDialogs, Function(d) d.StartsWith("End User Licence Agreement"))

        ' Three fields where the default line holds six.
        IO.File.WriteAllText(file, "1,2,3")
        f = FreshForm()
        Assert.Contains(ClosedDialogs, Function(d) d.Contains("settings.dat is outdated, resetting to defaults."))
        Assert.Equal("1,0,250000,0,False,False", IO.File.ReadAllText(file))
    End Sub
End Class
