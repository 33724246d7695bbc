Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The jobs through the program's forms, as the window joins them.
''' </summary>
Public Class FormTests

    <Fact>
    Public Sub SearchFillsTheResultsGridWithCaptionsAndTagBox()
        Engine()
        Using f As New frmMain
            f.Search("ssnh", "First Letters (Start)", "", "Match All Words", "AllRaags", "AllWriters", "All")
            ' Field looks for a field or property of this name, climbing base types. So it reaches
            ' the grid whether the form or a base class declares it.
            Dim Grid As UltraGrid = CType(Field(f, "ResultsGrid"), UltraGrid)
            Assert.Equal(1, Grid.Rows.Count)
            Dim Captions As New List(Of String)
            ' Only visible columns are collected. The expected caption string therefore lists just
            ' the columns a user sees, in band order.
            For Each c As UltraGridColumn In Grid.DisplayLayout.Bands(0).Columns
                If Not c.Hidden Then Captions.Add(c.Header.Caption)
            Next
            Assert.Equal("Gurbani,English,Writer,Raag,Pannaa,Tag", String.Join(",", Captions))
            Assert.Equal("socY soic n hoveI jy socI lK vwr ]", CStr(Grid.Rows(0).Cells("Gurmukhi").Value))
        End Using
    End Sub

    <Fact>
    Public Sub PannaaOutsideOneTo1430GivesTheMessage()
        Engine()
        Using f As New frmMain
            ' The Pannaa box is found by its key in the first group of the ribbon's second tab. If
            ' the tool moves to another tab or group, this path must change with it.
            Dim Pannaa As Infragistics.Win.UltraWinToolbars.TextBoxTool = CType(CType(Field(f, "ToolbarsManager"), Infragistics.Win.UltraWinToolbars.UltraToolbarsManager).Ribbon.Tabs(1).Groups(0).Tools("Pannaa"), Infragistics.Win.UltraWinToolbars.TextBoxTool)
            Dim Messages As New List(Of String)
            ' Each bad entry opens a modal box that blocks HandleToolKey. The timer ticks inside
            ' that modal loop, records the caption of every open form other than f and closes it
            ' by setting DialogResult, so the loop below can go on.
            Dim Answer As New Timer With {.Interval = 300}
            AddHandler Answer.Tick, Sub()
                                        ' The open forms are copied first, because closing boxes
                                        ' while looping would change the collection being walked.
                                        For Each Box As Form In New ArrayList(Application.OpenForms)
                                            If Not Box Is f Then Messages.Add(Box.Text) : Box.DialogResult = DialogResult.OK
                                        Next
                                    End Sub
            Answer.Start()
            ' The four entries are too large for a short, not a number, one past the last pannaa
            ' 1430, and below the first pannaa 1. Each must be refused.
            For Each Text As String In New String() {"40000", "abc", "1431", "0"}
                Pannaa.Text = Text
                ' The Enter key is passed as a tool key event, as the toolbar manager would raise
                ' it when Enter is pressed in the box.
                CallPrivate(f, "HandleToolKey", Pannaa, New Infragistics.Win.UltraWinToolbars.ToolKeyEventArgs(Pannaa, New KeyEventArgs(Keys.Enter)))
            Next
            Answer.Stop()
            ' Four messages, each captioned "Guru Granth Sahib Search", mean one message per bad
            ' entry, with none dropped and none doubled.
            Assert.Equal(String.Join(",", Enumerable.Repeat("Guru Granth Sahib Search", 4)), String.Join(",", Messages))
        End Using
    End Sub

    <Fact>
    Public Sub AkhandPaatReadsFromAPannaaToItsEnd()
        Engine()
        Using f As New frmAkhand
            f.Show()
            ' A known speed is set first, so a rejected entry in the box can be seen as leaving it
            ' unchanged.
            f.AkhandPaatSpeed = 100
            ' "1e5" parses as 100000, past a Short's 32767. The speed must stay at 100 instead of
            ' overflowing or throwing.
            CType(Field(f, "SpeedBox"), TextBox).Text = "1e5"
            Assert.Equal(100S, f.AkhandPaatSpeed)
            ' Reading starts at pannaa 1426 in Gurmukhi. The first display line must show the
            ' expected line, and the second must be left empty.
            f.AkhandPaat("1426", "G", STTMSearchEngine.IDTypeEnum.Pannaa)
            Assert.Equal("khu nwnk hir Bju mnw ijh ibiD jl kau mInu ]1]", CType(Field(f, "GurmukhiLine0"), TextBox).Text)
            Assert.Equal("", CType(Field(f, "GurmukhiLine1"), TextBox).Text)
        End Using
    End Sub

    <Fact>
    Public Sub PresentShowsALineAndSearchesBelow()
        Engine()
        Using f As New frmPresent
            ' HTMLForLine is called with the Gurmukhi, the English and False. Both texts must
            ' appear somewhere in the HTML it returns.
            Dim Html As String = CStr(CallPrivate(f, "HTMLForLine", "siqnwmu", "True Name", False))
            Assert.Contains("siqnwmu", Html)
            Assert.Contains("True Name", Html)
            CType(Field(f, "GurmukhiSearchBox"), Control).Text = "nhj"
            ' The search runs through the button's click handler, as a user's click would, so it
            ' reads the text just placed in GurmukhiSearchBox.
            CallPrivate(f, "SearchButton_Click", f, EventArgs.Empty)
            Assert.Equal(2, CType(Field(f, "SubSearchList"), ListView).Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LetterPadAppendsToTheGurmukhiBox()
        Engine()
        Using f As New frmMain
            ' The tool click handlers are wired here, before the letter label is clicked, so the
            ' click can reach the Gurmukhi box.
            CallPrivate(f, "WireToolClickHandlers")
            Dim Box As Infragistics.Win.UltraWinToolbars.TextBoxTool = CType(CType(Field(f, "ToolbarsManager"), Infragistics.Win.UltraWinToolbars.UltraToolbarsManager).Ribbon.Tabs(0).Groups(0).Tools("Gurmukhi"), Infragistics.Win.UltraWinToolbars.TextBoxTool)
            Box.Text = "s"
            Dim Letter As Label = CType(Field(f, "SecondLabel"), Label)
            ' Control.OnClick is protected, so it is invoked by reflection to raise the label's
            ' Click as a user's click would.
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Letter, New Object() {EventArgs.Empty})
            ' The label's letter must be added after the "s" already in the box, not replace it.
            Assert.Equal("s" & Letter.Text, Box.Text)
        End Using
    End Sub

End Class
