Imports System.IO
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' Viewing, history and tags as frmMain joins them, and the rules they rest on.
''' </summary>
Public Class ViewingTests

    <Fact>
    Public Sub TagFileRoundTrip()
        ' Tags live on the shared engine, so this test starts from none and clears them again at
        ' its end for the other tests.
        Engine().ClearTags()
        Engine.AddTag("3")
        Engine.AddTag("5")
        Dim FileName As String = Path.GetTempFileName()
        Using f As New frmMain
            ' Tags 3 and 5 are saved to the file and then cleared, so any tags seen after
            ' OpenTagFile come from the file.
            CallPrivate(f, "SaveTagFile", FileName)
            Engine.ClearTags()
            f.Search(CShort(268))
            CallPrivate(f, "OpenTagFile", FileName)
            ' the results' Tag boxes follow the file (shabad 3)
            Assert.True(CBool(CType(Field(f, "ResultsGrid"), UltraGrid).Rows(1).Cells("Tag").Value))
        End Using
        ' The tags come back in the order saved, and the engine remembers which file they came
        ' from.
        Assert.Equal("3,5", Engine.GetTags)
        Assert.Equal(FileName, Engine.TagFileName)
        Engine.ClearTags()
    End Sub

    <Fact>
    Public Sub TagBoxTagsAndUntagsTheRowsShabad()
        Engine().ClearTags()
        Using f As New frmMain
            f.Search(CShort(268))
            Dim Grid As UltraGrid = CType(Field(f, "ResultsGrid"), UltraGrid)
            Dim Cell As UltraGridCell = Grid.Rows(1).Cells("Tag")
            ' Setting the cell's value does not call the form's handler here, so
            ' OnResultTagChanged is called directly, as the grid's cell event would be.
            Cell.Value = True
            CallPrivate(f, "OnResultTagChanged", Grid, New CellEventArgs(Cell))
            ' Checking row 1 tags its shabad, 3. Row 2, another line of the same shabad, must show
            ' as tagged too.
            Assert.Equal("3", Engine.GetTags)
            Assert.True(CBool(Grid.Rows(2).Cells("Tag").Value))
            Cell.Value = False
            CallPrivate(f, "OnResultTagChanged", Grid, New CellEventArgs(Cell))
            ' Unchecking removes shabad 3 again, leaving no tags, and the other row's box clears
            ' with it.
            Assert.Equal(0, Engine.TagCount)
            Assert.False(CBool(Grid.Rows(2).Cells("Tag").Value))
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickedResultIsViewedAndListedInTheHistoryInOrder()
        ' History is cleared first, so the nine rows below come only from this test's two views.
        Engine().ClearHistory()
        Using f As New frmMain
            f.ViewShabad(4)
            f.Search(CShort(268))
            Dim Grid As UltraGrid = CType(Field(f, "ResultsGrid"), UltraGrid)
            CallPrivate(f, "OnGridDoubleClick", Grid, New DoubleClickRowEventArgs(Grid.Rows(2)))
            Assert.Contains("qum mwq ipqw hm bwirk qyry ]", CType(Field(f, "RichTextBox"), RichTextBox).Text)

            f.ShowHistory()
            Dim History As UltraGrid = CType(Field(f, "HistoryGrid"), UltraGrid)
            ' Nine rows are expected. They are in the order viewed: first the ViewShabad(4) lines
            ' from ID 15, then the double-clicked shabad from ID 11 at row 5.
            Assert.Equal(9, History.Rows.Count)
            Assert.Equal(15, CInt(History.Rows(0).Cells("ID").Value))
            Assert.Equal(11, CInt(History.Rows(5).Cells("ID").Value))
        End Using
    End Sub

    <Fact>
    Public Sub ShabadIDsTakeRangesAndCommasAndPangtheesTheirWholeShabad()
        Assert.Equal("11,12,13,14,1,2,3,4,5,6,7,8,9,10", IDs(CType(Engine.GetDataSet(New String() {"3", "1-2"}), DataSet)))
        Assert.Equal("11,12,13,14", IDs(CType(Engine.GetDataSet(New String() {"13"}, True), DataSet)))
    End Sub

    <Fact>
    Public Sub VaarIdIsTheVaarAndTwoDigitPauri()
        Assert.Equal("26,27,28", IDs(Engine.GetDataSet(101, STTMSearchEngine.IDTypeEnum.Vaar)))
        Assert.Equal("", IDs(Engine.GetDataSet(110, STTMSearchEngine.IDTypeEnum.Vaar)))
    End Sub

End Class
