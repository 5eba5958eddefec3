Imports Xunit

Public Class LanguageTableTests
    <Fact>
    Public Sub EveryListedCodeHasAName()
        Dim codes = GetLanguageList()

        ' The list is expected to hold exactly 169 codes, and each of them must map to a name that
        ' is not Nothing.
        Assert.Equal(169, codes.Count)
        For Each code As Short In codes
            Assert.NotNull(GetLanguageName(code))
        Next
    End Sub

    <Fact>
    Public Sub NamesFollowTheTable()
        Assert.Equal("Arabic", GetLanguageName(&H401))
        Assert.Equal("Sesotho", GetLanguageName(&H430))
        Assert.Equal("English Ireland", GetLanguageName(&H1809))
        ' A code outside the table gives Nothing rather than a placeholder name.
        Assert.Null(GetLanguageName(&H7FFF))
    End Sub
End Class
