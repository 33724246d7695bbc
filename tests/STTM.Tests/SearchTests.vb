''' <summary>
''' The searches, through the search engine over the data file the build makes.
''' </summary>
Public Class SearchTests

    Private Function Find(ByVal Gur As String, ByVal GurType As String, Optional ByVal Eng As String = "", Optional ByVal EngType As String = "Match All Words", Optional ByVal Raag As String = "AllRaags", Optional ByVal Writer As String = "AllWriters", Optional ByVal Source As String = "All") As String
        Return IDs(Engine.Search(Gur, GurType, Eng, EngType, Raag, Writer, Source))
    End Function

    <Fact>
    Public Sub GurmukhiFirstLettersFromTheStartOrAnywhere()
        ' socY soic n hoveI jy ...: s s n h j
        Assert.Equal("5", Find("ssnh", "First Letters (Start)"))
        ' "n hoveI jy" stands in two lines of Jap
        Assert.Equal("5,6", Find("nhj", "First Letters (Anywhere)"))
    End Sub

    <Fact>
    Public Sub GurmukhiWords()
        ' LIKE does not tell case apart (as the original's database did), so siqguru matches siqgurU
        Assert.Equal("15,16,19", Find("siqgurU pwieAw", "Match All Words"))
        Assert.Equal("3,4,15,16,19", Find("siqgurU scu", "Match Any Words"))
        Assert.Equal("4", Find("nwnk hosI", "Find Exact Phrase"))
        Assert.Equal("13", Find("qum mwq", "Begins With"))
    End Sub

    <Fact>
    Public Sub EmptyWordsAreLeftOut()
        ' a trailing space gave an empty word, and LIKE '%%' lists every line
        Assert.Equal(Find("scu", "Match Any Words"), Find("scu ", "Match Any Words"))
        Assert.Equal(Find("", "Match All Words", "mother", "Match Any Words"), Find("", "Match All Words", "mother ", "Match Any Words"))
    End Sub

    <Fact>
    Public Sub EnglishWordsAndFirstLetters()
        Assert.Equal("13", Find("", "Match All Words", "mother father", "Match All Words"))
        ' k is searched as c: "Kabeer, nothing in me ..." starts c n i m
        Assert.Equal("20", Find("", "Match All Words", "knim", "First Letters (Start)"))
    End Sub

    <Fact>
    Public Sub MainLetters()
        Assert.Equal("1", Find("sq nm krq", "Main Letters (Start)"))
        Assert.Equal("26", Find("sqnm", "Main Letters (Anywhere)"))
    End Sub

    <Fact>
    Public Sub RaagWriterAndSourceFilters()
        Assert.Equal("15,16,17,18,19", Find("", "Match All Words", Raag:="22"))
        Assert.Equal("20,21", Find("", "Match All Words", Raag:="NoRaag", Writer:="AllBhagats"))
        Assert.Equal("22,23", Find("", "Match All Words", Writer:="6"))
        Assert.Equal("24,25", Find("", "Match All Words", Source:="D"))
        ' Guru Gobind Singh (47) is one of the Gurus; Bhai Gurdaas is not
        Assert.Contains("24", Find("", "Match All Words", Writer:="AllGurus"))
        Assert.DoesNotContain("26", Find("", "Match All Words", Writer:="AllGurus"))
    End Sub

    <Fact>
    Public Sub PannaaSearchAndFetches()
        Assert.Equal("11,12,13,14", IDs(Engine.Search(CShort(268))))
        Assert.Equal("11,12,13,14", IDs(Engine.GetDataSet(268, STTMSearchEngine.IDTypeEnum.Pannaa)))
        Assert.Equal("12", IDs(Engine.GetDataSet(12, STTMSearchEngine.IDTypeEnum.Pangthee)))
    End Sub

    <Fact>
    Public Sub QuotesInTheSearchTextAreKeptAsText()
        Assert.Equal("7", Find("", "Match All Words", "worlds' goods", "Find Exact Phrase"))
    End Sub

End Class
