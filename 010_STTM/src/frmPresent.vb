Option Explicit On 
Imports Infragistics.Win.UltraWinGrid

Public Class frmPresent

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Dim Sizes As New Infragistics.Win.UltraWinDataSource.UltraDataSource
        ' Both combos share this source, so row changes show in both.
        EnglishFontCombo.DataSource = Sizes
        GurmukhiFontCombo.DataSource = Sizes

        'add the columns
        Sizes.Band.ResetColumns()
        Sizes.Band.Columns.Add("Font Size", GetType(String))

        'add the rows
        Sizes.Rows.SetCount(33)
        For i As Int16 = 1 To 32
            ' Rows 0 to 31 hold 8, 10, ... 70 (row i-1 gets 8 + (i-1)*2).
            Sizes.Rows(i - 1).Item("Font Size") = 8 + (i - 1) * 2
        Next

        EnglishFontCombo.Rows(0).Selected = True
        GurmukhiFontCombo.Rows(0).Selected = True

        AddHandler SearchButton.Click, AddressOf SearchButton_Click
        AddHandler SubSearchList.DoubleClick, AddressOf SubSearchList_DoubleClick
    End Sub

#End Region

    ''' <summary>The line on screen (Gurmukhi, English), shown again in a new font size.</summary>
    Dim _shownLine As String()

    Private Sub DisplayHTML(ByVal Gurmukhi As String, ByVal English As String)
        _shownLine = New String() {Gurmukhi, English}
        ' The browser Document cannot be written while it is still loading; DoEvents lets the load
        ' finish, but other handlers may run meanwhile.
        While Browser.Busy
            Application.DoEvents()
        End While

        Browser.Document.body.innerhtml = ""
        Browser.Document.body.innerhtml = HTMLForLine(Gurmukhi, English, False)
    End Sub

    Private Sub BackButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackButton.Click
        Me.Close()
    End Sub

    Private Sub DisplayAnItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShabadList.SelectedIndexChanged
        ' This also fires when the selection is cleared, leaving nothing to show.
        If ShabadList.SelectedItems.Count = 0 Then Exit Sub
        DisplayHTML(ShabadList.SelectedItems(0).Text, CStr(ShabadList.SelectedItems(0).Tag))
    End Sub

    Private Sub SubSearchList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubSearchList.Click

    End Sub

    Private Sub FillList(ByVal List As System.Windows.Forms.ListView, ByVal ds As DataSet)
        Dim row As DataRow
        'clear it
        List.Items.Clear()

        'fill the listview with the data
        With ds.Tables(0)
            For Each row In .Rows
                If Not IsDBNull(row.Item("WriterID")) Then
                    Dim li As ListViewItem = List.Items.Add(row.Item("Gurmukhi"))
                    ' DisplayAnItem reads Text as the Gurmukhi line and Tag as its English.
                    li.Tag = row.Item("English").ToString

                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Shows the shabads in the slide list; the first line is shown in the browser.
    ''' </summary>
    ''' <param name="ds">The shabads' lines</param>
    Public Sub Present(ByVal ds As DataSet)

        FillList(ShabadList, ds)
        If ShabadList.Items.Count > 0 Then ShabadList.Items(0).Selected = True

    End Sub

    ''' <summary>
    ''' The page for one line: the Gurmukhi and then the English, centred, in the sizes chosen in the Font Sizes pane.
    ''' </summary>
    ''' <param name="Gurmukhi">The line in Gurmukhi</param>
    ''' <param name="English">Its English</param>
    ''' <param name="ShowTransliteration">Also show the line in Latin letters</param>
    Private Function HTMLForLine(ByVal Gurmukhi As String, ByVal English As String, ByVal ShowTransliteration As Boolean) As String

        Dim Html As New System.Text.StringBuilder
        Html.Append("<body bgcolor=""#000000""><center>")
        Html.Append("<font face=""GurbaniAkharHeavy"" color=""#FFFFFF"" style=""font-size:" & GurmukhiFontCombo.Text & "pt"">" & System.Net.WebUtility.HtmlEncode(Gurmukhi) & "</font><br>")
        If ShowTransliteration Then
            Html.Append("<font face=""Arial"" color=""#FFFF80"" style=""font-size:" & EnglishFontCombo.Text & "pt"">" & System.Net.WebUtility.HtmlEncode(Transliterator.ShowTransliteration(Gurmukhi)) & "</font><br>")
        End If
        Html.Append("<font face=""Verdana"" color=""#C0C0FF"" style=""font-size:" & EnglishFontCombo.Text & "pt"">" & System.Net.WebUtility.HtmlEncode(English) & "</font>")
        Html.Append("</center></body>")
        Return Html.ToString

    End Function

    ''' <summary>
    ''' Lists the lines whose first letters hold the letters typed.
    ''' </summary>
    Private Sub SearchButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        SubSearchList.Items.Clear()
        If Len(GurmukhiSearchBox.Text) = 0 Then Exit Sub
        For Each Row As DataRow In SearchEngine.Search(GurmukhiSearchBox.Text, "First Letters (Anywhere)", "", "", "", "", "").Tables(0).Rows
            SubSearchList.Items.Add(CStr(Row("Gurmukhi"))).Tag = Row("English").ToString
        Next

    End Sub

    ''' <summary>
    ''' Shows the chosen line of the sub-search.
    ''' </summary>
    Private Sub SubSearchList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        If SubSearchList.SelectedItems.Count = 0 Then Exit Sub
        DisplayHTML(SubSearchList.SelectedItems(0).Text, CStr(SubSearchList.SelectedItems(0).Tag))

    End Sub
    ''' <summary>
    ''' A new font size shows the current line again in it.
    ''' </summary>
    Private Sub OnFontSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GurmukhiFontCombo.ValueChanged, EnglishFontCombo.ValueChanged
        If Not _shownLine Is Nothing Then DisplayHTML(_shownLine(0), _shownLine(1))
    End Sub
End Class
