Imports System.Collections
Imports infragistics.win
Imports infragistics.win.Misc
Imports infragistics.win.ultrawingrid
Imports infragistics.win.ultrawindock

Public Class frmAkhand

    ''' <summary>
    ''' The dataset passed to AkhandPaat is kept here and read by the scroll.
    ''' </summary>
    Dim ds As DataSet
    Dim gurmukhiTextBoxes As System.Collections.ArrayList
    Dim englishTextBoxes As System.Collections.ArrayList
    Dim Delay As System.Collections.ArrayList
    Dim lineCurrent As Integer

    'scroll speed
    Dim _speedAkhandPaat As Short = 20
    Dim _AutoRefresh As Boolean
    Dim Continuing As Boolean = True
    Dim Stopped As Boolean
    Dim SpaceBarPause As Boolean

#Region " Startup and Initialization Routines "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Me.Load, AddressOf frmAkhand_Load
    End Sub

#End Region

    'display the multi-line box
    Public Sub AkhandPaat(ByVal ds As DataSet)
        ' Cleared before scrolling so a new reading is not left stopped from a previous one.
        Me.Stopped = False
        Me.ds = ds

        ' Maximized before ScrollLines so the lines are laid out at full-screen size.
        Me.WindowState = FormWindowState.Maximized 'set full screen
        ScrollLines()
    End Sub

#Region " Keyboard Handling "

    ''' <summary>
    ''' Direction 1 speeds up. Any other value (0 or -1) slows down.
    ''' </summary>
    Private Sub ChangeSpeed(ByVal Direction As Integer)
        'PURPOSE: Modify the Speed.  Increase or decrease the speed by one step

        If Direction = 1 Then
            Me.AkhandPaatSpeed = _speedAkhandPaat + 1
        Else
            Me.AkhandPaatSpeed = _speedAkhandPaat - 1
        End If

        ' Echoes the clamped value back into the box. At 100, pressing + still shows 100, not 101.
        SpeedBox.Text = _speedAkhandPaat.ToString

    End Sub

    Private Sub ProcessKey(ByVal intKey As Integer)
        'PURPOSE: Process key press and do processing cooresponding to that key
        '         This is where we see what to do for any shortcuts

        If intKey = Asc("+") Then
            'Speed up scrolling 

            ChangeSpeed(1)

        ElseIf intKey = Asc("-") Then
            'Slow down scrolling

            ChangeSpeed(0)

        ElseIf intKey = Asc(" ") Then

            ' Comparing with False flips the flag. Each space bar press or click toggles the
            ' manual pause on or off.
            Me.SpaceBarPause = (Me.SpaceBarPause = False)

        End If
    End Sub

    ''' <summary>
    ''' Controls the speed of shabad scroll
    ''' </summary>
    Public Property AkhandPaatSpeed() As Short
        Get
            Return _speedAkhandPaat
        End Get
        Set(ByVal Value As Short)

            ' Clamps speed to 0..100. Both ends are inclusive.
            If Value < 0 Then
                Value = 0
            End If

            If Value > 100 Then
                Value = 100
            End If

            _speedAkhandPaat = Value
        End Set
    End Property

    Private Sub frmAkhand_Deactivate(ByVal e As Integer)
        Me.ds.Dispose()
    End Sub

#End Region

    Private Sub SpeedBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedBox.TextChanged
        If IsNumeric(SpeedBox.Text) = True Then
            ' Non-numeric text is ignored, so the speed keeps its last value. Numeric text goes
            ' through the clamp, so 150 becomes 100.
            Me.AkhandPaatSpeed = CShort(Math.Min(Short.MaxValue, Math.Max(Short.MinValue, CDbl(SpeedBox.Text))))
        End If
    End Sub

    Private Sub EngFontCombo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EngFontCombo.ValueChanged
        ' An empty selection leaves the refresh flag untouched.
        If EngFontCombo.Text = "" Then
            Exit Sub
        End If

        Me._AutoRefresh = True

    End Sub

    Private Sub GurFontCombo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GurFontCombo.ValueChanged
        If GurFontCombo.Text = "" Then
            Exit Sub
        End If

        Me._AutoRefresh = True

    End Sub

    Private Sub PunjFontCombo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PunjFontCombo.ValueChanged
        If PunjFontCombo.Text = "" Then
            Exit Sub
        End If

        Me._AutoRefresh = True

    End Sub

    Private Sub frmAkhand_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marked handled first and reset only in Case Else. With KeyPreview on, the listed
        ' characters never reach the focused box, even when typing into SpeedBox.
        e.Handled = True

        Select Case e.KeyChar
            Case " "c
                ' Same toggle as the mouse click path, so the space bar and a click always agree
                ' on the pause state.
                Me.SpaceBarPause = (Me.SpaceBarPause = False)
            Case "+"c, "f"c, "F"c
                ChangeSpeed(1)
            Case "-"c, "s"c, "S"c
                ChangeSpeed(-1)
            Case Else
                e.Handled = False
        End Select

    End Sub

    Private Sub SpeedIncButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedIncButton.Click
        ChangeSpeed(1)
    End Sub

    Private Sub SpeedDecButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedDecButton.Click
        ChangeSpeed(-1)
    End Sub

    ''' <summary>
    ''' The panel and all eleven line pairs are wired, so a click anywhere on the text pauses or
    ''' resumes.
    ''' </summary>
    Private Sub AddClickHandlers()
        'PURPOSE: Add a click handler to every control so that the scroll bar pauses

        AddHandler Me.MainPanel.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.EnglishLine0.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.EnglishLine1.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.EnglishLine2.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.EnglishLine3.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.EnglishLine4.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.EnglishLine5.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.EnglishLine6.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.EnglishLine7.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.EnglishLine8.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.EnglishLine9.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.EnglishLine10.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.GurmukhiLine0.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.GurmukhiLine1.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.GurmukhiLine2.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.GurmukhiLine3.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.GurmukhiLine4.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.GurmukhiLine5.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.GurmukhiLine6.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.GurmukhiLine7.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.GurmukhiLine8.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.GurmukhiLine9.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)
        AddHandler Me.GurmukhiLine10.MouseDown, New MouseEventHandler(AddressOf ctrls_MouseDown)

    End Sub

    ''' <summary>
    ''' Reuses the space bar path, so a click behaves exactly like a space press.
    ''' </summary>
    Private Sub ctrls_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'PURPOSE: Toggle manual pause mode
        'NOTE: We simulate the space bar in this way

        ProcessKey(Asc(" "))

    End Sub

    Private Sub TransliterationCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransliterationCheck.CheckedChanged

        Dim I As Short

        For I = 0 To Me.gurmukhiTextBoxes.Count - 1

            If TransliterationCheck.Checked = True Then
                ' The English box at the same index holds the original line in its Tag, so
                ' unchecking can restore it. Both lists must stay parallel by index.
                englishTextBoxes.Item(I).tag = gurmukhiTextBoxes.Item(I).text
                ' GurFontCombo.Text must be a number here, since it becomes the font size.
                gurmukhiTextBoxes.Item(I).font = New System.Drawing.Font("Arial", CType(GurFontCombo.Text, Single))
                gurmukhiTextBoxes.Item(I).text = Transliterator.ShowTransliteration(gurmukhiTextBoxes.Item(I).text)
            Else

                gurmukhiTextBoxes.Item(I).font = New System.Drawing.Font("GurbaniAkharHeavy", CType(GurFontCombo.Text, Single))
                gurmukhiTextBoxes.Item(I).text = englishTextBoxes.Item(I).tag

            End If

        Next

        ' Moves focus off the check box and back to the reading panel.
        MainPanel.Select()
    End Sub

