Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Reflection
Imports System.Data.OleDb
Imports System.Text
Imports Infragistics.Win.UltraWinGrid
Imports It = iTextSharp.text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Enums"
    ''' <summary>
    ''' All copies every column. Gurbani and English copy one column each. GurbaniAndEnglish copies
    ''' both of those but no other column.
    ''' </summary>
    Enum PasteTypeEnum
        All
        Gurbani
        English
        GurbaniAndEnglish
    End Enum

#End Region

#Region "Class Variables"
    ''' <summary>
    ''' Stores the value of the current search Gurbani search type.
    ''' </summary>
    ''' <remarks></remarks>
    Private _searchGurmukhiType As String
    ''' <summary>
    ''' Stores the value of the current search English searchstring.
    ''' </summary>
    ''' <remarks></remarks>
    Private _searchEnglish As String
    ''' <summary>
    ''' Stores the value of the current search English search type.
    ''' </summary>
    ''' <remarks></remarks>
    Private _searchEnglishType As String
    ''' <summary>
    ''' Stores the value of the current search Raag.
    ''' </summary>
    ''' <remarks></remarks>
    Private _searchRaag As String
    ''' <summary>
    ''' Stores the value of the current search Writer ID.
    ''' </summary>
    ''' <remarks></remarks>
    Private _searchWriter As String
    ''' <summary>
    ''' Stores the value of the current search Sources.
    ''' </summary>
    ''' <remarks></remarks>
    Private _searchSource As String
#End Region

