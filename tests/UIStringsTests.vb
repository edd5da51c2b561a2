Imports Mellaria.SAF
Imports Mellaria.SAF.SAFTSDExpNET
Imports Xunit

' One class, so xunit runs these one after another on the shared SAFLang.
Public Class UIStringsTests

    ''' <summary>
    ''' xunit builds a new instance for each test, so every test starts with the strings loaded and
    ''' English selected.
    ''' </summary>
    Public Sub New()
        LoadSAFStrings()
        SAFLang = langENG
    End Sub

    <Fact>
    Public Sub TextFollowsLanguageWithEnglishFallback()
        Assert.Equal("Data exported successfully", SStr(safStrings.msg_ExSuccess))
        Assert.Equal("Data export error", SStr(safStrings.str_ExpDataError))
        SAFLang = langEST
        Assert.Equal("Andmete eksport lõppes edukalt", SStr(safStrings.msg_ExSuccess))
        Assert.Equal("Andmete ekspordi viga", SStr(safStrings.str_ExpDataError))
        ' Russian yields the English text here, as does the undefined language 9 below.
        SAFLang = langRUS
        Assert.Equal("Data exported successfully", SStr(safStrings.msg_ExSuccess))
        SAFLang = 9
        Assert.Equal("Invalid XML structure", SStr(safStrings.str_ErrXML))
    End Sub

    <Fact>
    Public Sub ParametersFillPlaceholdersInOrder()
        Assert.Equal("TSD File (*A.xml)|*.xml", SStr(safStrings.strTSDFileMask, "A"))
        ' Each further argument fills the next placeholder, so B goes second and C third, after
        ' .xml.
        Assert.Equal("TSD File (*A.xml)|*B.xmlC", SStr(safStrings.strTSDFileMask, "A", "B", "C"))
    End Sub

    <Fact>
    Public Sub RangeMarkersHaveNoText()
        ' The range markers give empty text, and a parameter with no placeholder to fill adds
        ' nothing.
        Assert.Equal("", SStr(safStrings.str_First))
        Assert.Equal("", SStr(safStrings.str_Last, "A"))
    End Sub

End Class
