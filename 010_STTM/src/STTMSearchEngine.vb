''' <summary>
''' Builds and runs the read-only queries behind a scripture search screen, over the Shabad table
''' and its Raag and Writer joins. The constructor creates the single IDataAccess connection that
''' every GetDataSet and Search overload passes its SQL to. The keyword Search assembles its WHERE
''' clause from one condition per filled-in field, with CompileQuery turning the text and search
''' type into LIKE clauses and a parallel list of ? values kept in step with the conditions. Tags
''' and history are in-memory ID lists that the caller joins into comma-separated text. The display
''' flags are plain stored settings that no query here reads.
''' </summary>
Public Class STTMSearchEngine

    ''' <summary>
    ''' Ends in "AND " so that every caller must append at least one condition; Search falls back to
    ''' "1 = 1" for that reason.
    ''' </summary>
    Private Const mstrBaseSql As String = "SELECT Gurmukhi,English,WriterEnglish,RaagEnglish,PageNo,ID,ShabadID,Bisram FROM Shabad,Raag,Writer WHERE Shabad.RaagID = Raag.RaagID AND Shabad.WriterID = Writer.WriterID AND "
    ''' <summary>
    ''' Distinct tag IDs in the order they were first added; AddTag refuses duplicates.
    ''' </summary>
    Private mTagIDs As ArrayList
    ''' <summary>
    ''' Search history IDs in insertion order; unlike tags, repeats are kept.
    ''' </summary>
    Private mSearchHistoryIDs As ArrayList
    ''' <summary>
    ''' Set once by SetVariables during construction and used by every query method, so no query
    ''' works before the constructor has run.
    ''' </summary>
    Private mcnSTTM As IDataAccess
    Private mstrTagFile As String = ""
    Private mSearchCount As Integer
    Private mblnLarreeVaar As Boolean
    Private mblnShowTransliteration As Boolean
    Private mblnProjecting As Boolean
    Private mblnBisram As Boolean
    Private mblnShowSeparated As Boolean

    Public Sub New()

        mTagIDs = New ArrayList
        mSearchHistoryIDs = New ArrayList
        ' Must come after the lists are created, and it opens the data provider that every later
        ' query relies on.
        SetVariables()

    End Sub

    Public Sub AddTag(ByVal ID As String)

        ' Contains compares by value, so adding "12" twice keeps one entry and GetTags stays free
        ' of repeats.
        If Not mTagIDs.Contains(ID) Then
            mTagIDs.Add(ID)
        End If

    End Sub

    Public Sub RemoveTag(ByVal ID As String)

        If mTagIDs.Contains(ID) Then
            mTagIDs.Remove(ID)
        End If

    End Sub

    Public ReadOnly Property TagCount() As Integer
        Get
            TagCount = mTagIDs.Count
        End Get
    End Property

    Public Sub ClearTags()
        mTagIDs.Clear()
    End Sub

    Public Function GetTags() As String
        ' Gives "" when there are no tags, and for example "12,40" after AddTag("12") and
        ' AddTag("40").
        GetTags = Join(mTagIDs.ToArray, ",")
    End Function

    Public Property TagFileName() As String
        Get
            TagFileName = mstrTagFile
        End Get
        Set(ByVal Value As String)
            mstrTagFile = Value
        End Set
    End Property

    Public Sub AddHistory(ByVal ID As String)

        ' No duplicate check, so searching the same ID twice records it twice.
        mSearchHistoryIDs.Add(ID)

    End Sub

    Public Sub ClearHistory()

        mSearchHistoryIDs.Clear()

    End Sub

    Public ReadOnly Property HistoryCount() As Integer
        Get
            Return mSearchHistoryIDs.Count
        End Get
    End Property

    Public Function GetHistory() As String


        GetHistory = Join(mSearchHistoryIDs.ToArray, ",")


    End Function

    Private Sub SetVariables()

        Dim strSttmDBPath As String
        ' This path is placed between the two decoded pieces of the connection text passed to
        ' DataProvider below.
        strSttmDBPath = Application.StartupPath & "\Infragistics.Win.UltraWinData.v6.3.dll"

        mcnSTTM = New DataProvider(StringScrambler.UnObfuscateString("=cuSaa;_____=rwsPeaaa:DL e;=dMgicLeaaa:DL e;ha rsgRBEOtJ2sOku ata aoGBEOtJero tDaslahkdosa sbtDBEOtJ1eo nko sbtDBEOtJ=tPytie:DL e;=p lBlirPlbl:DL e") & strSttmDBPath & StringScrambler.UnObfuscateString("elFeaaa prn:DL e;id=Irs;sa=ipRaipRtotWtamCBEOtJelFtamCn lcLyo 'o:DL e;sa=sbtDmty teCBEOtJ=rwsPeaaa e:DL e;nNye rh=dM=eteoPddex;sa=F:DL e;eaaa esSBEOtJ""..DL.e.fsri""rdvr;=nicsaTku aoGBEOtJ4ey ngEBEOtJ=rwsPsa=sbtDtycEBEOtJnmAD eUelFrae cle uhi cpo:DL e;sa=cpo oeao pCtnDBEOtJelFeaaa esSear:DL e;dosa sbtDwNBEOtJeo nDeaSeo;sirpr entEelFPSBEOtJ=sbtdmty:DL e;04BEOtJtoocM=eioP1sotanr lBlbl:DL e;=pTein:DL e;dosa;"))

    End Sub

    Public Function GetDataSet(ByVal Sql As String, Optional ByVal TableName As String = "TBL") As DataSet

        Return mcnSTTM.GetDataSet(Sql, TableName)

    End Function

    ''' <summary>
    ''' Maps one number to rows according to how it is meant: a whole shabad, a single line, a Vaar
    ''' page-and-line code, or a Guru Granth Sahib page.
    ''' </summary>
    Public Function GetDataSet(ByVal ID As Integer, ByVal IDType As IDTypeEnum, Optional ByVal TableName As String = "TBL") As DataSet
        Dim strSql As String
        Select Case IDType

            Case IDTypeEnum.Shabad

                strSql = "SELECT * FROM Shabad WHERE ShabadID = " & CStr(ID)

            Case IDTypeEnum.Pangthee

                ' Fetches only the one line whose ID matches, passed as a ? value.
                Return mcnSTTM.GetDataSet("SELECT * FROM Shabad WHERE ID = ?", New Object() {ID}, TableName)

            Case IDTypeEnum.Vaar

                ' The last two digits are the line and the rest the page: ID 1234 gives PageNo 12
                ' and LineNo 34 with SourceID 'B'.
                strSql = "SELECT * FROM Shabad WHERE SourceID = 'B' AND PageNo = " & CStr(CInt(Left(ID, ID.ToString.Length - 2))) & " AND LineNo = " & CStr(CInt(Right(ID, 2)))

            Case IDTypeEnum.Pannaa

                ' Rows come back ordered by ID so the page reads in line order.
                Return mcnSTTM.GetDataSet("SELECT * FROM Shabad WHERE SourceID = 'G' AND PageNo = ? ORDER BY ID", New Object() {ID}, TableName)

        End Select

        ' Reached only by the Shabad and Vaar cases, which build strSql instead of returning
        ' directly.
        Return mcnSTTM.GetDataSet(strSql, TableName)

    End Function

    ''' <summary>
    ''' Values fill the query's ? markers in their order.
    ''' </summary>
    Public Function GetDataSet(ByVal Sql As String, ByVal Values() As Object, Optional ByVal TableName As String = "TBL") As DataSet

        Return mcnSTTM.GetDataSet(Sql, Values, TableName)

    End Function

    ''' <summary>
    ''' The keyword search: the lines whose Gurmukhi and English match the text in the way their search types say,
    ''' narrowed by Raag, Writer and Source as the ribbon's lists give them (an ID, or a group such as AllGurus or NoRaag).
    ''' </summary>
    Public Function Search(ByVal Gurmukhi As String, ByVal GurmukhiType As String, ByVal English As String, ByVal EnglishType As String, ByVal Raag As String, ByVal Writer As String, ByVal Source As String, Optional ByVal TableName As String = "TBL") As DataSet

        ' Conditions and Values grow together; each condition holding a ? must add its value at
        ' the same moment so the markers and values line up in order.
        Dim Conditions As New ArrayList
        Dim Values As New ArrayList

        'A space at either end or a doubled space would give an empty word, which matches every line
        Gurmukhi = String.Join(" ", Gurmukhi.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
        English = String.Join(" ", English.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
        ' Each text condition is wrapped in brackets because CompileQuery can return several LIKE
        ' terms joined by OR, which must not mix with the outer ANDs.
        If Len(Gurmukhi) > 0 Then Conditions.Add("(" & CompileQuery(Gurmukhi, GurmukhiType, "Gurmukhi") & ")")
        If Len(English) > 0 Then Conditions.Add("(" & CompileQuery(English, EnglishType, "English") & ")")

        Select Case Raag
            Case "", "AllRaags"
            Case "NoRaag"
                ' NoRaag keeps every line whose RaagID lies outside 5 to 35, including all of its
                ' other values.
                Conditions.Add("Shabad.RaagID NOT BETWEEN 5 AND 35")
            Case Else
                Conditions.Add("Shabad.RaagID = ?")
                ' Any other Raag text is taken as a numeric ID; CInt throws on non-numeric text.
                Values.Add(CInt(Raag))
        End Select

        Select Case Writer
            Case "", "AllWriters"
            Case "AllGurus"
                ' Each named writer group is a fixed list or range of WriterIDs written into the
                ' SQL, so it needs no ? value.
                Conditions.Add("Shabad.WriterID IN (1, 2, 3, 4, 5, 6, 47)")
            Case "AllBhagats"
                Conditions.Add("Shabad.WriterID BETWEEN 7 AND 21")
            Case "AllBhatts"
                Conditions.Add("Shabad.WriterID BETWEEN 23 AND 46")
            Case Else
                Conditions.Add("Shabad.WriterID = ?")
                Values.Add(CInt(Writer))
        End Select

        Select Case Source
            Case "", "All"
            Case Else
                Conditions.Add("Shabad.SourceID = ?")
                ' Source stays a string value, unlike the numeric Raag and Writer IDs.
                Values.Add(Source)
        End Select

        ' With no filters at all, "1 = 1" completes the trailing AND of the base query and returns
        ' every joined line.
        If Conditions.Count = 0 Then Conditions.Add("1 = 1")

        Return mcnSTTM.GetDataSet(mstrBaseSql & Join(Conditions.ToArray, " AND ") & " ORDER BY Shabad.ID", Values.ToArray, TableName)

    End Function

    ''' <summary>
    ''' The page search: the lines of that Pannaa of the Guru Granth Sahib.
    ''' </summary>
    Public Function Search(ByVal Pannaa As Short, Optional ByVal TableName As String = "TBL") As DataSet

        ' Same column list as the keyword search, limited to SourceID 'G' and one PageNo, in line
        ' order.
        Return mcnSTTM.GetDataSet(mstrBaseSql & "Shabad.SourceID = 'G' AND Shabad.PageNo = ? ORDER BY Shabad.ID", New Object() {Pannaa}, TableName)

    End Function

    ''' <summary>
    ''' The range is inclusive at both ends, since SQL BETWEEN is.
    ''' </summary>
    Public Function GetDataSet(ByVal StartID As Integer, ByVal EndID As Integer, Optional ByVal TableName As String = "TBL") As DataSet

        Return mcnSTTM.GetDataSet("SELECT * FROM Shabad WHERE ShabadID BETWEEN " & CStr(StartID) & " AND " & CStr(EndID), TableName)

    End Function

    ''' <summary>
    ''' Each entry is either a single ID or a "start-end" range, and all their rows are gathered
    ''' into one table in the order the entries are given.
    ''' </summary>
    Public Function GetDataSet(ByVal ShabadIDs() As String, Optional ByVal IDsArePangthees As Boolean = False)

        Dim StartEndPair() As String
        Dim dsMultiple As New DataSet
        Dim mergedWith As DataSet
        Dim i As Short
        Dim dr As DataRow
        Dim strFieldName As String
        strFieldName = "ShabadID"
        ' When the entries are line IDs, ranges are matched on the ID column instead of ShabadID.
        If IDsArePangthees Then strFieldName = "ID"
        For i = 0 To UBound(ShabadIDs) Step 1
            ' Greater than zero, not zero or more, so an entry starting with "-" is treated as a
            ' single ID rather than a range.
            If ShabadIDs(i).IndexOf("-") > 0 Then
                StartEndPair = ShabadIDs(i).Split("-"c)
                ' SqlNumber reduces each end to plain number text: "10-20" selects 10 to 20, and a
                ' non-numeric end such as "x" becomes 0.
                mergedWith = mcnSTTM.GetDataSet("SELECT * FROM Shabad WHERE " & strFieldName & " BETWEEN " & SqlNumber(StartEndPair(0)) & " AND " & SqlNumber(StartEndPair(1)), "TBL")
            Else
                If IDsArePangthees Then
                    ' A single line ID expands to the whole shabad containing that line.
                    mergedWith = mcnSTTM.GetDataSet("SELECT * FROM Shabad WHERE ShabadID IN (SELECT ShabadID FROM Shabad WHERE ID = " & SqlNumber(ShabadIDs(i)) & ")", "TBL")
                Else
                    mergedWith = mcnSTTM.GetDataSet("SELECT * FROM Shabad WHERE " & strFieldName & " = " & SqlNumber(ShabadIDs(i)), "TBL")
                End If
            End If
            ' The first result's schema is cloned once, and every later result's rows are copied
            ' into that one table; rows found by more than one entry appear more than once.
            If dsMultiple.Tables.Count = 0 Then
                dsMultiple.Tables.Add(mergedWith.Tables(0).Clone)
            End If
            For Each dr In mergedWith.Tables(0).Rows
                dsMultiple.Tables(0).Rows.Add(dr.ItemArray)
            Next
        Next

        ' An empty input array runs no iteration and returns a DataSet with no tables.
        Return dsMultiple

    End Function

    Public ReadOnly Property SearchCount() As Integer
        Get
            ' Each read advances the counter, so the first read returns 1, the next 2, and so on.
            mSearchCount += 1
            SearchCount = mSearchCount
        End Get
    End Property

    Public Property LarreeVaar() As Boolean
        Get
            LarreeVaar = mblnLarreeVaar
        End Get
        Set(ByVal Value As Boolean)
            mblnLarreeVaar = Value
        End Set
    End Property

    Public Property ShowTransliteration() As Boolean
        Get
            ShowTransliteration = mblnShowTransliteration
        End Get
        Set(ByVal Value As Boolean)
            mblnShowTransliteration = Value
        End Set
    End Property

    Public Property Projecting() As Boolean
        Get
            Projecting = mblnProjecting
        End Get
        Set(ByVal Value As Boolean)
            mblnProjecting = Value
        End Set
    End Property

    Public Property ShowSeperated() As Boolean
        Get
            ShowSeperated = mblnShowSeparated
        End Get
        Set(ByVal Value As Boolean)
            mblnShowSeparated = Value
        End Set
    End Property

    Public Property Bisrams() As Boolean
        Get
            Bisrams = mblnBisram
        End Get
        Set(ByVal Value As Boolean)
            mblnBisram = Value
        End Set
    End Property

    Public Function GetRandomShabad() As DataSet

        Dim iID As Integer

        ' Reseeds from the system timer before each draw.
        Randomize()

        ' Rnd gives a value in [0, 1), so the result runs from 1 to 5539 inclusive, used as a
        ' ShabadID.
        iID = Int((5539 * Rnd()) + 1)

        Return GetDataSet(iID, IDTypeEnum.Shabad)

    End Function

    ''' <summary>
    ''' Turns the search text into one SQL condition on strSearchField, or on a letter column,
    ''' according to the chosen search type; the text is expected to have single spaces between
    ''' words.
    ''' </summary>
    Private Function CompileQuery(ByVal strSearchString As String, ByVal strSearchOptions As String, ByVal strSearchField As String) As Object
        Dim position As Object
        Dim lastPosition As Object
        Dim andOrOr As String
        Dim strQuery As Object

        strQuery = strSearchField

        Select Case strSearchOptions

            Case "Find Exact Phrase"

                ' The phrase is matched whole, spaces included, anywhere in the field.
                strQuery = strQuery & " LIKE '%" & EscapeSql(strSearchString) & "%'"


            Case "Begins With"

                strQuery = strQuery & " LIKE '" & EscapeSql(strSearchString) & "%'"


            Case "Main Letters (Start)"

                strQuery = "MainLetters LIKE '" & EscapeSql(strSearchString) & "%'"


            Case "Main Letters (Anywhere)"

                strQuery = "MainLetters LIKE '%" & EscapeSql(strSearchString) & "%'"


            Case "First Letters (Start)"
                If strSearchField.ToLower = "english" Then
                    ' English first letters are matched with each "k" written as "c", so "ks" is
                    ' searched as "cs".
                    strQuery = "FirstLetterEng LIKE '" & EscapeSql(strSearchString.Replace("k", "c")) & "%'"
                Else
                    ' Gurmukhi first letters are matched as the comma-framed character codes that
                    ' SearchQuery builds.
                    strQuery = "FirstLetterStr LIKE '" & SearchQuery(strSearchString) & "%'"
                End If

            Case "First Letters (Anywhere)"
                If strSearchField.ToLower = "english" Then
                    strQuery = "FirstLetterEng LIKE '%" & EscapeSql(strSearchString.Replace("k", "c")) & "%'"
                Else
                    strQuery = "FirstLetterStr LIKE '%" & SearchQuery(strSearchString) & "%'"
                End If

            Case "English Search"
                'Do nothing

            Case Else


                ' Any type not named above splits into words: "Match All Words" joins them with
                ' AND, every other value with OR.
                If strSearchOptions = "Match All Words" Then
                    andOrOr = " AND "
                Else
                    andOrOr = " OR "
                End If

                position = 0
                lastPosition = 0
                Do
                    lastPosition = position
                    ' From the second word on, the field name is repeated after the joiner so each
                    ' word gets its own LIKE.
                    If lastPosition > 0 Then strQuery = strQuery & andOrOr & strSearchField

                    ' Walks the spaces: for "sat nam" it finds 4, takes "sat", then finds none and
                    ' takes "nam", giving English LIKE '%sat%' AND English LIKE '%nam%'.
                    position = InStr(position + 1, strSearchString, " ")

                    If position > 0 Then
                        strQuery = strQuery & " LIKE '%" & EscapeSql(Mid(strSearchString, lastPosition + 1, (position - lastPosition) - 1))
                    Else
                        strQuery = strQuery & " LIKE '%" & EscapeSql(Mid(strSearchString, lastPosition + 1))
                    End If
                    strQuery = strQuery & "%'"

                Loop While position > 0

        End Select

        CompileQuery = strQuery

    End Function

    Private Function EscapeSql(ByVal Value As String) As String

        If Value Is Nothing Then Return Nothing
        ' Doubling quotes keeps a value such as O'Neil inside its SQL literal as O''Neil; Nothing
        ' passes through unchanged.
        Return Value.Replace("'", "''")

    End Function

    Private Function SqlNumber(ByVal Value As String) As String

        ' Val reads a leading number and ignores the rest, so "12abc" gives "12" and "abc" gives
        ' "0"; invariant culture keeps the decimal separator a dot.
        Return Val(Value).ToString(Globalization.CultureInfo.InvariantCulture)

    End Function

    Private Function SearchQuery(ByVal Word As String) As String

        Dim i As Short
        SearchQuery = ","
        For i = 1 To Len(Word)
            ' Each non-space character becomes its three-digit character code between commas, so
            ' "ab" and "a b" both give ",097,098,".
            If Mid(Word, i, 1) <> " " Then SearchQuery = SearchQuery & Format(Asc(Mid(Word, i, 1)), "000") & ","
        Next

    End Function

    Private Function GetFirstLetters(ByVal SearchString As String) As String

        Dim WordsArray As New ArrayList
        Dim MatchArray As New ArrayList
        Dim AllMatchArray As New ArrayList
        Dim i As Short
        ' Lower-cased with all spaces removed, so each remaining character stands for one word's
        ' first letter.
        Dim Words As String = SearchString.ToLower.Trim.Replace(" ", "")
        Dim FirstLettersArray As ArrayList
        Dim n As Short


        For i = 0 To Words.Length - 1
            WordsArray.Add(GetPossibilities(Words.Substring(i, 1)))
        Next

        For Each FirstLettersArray In WordsArray
            i = 0
            For Each Letter As String In FirstLettersArray

                For n = 0 To AllMatchArray.Count - 1
                    AllMatchArray(n) &= Letter & ","
                Next

                i += 1
            Next

            GetFirstLetters = GetFirstLetters & " AND (FirstLetterStr LIKE '" & EscapeSql(Words) & "*')"

        Next

        ' Removes the leading " AND " left by the first pass of the loop.
        Return GetFirstLetters.Substring(5)

    End Function

    Private Function GetPossibilities(ByVal Letter As String) As ArrayList

        Return GetFirstLetter(Letter)

    End Function

    ''' <summary>
    ''' Returns the three-digit codes that one typed letter may stand for; a letter with no case,
    ''' and any input longer than one character, returns an empty list.
    ''' </summary>
    Private Function GetFirstLetter(ByVal Letter As String) As ArrayList
        Dim PossibilityArray As New ArrayList

        Select Case Letter
            Case "o"
                PossibilityArray.Add("097")
                PossibilityArray.Add("069")

            Case "u"
                PossibilityArray.Add("097")
                PossibilityArray.Add("069")
            Case "a"
                PossibilityArray.Add("065")
            Case "i"
                PossibilityArray.Add("101")
            Case "e"
                PossibilityArray.Add("101")

            Case "s"
                PossibilityArray.Add("115")
                PossibilityArray.Add("067")

            Case "h"
                PossibilityArray.Add("104")
            Case "k"
                PossibilityArray.Add("107")
                PossibilityArray.Add("071")
                PossibilityArray.Add("075")

            Case "l"
                PossibilityArray.Add("108")

            Case "c"
                PossibilityArray.Add("107")
                PossibilityArray.Add("071")
                PossibilityArray.Add("075")
                PossibilityArray.Add("099")
                PossibilityArray.Add("074")
                PossibilityArray.Add("067")

            Case "g"
                PossibilityArray.Add("103")
                PossibilityArray.Add("071")

            Case "ng"
                PossibilityArray.Add("124")
                PossibilityArray.Add("092")

            Case "j"
                PossibilityArray.Add("106")
                PossibilityArray.Add("074")

            Case "t"
                PossibilityArray.Add("084")
                PossibilityArray.Add("116")
                PossibilityArray.Add("070")
                PossibilityArray.Add("113")
                PossibilityArray.Add("081")
                PossibilityArray.Add("100")
                PossibilityArray.Add("068")

            Case "d"
                PossibilityArray.Add("070")
                PossibilityArray.Add("102")
                PossibilityArray.Add("100")
                PossibilityArray.Add("068")

            Case "n"
                PossibilityArray.Add("110")
                PossibilityArray.Add("120")

            Case "p"
                PossibilityArray.Add("112")
                PossibilityArray.Add("066")

            Case "f"
                PossibilityArray.Add("080")

            Case "b"
                PossibilityArray.Add("098")
                PossibilityArray.Add("066")

            Case "m"
                PossibilityArray.Add("109")

            Case "y"
                PossibilityArray.Add("088")

            Case "r"
                PossibilityArray.Add("114")
                PossibilityArray.Add("086")

            Case "l"
                PossibilityArray.Add("108")

            Case "v"
                PossibilityArray.Add("118")

            Case "w"
                PossibilityArray.Add("118")

        End Select

        Return PossibilityArray

    End Function

#Region " Enumerations "

    Public Enum IDTypeEnum

        Shabad = 0
        Pangthee = 1
        Vaar = 2
        Pannaa = 3

    End Enum

#End Region

End Class