#Region "Public Functions"

    ''' <summary>
    ''' Performs a search via the keyword option. This function is meant to be called from another part of the program
    ''' </summary>
    ''' <param name="Gur">Searches for this keyword in Gurmukhi</param>
    ''' <param name="GurType">Specifies the type of search for Gurmukhi Specified</param>
    ''' <param name="Eng">Searches for this keyword in English</param>
    ''' <param name="EngType">Specifies the type of search for English Specified</param>
    ''' <param name="Raag">Searches for this keyword in Raag</param>
    ''' <param name="Writer">Searches for this keyword in Writer</param>
    ''' <param name="Source">Searches for this keyword in Sources</param>
    ''' <remarks>
    ''' </remarks>
    Public Sub Search(ByVal Gur As String, ByVal GurType As String, ByVal Eng As String, ByVal EngType As String, ByVal Raag As String, ByVal Writer As String, ByVal Source As String)
        ' The fields keep these values after the call, so they always hold the last keyword
        ' search.
        Me._searchGurmukhi = Gur
        Me._searchGurmukhiType = GurType
        Me._searchEnglish = Eng
        Me._searchEnglishType = EngType
        Me._searchRaag = Raag
        Me._searchWriter = Writer
        Me._searchSource = Source

        ' The keyword search passes 0 in the Pannaa argument.
        SearchBani(False, False, Me.ResultsGrid, 0)
    End Sub

    ''' <summary>
    ''' Performs a seach via the Pannaa number option. This function is meant to be called from another part of the program.
    ''' </summary>
    ''' <param name="Pannaa">The Pannaa that is being searched for. This number should be between 1 and 1430.</param>
    ''' <remarks></remarks>
    Public Sub Search(ByVal Pannaa As Short)
        ' This overload leaves the stored keyword fields unchanged.
        SearchBani(False, False, Me.ResultsGrid, Pannaa)
    End Sub

    ''' <summary>
    ''' Display the Tags in the QuickView page
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ShowTags()
        ' Errors are shown in full in a message box instead of being passed up, so the tab change
        ' that called this still completes.
        Try
            SearchBani(True, False, Me.TagsGrid, 0)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Display the History in the QuickView page
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ShowHistory()
        ' Errors are shown in full in a message box instead of being passed up, so the tab change
        ' that called this still completes.
        Try
            SearchBani(False, True, Me.HistoryGrid, 0)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Displays the Shabad in Presentation mode, as a PDF, in the Shabad View tab or in the Akhand paat mode.
    ''' </summary>
    ''' <param name="ds">Specify the DataSet to be passed in as the data for the presentation</param>
    ''' <remarks>
    ''' You can specify which option you would like to use to display the shabad on the Ribbon
    ''' </remarks>
    Public Sub ViewShabad(ByVal ds As DataSet)
        ' The ribbon buttons are tested in this order and the first checked one wins. If none is
        ' checked, the shabad goes to the Shabad View tab. Tabs(2) and Tabs(3) depend on the
        ' ribbon's tab order.
        If CType(Me.ToolbarsManager.Ribbon.Tabs(2).Groups(0).Tools.Item("ShowPowerpoint"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked Then
            Dim frmNav As New frmNavigator
            ' The main form is maximized while the modal presentation is open. Afterwards it is
            ' always set to Normal, even if it was maximized before.
            Me.WindowState = FormWindowState.Maximized
            frmNav.CreatePresentation(ds, Me.ImageList1, CType(Me.ToolbarsManager.Ribbon.Tabs(3).Groups(2).Tools.Item("PPTFile"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Text)
            frmNav.TopMost = True
            frmNav.ShowDialog()
            Me.WindowState = FormWindowState.Normal
        ElseIf CType(Me.ToolbarsManager.Ribbon.Tabs(2).Groups(0).Tools.Item("ShowAkhandPaat"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked Then
            Dim objAkhand As New frmAkhand()
            objAkhand.Show()
            objAkhand.AkhandPaat(ds)
        ElseIf CType(Me.ToolbarsManager.Ribbon.Tabs(2).Groups(0).Tools.Item("ShowHukamnama"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked Then
            Dim objAkhand As New frmAkhand
            objAkhand.Show()
            objAkhand.AkhandPaat(ds)
        ElseIf CType(Me.ToolbarsManager.Ribbon.Tabs(2).Groups(0).Tools.Item("ShowPDF"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked Then
            DisplayPDF(ds)
        Else
            ' The tab is shown first: Mono's RichTextBox keeps the fonts and colours of the text written into it only
            ' once it has its window, which it gets when its tab is first shown.
            Me.TabControl.Tabs("Shabad View").Selected = True
            DisplayShabad(ds, False)
        End If
    End Sub

#End Region

#Region "Keypress Events"

    ''' <summary>
    ''' Table 0 Header Click Functions. Added Support for Sort by Column.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ConfigureGridLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ResultsGrid.InitializeLayout
        ' Lets users sort by more than one column from the headers.
        e.Layout.Override.HeaderClickAction = HeaderClickAction.SortMulti
    End Sub

    ''' <summary>
    ''' Copies the selected rows to the clipboard when Ctrl+C is pressed.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HandleGridKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ResultsGrid.KeyDown
        ' Ctrl+C copies every column of the selected rows.
        If e.KeyCode = Keys.C Then
            If e.Control Then
                CopyToClipBoard(PasteTypeEnum.All)
            End If
        End If
    End Sub

    ''' <summary>
    ''' AddHandler does not replace earlier handlers. Calling this twice makes each label click
    ''' append its text twice.
    ''' </summary>
    Private Sub WireToolClickHandlers()
        AddHandler FirstLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler SecondLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler ThirdLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler FourthLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler FifthLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler SixthLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler SeventhLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler EighthLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler NinthLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler TenthLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler EleventhLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler TwelfthLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler ThirteenthLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler FourteenthLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler FifteenthLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelSixteen.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelSeventeen.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelEighteen.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelNineteen.Click, AddressOf AppendGurmukhiCharacter
        AddHandler TwentiethLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelTwentyOne.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelTwentyTwo.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelTwentyThree.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelTwentyFour.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelTwentyFive.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelTwentySix.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelTwentySeven.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelTwentyEight.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelTwentyNine.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelThirty.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelThirtyOne.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelThirtyTwo.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelThirtyThree.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelThirtyFour.Click, AddressOf AppendGurmukhiCharacter
        AddHandler DetailLabelThirtyFive.Click, AddressOf AppendGurmukhiCharacter
        AddHandler ThirtySixthLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler ThirtySeventhLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler ThirtyEighthLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler ThirtyNinthLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler FortiethLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler FortyFirstLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler FortySecondLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler FortyThirdLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler FortyFourthLabel.Click, AddressOf AppendGurmukhiCharacter
        AddHandler FortyFifthLabel.Click, AddressOf AppendGurmukhiCharacter
    End Sub

    Private Sub AppendGurmukhiCharacter(ByVal sender As Object, ByVal e As EventArgs)

        Dim GurmukhiBox As Infragistics.Win.UltraWinToolbars.TextBoxTool = CType(Me.ToolbarsManager.Ribbon.Tabs(0).Groups(0).Tools("Gurmukhi"), Infragistics.Win.UltraWinToolbars.TextBoxTool)
        ' Every label wired above must be a Label, because sender is cast to one. Its text is
        ' appended to the end of the Gurmukhi box, not at the cursor.
        GurmukhiBox.Text = GurmukhiBox.Text & CType(sender, Label).Text

    End Sub

#End Region


#Region "UltraTabControl "

    ''' <summary>
    ''' Perform specific tasks based on which tab is currently selected. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' When the history tab or tags tab is chosen, its list is filled.
    ''' </remarks>
    Private Sub OnTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles TabControl.SelectedTabChanged
        ' Index 1 is history and index 2 is tags, so reordering the tabs changes which list loads.
        ' The list is refilled each time its tab is selected.
        Select Case Me.TabControl.SelectedTab.Index
            Case 1
                ShowHistory()
            Case 2
                ShowTags()

        End Select

    End Sub

    ''' <summary>
    ''' This function is used to process the Xml and fill the Nodes in the tree with the right levels. 
    ''' </summary>
    ''' <param name="XmlFile">The name of the embedded Xml resource that holds the layout for the Tree.</param>
    ''' <param name="tvwControl">Gets the Tree that is to be filled up from the Xml.</param>
    ''' <remarks></remarks>
    Private Sub LoadTreeFromResource(ByVal XmlFile As String, ByVal tvwControl As Infragistics.Win.UltraWinTree.UltraTree)

        Dim HeaderCount As Short
        Dim tnMajor As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim tnMinor As Infragistics.Win.UltraWinTree.UltraTreeNode

        Try

            Dim Reader As XmlTextReader
            'Accessing XmlContents from the embedded Recources
            Reader = New XmlTextReader(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("STTM." & XmlFile))

            While Reader.Read

                Select Case Reader.NodeType

                    Case XmlNodeType.Element

                        Select Case Reader.Name.ToLower

                            Case "header"

                                ' The counter gives each header a distinct key: header1, header2
                                ' and so on. Items are added with an empty key.
                                HeaderCount = HeaderCount + 1
                                tnMajor = tvwControl.Nodes.Add("header" & HeaderCount, Reader.GetAttribute("description"))
                                ' Headers use image 1 and items use image 0, so ImageList1 must
                                ' hold at least two images.
                                tnMajor.Override.NodeAppearance.Image = Me.ImageList1.Images.Item(1)

                            Case "item"

                                tnMinor = tnMajor.Nodes.Add("", Reader.GetAttribute("description"))
                                tnMinor.Tag = Reader.GetAttribute("id")
                                ' XmlTextReader.GetAttribute returns Nothing for a missing
                                ' attribute. When idtype is present, the tag becomes "idtype|id",
                                ' for example "X|5".
                                If Not IsNothing(Reader.GetAttribute("idtype")) Then
                                    tnMinor.Tag = Reader.GetAttribute("idtype") & "|" & tnMinor.Tag
                                End If

                                ' The page attribute is used only when neither id nor idtype is
                                ' present, because an idtype on its own still leaves a non-Nothing
                                ' tag like "X|".
                                If tnMinor.Tag Is Nothing Then
                                    tnMinor.Tag = Reader.GetAttribute("page")
                                End If

                                tnMinor.Override.NodeAppearance.Image = Me.ImageList1.Images.Item(0)

                        End Select
                    ' These node types are read past and ignored. Only header and item elements
                    ' create nodes.
                    Case XmlNodeType.Text

                    Case XmlNodeType.CDATA

                    Case XmlNodeType.Comment

                    Case XmlNodeType.DocumentType

                    Case XmlNodeType.XmlDeclaration

                End Select

            End While

        Catch exp As Exception
            MsgBox(exp.ToString)
        End Try

    End Sub

#Region "AmritKeertanTree Click Functions"

    ''' <summary>
    ''' When a user double clicks on one of the items in this index, this function will be called to show the shabad. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>The value stored in the item is used as the start of the shabad view.</remarks>
    Private Sub OnAmritKeertanNodeSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles AmritKeertanTree.DoubleClick

        'Check to see if there is really a row selected (It is possible to double click a place where a row is not selected.)
        If Not Me.AmritKeertanTree.SelectedNodes Is Nothing Then

            'Check to see if there is a row selected
            If Me.AmritKeertanTree.SelectedNodes.Count = 0 Then Exit Sub

            ' A node without a Tag, such as a header, is ignored.
            If Me.AmritKeertanTree.SelectedNodes(0).Tag Is Nothing Then Exit Sub

            ' The AkhandPaat function cannot work with the value stored in the Tag of the selected node
            If CType(Me.ToolbarsManager.Ribbon.Tabs(2).Groups(0).Tools.Item("ShowAkhandPaat"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked Then
                ' The tags in this index are not accepted in Akhand Paat mode, so the request is
                ' refused before any window opens.
                MsgBox("This Index cannot be used in Akhand Paat mode")
                Exit Sub
            End If

            'Call the ViewShabad Function with the value stored in the selected node.
            If Not (Me.AmritKeertanTree.SelectedNodes(0).Tag = "") Then
                Me.ViewShabad(CType(Me.AmritKeertanTree.SelectedNodes(0).Tag, Integer), -1, "")
            End If

        End If

    End Sub

#End Region

#Region "HukamnamasTree Click Functions"

    ''' <summary>
    ''' When a user double clicks on one of the items in this index, this function will be called to show the shabad. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>The value stored in the item is either a single value or something like 1234,2345 where both values are to be included in the Shabad view search.</remarks>
    Private Sub OnHukamnamaNodeSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles HukamnamasTree.DoubleClick

        'Check to see if there is really a row selected (It is possible to double click a place where a row is not selected.)
        If Not Me.HukamnamasTree.SelectedNodes Is Nothing Then

            'Check to see if there is a row selected
            If Me.HukamnamasTree.SelectedNodes.Count = 0 Then Exit Sub

            If Me.HukamnamasTree.SelectedNodes(0).Tag Is Nothing Then Exit Sub

            'Call the ViewShabad Function with the value stored in the selected node.
            If Not (Me.HukamnamasTree.SelectedNodes(0).Tag = "") Then


                ' A tag such as "10,20,30" passes only the first and last values (10 and 30), and
                ' any middle values are ignored. A tag with no comma uses the single-value
                ' ViewShabad overload.
                If InStr(CType(Me.HukamnamasTree.SelectedNodes(0).Tag, String), ",") > 0 Then

                    Dim IDs() As String
                    IDs = Split(CType(Me.HukamnamasTree.SelectedNodes(0).Tag, String), ",")
                    Me.ViewShabad(CType(IDs(0), Integer), CType(IDs(IDs.GetUpperBound(0)), Integer), "")

                Else

                    Me.ViewShabad(Me.HukamnamasTree.SelectedNodes(0).Tag)

                End If

            End If

        End If


    End Sub

#End Region

#Region "DasamGranthTree Click Functions"

    ''' <summary>
    ''' When a user double clicks on one of the items in this index, this function will be called to show the shabad. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>The value stored in the item is used as the start of the shabad view.</remarks>
    Private Sub OnDasamGranthNodeSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles DasamGranthTree.DoubleClick

        'Check to see if there is really a row selected (It is possible to double click a place where a row is not selected.)
        If Not Me.DasamGranthTree.SelectedNodes Is Nothing Then

            'Check to see if there is a row selected
            If Me.DasamGranthTree.SelectedNodes.Count = 0 Then Exit Sub

            If Me.DasamGranthTree.SelectedNodes(0).Tag Is Nothing Then Exit Sub

            'Call the ViewShabad Function with the value stored in the selected node.
            If Not (Me.DasamGranthTree.SelectedNodes(0).Tag = "") Then
                ' The Dasam Granth index passes "D" where the other indexes pass "".
                Me.ViewShabad(CType(Me.DasamGranthTree.SelectedNodes(0).Tag, Integer), -1, "D")
            End If

        End If

    End Sub

    ''' <summary>
    ''' When a user double clicks on one of the items in this index, the Akhand Paat window is opened at the selected Pannaa.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OnAkhandNodeSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles GuruGranthSahibTree.DoubleClick

        'Check to see if there is really a row selected (It is possible to double click a place where a row is not selected.)
        If Not Me.GuruGranthSahibTree.SelectedNodes Is Nothing Then

            'Check to see if there is a row selected
            If Me.GuruGranthSahibTree.SelectedNodes.Count = 0 Then Exit Sub

            If Me.GuruGranthSahibTree.SelectedNodes(0).Tag Is Nothing Then Exit Sub

            ' This index always opens the Akhand Paat window at the Pannaa in the tag, whatever
            ' option is checked on the ribbon.
            Dim objAkhand As New frmAkhand
            objAkhand.Show()
            objAkhand.AkhandPaat(CType(Me.GuruGranthSahibTree.SelectedNodes(0).Tag, String), "G", STTMSearchEngine.IDTypeEnum.Pannaa)

        End If

    End Sub

#End Region
#End Region

#Region "Printing"

    ''' <summary>
    ''' Writes the default settings to the XML File and then reads them back from the File.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveAndLoadSettings()
        Dim Writer As System.IO.StreamWriter
        Dim Reader As System.IO.FileStream

        Dim mySettingsClass As New Settings()

        ' These are the default font sizes written to the file.
        mySettingsClass.EnglishFontSize = 12
        mySettingsClass.GurmukhiFontSize = 55

        Dim mySettingsClass2 As Settings

        Dim mySerializer As New XmlSerializer(GetType(Settings))
        ' To write to a file, create a StreamWriter object.
        Writer = New StreamWriter("Settings.xml")
        mySerializer.Serialize(Writer, mySettingsClass)
        Writer.Close()

        'Read
        mySettingsClass2 = New Settings()

        mySerializer = New XmlSerializer(GetType(Settings))
        ' Create a FileStream to open the file.
        Reader = New FileStream("Settings.xml", FileMode.Open)
        ' Use the Deserialize method to read the file and create a new Settings object.
        mySettingsClass2 = CType(mySerializer.Deserialize(Reader), Settings)
        Reader.Close()
    End Sub

    Private Sub StartPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument.BeginPrint
        ' Each print or preview starts again at the first character.
        Me._nextCharToPrint = 0
    End Sub

    Private Sub PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage

        ' Print the content of the RichTextBox. Store the next character to print.
        Me._nextCharToPrint = Me.RichTextBox.FormatRange(False, e, Me._nextCharToPrint, Me.RichTextBox.TextLength)
        ' Check for more pages
        If Me._nextCharToPrint < Me.RichTextBox.TextLength Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If

    End Sub
    Private Sub FinishPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument.EndPrint
        ' Called once after the last page so that it pairs with the FormatRange calls made during
        ' the job.
        Me.RichTextBox.FormatRangeDone()
    End Sub

#End Region

#Region "Form Methods"

    Public Sub CopyToClipBoard(ByVal PasteType As PasteTypeEnum)

        Dim row As UltraGridRow
        Dim Cell As UltraGridCell
        Dim Value As New System.Text.StringBuilder
        Dim DecimalValue As Decimal
        Dim type As String
        Dim ColumnName As String

        'Loop 'n' Copy
        For Each row In Me.ResultsGrid.Selected.Rows
            For Each Cell In row.Cells

                ColumnName = Cell.Column.Header.Caption

                ' Columns are matched by header caption, so renaming a caption changes what gets
                ' copied.
                Select Case ColumnName

                    Case "Gurbani"
                        If PasteType = PasteTypeEnum.English Then
                            ' GoTo Skip jumps to the Next below, leaving this cell out of the
                            ' copied text.
                            GoTo Skip
                        End If
                        Value.Append(CStr(Cell.Value))
                        Value.Append(vbCrLf)
                    Case "English"
                        If PasteType = PasteTypeEnum.Gurbani Then
                            GoTo Skip
                        End If
                        Value.Append(CStr(Cell.Value))
                        Value.Append(vbCrLf)
                    Case Else
                        ' Columns other than Gurbani and English are copied only for All.
                        ' GurbaniAndEnglish therefore copies just those two columns, each followed
                        ' by a line break.
                        If PasteType = PasteTypeEnum.All Then
                            type = Cell.Column.DataType.ToString
                            Select Case type
                                Case GetType(String).ToString
                                    Value.Append(CStr(Cell.Value))
                                    Value.Append(vbCrLf)
                                ' Of the Double columns, only "Pannaa" is copied. Its value goes
                                ' through Decimal, so 123.0 is written as "Pannaa 123". Columns of
                                ' any other type are dropped.
                                Case GetType(Double).ToString
                                    DecimalValue = CType(Cell.Value, Decimal)
                                    If Cell.Column.Header.Caption = "Pannaa" Then
                                        Value.Append("Pannaa " & DecimalValue.ToString)
                                        Value.Append(vbCrLf)
                                    End If
                            End Select
                        End If
                End Select

Skip:
            Next
            ' Adds a second line break so rows are separated by a blank line. A Gurbani and
            ' English row becomes "g", CrLf, "e", CrLf, NewLine.
            Value.Append(Environment.NewLine)
        Next

        ' With no selected rows, the clipboard is still overwritten with the empty result.
        Clipboard.SetDataObject(Value.ToString)

    End Sub

#End Region

    Private Sub HandleToolKey(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolKeyEventArgs) Handles ToolbarsManager.ToolKeyUp

        If e.KeyCode = Keys.Enter Then
            If e.Tool.Key.ToLower = "gurmukhi" OrElse e.Tool.Key.ToLower = "english" Then

                Dim Tab As Infragistics.Win.UltraWinToolbars.RibbonTab
                ' Both search boxes are read together, so Enter in either one runs one search
                ' using the Gurmukhi and English text plus every combo. Each of the five combos
                ' needs a selected item. The type combos pass their DisplayText, while Raag,
                ' Writer and Source pass their DataValue.
                Tab = Me.ToolbarsManager.Ribbon.Tabs(0)
                Search(CType(Tab.Groups(0).Tools("Gurmukhi"), Infragistics.Win.UltraWinToolbars.TextBoxTool).Text, CType(CType(Tab.Groups(1).Tools("GurmukhiType"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).SelectedItem, Infragistics.Win.ValueListItem).DisplayText, CType(Tab.Groups(0).Tools("English"), Infragistics.Win.UltraWinToolbars.TextBoxTool).Text, CType(CType(Tab.Groups(1).Tools("EnglishType"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).SelectedItem, Infragistics.Win.ValueListItem).DisplayText, CType(CType(Tab.Groups(2).Tools("RaagList"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).SelectedItem, Infragistics.Win.ValueListItem).DataValue, CType(CType(Tab.Groups(2).Tools("WriterList"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).SelectedItem, Infragistics.Win.ValueListItem).DataValue, CType(CType(Tab.Groups(2).Tools("SourceList"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).SelectedItem, Infragistics.Win.ValueListItem).DataValue)
                Tab = Nothing
                Me.TabControl.Tabs(0).Selected = True
            ElseIf e.Tool.Key.ToLower = "pannaa" Then
                Dim Ribbon As Infragistics.Win.UltraWinToolbars.Ribbon
                Ribbon = Me.ToolbarsManager.Ribbon
                ' IsNumeric also accepts text such as "12.5", which CShort rounds to even: "12.5"
                ' gives 12 and "13.5" gives 14. A number outside 1 to 1430 shows the message.
                If IsNumeric(CType(Ribbon.Tabs(1).Groups(0).Tools("Pannaa"), Infragistics.Win.UltraWinToolbars.TextBoxTool).Text) AndAlso CDbl(CType(Ribbon.Tabs(1).Groups(0).Tools("Pannaa"), Infragistics.Win.UltraWinToolbars.TextBoxTool).Text) >= 1 AndAlso CDbl(CType(Ribbon.Tabs(1).Groups(0).Tools("Pannaa"), Infragistics.Win.UltraWinToolbars.TextBoxTool).Text) <= 1430 Then
                    Search(CShort((CType(Ribbon.Tabs(1).Groups(0).Tools("Pannaa"), Infragistics.Win.UltraWinToolbars.TextBoxTool).Text)))
                Else
                    MsgBox("Please enter a numeric value between 1 and 1430", MsgBoxStyle.Exclamation, "Guru Granth Sahib Search")
                End If
                Ribbon = Nothing
                ' The results tab is selected in both branches, even after the warning message.
                Me.TabControl.Tabs(0).Selected = True
            End If
        End If

    End Sub

    Private Sub OnExpandRibbonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExpandRibbonButton.Click
        ToggleRibbon()

    End Sub

    Private Sub ToggleSplitShabad(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitShabadButton.Click

        ' The button caption doubles as the split state, so changing either caption string breaks
        ' the toggle.
        If Me.SplitShabadButton.Text = "Split Shabad" Then
            DisplayShabad(Nothing, True)
            SplitShabadButton.Text = "Reset Shabad"
        Else
            DisplayShabad(Nothing, False)
            SplitShabadButton.Text = "Split Shabad"
        End If

    End Sub


#Region "Form Load"

    ''' <summary>
    ''' The small button at the top right of the window that folds the ribbon away and brings it back.
    ''' </summary>
    Friend WithEvents ExpandRibbonButton As Infragistics.Win.Misc.UltraButton

    ''' <summary>
    ''' Creates the search engine, fills the indexes and readies the ribbon while the splash screen shows.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Splash As New frmSplash
        Splash.ShowSplash()

        StartupModule.SearchEngine = New STTMSearchEngine
        ApplyGurbaniSettings()

        'Fill the indexes in the left pane from the embedded Xml files
        LoadTreeFromResource("GGS.xml", Me.GuruGranthSahibTree)
        LoadTreeFromResource("AmritKeertan.xml", Me.AmritKeertanTree)
        LoadTreeFromResource("DasamGranth.xml", Me.DasamGranthTree)
        LoadTreeFromResource("BhaiGurdaas.xml", Me.BhaiGurdaasTree)
        LoadTreeFromResource("Hukamnamas.xml", Me.HukamnamasTree)
        LoadTreeFromResource("CompiledBanis.xml", Me.CompiledBanisTree)

        WireToolClickHandlers()

        'Without GurbaniAkharHeavy the letters fall back to a font as tall as their keys or taller, and Mono's Label draws no text then;
        'the letter is fitted to its key's width too (W), and to the height the key shows above a key in front of it (the o key covers the y key's bottom)
        For Each Letters As Control In Me.GurmukhiLettersPanel.Controls
            For Each Letter As Control In Letters.Controls
                Dim Shown As Integer = Letter.Height
                For Each Other As Control In Letters.Controls
                    If Letters.Controls.GetChildIndex(Other) < Letters.Controls.GetChildIndex(Letter) AndAlso Other.Top > Letter.Top AndAlso Other.Bounds.IntersectsWith(Letter.Bounds) Then Shown = Math.Min(Shown, Other.Top - Letter.Top)
                Next
                Dim Fit As Double = Math.Min((Shown - 1) / Letter.Font.Height, Letter.Width / TextRenderer.MeasureText(Letter.Text, Letter.Font, System.Drawing.Size.Empty, TextFormatFlags.NoPadding).Width)
                If Letter.Font.Name <> Letter.Font.OriginalFontName AndAlso Fit < 1 Then Letter.Font = New Font(Letter.Font.FontFamily, CSng(Letter.Font.Size * Fit), Letter.Font.Style)
            Next
        Next

        'Select the first item of each list so that a search can run straight away
        Dim Tab As Infragistics.Win.UltraWinToolbars.RibbonTab = Me.ToolbarsManager.Ribbon.Tabs(0)
        CType(Tab.Groups(1).Tools("GurmukhiType"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).SelectedIndex = 0
        CType(Tab.Groups(1).Tools("EnglishType"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).SelectedIndex = 0
        CType(Tab.Groups(2).Tools("RaagList"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).SelectedIndex = 0
        CType(Tab.Groups(2).Tools("WriterList"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).SelectedIndex = 0
        CType(Tab.Groups(2).Tools("SourceList"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).SelectedIndex = 0
        Tab = Nothing

        FillPowerpointFiles()

        Me.ExpandRibbonButton = New Infragistics.Win.Misc.UltraButton
        Me.ExpandRibbonButton.Text = "^"
        'Mono draws no caption on a button lower than 22 pixels (its border and the text's height)
        Me.ExpandRibbonButton.Size = New System.Drawing.Size(22, 22)
        Me.ExpandRibbonButton.Location = New System.Drawing.Point(Me.ClientSize.Width - Me.ExpandRibbonButton.Width - 4, 2)
        Me.ExpandRibbonButton.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.Controls.Add(Me.ExpandRibbonButton)
        Me.ExpandRibbonButton.BringToFront()

        'Look for newer files on the update server the settings name
        Dim UpdateServer As String = System.Configuration.ConfigurationManager.AppSettings("SmartUpdateServer")
        If Len(UpdateServer) > 0 Then
            Try
                Dim CommandLine As String = ""
                If New SmartUpdate().AutoUpdate(UpdateServer, "STTM2", CommandLine) Then
                    'The updater has been started: it needs the program closed
                    Splash.Close()
                    Me.Close()
                    Exit Sub
                End If
            Catch ex As STTMException
                ex.Log(Guid.NewGuid, True, False)
            End Try
        End If

        Splash.Close()

    End Sub

    ''' <summary>
    ''' Folds the ribbon away, or brings it back when it is folded.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ToggleRibbon()

        Me.ToolbarsManager.Ribbon.Visible = Not Me.ToolbarsManager.Ribbon.Visible
        If Me.ToolbarsManager.Ribbon.Visible Then
            Me.ExpandRibbonButton.Text = "^"
        Else
            Me.ExpandRibbonButton.Text = "v"
        End If

    End Sub

    ''' <summary>
    ''' Gives the search engine the Gurbani settings checked on the Options tab.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ApplyGurbaniSettings()

        Dim Group As Infragistics.Win.UltraWinToolbars.RibbonGroup = Me.ToolbarsManager.Ribbon.Tabs(3).Groups(0)
        SearchEngine.LarreeVaar = CType(Group.Tools("Larreevaar"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked
        SearchEngine.ShowTransliteration = CType(Group.Tools("Transliteration"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked
        SearchEngine.Bisrams = CType(Group.Tools("Show Bisraams"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked

    End Sub

    ''' <summary>
    ''' Lists the Powerpoint templates (*.ppt) placed in the program's folder.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillPowerpointFiles()

        Dim PPTFile As Infragistics.Win.UltraWinToolbars.ComboBoxTool = CType(Me.ToolbarsManager.Ribbon.Tabs(3).Groups(2).Tools("PPTFile"), Infragistics.Win.UltraWinToolbars.ComboBoxTool)
        PPTFile.ValueList.ValueListItems.Clear()
        For Each File As String In System.IO.Directory.GetFiles(Application.StartupPath, "*.ppt")
            PPTFile.ValueList.ValueListItems.Add(File, System.IO.Path.GetFileName(File))
        Next
        If PPTFile.ValueList.ValueListItems.Count > 0 Then PPTFile.SelectedIndex = 0

    End Sub

#End Region

#Region "Searching and Display"

    ''' <summary>
    ''' Fills the grid with the tagged shabads, the history, the lines of a Pannaa or the lines the last keyword search finds.
    ''' </summary>
    ''' <param name="Tags">Show the tagged shabads</param>
    ''' <param name="History">Show the shabads viewed so far</param>
    ''' <param name="Grid">The grid to fill</param>
    ''' <param name="Pannaa">The Pannaa to show, or 0 for the keyword search</param>
    ''' <remarks>Search results carry a Tag check box column for tagging a shabad.</remarks>
    Private Sub SearchBani(ByVal Tags As Boolean, ByVal History As Boolean, ByVal Grid As UltraGrid, ByVal Pannaa As Short)

        Dim ds As DataSet
        Dim Column As UltraGridColumn

        Me.SearchingPanel.Visible = True
        Me.SearchingPanel.BringToFront()
        Me.SearchingPanel.Refresh()

        Try
            If Tags Then
                ds = SearchEngine.GetDataSet(Split(SearchEngine.GetTags, ","))
            ElseIf History Then
                ds = SearchEngine.GetDataSet(Split(SearchEngine.GetHistory, ","))
            ElseIf Pannaa <> 0 Then
                ds = SearchEngine.Search(Pannaa)
            Else
                ds = SearchEngine.Search(Me._searchGurmukhi, Me._searchGurmukhiType, Me._searchEnglish, Me._searchEnglishType, Me._searchRaag, Me._searchWriter, Me._searchSource)
            End If

            If Not Tags And Not History Then
                'Ctrl+C copies every String column of the results: the Bisram positions are not for the clipboard
                ds.Tables(0).Columns.Remove("Bisram")
                ds.Tables(0).Columns.Add("Tag", GetType(Boolean))
            End If

            Grid.DataSource = ds
            If Not Tags And Not History Then TickTaggedResults()

            'The captions are the names CopyToClipBoard looks for
            For Each Column In Grid.DisplayLayout.Bands(0).Columns
                Select Case Column.Key
                    Case "Gurmukhi"
                        Column.Header.Caption = "Gurbani"
                    Case "English"
                        Column.Header.Caption = "English"
                    Case "WriterEnglish"
                        Column.Header.Caption = "Writer"
                    Case "RaagEnglish"
                        Column.Header.Caption = "Raag"
                    Case "PageNo"
                        Column.Header.Caption = "Pannaa"
                    Case "Tag"
                        Column.Header.Caption = "Tag"
                    Case Else
                        Column.Hidden = True
                End Select
            Next

            Me.StatusBar.Panels(0).Text = CStr(ds.Tables(0).Rows.Count) & " lines"
        Finally
            Me.SearchingPanel.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' Shows a shabad (or the shabads from StartID to EndID) in the mode chosen on the ribbon, and adds it to the history.
    ''' </summary>
    ''' <param name="StartID">The ShabadID</param>
    ''' <param name="EndID">The last ShabadID of a range, or -1 for the one shabad</param>
    ''' <param name="SourceID">The source the ShabadID belongs to (G, D or B), or "" for any</param>
    ''' <remarks></remarks>
    Public Sub ViewShabad(ByVal StartID As Integer, Optional ByVal EndID As Integer = -1, Optional ByVal SourceID As String = "")

        Dim ds As DataSet

        If EndID = -1 Then
            If SourceID = "" Then
                ds = SearchEngine.GetDataSet(StartID, STTMSearchEngine.IDTypeEnum.Shabad)
            Else
                ds = SearchEngine.GetDataSet("SELECT * FROM Shabad WHERE ShabadID = ? AND SourceID = ?", New Object() {StartID, SourceID})
            End If
            SearchEngine.AddHistory(CStr(StartID))
        Else
            ds = SearchEngine.GetDataSet(StartID, EndID)
            SearchEngine.AddHistory(CStr(StartID) & "-" & CStr(EndID))
        End If

        ViewShabad(ds)

    End Sub

    ''' <summary>
    ''' Writes the shabad in the Shabad View tab: each line in Gurmukhi (Larreevaar and Bisraams as set), its
    ''' transliteration when that is on, and its English. Split shows all the Gurmukhi first and then all the English.
    ''' </summary>
    ''' <param name="ds">The shabad, or Nothing to show the last one again</param>
    ''' <param name="Split">Show the Gurmukhi and the English apart</param>
    ''' <remarks></remarks>
    Private Sub DisplayShabad(ByVal ds As DataSet, ByVal Split As Boolean)

        Dim Row As DataRow

        If Not ds Is Nothing Then Me._shownShabad = ds
        If Me._shownShabad Is Nothing Then Exit Sub

        Me.RichTextBox.Clear()
        For Each Row In Me._shownShabad.Tables(0).Rows
            AppendShabadText(GurmukhiLine(Row), "GurbaniAkharHeavy", 20, Color.Navy)
            If SearchEngine.ShowTransliteration Then AppendShabadText(Transliterator.ShowTransliteration(CStr(Row("Gurmukhi"))), "Arial", 11, Color.DarkGreen)
            If Not Split Then
                AppendShabadText(Row("English").ToString & vbLf, "Verdana", 11, Color.Black)
            End If
        Next
        If Split Then
            AppendShabadText("", "Verdana", 11, Color.Black)
            For Each Row In Me._shownShabad.Tables(0).Rows
                AppendShabadText(Row("English").ToString, "Verdana", 11, Color.Black)
            Next
        End If
        Me.RichTextBox.SelectionStart = 0

    End Sub

    ''' <summary>
    ''' A line's Gurmukhi as the Options tab wants it: with its Bisraam commas, and without spaces in Larreevaar.
    ''' </summary>
    Private Function GurmukhiLine(ByVal Row As DataRow) As String

        Dim Gurmukhi As String = CStr(Row("Gurmukhi"))
        If SearchEngine.Bisrams Then Gurmukhi = InsertSeparators(Gurmukhi, Row("Bisram").ToString)
        If SearchEngine.LarreeVaar Then Gurmukhi = Gurmukhi.Replace(" ", "")
        Return Gurmukhi

    End Function

    Private Sub AppendShabadText(ByVal Text As String, ByVal FontName As String, ByVal FontSize As Single, ByVal FontColor As Color)

        Me.RichTextBox.SelectionStart = Me.RichTextBox.TextLength
        Me.RichTextBox.SelectionLength = 0
        Me.RichTextBox.SelectionFont = New Font(FontName, FontSize)
        Me.RichTextBox.SelectionColor = FontColor
        Me.RichTextBox.SelectionAlignment = HorizontalAlignment.Center
        Me.RichTextBox.SelectedText = Text & vbLf

    End Sub

    ''' <summary>
    ''' Writes the shabad to a PDF file (Gurmukhi, transliteration when it is on, English) and opens it.
    ''' </summary>
    ''' <param name="ds">The shabad</param>
    ''' <remarks>PDFHelper reads its Gurmukhi font, gurakh_h.ttf, from the working folder.</remarks>
    Private Sub DisplayPDF(ByVal ds As DataSet)

        Dim Row As DataRow
        Dim Transliteration As String
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "STTM Shabad.pdf")
        'No lines (Quick Present with no tags): a PDF without pages cannot be closed
        If ds.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim Pdf As New PDFHelper(FileName, My.Application.Info.Title, True)

        For Each Row In ds.Tables(0).Rows
            Transliteration = ""
            If SearchEngine.ShowTransliteration Then Transliteration = Transliterator.ShowTransliteration(CStr(Row("Gurmukhi")))
            Pdf.AddParagraph(GurmukhiLine(Row), Transliteration, Row("English").ToString, "")
        Next
        Pdf.Close()

        Try
            Process.Start(FileName)
        Catch ex As Exception
            MsgBox("The shabad has been written to " & FileName, MsgBoxStyle.Information, "Adobe PDF Display")
        End Try

    End Sub

#End Region


#Region "Ribbon Tools"

    ''' <summary>
    ''' Carries out the ribbon's buttons, the application menu and the quick access toolbar.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>The view mode buttons need nothing here: ViewShabad reads them.</remarks>
    Private Sub OnToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles ToolbarsManager.ToolClick

        Select Case e.Tool.Key

            Case "Search"
                HandleToolKey(sender, New Infragistics.Win.UltraWinToolbars.ToolKeyEventArgs(Me.ToolbarsManager.Ribbon.Tabs(0).Groups(0).Tools("Gurmukhi"), New KeyEventArgs(Keys.Enter)))

            Case "PannaaSearch"
                HandleToolKey(sender, New Infragistics.Win.UltraWinToolbars.ToolKeyEventArgs(Me.ToolbarsManager.Ribbon.Tabs(1).Groups(0).Tools("Pannaa"), New KeyEventArgs(Keys.Enter)))

            Case "Larreevaar", "Transliteration", "Show Bisraams"
                ApplyGurbaniSettings()
                DisplayShabad(Nothing, Me.SplitShabadButton.Text <> "Split Shabad")

            Case "Group Box"
                Me.ExplorerBar.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar

            Case "Explorer Bar"
                Me.ExplorerBar.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.ExplorerBar

            Case "Open Tags", "QuickOpen"
                Dim Dialog As New OpenFileDialog
                Dialog.Filter = "Tag Files (*.tags)|*.tags|All Files (*.*)|*.*"
                If Dialog.ShowDialog(Me) = DialogResult.OK Then
                    OpenTagFile(Dialog.FileName)
                    Me.TabControl.Tabs("Tags").Selected = True
                    ShowTags()
                End If

            Case "Save Tags", "QuickSave", "Save Tags As"
                If e.Tool.Key = "Save Tags As" OrElse SearchEngine.TagFileName = "" Then
                    Dim Dialog As New SaveFileDialog
                    Dialog.Filter = "Tag Files (*.tags)|*.tags|All Files (*.*)|*.*"
                    Dialog.FileName = SearchEngine.TagFileName
                    If Dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                    SearchEngine.TagFileName = Dialog.FileName
                End If
                SaveTagFile(SearchEngine.TagFileName)

            Case "Close Tags"
                SearchEngine.ClearTags()
                SearchEngine.TagFileName = ""
                ShowTags()
                TickTaggedResults()

            Case "QuickPresent"
                ViewShabad(CType(SearchEngine.GetDataSet(Split(SearchEngine.GetTags, ",")), DataSet))

            Case "Print Tab"
                If Me.PrintDialog.ShowDialog(Me) = DialogResult.OK Then
                    Me.PrintDocument.PrintController = New System.Drawing.Printing.StandardPrintController
                    Me.PrintDocument.Print()
                End If

            Case "Page Setup"
                Me.PageSetupDialog.ShowDialog(Me)

            Case "Print Preview"
                Me.PrintDocument.PrintController = New System.Drawing.Printing.PreviewPrintController
                Me.PrintPreviewDialog.ShowDialog(Me)

            Case "Copy"
                CopyToClipBoard(PasteTypeEnum.All)

            Case "About"
                MsgBox(My.Application.Info.Title & vbNewLine & "Version " & My.Application.Info.Version.ToString, MsgBoxStyle.Information, "About " & My.Application.Info.Title)

            Case "Exit"
                Me.Close()

        End Select

    End Sub

#End Region

#Region "Tags"

    ''' <summary>
    ''' Reads a tag file (the comma separated ShabadIDs GetTags gives) in place of the current tags.
    ''' </summary>
    Private Sub OpenTagFile(ByVal FileName As String)

        SearchEngine.ClearTags()
        For Each ID As String In Split(File.ReadAllText(FileName).Trim, ",")
            If ID <> "" Then SearchEngine.AddTag(ID)
        Next
        SearchEngine.TagFileName = FileName
        TickTaggedResults()

    End Sub

    ''' <summary>
    ''' Ticks the Tag boxes of the search results from the current tags: after a search and whenever the tags change.
    ''' </summary>
    Private Sub TickTaggedResults()

        Dim Tagged As String = "," & SearchEngine.GetTags & ","
        For Each Row As UltraGridRow In Me.ResultsGrid.Rows
            Row.Cells("Tag").Value = InStr(Tagged, "," & CStr(Row.Cells("ShabadID").Value) & ",") > 0
        Next

    End Sub

    ''' <summary>
    ''' Writes the tags to a tag file.
    ''' </summary>
    Private Sub SaveTagFile(ByVal FileName As String)

        File.WriteAllText(FileName, SearchEngine.GetTags)
        SearchEngine.TagFileName = FileName

    End Sub

    ''' <summary>
    ''' The Tag check box of a search result tags or untags its shabad.
    ''' </summary>
    Private Sub OnResultTagChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ResultsGrid.CellChange

        If e.Cell.Column.Key <> "Tag" Then Exit Sub
        If CBool(e.Cell.Value) Then
            SearchEngine.AddTag(CStr(e.Cell.Row.Cells("ShabadID").Value))
        Else
            SearchEngine.RemoveTag(CStr(e.Cell.Row.Cells("ShabadID").Value))
        End If
        TickTaggedResults()

    End Sub

    ''' <summary>
    ''' Opens the tagged shabads in the presentation window.
    ''' </summary>
    Private Sub OnPresentTagsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PresentTagsButton.Click

        Dim Present As New frmPresent
        Present.Show()
        Present.Present(CType(SearchEngine.GetDataSet(Split(SearchEngine.GetTags, ",")), DataSet))

    End Sub

#End Region

#Region "Grid and Index Double Clicks"

    ''' <summary>
    ''' A double click on a row of the results, the history or the tags views that row's shabad.
    ''' </summary>
    Private Sub OnGridDoubleClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ResultsGrid.DoubleClickRow, HistoryGrid.DoubleClickRow, TagsGrid.DoubleClickRow

        Me.ViewShabad(CInt(e.Row.Cells("ShabadID").Value), -1, "")

    End Sub

    ''' <summary>
    ''' When a user double clicks on one of the items in this index, the Pauri of the Vaar is shown.
    ''' </summary>
    ''' <remarks>The value stored in the item is the Vaar followed by the two-digit Pauri, e.g. 101.</remarks>
    Private Sub OnVaarNodeSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles BhaiGurdaasTree.DoubleClick

        If Me.BhaiGurdaasTree.SelectedNodes.Count = 0 Then Exit Sub
        If Me.BhaiGurdaasTree.SelectedNodes(0).Tag Is Nothing Then Exit Sub

        Me.ViewShabad(SearchEngine.GetDataSet(CType(Me.BhaiGurdaasTree.SelectedNodes(0).Tag, Integer), STTMSearchEngine.IDTypeEnum.Vaar))

    End Sub

    ''' <summary>
    ''' When a user double clicks on one of the items in this index, the bani is shown.
    ''' </summary>
    ''' <remarks>The value stored in the item is "idtype|id": Shabad with one ShabadID or "first,last", or Pannaa, Pangthee or Vaar with an ID.</remarks>
    Private Sub OnBaniNodeSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompiledBanisTree.DoubleClick

        Dim Parts() As String
        Dim IDs() As String

        If Me.CompiledBanisTree.SelectedNodes.Count = 0 Then Exit Sub
        If Me.CompiledBanisTree.SelectedNodes(0).Tag Is Nothing Then Exit Sub

        Parts = Split(CType(Me.CompiledBanisTree.SelectedNodes(0).Tag, String), "|")
        If Parts(0) = "Shabad" Then
            IDs = Split(Parts(1), ",")
            If IDs.Length > 1 Then
                Me.ViewShabad(CType(IDs(0), Integer), CType(IDs(IDs.GetUpperBound(0)), Integer), "")
            Else
                Me.ViewShabad(CType(IDs(0), Integer), -1, "")
            End If
        Else
            Me.ViewShabad(SearchEngine.GetDataSet(CType(Parts(1), Integer), CType([Enum].Parse(GetType(STTMSearchEngine.IDTypeEnum), Parts(0)), STTMSearchEngine.IDTypeEnum)))
        End If

    End Sub

#End Region


End Class