#Region " Reading "

    ''' <summary>
    ''' The Pannaa being read when the reading was started at a Pannaa; the reading goes on to the next one.
    ''' </summary>
    Dim _pannaa As Integer

    Private Sub frmAkhand_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'The font sizes offered for each kind of line
        Dim Sizes As New Infragistics.Win.UltraWinDataSource.UltraDataSource
        Sizes.Band.Columns.Add("Font Size", GetType(String))
        Sizes.Rows.SetCount(32)
        For i As Int16 = 0 To 31
            Sizes.Rows(i).Item("Font Size") = 8 + i * 2
        Next
        GurFontCombo.DataSource = Sizes
        EngFontCombo.DataSource = Sizes
        PunjFontCombo.DataSource = Sizes
        'The Gurmukhi lines stand 24 pixels apart: 12 pt, the size they are designed in, keeps them from overlapping
        GurFontCombo.Rows(2).Selected = True
        EngFontCombo.Rows(2).Selected = True
        PunjFontCombo.Rows(2).Selected = True

        'The eleven line pairs, top to bottom
        gurmukhiTextBoxes = New System.Collections.ArrayList(New Object() {GurmukhiLine0, GurmukhiLine1, GurmukhiLine2, GurmukhiLine3, GurmukhiLine4, GurmukhiLine5, GurmukhiLine6, GurmukhiLine7, GurmukhiLine8, GurmukhiLine9, GurmukhiLine10})
        englishTextBoxes = New System.Collections.ArrayList(New Object() {EnglishLine0, EnglishLine1, EnglishLine2, EnglishLine3, EnglishLine4, EnglishLine5, EnglishLine6, EnglishLine7, EnglishLine8, EnglishLine9, EnglishLine10})

        'How long a line stays at the top for each speed, in milliseconds (speed 0 is the slowest)
        Delay = New System.Collections.ArrayList
        For i As Integer = 0 To 100
            Delay.Add(CInt(12000 * (101 - i) / 101))
        Next

        SpeedBox.Text = _speedAkhandPaat.ToString
        _AutoRefresh = True
        AddClickHandlers()
        AddHandler Me.FormClosed, AddressOf frmAkhand_FormClosed

    End Sub

    Private Sub frmAkhand_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        Me.Stopped = True
    End Sub

    ''' <summary>
    ''' Opens the reading at a Pannaa (or a shabad, a line or a Vaar) and reads on from there.
    ''' </summary>
    Public Sub AkhandPaat(ByVal ID As String, ByVal SourceID As String, ByVal IDType As STTMSearchEngine.IDTypeEnum)

        If IDType = STTMSearchEngine.IDTypeEnum.Pannaa Then _pannaa = CInt(ID)
        AkhandPaat(SearchEngine.GetDataSet(CInt(ID), IDType))

    End Sub

    ''' <summary>
    ''' Moves the dataset's lines up through the eleven line pairs, one line at a time at the set speed. The space bar
    ''' or a click pauses and resumes; closing the window stops. A reading started at a Pannaa goes on to the next Pannaa.
    ''' </summary>
    Private Sub ScrollLines()

        Dim Waited As Integer

        lineCurrent = 0
        Do While Continuing And Not Stopped

            If lineCurrent >= ds.Tables(0).Rows.Count Then
                If _pannaa = 0 Then Exit Do
                Dim NextPannaa As DataSet = SearchEngine.GetDataSet(_pannaa + 1, STTMSearchEngine.IDTypeEnum.Pannaa)
                If NextPannaa.Tables(0).Rows.Count = 0 Then Exit Do
                _pannaa += 1
                ds = NextPannaa
                lineCurrent = 0
            End If

            ShowLines()

            Waited = 0
            Do
                Application.DoEvents()
                If Stopped Or Me.IsDisposed Then Exit Sub
                If _AutoRefresh Then ShowLines()
                System.Threading.Thread.Sleep(20)
                If Not SpaceBarPause Then Waited += 20
            Loop While Waited < CInt(Delay(_speedAkhandPaat))

            lineCurrent += 1
        Loop

    End Sub

    ''' <summary>
    ''' Writes the current line and the ten after it into the line pairs, in the chosen font sizes.
    ''' </summary>
    Private Sub ShowLines()

        Dim Row As DataRow
        Dim Gurmukhi As String

        _AutoRefresh = False
        For I As Integer = 0 To gurmukhiTextBoxes.Count - 1
            If lineCurrent + I < ds.Tables(0).Rows.Count Then
                Row = ds.Tables(0).Rows(lineCurrent + I)
                Gurmukhi = CStr(Row("Gurmukhi"))
                If Not SearchEngine Is Nothing AndAlso SearchEngine.Bisrams Then Gurmukhi = InsertSeparators(Gurmukhi, Row("Bisram").ToString)
                If Not SearchEngine Is Nothing AndAlso SearchEngine.LarreeVaar Then Gurmukhi = Gurmukhi.Replace(" ", "")
                englishTextBoxes.Item(I).Text = Row("English").ToString
            Else
                Gurmukhi = ""
                englishTextBoxes.Item(I).Text = ""
            End If
            englishTextBoxes.Item(I).Font = New System.Drawing.Font("Verdana", CType(EngFontCombo.Text, Single))
            If TransliterationCheck.Checked Then
                englishTextBoxes.Item(I).Tag = Gurmukhi
                gurmukhiTextBoxes.Item(I).Font = New System.Drawing.Font("Arial", CType(GurFontCombo.Text, Single))
                gurmukhiTextBoxes.Item(I).Text = Transliterator.ShowTransliteration(Gurmukhi)
            Else
                gurmukhiTextBoxes.Item(I).Font = New System.Drawing.Font("GurbaniAkharHeavy", CType(GurFontCombo.Text, Single))
                gurmukhiTextBoxes.Item(I).Text = Gurmukhi
            End If
        Next

    End Sub

#End Region


End Class
