Imports System.IO

''' <summary>
''' The rules the searches and the display rest on.
''' </summary>
Public Class RuleTests

    Private Function Compile(ByVal Text As String, ByVal SearchType As String, ByVal Field As String) As String
        ' CompileQuery is private on the engine and is reached through CallPrivate with the text,
        ' the search type and the column.
        Return CStr(CallPrivate(Engine, "CompileQuery", Text, SearchType, Field))
    End Function

    <Fact>
    Public Sub CompileQueryBuildsEachSearchType()
        ' Words are split on spaces. "Match All Words" joins one LIKE per word with AND, and
        ' "Match Any Words" joins them with OR.
        Assert.Equal("Gurmukhi LIKE '%a%' AND Gurmukhi LIKE '%b%'", Compile("a b", "Match All Words", "Gurmukhi"))
        Assert.Equal("Gurmukhi LIKE '%a%' OR Gurmukhi LIKE '%b%'", Compile("a b", "Match Any Words", "Gurmukhi"))
        ' An exact phrase keeps the space inside one pattern. "Begins With" drops the leading %,
        ' and the quote in "it's" is doubled so it stays text inside the SQL literal.
        Assert.Equal("English LIKE '%a b%'", Compile("a b", "Find Exact Phrase", "English"))
        Assert.Equal("English LIKE 'it''s%'", Compile("it's", "Begins With", "English"))
        Assert.Equal("MainLetters LIKE '%sq%'", Compile("sq", "Main Letters (Anywhere)", "Gurmukhi"))
        ' First letters from the start become their character codes, each written in three digits
        ' between commas: s is 115 and q is 113. The trailing % lets longer lines match.
        Assert.Equal("FirstLetterStr LIKE ',115,113,%'", Compile("sq", "First Letters (Start)", "Gurmukhi"))
        ' English first letters go to FirstLetterEng, with k searched as c, so "kc" becomes "cc".
        Assert.Equal("FirstLetterEng LIKE '%cc%'", Compile("kc", "First Letters (Anywhere)", "English"))
    End Sub

    <Fact>
    Public Sub SearchQueryGivesEachLettersCodeAndSkipsSpaces()
        ' Each letter's code is written in three digits with a comma after it: a is 097 and A is
        ' 065. The space gives no entry.
        Assert.Equal(",097,065,", CStr(CallPrivate(Engine, "SearchQuery", "a A")))
    End Sub

    <Fact>
    Public Sub InsertSeparatorsPutsACommaBeforeEachPosition()
        ' A comma goes before the character at each 1-based position. "3" puts one before c. With
        ' "2,4", the second position is counted after the first comma is in: "a,bc" has c at 4.
        Assert.Equal("ab,c", InsertSeparators("abc", "3"))
        Assert.Equal("a,b,c", InsertSeparators("abc", "2,4"))
        ' A position of 0 or an empty list adds no comma.
        Assert.Equal("abc", InsertSeparators("abc", "0"))
        Assert.Equal("abc", InsertSeparators("abc", ""))
    End Sub

    <Fact>
    Public Sub TransliteratorSpellsGurmukhiInLatinLetters()
        Assert.Equal("sathinaam karathaa purakhu", Transliterator.ShowTransliteration("siqnwmu krqw purKu"))
    End Sub

    <Fact>
    Public Sub DataProviderReportsABadQuery()
        ' Asking for a column the Shabad table lacks must throw STTMException. Its inner exception
        ' carries the database's message naming the column.
        Dim e As STTMException = Assert.Throws(Of STTMException)(Function() Engine.GetDataSet("SELECT NoSuchColumn FROM Shabad"))
        Assert.Contains("NoSuchColumn", e.InnerException.Message)
        ' a message of its own needs no inner exception
        Assert.Equal("No data file.", New STTMException("No data file.", "DataProvider", "GetDataSet", Nothing, "SELECT 1").Message)
        Assert.Equal("No data file.", New STTMException("No data file.", "DataProvider", "GetDataSet", Nothing, Guid.Empty, False, False).Message)
    End Sub

    <Fact>
    Public Sub DataProviderFindsTheFileNamedByDataSource()
        ' This is the same data file the shared engine opens, beside the test binaries.
        Dim File As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Infragistics.Win.UltraWinData.v6.3.dll")
        ' The path is written with backslashes on every platform. DataProvider must still find the
        ' file named after "Data Source=".
        Dim p As New DataProvider("Data Source=" & File.Replace(Path.DirectorySeparatorChar, "\"c))
        ' The Shabad table in the test data holds 28 lines, the IDs the other tests use.
        Assert.Equal("28", p.ExecuteScalar("SELECT COUNT(*) FROM Shabad"))
    End Sub

    <Fact>
    Public Sub PDFHelperWritesPortraitPagesWhenAskedTo()
        Dim File As String = Path.GetTempFileName()
        ' True asks for portrait pages, so the first page must be taller than it is wide.
        Dim Pdf As New PDFHelper(File, "footer", True)
        Pdf.AddParagraph("siqnwmu", "sathinaam", "True Name", "")
        Pdf.Close()
        Dim Reader As New iTextSharp.text.pdf.PdfReader(File)
        Dim Page As iTextSharp.text.Rectangle = Reader.GetPageSize(1)
        Assert.True(Page.Height > Page.Width)
        Reader.Close()
    End Sub

    <Fact>
    Public Sub TwoPDFExportsInARowWriteTheSameFile()
        ' Both exports write the same temporary file. The second must replace the first, so the
        ' file ends with one page, not two.
        Dim File As String = Path.GetTempFileName()
        For Each Line As String In New String() {"siqnwmu", "krqw purKu"}
            Dim Pdf As New PDFHelper(File, "footer", True)
            Pdf.AddParagraph(Line, "", "True Name", "")
            Pdf.Close()
        Next
        Assert.Equal(1, New iTextSharp.text.pdf.PdfReader(File).NumberOfPages)
    End Sub

End Class
