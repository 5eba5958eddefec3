Imports Xunit

Public Class LanguageTests
    <Fact>
    Public Sub GermanInstallUsesGermanTextsAndHelp()
        ' German and English resources both exist, so getting Datei shows that the LangID from
        ' RPS.sys picks the file before any English fallback.
        Using install As New TestInstall("1031")
            install.WriteResources("base_1031", "1", "Datei")
            install.WriteResources("base_1033", "1", "File")
            Dim strings As New clsMultiString()

            Assert.Equal("1031", strings.GetLanguageID())
            Assert.Equal("RPS_1031.chm", strings.GetAppHelp())
            Assert.Equal("Datei", strings.GetMultiStringBASE(1))
        End Using
    End Sub

    <Fact>
    Public Sub UnknownOrMissingLanguageFallsBackToEnglish()
        ' Only base_1033 is written for LangID 1045, so help, config and text are expected to use
        ' 1033 while GetLanguageID still reports 1045.
        Using install As New TestInstall("1045")
            install.WriteResources("base_1033", "1", "File")
            Dim strings As New clsMultiString()

            Assert.Equal("1045", strings.GetLanguageID())
            Assert.Equal("RPS_1033.chm", strings.GetAppHelp())
            Assert.Equal(install.Folder & "\Lib\cfg_1033.ini", strings.GetAppConfig())
            Assert.Equal("File", strings.GetMultiStringBASE(1))
        End Using
        ' With no LangID, no RPS.sys is written, and the ID is then expected to be 256.
        Using install As New TestInstall()
            Dim strings As New clsMultiString()

            Assert.Equal("256", strings.GetLanguageID())
            Assert.Equal("RPS_1033.chm", strings.GetAppHelp())
        End Using
    End Sub

    <Fact>
    Public Sub RussianNeedsTheDotNetPanel()
        Using install As New TestInstall("1049")
            ' Russian help is expected only while DotNetPanel is 1, and each check builds a new
            ' component after writing the setting.
            install.SetSetting("DotNetPanel", "1")
            Assert.Equal("RPS_1049.chm", New clsMultiString().GetAppHelp())

            install.SetSetting("DotNetPanel", "0")
            Assert.Equal("RPS_1033.chm", New clsMultiString().GetAppHelp())
        End Using
    End Sub
End Class
