Imports System.Drawing
Imports System.Drawing.Printing

''' <summary>
''' Printing the Shabad View and the Powerpoint presentation.
''' </summary>
Public Class PresentingTests

    <Fact>
    Public Sub PrintLaysTheShabadOverPagesEachTimeFromTheTop()
        Engine()
        Using f As New frmMain
            ' Shabad 4 is put in the Shabad View. The print below must spread it over more than
            ' one of the small pages.
            f.ViewShabad(4)
            ' Printing twice must give the same page count. If the print position carried over
            ' from the first run, the second run would start partway through the shabad and count
            ' fewer pages.
            Dim Pages As Integer = PagesPrinted(f)
            Assert.True(Pages > 1)
            Assert.Equal(Pages, PagesPrinted(f))
        End Using
    End Sub

    ''' <summary>Raises the form's PrintDocument events as PrintDocument.Print does, on pages of a bitmap (Mono's Print
    ''' wants a printer), counting the pages.</summary>
    Private Function PagesPrinted(ByVal f As frmMain) As Integer
        Dim Document As Object = Field(f, "PrintDocument")
        Dim Pages As Integer
        ' The 850 by 500 page, with 650 by 300 margin bounds, is small enough that a whole shabad
        ' cannot fit on one page.
        Dim Page As New Bitmap(850, 500)
        Using g As Graphics = Graphics.FromImage(Page)
            ' OnBeginPrint is called before the pages and OnEndPrint after them, the order
            ' PrintDocument.Print uses, so any state the form resets at the start of a print is
            ' reset here.
            CallPrivate(Document, "OnBeginPrint", New PrintEventArgs())
            Dim e As PrintPageEventArgs
            Do
                ' New arguments are made for each page, so HasMorePages starts false every time
                ' and stays false unless the form's handler sets it for that page.
                e = New PrintPageEventArgs(g, New Rectangle(100, 100, 650, 300), New Rectangle(0, 0, 850, 500), New PageSettings(New PrinterSettings()))
                CallPrivate(Document, "OnPrintPage", e)
                Pages += 1
            Loop While e.HasMorePages And Pages < 50
            CallPrivate(Document, "OnEndPrint", New PrintEventArgs())
        End Using
        Return Pages
    End Function

    <Fact>
    Public Sub PowerpointShowHasASlidePerLineAndSubSearchAddsOrFindsLines()
        Engine()
        Using f As New frmNavigator
            f.Show()
            ' GetDataSet returns shabad 3, whose lines are IDs 11 to 14. That gives the four tree
            ' nodes and four slides checked below.
            f.CreatePresentation(Engine.GetDataSet(3, STTMSearchEngine.IDTypeEnum.Shabad), Nothing, "")
            Dim Tree As TreeView = CType(Field(f, "ShabadTree"), TreeView)
            ' viewObject is held as Object, so Slides.Count and Close are bound late, at run time.
            Dim Show As Object = Field(f, "viewObject")
            Assert.Equal(4, Tree.Nodes.Count)
            Assert.Equal(4, CInt(Show.Slides.Count))

            Dim List As ListView = CType(Field(f, "SubSearchList"), ListView)
            Dim Handle As IntPtr = List.Handle ' the list is on a tab page not shown yet: its selection needs its window
            CType(Field(f, "GurmukhiTextEditor"), Control).Text = "nhj"
            ' The sub-search for "nhj" lists two lines, as in SearchTests.
            CallPrivate(f, "Search")
            Assert.Equal(2, List.Items.Count)
            List.Items(1).Selected = True
            ' Double-clicking a line that is not yet in the show must add a slide (4 becomes 5)
            ' and select the new line's node in the tree.
            CallPrivate(f, "SubSearchList_DoubleClick", List, EventArgs.Empty)
            Assert.Equal(5, CInt(Show.Slides.Count))
            Assert.Equal("cupY cup n hoveI jy lwie rhw ilv qwr ]", Tree.SelectedNode.Text)

            CType(Field(f, "GurmukhiTextEditor"), Control).Text = "jps"
            ' A "jps" search lists at least one line. Its first item is a line the show already
            ' has, because no slide is added for it.
            CallPrivate(f, "Search")
            List.Items(0).Selected = True
            CallPrivate(f, "SubSearchList_DoubleClick", List, EventArgs.Empty)
            Assert.Equal(5, CInt(Show.Slides.Count))
            ' For a line already present, the slide count stays at 5 and the tree's selection
            ' moves to that line's existing node, the second one.
            Assert.Equal(1, Tree.SelectedNode.Index)
            Show.Close()
        End Using
    End Sub

End Class
