' Declares the main window's half of its partial form class: the constructor builds the controls
' through InitializeComponent, and Dispose releases the designer's component container before the
' base form tears down the window. The WithEvents fields hold the form's controls, in groups: a
' toolbar manager with four dock areas, a status bar, two splitters, a tab control whose pages
' carry a results grid, tag and history views backed by their own data sources, a rich text box, a
' tree, an image list and many detail labels. Next to them sit a user32 import for moving windows,
' integer codes for the kind of search, and three fields shared with the rest of the class: the
' last Gurmukhi search text, an integer counter and the displayed DataSet.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The control fields below start out as Nothing, so any setup that touches them must come
    ''' after the InitializeComponent call, never before it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when Dispose is called from code. On the finalizer path it is
        ' False, and other managed objects such as the container may already be gone, so they are
        ' left alone.
        If disposing Then
            ' _components stays Nothing when the designer created no components that need a
            ' container, so calling Dispose on it without this check would throw
            ' NullReferenceException.
            If Not (Me._components Is Nothing) Then
                Me._components.Dispose()
            End If
        End If
        ' The base call runs on both paths so the form still releases its window handle and child
        ' controls even when disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls with Handles clauses. Assigning a new control
    ''' to one of these fields moves those handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents DetailLabelSeventeen As System.Windows.Forms.Label
    Friend WithEvents ToolbarsManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents FillPanel As System.Windows.Forms.Panel
    Friend WithEvents TagDataSource As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents HistoryDataSource As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents TopDockArea As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents BottomDockArea As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents LeftDockArea As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents RightDockArea As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents StatusBar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents TabSplitter As System.Windows.Forms.Splitter
    Friend WithEvents TabControl As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents SharedControlsPage As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents ResultsTabPage As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents SearchingPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ResultsGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents TagsTabPage As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents HistoryTabPage As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents ExtraInfoTabPage As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents ExtraInfoBox As System.Windows.Forms.RichTextBox
    Friend WithEvents DetailLabelFour As System.Windows.Forms.Label
    Friend WithEvents GurmukhiLettersPanel As System.Windows.Forms.Panel
    Friend WithEvents DetailLabelFive As System.Windows.Forms.Label
    Friend WithEvents TagsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DetailLabelSix As System.Windows.Forms.Label
    Friend WithEvents DetailLabelThirtyOne As System.Windows.Forms.Label
    Friend WithEvents DetailLabelThirtyTwo As System.Windows.Forms.Label
    Friend WithEvents DetailLabelThirtyThree As System.Windows.Forms.Label
    Friend WithEvents DetailLabelThirtyFour As System.Windows.Forms.Label
    Friend WithEvents DetailLabelThirtyFive As System.Windows.Forms.Label
    Friend WithEvents DetailLabelTwentySix As System.Windows.Forms.Label
    Friend WithEvents DetailLabelTwentySeven As System.Windows.Forms.Label
    Friend WithEvents DetailLabelTwentyEight As System.Windows.Forms.Label
    Friend WithEvents DetailLabelTwentyNine As System.Windows.Forms.Label
    Friend WithEvents DetailLabelThirty As System.Windows.Forms.Label
    Friend WithEvents DetailLabelTwentyOne As System.Windows.Forms.Label
    Friend WithEvents DetailLabelTwentyTwo As System.Windows.Forms.Label
    Friend WithEvents DetailLabelTwentyThree As System.Windows.Forms.Label
    Friend WithEvents DetailLabelTwentyFour As System.Windows.Forms.Label
    Friend WithEvents DetailLabelTwentyFive As System.Windows.Forms.Label
    Friend WithEvents DetailLabelSixteen As System.Windows.Forms.Label
    Friend WithEvents DetailLabelEighteen As System.Windows.Forms.Label
    Friend WithEvents DetailLabelNineteen As System.Windows.Forms.Label
    Friend WithEvents DetailLabelTwenty As System.Windows.Forms.Label
    Friend WithEvents DetailLabelEleven As System.Windows.Forms.Label
    Friend WithEvents DetailLabelTwelve As System.Windows.Forms.Label
    Friend WithEvents DetailLabelThirteen As System.Windows.Forms.Label
    Friend WithEvents DetailLabelFourteen As System.Windows.Forms.Label
    Friend WithEvents DetailLabelFifteen As System.Windows.Forms.Label
    Friend WithEvents DetailLabelSeven As System.Windows.Forms.Label
    Friend WithEvents DetailLabelEight As System.Windows.Forms.Label
    Friend WithEvents DetailLabelNine As System.Windows.Forms.Label
    Friend WithEvents DetailLabelTen As System.Windows.Forms.Label
    Friend WithEvents FilterGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DetailLabelFortyOne As System.Windows.Forms.Label
    Friend WithEvents DetailLabelOne As System.Windows.Forms.Label
    Friend WithEvents DetailLabelFortyTwo As System.Windows.Forms.Label
    Friend WithEvents DetailLabelFortyThree As System.Windows.Forms.Label
    Friend WithEvents DetailLabelFortyFour As System.Windows.Forms.Label
    Friend WithEvents DetailLabelTwo As System.Windows.Forms.Label
    Friend WithEvents DetailLabelFortyFive As System.Windows.Forms.Label
    Friend WithEvents DetailLabelThree As System.Windows.Forms.Label
    Friend WithEvents DetailLabelThirtySix As System.Windows.Forms.Label
    Friend WithEvents DetailLabelThirtySeven As System.Windows.Forms.Label
    Friend WithEvents DetailLabelThirtyEight As System.Windows.Forms.Label
    Friend WithEvents DetailLabelThirtyNine As System.Windows.Forms.Label
    Friend WithEvents DetailLabelFortyOne2 As System.Windows.Forms.Label
    Friend WithEvents IndexSplitter As System.Windows.Forms.Splitter
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents CompiledBaniTree As Infragistics.Win.UltraWinTree.UltraTree

#End Region

    ''' <summary>
    ''' Win32 SetWindowPos takes window handles as IntPtr, and wFlags is a set of SWP_ bits. The
    ''' function returns nonzero on success and zero on failure, and nothing here raises an
    ''' exception on failure, so callers must check the result themselves.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32" Alias "SetWindowPos" ( _
        ByVal Hwnd As IntPtr, ByVal hWndInsertAfter As IntPtr, _
        ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, _
        ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    'Form Variables
    Const NoSelection = -1
    ''' <summary>
    ''' The search codes are typed Integer because no As clause is given. Their values matter:
    ''' FullSearch (3) equals TextSearch Or TagSearch (1 Or 2), so a bitwise And with either of the
    ''' other codes is nonzero for FullSearch. Renumbering them would break that.
    ''' </summary>
    Const TagSearch = 2
    Const TextSearch = 1
    Const FullSearch = 3
    ''' <summary>
    ''' The Gurmukhi text of the last keyword search (the other search fields are in frmMain.Handlers.vb).
    ''' It holds Nothing until it is first assigned.
    ''' </summary>
    Dim _searchGurmukhi As String
    ''' <summary>
    ''' _nextCharToPrint starts at 0 when each form instance is created.
    ''' </summary>
    Dim _nextCharToPrint As Integer
    ''' <summary>
    ''' _shownShabad holds Nothing until a shabad is shown, so any code that reads it before
    ''' then must check for Nothing first.
    ''' </summary>
    Dim _shownShabad As DataSet

End Class
