Imports Xunit

Public Class TextLookupTests
    <Theory>
    <InlineData("BASE", "base")>
    <InlineData("COMM", "comm")>
    <InlineData("HISTORY", "HISTORY")>
    <InlineData("PD", "PD")>
    <InlineData("SPECIAL", "special")>
    <InlineData("ERROR", "error")>
    Public Sub EachAreaReadsItsOwnFile(ByVal area As String, ByVal filePrefix As String)
        Using install As New TestInstall()
            ' Each area's file holds the same index 7, so the returned text shows which file was
            ' read; HISTORY and PD have upper-case file names.
            For Each prefix In {"base", "comm", "HISTORY", "PD", "special", "error"}
                install.WriteResources(prefix & "_1033", "7", prefix & " text")
            Next
            ' The component is created by ProgId, as a host would do, and called late-bound
            ' through the area name.
            Dim strings = CreateObject("clsMultiString_NET.clsMultiString")

            Assert.Equal(filePrefix & " text", CallByName(strings, "GetMultiString" & area, CallType.Method, 7S))
        End Using
    End Sub

    <Fact>
    Public Sub BlankEntryMissingIndexAndMissingFileGiveEmptyText()
        Using install As New TestInstall()
            ' Entry 1 is only spaces, index 3 is absent and no comm file exists, and each of these
            ' is expected to give empty text.
            install.WriteResources("base_1033", "1", "   ", "2", "Open")
            Dim strings As New clsMultiString()

            Assert.Equal("", strings.GetMultiStringBASE(1))
            Assert.Equal("", strings.GetMultiStringBASE(3))
            Assert.Equal("", strings.GetMultiStringCOMM(2))
        End Using
    End Sub

    <Fact>
    Public Sub EnglishInstallGivesHelpAndConfigNames()
        Using install As New TestInstall()
            Dim strings As New clsMultiString()

            Assert.Equal("RPS_1033.chm", strings.GetAppHelp())
            ' The config path is expected in the Lib folder under the install folder, joined with
            ' a backslash.
            Assert.Equal(install.Folder & "\Lib\cfg_1033.ini", strings.GetAppConfig())
        End Using
    End Sub
End Class
