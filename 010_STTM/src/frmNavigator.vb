Imports System.Windows.Forms
Imports System.ComponentModel


Partial Public Class frmNavigator
    Inherits System.Windows.Forms.Form

    Private appObject As Object
    Private viewObject As Object

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        AddHandler SubSearchList.DoubleClick, AddressOf SubSearchList_DoubleClick
    End Sub

    Private Sub OpacityTrackBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpacityTrackBar.Scroll
        ' The bar runs from 10 to 100, so opacity stays between 0.1 and 1.0; 35 gives 0.35.
        Me.Opacity = OpacityTrackBar.Value / 100
    End Sub


    Private Sub frmNavigator_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            viewObject.Close()

        Catch ex As Exception
            MsgBox("An error occurred while trying to close the presentation." + vbNewLine + ex.ToString)
        Finally
            ' Runs even when closing the show fails, so the form never keeps the show objects
            ' afterwards.
            viewObject = Nothing
            appObject = Nothing
        End Try
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub
    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        Search()
    End Sub

    Private Sub ShabadTree_AfterSelect(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.SelectEventArgs) Handles ShabadTree.AfterSelect
        Try
            ' Tree node Index starts at 0 but slide numbers start at 1, so the first node shows
            ' slide 1.
            appObject.SlideShowWindows(1).View.GotoSlide(ShabadTree.SelectedNodes(0).Index + 1)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Puts the window at the left edge, 40 pixels above the bottom of the primary screen.
        Me.Top = Screen.PrimaryScreen.Bounds.Height - Me.Height - 40
        Me.Left = 0
        MyBase.OnLoad(e)
    End Sub

    Private Sub GurmukhiTextEditor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GurmukhiTextEditor.KeyDown
        If e.KeyCode = Keys.Enter Then
            Search()
        End If
    End Sub
    ''' <summary>
    ''' The lines shown in the presentation, one slide each, in slide order.
    ''' </summary>
    Private Lines As DataTable
    Private LineImages As ImageList

    ''' <summary>
    ''' Opens Powerpoint, makes a slide for each line of the shabad (Gurmukhi and English) from the template, starts
    ''' the slide show and lists the slides in the tree.
    ''' </summary>
    ''' <param name="ds">The shabad</param>
    ''' <param name="Images">Images for the tree's nodes</param>
    ''' <param name="PPTFile">The Powerpoint template, or "" for a blank presentation</param>
    Public Sub CreatePresentation(ByVal ds As DataSet, ByVal Images As ImageList, ByVal PPTFile As String)

        Lines = ds.Tables(0).Copy
        LineImages = Images

        appObject = CreateObject("PowerPoint.Application")
        appObject.Visible = True
        If Len(PPTFile) > 0 Then
            viewObject = appObject.Presentations.Open(PPTFile)
        Else
            viewObject = appObject.Presentations.Add()
        End If

        For Each Row As DataRow In Lines.Rows
            AddSlide(Row)
        Next

        viewObject.SlideShowSettings.Run()

    End Sub

    ''' <summary>
    ''' Adds a slide at the end of the presentation for the line, and its node in the tree.
    ''' </summary>
    Private Sub AddSlide(ByVal Row As DataRow)

        Dim Slide As Object
        Dim Node As Infragistics.Win.UltraWinTree.UltraTreeNode

        'Layout 2 is a title and a text box: the Gurmukhi goes in the title, the English in the text
        Slide = viewObject.Slides.Add(viewObject.Slides.Count + 1, 2)
        Slide.Shapes(1).TextFrame.TextRange.Text = CStr(Row("Gurmukhi"))
        Slide.Shapes(2).TextFrame.TextRange.Text = Row("English").ToString

        Node = ShabadTree.Nodes.Add("", CStr(Row("Gurmukhi")))
        If Not LineImages Is Nothing AndAlso LineImages.Images.Count > 0 Then Node.Override.NodeAppearance.Image = LineImages.Images(0)

    End Sub

    ''' <summary>
    ''' Finds the lines whose first letters hold the letters typed, and lists them.
    ''' </summary>
    Private Sub Search()

        Dim Item As ListViewItem

        SubSearchList.Items.Clear()
        If Len(GurmukhiTextEditor.Text) = 0 Then Exit Sub

        For Each Row As DataRow In SearchEngine.Search(GurmukhiTextEditor.Text, "First Letters (Anywhere)", "", "", "", "", "").Tables(0).Rows
            Item = SubSearchList.Items.Add(CStr(Row("Gurmukhi")))
            Item.Tag = Row
        Next

    End Sub

    ''' <summary>
    ''' Goes to the slide of the chosen line, adding a slide for it first when the presentation does not have it.
    ''' </summary>
    Private Sub SubSearchList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)

        Dim Row As DataRow
        Dim Index As Integer = -1

        If SubSearchList.SelectedItems.Count = 0 Then Exit Sub
        Row = CType(SubSearchList.SelectedItems(0).Tag, DataRow)

        For i As Integer = 0 To Lines.Rows.Count - 1
            If CInt(Lines.Rows(i)("ID")) = CInt(Row("ID")) Then
                Index = i
                Exit For
            End If
        Next

        If Index = -1 Then
            Lines.ImportRow(Row)
            AddSlide(Row)
            Index = Lines.Rows.Count - 1
        End If

        ShabadTree.SelectedNode = ShabadTree.Nodes(Index)

    End Sub
End Class
