Imports Xunit

Public Class SettingsTests
    <Fact>
    Public Sub MissingSettingsGetTheirDefaults()
        Using install As New TestInstall("1049")
            Dim strings As New clsMultiString()

            ' Only ResourceManager was written, so constructing the component must have stored
            ' these defaults.
            Assert.Equal("5", install.GetSetting("WarningLevel"))
            Assert.Equal("1", install.GetSetting("DotNetPanel"))
            ' Because DotNetPanel defaults to 1, LangID 1049 gets Russian help.
            Assert.Equal("RPS_1049.chm", strings.GetAppHelp())
        End Using
    End Sub

    <Fact>
    Public Sub MissingSetupKeyIsCreatedWithTheDefaults()
        ' With no Setup key before construction, the component must create it holding the same
        ' defaults.
        Using install As New TestInstall(writeSetupKey:=False)
            Dim strings As New clsMultiString()

            Assert.Equal("5", install.GetSetting("WarningLevel"))
            Assert.Equal("1", install.GetSetting("DotNetPanel"))
        End Using
    End Sub
End Class
