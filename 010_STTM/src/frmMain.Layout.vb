Imports RTBExVB

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 0")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 1")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 2")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 3")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 4", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 0")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 1")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 2")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 3")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 4")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 0")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 1")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 2")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 3")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 4")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook2 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 0")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 1")
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 2")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 3")
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 4")
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook3 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook4 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim ScrollBarLook5 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim ScrollBarLook6 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim ScrollBarLook7 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim ScrollBarLook8 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim ScrollBarLook9 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 0")
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 1")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 2")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 3")
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook10 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel()
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim OptionSet1 As Infragistics.Win.UltraWinToolbars.OptionSet = New Infragistics.Win.UltraWinToolbars.OptionSet("View")
        Dim OptionSet2 As Infragistics.Win.UltraWinToolbars.OptionSet = New Infragistics.Win.UltraWinToolbars.OptionSet("Save")
        Dim OptionSet3 As Infragistics.Win.UltraWinToolbars.OptionSet = New Infragistics.Win.UltraWinToolbars.OptionSet("Display")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Exit")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Open Tags")
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save Tags")
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save Tags As")
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close Tags")
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("QuickSave")
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("QuickOpen")
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("QuickPresent")
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim RibbonTab1 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("Search", "Search")
        Dim RibbonGroup1 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("SearchText", "Search Text")
        Dim TextBoxTool1 As Infragistics.Win.UltraWinToolbars.TextBoxTool = New Infragistics.Win.UltraWinToolbars.TextBoxTool("Gurmukhi")
        Dim TextBoxTool2 As Infragistics.Win.UltraWinToolbars.TextBoxTool = New Infragistics.Win.UltraWinToolbars.TextBoxTool("English")
        Dim PopupControlContainerTool1 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("ContainerLetters")
        Dim RibbonGroup2 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("SearchType", "Search Type")
        Dim ComboBoxTool1 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("GurmukhiType")
        Dim ComboBoxTool2 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("EnglishType")
        Dim RibbonGroup3 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("RaagWriter", "Raag and Writer")
        Dim ComboBoxTool3 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("RaagList")
        Dim ComboBoxTool4 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("WriterList")
        Dim ComboBoxTool5 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("SourceList")
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Search")
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim RibbonTab2 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("Page Search", "Page Search")
        Dim RibbonGroup4 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1", "Search By Page")
        Dim TextBoxTool3 As Infragistics.Win.UltraWinToolbars.TextBoxTool = New Infragistics.Win.UltraWinToolbars.TextBoxTool("Pannaa")
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PannaaSearch")
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim RibbonTab3 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("View", "View")
        Dim RibbonGroup5 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Presentation", "Shabad Display Mode")
        Dim StateButtonTool1 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("ShowSimpleView", "View")
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim StateButtonTool2 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("ShowPowerpoint", "View")
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim StateButtonTool3 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("ShowAkhandPaat", "View")
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim StateButtonTool4 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("ShowHukamnama", "View")
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim StateButtonTool5 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("ShowPDF", "View")
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim RibbonTab4 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("Options", "Options")
        Dim RibbonGroup6 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1", "Gurbani Settings")
        Dim StateButtonTool6 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Larreevaar", "")
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim StateButtonTool7 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Transliteration", "")
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim StateButtonTool8 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Show Bisraams", "")
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim RibbonGroup7 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup2", "Indexes Appearance")
        Dim StateButtonTool9 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Group Box", "Display")
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim StateButtonTool10 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Explorer Bar", "Display")
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim RibbonGroup8 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Powerpoint Settings", "Powerpoint Settings")
        Dim ComboBoxTool6 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("PPTFile")
        Dim RibbonTab5 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("Help", "Help")
        Dim RibbonGroup9 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1", "Help Video Topics")
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Help Quick Start")
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Help Searching")
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Help Viewing")
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Help Options")
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Help Saving")
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim RibbonGroup10 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup6", "About STTM")
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim TextBoxTool4 As Infragistics.Win.UltraWinToolbars.TextBoxTool = New Infragistics.Win.UltraWinToolbars.TextBoxTool("Gurmukhi")
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim TextBoxTool5 As Infragistics.Win.UltraWinToolbars.TextBoxTool = New Infragistics.Win.UltraWinToolbars.TextBoxTool("English")
        Dim ComboBoxTool7 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("GurmukhiType")
        Dim ValueList1 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ComboBoxTool8 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("EnglishType")
        Dim ValueList2 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem13 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Search")
        Dim PopupControlContainerTool2 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("ContainerLetters")
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool1")
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool2")
        Dim ButtonTool20 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool3")
        Dim StateButtonTool11 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Hukamnama Scroll Mode", "View")
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim StateButtonTool12 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Larreevaar", "")
        Dim StateButtonTool13 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Transliteration", "")
        Dim StateButtonTool14 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Simple View", "")
        Dim StateButtonTool15 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Powerpoint", "")
        Dim StateButtonTool16 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Akhand Paat", "")
        Dim StateButtonTool17 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Hukamnama Scroll", "")
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Raag")
        Dim ComboBoxTool9 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("RaagList")
        Dim ValueList3 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim ValueListItem14 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem15 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem16 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem17 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem18 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem19 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem20 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem21 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem22 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem23 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem24 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem25 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem26 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem27 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem28 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem29 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem30 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem31 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem32 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem33 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem34 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem35 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem36 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem37 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem38 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem39 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem40 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem41 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem42 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem43 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem44 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem45 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem46 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ComboBoxTool10 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("WriterList")
        Dim ValueList4 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim ValueListItem47 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem48 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem49 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem50 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem51 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem52 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem53 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem54 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem55 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem56 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem57 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem58 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem59 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem60 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem61 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem62 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ComboBoxTool11 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("SourceList")
        Dim ValueList5 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim ValueListItem63 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem64 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem65 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem66 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Print the selected window")
        Dim ButtonTool21 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save Tags")
        Dim ButtonTool22 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Open Tags")
        Dim StateButtonTool18 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("ShowPowerpoint", "View")
        Dim StateButtonTool19 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("ShowSimpleView", "View")
        Dim StateButtonTool20 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("ShowAkhandPaat", "View")
        Dim StateButtonTool21 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("ShowHukamnama", "View")
        Dim ButtonTool23 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("QuickPresent")
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool24 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("QuickSave")
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool25 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("QuickOpen")
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Copy")
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupMenuTool3 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("PopupMenuTool2")
        Dim ButtonTool26 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Exit")
        Dim ButtonTool27 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close Tags")
        Dim ButtonTool28 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save Tags As")
        Dim PopupMenuTool4 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Dim ButtonTool29 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print Tab")
        Dim ButtonTool30 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Page Setup")
        Dim ButtonTool31 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print Preview")
        Dim ButtonTool32 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print Tab")
        Dim ButtonTool33 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Page Setup")
        Dim ButtonTool34 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print Preview")
        Dim StateButtonTool22 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Show Bisraams", "")
        Dim StateButtonTool23 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Group Box", "Display")
        Dim StateButtonTool24 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Explorer Bar", "Display")
        Dim StateButtonTool25 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("ShowPDF", "View")
        Dim ComboBoxTool12 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("PPTFile")
        Dim ValueList6 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim TextBoxTool6 As Infragistics.Win.UltraWinToolbars.TextBoxTool = New Infragistics.Win.UltraWinToolbars.TextBoxTool("Pannaa")
        Dim ButtonTool35 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PannaaSearch")
        Dim ButtonTool36 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim ButtonTool37 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Help Quick Start")
        Dim ButtonTool38 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Help Searching")
        Dim ButtonTool39 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Help Viewing")
        Dim ButtonTool40 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Help Options")
        Dim ButtonTool41 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Help Saving")
        Me.ResultsTabPage = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.ResultsGrid = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.HistoryDataSource = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me._components)
        Me.TagsTabPage = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.HistoryGrid = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.HistoryTabPage = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.PresentTagsButton = New Infragistics.Win.Misc.UltraButton()
        Me.TagsGrid = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ExtraInfoTabPage = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.SplitShabadButton = New Infragistics.Win.Misc.UltraButton()
        Me.GurmukhiLettersPanel = New System.Windows.Forms.Panel()
        Me.TagsGroupBox = New System.Windows.Forms.GroupBox()
        Me.DetailLabelThirtyOne = New System.Windows.Forms.Label()
        Me.DetailLabelThirtyTwo = New System.Windows.Forms.Label()
        Me.DetailLabelThirtyThree = New System.Windows.Forms.Label()
        Me.DetailLabelThirtyFour = New System.Windows.Forms.Label()
        Me.DetailLabelThirtyFive = New System.Windows.Forms.Label()
        Me.DetailLabelTwentySix = New System.Windows.Forms.Label()
        Me.DetailLabelTwentySeven = New System.Windows.Forms.Label()
        Me.DetailLabelTwentyEight = New System.Windows.Forms.Label()
        Me.DetailLabelTwentyNine = New System.Windows.Forms.Label()
        Me.DetailLabelThirty = New System.Windows.Forms.Label()
        Me.DetailLabelTwentyOne = New System.Windows.Forms.Label()
        Me.DetailLabelTwentyTwo = New System.Windows.Forms.Label()
        Me.DetailLabelTwentyThree = New System.Windows.Forms.Label()
        Me.DetailLabelTwentyFour = New System.Windows.Forms.Label()
        Me.DetailLabelTwentyFive = New System.Windows.Forms.Label()
        Me.DetailLabelSixteen = New System.Windows.Forms.Label()
        Me.DetailLabelSeventeen = New System.Windows.Forms.Label()
        Me.DetailLabelEighteen = New System.Windows.Forms.Label()
        Me.DetailLabelNineteen = New System.Windows.Forms.Label()
        Me.TwentiethLabel = New System.Windows.Forms.Label()
        Me.EleventhLabel = New System.Windows.Forms.Label()
        Me.TwelfthLabel = New System.Windows.Forms.Label()
        Me.ThirteenthLabel = New System.Windows.Forms.Label()
        Me.FourteenthLabel = New System.Windows.Forms.Label()
        Me.FifteenthLabel = New System.Windows.Forms.Label()
        Me.SixthLabel = New System.Windows.Forms.Label()
        Me.SeventhLabel = New System.Windows.Forms.Label()
        Me.EighthLabel = New System.Windows.Forms.Label()
        Me.NinthLabel = New System.Windows.Forms.Label()
        Me.TenthLabel = New System.Windows.Forms.Label()
        Me.FifthLabel = New System.Windows.Forms.Label()
        Me.FourthLabel = New System.Windows.Forms.Label()
        Me.ThirdLabel = New System.Windows.Forms.Label()
        Me.SecondLabel = New System.Windows.Forms.Label()
        Me.FirstLabel = New System.Windows.Forms.Label()
        Me.GroupBox = New System.Windows.Forms.GroupBox()
        Me.FortyFirstLabel = New System.Windows.Forms.Label()
        Me.FortySecondLabel = New System.Windows.Forms.Label()
        Me.FortyThirdLabel = New System.Windows.Forms.Label()
        Me.FortyFourthLabel = New System.Windows.Forms.Label()
        Me.FortyFifthLabel = New System.Windows.Forms.Label()
        Me.ThirtySixthLabel = New System.Windows.Forms.Label()
        Me.ThirtySeventhLabel = New System.Windows.Forms.Label()
        Me.ThirtyEighthLabel = New System.Windows.Forms.Label()
        Me.ThirtyNinthLabel = New System.Windows.Forms.Label()
        Me.FortiethLabel = New System.Windows.Forms.Label()
        Me.RichTextBox = New RichTextBoxEx()
        Me.IndexTabsSplitter = New System.Windows.Forms.Splitter()
        Me.ExtraInfoBox = New System.Windows.Forms.RichTextBox()
        Me.ExplorerBarContainerOne = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.GuruGranthSahibTree = New Infragistics.Win.UltraWinTree.UltraTree()
        Me.ExplorerBarContainerTwo = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.AmritKeertanTree = New Infragistics.Win.UltraWinTree.UltraTree()
        Me.ExplorerBarContainerThree = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.DasamGranthTree = New Infragistics.Win.UltraWinTree.UltraTree()
        Me.ExplorerBarContainerFour = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.BhaiGurdaasTree = New Infragistics.Win.UltraWinTree.UltraTree()
        Me.ExplorerBarContainerSix = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.HukamnamasTree = New Infragistics.Win.UltraWinTree.UltraTree()
        Me.ExplorerBarContainerFive = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.CompiledBanisTree = New Infragistics.Win.UltraWinTree.UltraTree()
        Me.SearchingPictureBox = New System.Windows.Forms.PictureBox()
        Me.TagDataSource = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me._components)
        Me.FillPanel = New System.Windows.Forms.Panel()
        Me.TabControl = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.SharedControlsPage = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.TabSplitter = New System.Windows.Forms.Splitter()
        Me.ExplorerBar = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.StatusBar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar()
        Me.ToolbarsManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me._components)
        Me.TopDockArea = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.BottomDockArea = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.LeftDockArea = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.RightDockArea = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me._components)
        Me.SearchingLabel = New System.Windows.Forms.Label()
        Me.SearchingPanel = New System.Windows.Forms.Panel()
        Me.PrintDialog = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.PageSetupDialog = New System.Windows.Forms.PageSetupDialog()
        Me.PrintPreviewDialog = New System.Windows.Forms.PrintPreviewDialog()
        Me.ResultsTabPage.SuspendLayout()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HistoryDataSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TagsTabPage.SuspendLayout()
        CType(Me.HistoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HistoryTabPage.SuspendLayout()
        CType(Me.TagsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExtraInfoTabPage.SuspendLayout()
        Me.GurmukhiLettersPanel.SuspendLayout()
        Me.TagsGroupBox.SuspendLayout()
        Me.GroupBox.SuspendLayout()
        Me.ExplorerBarContainerOne.SuspendLayout()
        CType(Me.GuruGranthSahibTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExplorerBarContainerTwo.SuspendLayout()
        CType(Me.AmritKeertanTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExplorerBarContainerThree.SuspendLayout()
        CType(Me.DasamGranthTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExplorerBarContainerFour.SuspendLayout()
        CType(Me.BhaiGurdaasTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExplorerBarContainerSix.SuspendLayout()
        CType(Me.HukamnamasTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExplorerBarContainerFive.SuspendLayout()
        CType(Me.CompiledBanisTree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TagDataSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FillPanel.SuspendLayout()
        CType(Me.TabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        CType(Me.ExplorerBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExplorerBar.SuspendLayout()
        CType(Me.ToolbarsManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SearchingPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ResultsTabPage
        '
        Me.ResultsTabPage.Controls.Add(Me.ResultsGrid)
        Me.ResultsTabPage.Location = New System.Drawing.Point(2, 21)
        Me.ResultsTabPage.Name = "UltraTabPageControl1"
        Me.ResultsTabPage.Size = New System.Drawing.Size(841, 373)
        '
        'ResultsGrid
        '
        Me.ResultsGrid.AccessibleDescription = "Search Results"
        Me.ResultsGrid.DataSource = Me.HistoryDataSource
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ResultsGrid.DisplayLayout.Appearance = Appearance1
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5})
        Appearance2.BackColor2 = System.Drawing.Color.White
        UltraGridBand1.Header.Appearance = Appearance2
        Me.ResultsGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.ResultsGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.ResultsGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ResultsGrid.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.[False]
        Appearance3.BackColor = System.Drawing.Color.White
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.BorderColor = System.Drawing.SystemColors.Window
        Appearance3.ForeColor = System.Drawing.Color.Navy
        Me.ResultsGrid.DisplayLayout.GroupByBox.Appearance = Appearance3
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(255, 192, 128)
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ResultsGrid.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance4
        Me.ResultsGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Dashed
        Appearance5.BackColor = System.Drawing.Color.White
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance5.ForeColor = System.Drawing.Color.Navy
        Me.ResultsGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance5
        Me.ResultsGrid.DisplayLayout.InterBandSpacing = 10
        Me.ResultsGrid.DisplayLayout.MaxColScrollRegions = 1
        Me.ResultsGrid.DisplayLayout.MaxRowScrollRegions = 1
        Appearance6.BackColor = System.Drawing.SystemColors.Window
        Appearance6.ForeColor = System.Drawing.Color.Navy
        Me.ResultsGrid.DisplayLayout.Override.ActiveCellAppearance = Appearance6
        Appearance7.BackColor = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance7.BackColor2 = System.Drawing.Color.White
        Appearance7.BorderColor = System.Drawing.Color.Orange
        Appearance7.ForeColor = System.Drawing.Color.Navy
        Me.ResultsGrid.DisplayLayout.Override.ActiveRowAppearance = Appearance7
        Me.ResultsGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.ResultsGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Me.ResultsGrid.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Appearance9.BackColor = System.Drawing.Color.White
        Appearance9.BackColor2 = System.Drawing.Color.White
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance9.BorderColor = System.Drawing.Color.White
        Me.ResultsGrid.DisplayLayout.Override.CellAppearance = Appearance9
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalWithGlassRight50
        Appearance10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResultsGrid.DisplayLayout.Override.CellButtonAppearance = Appearance10
        Me.ResultsGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ResultsGrid.DisplayLayout.Override.CellPadding = 2
        Me.ResultsGrid.DisplayLayout.Override.CellSpacing = 2
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Me.ResultsGrid.DisplayLayout.Override.FixedCellAppearance = Appearance11
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop50
        Me.ResultsGrid.DisplayLayout.Override.FixedRowCellAppearance = Appearance12
        Appearance13.BackColor = System.Drawing.Color.White
        Appearance13.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance13.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance13.BorderColor = System.Drawing.Color.White
        Me.ResultsGrid.DisplayLayout.Override.GroupByRowAppearance = Appearance13
        Appearance14.BackColor = System.Drawing.Color.White
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance14.ForeColor = System.Drawing.Color.Navy
        Appearance14.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ResultsGrid.DisplayLayout.Override.HeaderAppearance = Appearance14
        Me.ResultsGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ResultsGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance15.BorderColor = System.Drawing.Color.White
        Me.ResultsGrid.DisplayLayout.Override.RowAppearance = Appearance15
        Appearance16.ForeColor = System.Drawing.Color.Navy
        Me.ResultsGrid.DisplayLayout.Override.RowSelectorAppearance = Appearance16
        Me.ResultsGrid.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.ColumnChooserButton
        Me.ResultsGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Me.ResultsGrid.DisplayLayout.Override.RowSpacingAfter = 1
        Me.ResultsGrid.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance17.BackColor = System.Drawing.Color.White
        Appearance17.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance17.ForeColor = System.Drawing.Color.Navy
        Me.ResultsGrid.DisplayLayout.Override.SelectedRowAppearance = Appearance17
        Me.ResultsGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ResultsGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ResultsGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Appearance18.BackColor = System.Drawing.Color.White
        Me.ResultsGrid.DisplayLayout.Override.TemplateAddRowAppearance = Appearance18
        Me.ResultsGrid.DisplayLayout.RowConnectorColor = System.Drawing.Color.Gray
        Me.ResultsGrid.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Dashed
        Appearance19.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop50
        ScrollBarLook1.Appearance = Appearance19
        Me.ResultsGrid.DisplayLayout.ScrollBarLook = ScrollBarLook1
        Me.ResultsGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ResultsGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ResultsGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ResultsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultsGrid.Location = New System.Drawing.Point(0, 0)
        Me.ResultsGrid.Name = "ugResults"
        Me.ResultsGrid.Size = New System.Drawing.Size(841, 373)
        Me.ResultsGrid.TabIndex = 0
        Me.ResultsGrid.Text = "UltraGrid1"
        Me.ResultsGrid.UseAppStyling = False
        Me.ResultsGrid.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'HistoryDataSource
        '
        Me.HistoryDataSource.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn5})
        '
        'TagsTabPage
        '
        Me.TagsTabPage.Controls.Add(Me.HistoryGrid)
        Me.TagsTabPage.Location = New System.Drawing.Point(-10000, -10000)
        Me.TagsTabPage.Name = "UltraTabPageControl2"
        Me.TagsTabPage.Size = New System.Drawing.Size(841, 373)
        '
        'HistoryGrid
        '
        Me.HistoryGrid.DataSource = Me.HistoryDataSource
        Appearance20.BackColor = System.Drawing.Color.White
        Appearance20.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.HistoryGrid.DisplayLayout.Appearance = Appearance20
        UltraGridColumn6.Header.VisiblePosition = 0
        UltraGridColumn7.Header.VisiblePosition = 1
        UltraGridColumn8.Header.VisiblePosition = 2
        UltraGridColumn9.Header.VisiblePosition = 3
        UltraGridColumn10.Header.VisiblePosition = 4
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10})
        Appearance21.BackColor2 = System.Drawing.Color.White
        UltraGridBand2.Header.Appearance = Appearance21
        Me.HistoryGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.HistoryGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.HistoryGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance22.BackColor = System.Drawing.Color.White
        Appearance22.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance22.BorderColor = System.Drawing.SystemColors.Window
        Appearance22.ForeColor = System.Drawing.Color.Navy
        Me.HistoryGrid.DisplayLayout.GroupByBox.Appearance = Appearance22
        Appearance23.BackColor2 = System.Drawing.Color.FromArgb(255, 192, 128)
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance23.ForeColor = System.Drawing.SystemColors.GrayText
        Me.HistoryGrid.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance23
        Me.HistoryGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Dashed
        Appearance24.BackColor = System.Drawing.Color.White
        Appearance24.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance24.ForeColor = System.Drawing.Color.Navy
        Me.HistoryGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance24
        Me.HistoryGrid.DisplayLayout.InterBandSpacing = 10
        Me.HistoryGrid.DisplayLayout.MaxColScrollRegions = 1
        Me.HistoryGrid.DisplayLayout.MaxRowScrollRegions = 1
        Appearance25.BackColor = System.Drawing.SystemColors.Window
        Appearance25.ForeColor = System.Drawing.Color.Navy
        Me.HistoryGrid.DisplayLayout.Override.ActiveCellAppearance = Appearance25
        Appearance26.BackColor = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance26.BackColor2 = System.Drawing.Color.White
        Appearance26.BorderColor = System.Drawing.Color.Orange
        Appearance26.ForeColor = System.Drawing.Color.Navy
        Me.HistoryGrid.DisplayLayout.Override.ActiveRowAppearance = Appearance26
        Me.HistoryGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.HistoryGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance27.BackColor = System.Drawing.Color.Transparent
        Me.HistoryGrid.DisplayLayout.Override.CardAreaAppearance = Appearance27
        Appearance28.BackColor = System.Drawing.Color.White
        Appearance28.BackColor2 = System.Drawing.Color.White
        Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance28.BorderColor = System.Drawing.Color.White
        Me.HistoryGrid.DisplayLayout.Override.CellAppearance = Appearance28
        Appearance29.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance29.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalWithGlassRight50
        Appearance29.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HistoryGrid.DisplayLayout.Override.CellButtonAppearance = Appearance29
        Me.HistoryGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.HistoryGrid.DisplayLayout.Override.CellPadding = 2
        Me.HistoryGrid.DisplayLayout.Override.CellSpacing = 2
        Appearance30.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Me.HistoryGrid.DisplayLayout.Override.FixedCellAppearance = Appearance30
        Appearance31.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance31.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop50
        Me.HistoryGrid.DisplayLayout.Override.FixedRowCellAppearance = Appearance31
        Appearance32.BackColor = System.Drawing.Color.White
        Appearance32.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance32.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance32.BorderColor = System.Drawing.Color.White
        Me.HistoryGrid.DisplayLayout.Override.GroupByRowAppearance = Appearance32
        Appearance33.BackColor = System.Drawing.Color.White
        Appearance33.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance33.ForeColor = System.Drawing.Color.Navy
        Appearance33.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.HistoryGrid.DisplayLayout.Override.HeaderAppearance = Appearance33
        Me.HistoryGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.HistoryGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance34.BorderColor = System.Drawing.Color.White
        Me.HistoryGrid.DisplayLayout.Override.RowAppearance = Appearance34
        Appearance35.ForeColor = System.Drawing.Color.Navy
        Me.HistoryGrid.DisplayLayout.Override.RowSelectorAppearance = Appearance35
        Me.HistoryGrid.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.ColumnChooserButton
        Me.HistoryGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Me.HistoryGrid.DisplayLayout.Override.RowSpacingAfter = 1
        Me.HistoryGrid.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance36.BackColor = System.Drawing.Color.White
        Appearance36.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance36.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance36.ForeColor = System.Drawing.Color.Navy
        Me.HistoryGrid.DisplayLayout.Override.SelectedRowAppearance = Appearance36
        Me.HistoryGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.HistoryGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.HistoryGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Appearance37.BackColor = System.Drawing.Color.White
        Me.HistoryGrid.DisplayLayout.Override.TemplateAddRowAppearance = Appearance37
        Me.HistoryGrid.DisplayLayout.RowConnectorColor = System.Drawing.Color.Gray
        Me.HistoryGrid.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Dashed
        Appearance38.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance38.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop50
        ScrollBarLook2.Appearance = Appearance38
        Me.HistoryGrid.DisplayLayout.ScrollBarLook = ScrollBarLook2
        Me.HistoryGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.HistoryGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.HistoryGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.HistoryGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HistoryGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistoryGrid.Location = New System.Drawing.Point(0, 0)
        Me.HistoryGrid.Name = "ugHistory"
        Me.HistoryGrid.Size = New System.Drawing.Size(841, 373)
        Me.HistoryGrid.TabIndex = 1
        Me.HistoryGrid.Text = "UltraGrid1"
        Me.HistoryGrid.UseAppStyling = False
        Me.HistoryGrid.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'HistoryTabPage
        '
        Me.HistoryTabPage.Controls.Add(Me.PresentTagsButton)
        Me.HistoryTabPage.Controls.Add(Me.TagsGrid)
        Me.HistoryTabPage.Location = New System.Drawing.Point(-10000, -10000)
        Me.HistoryTabPage.Name = "UltraTabPageControl3"
        Me.HistoryTabPage.Size = New System.Drawing.Size(841, 373)
        '
        'PresentTagsButton
        '
        Me.PresentTagsButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PresentTagsButton.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.PresentTagsButton.Location = New System.Drawing.Point(687, 8)
        Me.PresentTagsButton.Name = "ubPresentTags"
        Me.PresentTagsButton.Size = New System.Drawing.Size(152, 24)
        Me.PresentTagsButton.TabIndex = 2
        Me.PresentTagsButton.Text = "Present Tagged Shabads"
        Me.PresentTagsButton.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'TagsGrid
        '
        Me.TagsGrid.DataSource = Me.HistoryDataSource
        Appearance39.BackColor = System.Drawing.Color.White
        Appearance39.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance39.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.TagsGrid.DisplayLayout.Appearance = Appearance39
        UltraGridColumn11.Header.VisiblePosition = 0
        UltraGridColumn12.Header.VisiblePosition = 1
        UltraGridColumn13.Header.VisiblePosition = 2
        UltraGridColumn14.Header.VisiblePosition = 3
        UltraGridColumn15.Header.VisiblePosition = 4
        UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15})
        Appearance40.BackColor2 = System.Drawing.Color.White
        UltraGridBand3.Header.Appearance = Appearance40
        Me.TagsGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        Me.TagsGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.TagsGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance41.BackColor = System.Drawing.Color.White
        Appearance41.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance41.BorderColor = System.Drawing.SystemColors.Window
        Appearance41.ForeColor = System.Drawing.Color.Navy
        Me.TagsGrid.DisplayLayout.GroupByBox.Appearance = Appearance41
        Appearance42.BackColor2 = System.Drawing.Color.FromArgb(255, 192, 128)
        Appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance42.ForeColor = System.Drawing.SystemColors.GrayText
        Me.TagsGrid.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance42
        Me.TagsGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Dashed
        Appearance43.BackColor = System.Drawing.Color.White
        Appearance43.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance43.ForeColor = System.Drawing.Color.Navy
        Me.TagsGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance43
        Me.TagsGrid.DisplayLayout.InterBandSpacing = 10
        Me.TagsGrid.DisplayLayout.MaxColScrollRegions = 1
        Me.TagsGrid.DisplayLayout.MaxRowScrollRegions = 1
        Appearance44.BackColor = System.Drawing.SystemColors.Window
        Appearance44.ForeColor = System.Drawing.Color.Navy
        Me.TagsGrid.DisplayLayout.Override.ActiveCellAppearance = Appearance44
        Appearance45.BackColor = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance45.BackColor2 = System.Drawing.Color.White
        Appearance45.BorderColor = System.Drawing.Color.Orange
        Appearance45.ForeColor = System.Drawing.Color.Navy
        Me.TagsGrid.DisplayLayout.Override.ActiveRowAppearance = Appearance45
        Me.TagsGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.TagsGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance46.BackColor = System.Drawing.Color.Transparent
        Me.TagsGrid.DisplayLayout.Override.CardAreaAppearance = Appearance46
        Appearance47.BackColor = System.Drawing.Color.White
        Appearance47.BackColor2 = System.Drawing.Color.White
        Appearance47.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance47.BorderColor = System.Drawing.Color.White
        Me.TagsGrid.DisplayLayout.Override.CellAppearance = Appearance47
        Appearance48.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance48.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalWithGlassRight50
        Appearance48.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TagsGrid.DisplayLayout.Override.CellButtonAppearance = Appearance48
        Me.TagsGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.TagsGrid.DisplayLayout.Override.CellPadding = 2
        Me.TagsGrid.DisplayLayout.Override.CellSpacing = 2
        Appearance49.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Me.TagsGrid.DisplayLayout.Override.FixedCellAppearance = Appearance49
        Appearance50.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance50.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop50
        Me.TagsGrid.DisplayLayout.Override.FixedRowCellAppearance = Appearance50
        Appearance51.BackColor = System.Drawing.Color.White
        Appearance51.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance51.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance51.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance51.BorderColor = System.Drawing.Color.White
        Me.TagsGrid.DisplayLayout.Override.GroupByRowAppearance = Appearance51
        Appearance52.BackColor = System.Drawing.Color.White
        Appearance52.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance52.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance52.ForeColor = System.Drawing.Color.Navy
        Appearance52.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.TagsGrid.DisplayLayout.Override.HeaderAppearance = Appearance52
        Me.TagsGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.TagsGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance53.BorderColor = System.Drawing.Color.White
        Me.TagsGrid.DisplayLayout.Override.RowAppearance = Appearance53
        Appearance54.ForeColor = System.Drawing.Color.Navy
        Me.TagsGrid.DisplayLayout.Override.RowSelectorAppearance = Appearance54
        Me.TagsGrid.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.ColumnChooserButton
        Me.TagsGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Me.TagsGrid.DisplayLayout.Override.RowSpacingAfter = 1
        Me.TagsGrid.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance55.BackColor = System.Drawing.Color.White
        Appearance55.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance55.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance55.ForeColor = System.Drawing.Color.Navy
        Me.TagsGrid.DisplayLayout.Override.SelectedRowAppearance = Appearance55
        Me.TagsGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.TagsGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.TagsGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Appearance56.BackColor = System.Drawing.Color.White
        Me.TagsGrid.DisplayLayout.Override.TemplateAddRowAppearance = Appearance56
        Me.TagsGrid.DisplayLayout.RowConnectorColor = System.Drawing.Color.Gray
        Me.TagsGrid.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Dashed
        Appearance57.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance57.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop50
        ScrollBarLook3.Appearance = Appearance57
        Me.TagsGrid.DisplayLayout.ScrollBarLook = ScrollBarLook3
        Me.TagsGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.TagsGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.TagsGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.TagsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TagsGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TagsGrid.Location = New System.Drawing.Point(0, 0)
        Me.TagsGrid.Name = "ugTags"
        Me.TagsGrid.Size = New System.Drawing.Size(841, 373)
        Me.TagsGrid.TabIndex = 1
        Me.TagsGrid.Text = "UltraGrid1"
        Me.TagsGrid.UseAppStyling = False
        Me.TagsGrid.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ExtraInfoTabPage
        '
        Me.ExtraInfoTabPage.Controls.Add(Me.SplitShabadButton)
        Me.ExtraInfoTabPage.Controls.Add(Me.GurmukhiLettersPanel)
        Me.ExtraInfoTabPage.Controls.Add(Me.RichTextBox)
        Me.ExtraInfoTabPage.Controls.Add(Me.IndexTabsSplitter)
        Me.ExtraInfoTabPage.Controls.Add(Me.ExtraInfoBox)
        Me.ExtraInfoTabPage.Location = New System.Drawing.Point(-10000, -10000)
        Me.ExtraInfoTabPage.Name = "UltraTabPageControl4"
        Me.ExtraInfoTabPage.Size = New System.Drawing.Size(841, 373)
        '
        'SplitShabadButton
        '
        Me.SplitShabadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitShabadButton.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.SplitShabadButton.Location = New System.Drawing.Point(703, 8)
        Me.SplitShabadButton.Name = "ubSplitShabad"
        Me.SplitShabadButton.Size = New System.Drawing.Size(104, 24)
        Me.SplitShabadButton.TabIndex = 7
        Me.SplitShabadButton.Text = "Split Shabad"
        Me.SplitShabadButton.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'GurmukhiLettersPanel
        '
        Me.GurmukhiLettersPanel.Controls.Add(Me.TagsGroupBox)
        Me.GurmukhiLettersPanel.Controls.Add(Me.GroupBox)
        Me.GurmukhiLettersPanel.Location = New System.Drawing.Point(16, 48)
        Me.GurmukhiLettersPanel.Name = "pnlGurmukhiLetters"
        Me.GurmukhiLettersPanel.Size = New System.Drawing.Size(208, 232)
        Me.GurmukhiLettersPanel.TabIndex = 2
        '
        'TagsGroupBox
        '
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelThirtyOne)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelThirtyTwo)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelThirtyThree)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelThirtyFour)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelThirtyFive)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelTwentySix)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelTwentySeven)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelTwentyEight)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelTwentyNine)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelThirty)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelTwentyOne)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelTwentyTwo)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelTwentyThree)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelTwentyFour)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelTwentyFive)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelSixteen)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelSeventeen)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelEighteen)
        Me.TagsGroupBox.Controls.Add(Me.DetailLabelNineteen)
        Me.TagsGroupBox.Controls.Add(Me.TwentiethLabel)
        Me.TagsGroupBox.Controls.Add(Me.EleventhLabel)
        Me.TagsGroupBox.Controls.Add(Me.TwelfthLabel)
        Me.TagsGroupBox.Controls.Add(Me.ThirteenthLabel)
        Me.TagsGroupBox.Controls.Add(Me.FourteenthLabel)
        Me.TagsGroupBox.Controls.Add(Me.FifteenthLabel)
        Me.TagsGroupBox.Controls.Add(Me.SixthLabel)
        Me.TagsGroupBox.Controls.Add(Me.SeventhLabel)
        Me.TagsGroupBox.Controls.Add(Me.EighthLabel)
        Me.TagsGroupBox.Controls.Add(Me.NinthLabel)
        Me.TagsGroupBox.Controls.Add(Me.TenthLabel)
        Me.TagsGroupBox.Controls.Add(Me.FifthLabel)
        Me.TagsGroupBox.Controls.Add(Me.FourthLabel)
        Me.TagsGroupBox.Controls.Add(Me.ThirdLabel)
        Me.TagsGroupBox.Controls.Add(Me.SecondLabel)
        Me.TagsGroupBox.Controls.Add(Me.FirstLabel)
        Me.TagsGroupBox.Location = New System.Drawing.Point(8, 8)
        Me.TagsGroupBox.Name = "GroupBox2"
        Me.TagsGroupBox.Size = New System.Drawing.Size(104, 208)
        Me.TagsGroupBox.TabIndex = 48
        Me.TagsGroupBox.TabStop = False
        Me.TagsGroupBox.Text = "Letters"
        '
        'DetailLabelThirtyOne
        '
        Me.DetailLabelThirtyOne.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.DetailLabelThirtyOne.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelThirtyOne.Location = New System.Drawing.Point(72, 168)
        Me.DetailLabelThirtyOne.Name = "Label31"
        Me.DetailLabelThirtyOne.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelThirtyOne.TabIndex = 69
        Me.DetailLabelThirtyOne.Text = "V"
        '
        'DetailLabelThirtyTwo
        '
        Me.DetailLabelThirtyTwo.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelThirtyTwo.Location = New System.Drawing.Point(56, 168)
        Me.DetailLabelThirtyTwo.Name = "Label32"
        Me.DetailLabelThirtyTwo.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelThirtyTwo.TabIndex = 68
        Me.DetailLabelThirtyTwo.Text = "v"
        '
        'DetailLabelThirtyThree
        '
        Me.DetailLabelThirtyThree.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelThirtyThree.Location = New System.Drawing.Point(40, 168)
        Me.DetailLabelThirtyThree.Name = "Label33"
        Me.DetailLabelThirtyThree.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelThirtyThree.TabIndex = 67
        Me.DetailLabelThirtyThree.Text = "l"
        '
        'DetailLabelThirtyFour
        '
        Me.DetailLabelThirtyFour.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelThirtyFour.Location = New System.Drawing.Point(24, 168)
        Me.DetailLabelThirtyFour.Name = "Label34"
        Me.DetailLabelThirtyFour.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelThirtyFour.TabIndex = 66
        Me.DetailLabelThirtyFour.Text = "r"
        '
        'DetailLabelThirtyFive
        '
        Me.DetailLabelThirtyFive.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelThirtyFive.Location = New System.Drawing.Point(8, 168)
        Me.DetailLabelThirtyFive.Name = "Label35"
        Me.DetailLabelThirtyFive.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelThirtyFive.TabIndex = 65
        Me.DetailLabelThirtyFive.Text = "X"
        '
        'DetailLabelTwentySix
        '
        Me.DetailLabelTwentySix.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.DetailLabelTwentySix.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelTwentySix.Location = New System.Drawing.Point(72, 144)
        Me.DetailLabelTwentySix.Name = "Label26"
        Me.DetailLabelTwentySix.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelTwentySix.TabIndex = 64
        Me.DetailLabelTwentySix.Text = "m"
        '
        'DetailLabelTwentySeven
        '
        Me.DetailLabelTwentySeven.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelTwentySeven.Location = New System.Drawing.Point(56, 144)
        Me.DetailLabelTwentySeven.Name = "Label27"
        Me.DetailLabelTwentySeven.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelTwentySeven.TabIndex = 63
        Me.DetailLabelTwentySeven.Text = "B"
        '
        'DetailLabelTwentyEight
        '
        Me.DetailLabelTwentyEight.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelTwentyEight.Location = New System.Drawing.Point(40, 144)
        Me.DetailLabelTwentyEight.Name = "Label28"
        Me.DetailLabelTwentyEight.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelTwentyEight.TabIndex = 62
        Me.DetailLabelTwentyEight.Text = "b"
        '
        'DetailLabelTwentyNine
        '
        Me.DetailLabelTwentyNine.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelTwentyNine.Location = New System.Drawing.Point(24, 144)
        Me.DetailLabelTwentyNine.Name = "Label29"
        Me.DetailLabelTwentyNine.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelTwentyNine.TabIndex = 61
        Me.DetailLabelTwentyNine.Text = "P"
        '
        'DetailLabelThirty
        '
        Me.DetailLabelThirty.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelThirty.Location = New System.Drawing.Point(8, 144)
        Me.DetailLabelThirty.Name = "Label30"
        Me.DetailLabelThirty.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelThirty.TabIndex = 60
        Me.DetailLabelThirty.Text = "p"
        '
        'DetailLabelTwentyOne
        '
        Me.DetailLabelTwentyOne.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.DetailLabelTwentyOne.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelTwentyOne.Location = New System.Drawing.Point(72, 120)
        Me.DetailLabelTwentyOne.Name = "Label21"
        Me.DetailLabelTwentyOne.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelTwentyOne.TabIndex = 59
        Me.DetailLabelTwentyOne.Text = "n"
        '
        'DetailLabelTwentyTwo
        '
        Me.DetailLabelTwentyTwo.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelTwentyTwo.Location = New System.Drawing.Point(56, 120)
        Me.DetailLabelTwentyTwo.Name = "Label22"
        Me.DetailLabelTwentyTwo.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelTwentyTwo.TabIndex = 58
        Me.DetailLabelTwentyTwo.Text = "D"
        '
        'DetailLabelTwentyThree
        '
        Me.DetailLabelTwentyThree.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelTwentyThree.Location = New System.Drawing.Point(40, 120)
        Me.DetailLabelTwentyThree.Name = "Label23"
        Me.DetailLabelTwentyThree.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelTwentyThree.TabIndex = 57
        Me.DetailLabelTwentyThree.Text = "d"
        '
        'DetailLabelTwentyFour
        '
        Me.DetailLabelTwentyFour.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelTwentyFour.Location = New System.Drawing.Point(24, 120)
        Me.DetailLabelTwentyFour.Name = "Label24"
        Me.DetailLabelTwentyFour.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelTwentyFour.TabIndex = 56
        Me.DetailLabelTwentyFour.Text = "Q"
        '
        'DetailLabelTwentyFive
        '
        Me.DetailLabelTwentyFive.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelTwentyFive.Location = New System.Drawing.Point(8, 120)
        Me.DetailLabelTwentyFive.Name = "Label25"
        Me.DetailLabelTwentyFive.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelTwentyFive.TabIndex = 55
        Me.DetailLabelTwentyFive.Text = "q"
        '
        'DetailLabelSixteen
        '
        Me.DetailLabelSixteen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.DetailLabelSixteen.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelSixteen.Location = New System.Drawing.Point(72, 96)
        Me.DetailLabelSixteen.Name = "Label16"
        Me.DetailLabelSixteen.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelSixteen.TabIndex = 54
        Me.DetailLabelSixteen.Text = "x"
        '
        'DetailLabelSeventeen
        '
        Me.DetailLabelSeventeen.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelSeventeen.Location = New System.Drawing.Point(56, 96)
        Me.DetailLabelSeventeen.Name = "Label17"
        Me.DetailLabelSeventeen.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelSeventeen.TabIndex = 53
        Me.DetailLabelSeventeen.Text = "F"
        '
        'DetailLabelEighteen
        '
        Me.DetailLabelEighteen.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelEighteen.Location = New System.Drawing.Point(40, 96)
        Me.DetailLabelEighteen.Name = "Label18"
        Me.DetailLabelEighteen.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelEighteen.TabIndex = 52
        Me.DetailLabelEighteen.Text = "f"
        '
        'DetailLabelNineteen
        '
        Me.DetailLabelNineteen.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelNineteen.Location = New System.Drawing.Point(24, 96)
        Me.DetailLabelNineteen.Name = "Label19"
        Me.DetailLabelNineteen.Size = New System.Drawing.Size(16, 16)
        Me.DetailLabelNineteen.TabIndex = 51
        Me.DetailLabelNineteen.Text = "T"
        '
        'TwentiethLabel
        '
        Me.TwentiethLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwentiethLabel.Location = New System.Drawing.Point(8, 96)
        Me.TwentiethLabel.Name = "Label20"
        Me.TwentiethLabel.Size = New System.Drawing.Size(16, 16)
        Me.TwentiethLabel.TabIndex = 50
        Me.TwentiethLabel.Text = "t"
        '
        'EleventhLabel
        '
        Me.EleventhLabel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.EleventhLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EleventhLabel.Location = New System.Drawing.Point(72, 72)
        Me.EleventhLabel.Name = "Label11"
        Me.EleventhLabel.Size = New System.Drawing.Size(16, 16)
        Me.EleventhLabel.TabIndex = 49
        Me.EleventhLabel.Text = "\"
        '
        'TwelfthLabel
        '
        Me.TwelfthLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwelfthLabel.Location = New System.Drawing.Point(56, 72)
        Me.TwelfthLabel.Name = "Label12"
        Me.TwelfthLabel.Size = New System.Drawing.Size(16, 16)
        Me.TwelfthLabel.TabIndex = 48
        Me.TwelfthLabel.Text = "J"
        '
        'ThirteenthLabel
        '
        Me.ThirteenthLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirteenthLabel.Location = New System.Drawing.Point(40, 72)
        Me.ThirteenthLabel.Name = "Label13"
        Me.ThirteenthLabel.Size = New System.Drawing.Size(16, 16)
        Me.ThirteenthLabel.TabIndex = 47
        Me.ThirteenthLabel.Text = "j"
        '
        'FourteenthLabel
        '
        Me.FourteenthLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourteenthLabel.Location = New System.Drawing.Point(24, 72)
        Me.FourteenthLabel.Name = "Label14"
        Me.FourteenthLabel.Size = New System.Drawing.Size(16, 16)
        Me.FourteenthLabel.TabIndex = 46
        Me.FourteenthLabel.Text = "C"
        '
        'FifteenthLabel
        '
        Me.FifteenthLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifteenthLabel.Location = New System.Drawing.Point(8, 72)
        Me.FifteenthLabel.Name = "Label15"
        Me.FifteenthLabel.Size = New System.Drawing.Size(16, 16)
        Me.FifteenthLabel.TabIndex = 45
        Me.FifteenthLabel.Text = "c"
        '
        'SixthLabel
        '
        Me.SixthLabel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.SixthLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixthLabel.Location = New System.Drawing.Point(72, 48)
        Me.SixthLabel.Name = "Label6"
        Me.SixthLabel.Size = New System.Drawing.Size(16, 16)
        Me.SixthLabel.TabIndex = 44
        Me.SixthLabel.Text = "|"
        '
        'SeventhLabel
        '
        Me.SeventhLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeventhLabel.Location = New System.Drawing.Point(56, 48)
        Me.SeventhLabel.Name = "Label7"
        Me.SeventhLabel.Size = New System.Drawing.Size(16, 16)
        Me.SeventhLabel.TabIndex = 43
        Me.SeventhLabel.Text = "G"
        '
        'EighthLabel
        '
        Me.EighthLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EighthLabel.Location = New System.Drawing.Point(40, 48)
        Me.EighthLabel.Name = "Label8"
        Me.EighthLabel.Size = New System.Drawing.Size(16, 16)
        Me.EighthLabel.TabIndex = 42
        Me.EighthLabel.Text = "g"
        '
        'NinthLabel
        '
        Me.NinthLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NinthLabel.Location = New System.Drawing.Point(24, 48)
        Me.NinthLabel.Name = "Label9"
        Me.NinthLabel.Size = New System.Drawing.Size(16, 16)
        Me.NinthLabel.TabIndex = 41
        Me.NinthLabel.Text = "K"
        '
        'TenthLabel
        '
        Me.TenthLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TenthLabel.Location = New System.Drawing.Point(8, 48)
        Me.TenthLabel.Name = "Label10"
        Me.TenthLabel.Size = New System.Drawing.Size(16, 16)
        Me.TenthLabel.TabIndex = 40
        Me.TenthLabel.Text = "k"
        '
        'FifthLabel
        '
        Me.FifthLabel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.FifthLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifthLabel.Location = New System.Drawing.Point(72, 24)
        Me.FifthLabel.Name = "Label5"
        Me.FifthLabel.Size = New System.Drawing.Size(16, 16)
        Me.FifthLabel.TabIndex = 39
        Me.FifthLabel.Text = "h"
        '
        'FourthLabel
        '
        Me.FourthLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthLabel.Location = New System.Drawing.Point(56, 24)
        Me.FourthLabel.Name = "Label4"
        Me.FourthLabel.Size = New System.Drawing.Size(16, 16)
        Me.FourthLabel.TabIndex = 38
        Me.FourthLabel.Text = "s"
        '
        'ThirdLabel
        '
        Me.ThirdLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdLabel.Location = New System.Drawing.Point(40, 24)
        Me.ThirdLabel.Name = "Label3"
        Me.ThirdLabel.Size = New System.Drawing.Size(16, 16)
        Me.ThirdLabel.TabIndex = 37
        Me.ThirdLabel.Text = "e"
        '
        'SecondLabel
        '
        Me.SecondLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondLabel.Location = New System.Drawing.Point(24, 24)
        Me.SecondLabel.Name = "Label2"
        Me.SecondLabel.Size = New System.Drawing.Size(16, 16)
        Me.SecondLabel.TabIndex = 36
        Me.SecondLabel.Text = "A"
        '
        'FirstLabel
        '
        Me.FirstLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstLabel.Location = New System.Drawing.Point(8, 24)
        Me.FirstLabel.Name = "Label1"
        Me.FirstLabel.Size = New System.Drawing.Size(16, 16)
        Me.FirstLabel.TabIndex = 35
        Me.FirstLabel.Text = "a"
        '
        'GroupBox
        '
        Me.GroupBox.Controls.Add(Me.FortyFirstLabel)
        Me.GroupBox.Controls.Add(Me.FortySecondLabel)
        Me.GroupBox.Controls.Add(Me.FortyThirdLabel)
        Me.GroupBox.Controls.Add(Me.FortyFourthLabel)
        Me.GroupBox.Controls.Add(Me.FortyFifthLabel)
        Me.GroupBox.Controls.Add(Me.ThirtySixthLabel)
        Me.GroupBox.Controls.Add(Me.ThirtySeventhLabel)
        Me.GroupBox.Controls.Add(Me.ThirtyEighthLabel)
        Me.GroupBox.Controls.Add(Me.ThirtyNinthLabel)
        Me.GroupBox.Controls.Add(Me.FortiethLabel)
        Me.GroupBox.Location = New System.Drawing.Point(120, 8)
        Me.GroupBox.Name = "GroupBox1"
        Me.GroupBox.Size = New System.Drawing.Size(80, 184)
        Me.GroupBox.TabIndex = 47
        Me.GroupBox.TabStop = False
        Me.GroupBox.Text = "Vowels"
        '
        'FortyFirstLabel
        '
        Me.FortyFirstLabel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.FortyFirstLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FortyFirstLabel.Location = New System.Drawing.Point(44, 104)
        Me.FortyFirstLabel.Name = "Label41"
        Me.FortyFirstLabel.Size = New System.Drawing.Size(12, 24)
        Me.FortyFirstLabel.TabIndex = 54
        Me.FortyFirstLabel.Text = "W"
        Me.FortyFirstLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FortySecondLabel
        '
        Me.FortySecondLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FortySecondLabel.Location = New System.Drawing.Point(44, 128)
        Me.FortySecondLabel.Name = "Label42"
        Me.FortySecondLabel.Size = New System.Drawing.Size(24, 24)
        Me.FortySecondLabel.TabIndex = 53
        Me.FortySecondLabel.Text = "U"
        Me.FortySecondLabel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'FortyThirdLabel
        '
        Me.FortyThirdLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FortyThirdLabel.Location = New System.Drawing.Point(16, 128)
        Me.FortyThirdLabel.Name = "Label43"
        Me.FortyThirdLabel.Size = New System.Drawing.Size(24, 24)
        Me.FortyThirdLabel.TabIndex = 52
        Me.FortyThirdLabel.Text = "u"
        Me.FortyThirdLabel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'FortyFourthLabel
        '
        Me.FortyFourthLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FortyFourthLabel.Location = New System.Drawing.Point(44, 88)
        Me.FortyFourthLabel.Name = "Label44"
        Me.FortyFourthLabel.Size = New System.Drawing.Size(24, 16)
        Me.FortyFourthLabel.TabIndex = 51
        Me.FortyFourthLabel.Text = "O"
        Me.FortyFourthLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FortyFifthLabel
        '
        Me.FortyFifthLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FortyFifthLabel.Location = New System.Drawing.Point(16, 88)
        Me.FortyFifthLabel.Name = "Label45"
        Me.FortyFifthLabel.Size = New System.Drawing.Size(24, 16)
        Me.FortyFifthLabel.TabIndex = 50
        Me.FortyFifthLabel.Text = "o"
        Me.FortyFifthLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ThirtySixthLabel
        '
        Me.ThirtySixthLabel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ThirtySixthLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirtySixthLabel.Location = New System.Drawing.Point(16, 104)
        Me.ThirtySixthLabel.Name = "Label36"
        Me.ThirtySixthLabel.Size = New System.Drawing.Size(12, 16)
        Me.ThirtySixthLabel.TabIndex = 49
        Me.ThirtySixthLabel.Text = "w"
        Me.ThirtySixthLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ThirtySeventhLabel
        '
        Me.ThirtySeventhLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirtySeventhLabel.Location = New System.Drawing.Point(44, 64)
        Me.ThirtySeventhLabel.Name = "Label37"
        Me.ThirtySeventhLabel.Size = New System.Drawing.Size(24, 29)
        Me.ThirtySeventhLabel.TabIndex = 48
        Me.ThirtySeventhLabel.Text = "Y"
        Me.ThirtySeventhLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ThirtyEighthLabel
        '
        Me.ThirtyEighthLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirtyEighthLabel.Location = New System.Drawing.Point(16, 64)
        Me.ThirtyEighthLabel.Name = "Label38"
        Me.ThirtyEighthLabel.Size = New System.Drawing.Size(24, 29)
        Me.ThirtyEighthLabel.TabIndex = 47
        Me.ThirtyEighthLabel.Text = "y"
        Me.ThirtyEighthLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ThirtyNinthLabel
        '
        Me.ThirtyNinthLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirtyNinthLabel.Location = New System.Drawing.Point(44, 24)
        Me.ThirtyNinthLabel.Name = "Label39"
        Me.ThirtyNinthLabel.Size = New System.Drawing.Size(13, 29)
        Me.ThirtyNinthLabel.TabIndex = 46
        Me.ThirtyNinthLabel.Text = "I"
        '
        'FortiethLabel
        '
        Me.FortiethLabel.Font = New System.Drawing.Font("GurbaniAkharHeavy", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FortiethLabel.Location = New System.Drawing.Point(16, 24)
        Me.FortiethLabel.Name = "Label40"
        Me.FortiethLabel.Size = New System.Drawing.Size(16, 29)
        Me.FortiethLabel.TabIndex = 45
        Me.FortiethLabel.Text = "i"
        '
        'RichTextBox
        '
        Me.RichTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox.Location = New System.Drawing.Point(3, 0)
        Me.RichTextBox.Name = "RichTextBoxEx1"
        Me.RichTextBox.Size = New System.Drawing.Size(838, 373)
        Me.RichTextBox.TabIndex = 6
        Me.RichTextBox.Text = ""
        '
        'IndexTabsSplitter
        '
        Me.IndexTabsSplitter.Location = New System.Drawing.Point(0, 0)
        Me.IndexTabsSplitter.Name = "splIndexTabs"
        Me.IndexTabsSplitter.Size = New System.Drawing.Size(3, 373)
        Me.StatusBar.SetStatusBarText(Me.IndexTabsSplitter, "Resize the Index navigator by dragging here")
        Me.IndexTabsSplitter.TabIndex = 5
        Me.IndexTabsSplitter.TabStop = False
        '
        'ExtraInfoBox
        '
        Me.ExtraInfoBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExtraInfoBox.Location = New System.Drawing.Point(0, 0)
        Me.ExtraInfoBox.Name = "rtbExtraInfo"
        Me.ExtraInfoBox.Size = New System.Drawing.Size(841, 373)
        Me.ExtraInfoBox.TabIndex = 4
        Me.ExtraInfoBox.Text = "Extra Info"
        Me.ExtraInfoBox.Visible = False
        '
        'ExplorerBarContainerOne
        '
        Me.ExplorerBarContainerOne.Controls.Add(Me.GuruGranthSahibTree)
        Me.ExplorerBarContainerOne.Location = New System.Drawing.Point(6, 30)
        Me.ExplorerBarContainerOne.Name = "UltraExplorerBarContainerControl1"
        Me.ExplorerBarContainerOne.Size = New System.Drawing.Size(204, 240)
        Me.ExplorerBarContainerOne.TabIndex = 0
        '
        'GuruGranthSahibTree
        '
        Me.GuruGranthSahibTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GuruGranthSahibTree.Location = New System.Drawing.Point(0, 0)
        Me.GuruGranthSahibTree.Name = "utGuruGranthSahib"
        ScrollBarLook4.ViewStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarViewStyle.Office2007
        Me.GuruGranthSahibTree.ScrollBarLook = ScrollBarLook4
        Me.GuruGranthSahibTree.Size = New System.Drawing.Size(204, 240)
        Me.GuruGranthSahibTree.TabIndex = 5
        '
        'ExplorerBarContainerTwo
        '
        Me.ExplorerBarContainerTwo.Controls.Add(Me.AmritKeertanTree)
        Me.ExplorerBarContainerTwo.Location = New System.Drawing.Point(-10000, -10000)
        Me.ExplorerBarContainerTwo.Name = "UltraExplorerBarContainerControl2"
        Me.ExplorerBarContainerTwo.Size = New System.Drawing.Size(209, 245)
        Me.ExplorerBarContainerTwo.TabIndex = 1
        Me.ExplorerBarContainerTwo.Visible = False
        '
        'AmritKeertanTree
        '
        Me.AmritKeertanTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AmritKeertanTree.Location = New System.Drawing.Point(0, 0)
        Me.AmritKeertanTree.Name = "utAmritKeertan"
        ScrollBarLook5.ViewStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarViewStyle.Office2007
        Me.AmritKeertanTree.ScrollBarLook = ScrollBarLook5
        Me.AmritKeertanTree.Size = New System.Drawing.Size(209, 245)
        Me.AmritKeertanTree.TabIndex = 2
        '
        'ExplorerBarContainerThree
        '
        Me.ExplorerBarContainerThree.Controls.Add(Me.DasamGranthTree)
        Me.ExplorerBarContainerThree.Location = New System.Drawing.Point(-10000, -10000)
        Me.ExplorerBarContainerThree.Name = "UltraExplorerBarContainerControl3"
        Me.ExplorerBarContainerThree.Size = New System.Drawing.Size(235, 328)
        Me.ExplorerBarContainerThree.TabIndex = 2
        Me.ExplorerBarContainerThree.Visible = False
        '
        'DasamGranthTree
        '
        Me.DasamGranthTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DasamGranthTree.Location = New System.Drawing.Point(0, 0)
        Me.DasamGranthTree.Name = "utDasamGranth"
        ScrollBarLook6.ViewStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarViewStyle.Office2007
        Me.DasamGranthTree.ScrollBarLook = ScrollBarLook6
        Me.DasamGranthTree.Size = New System.Drawing.Size(235, 328)
        Me.DasamGranthTree.TabIndex = 4
        '
        'ExplorerBarContainerFour
        '
        Me.ExplorerBarContainerFour.Controls.Add(Me.BhaiGurdaasTree)
        Me.ExplorerBarContainerFour.Location = New System.Drawing.Point(-10000, -10000)
        Me.ExplorerBarContainerFour.Name = "UltraExplorerBarContainerControl4"
        Me.ExplorerBarContainerFour.Size = New System.Drawing.Size(235, 328)
        Me.ExplorerBarContainerFour.TabIndex = 3
        Me.ExplorerBarContainerFour.Visible = False
        '
        'BhaiGurdaasTree
        '
        Me.BhaiGurdaasTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BhaiGurdaasTree.Location = New System.Drawing.Point(0, 0)
        Me.BhaiGurdaasTree.Name = "utBhaiGurdaas"
        ScrollBarLook7.ViewStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarViewStyle.Office2007
        Me.BhaiGurdaasTree.ScrollBarLook = ScrollBarLook7
        Me.BhaiGurdaasTree.Size = New System.Drawing.Size(235, 328)
        Me.BhaiGurdaasTree.TabIndex = 6
        '
        'ExplorerBarContainerSix
        '
        Me.ExplorerBarContainerSix.Controls.Add(Me.HukamnamasTree)
        Me.ExplorerBarContainerSix.Location = New System.Drawing.Point(-10000, -10000)
        Me.ExplorerBarContainerSix.Name = "UltraExplorerBarContainerControl6"
        Me.ExplorerBarContainerSix.Size = New System.Drawing.Size(235, 328)
        Me.ExplorerBarContainerSix.TabIndex = 5
        Me.ExplorerBarContainerSix.Visible = False
        '
        'HukamnamasTree
        '
        Me.HukamnamasTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HukamnamasTree.Location = New System.Drawing.Point(0, 0)
        Me.HukamnamasTree.Name = "utHukamnamas"
        ScrollBarLook8.ViewStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarViewStyle.Office2007
        Me.HukamnamasTree.ScrollBarLook = ScrollBarLook8
        Me.HukamnamasTree.Size = New System.Drawing.Size(235, 328)
        Me.HukamnamasTree.TabIndex = 6
        '
        'ExplorerBarContainerFive
        '
        Me.ExplorerBarContainerFive.Controls.Add(Me.CompiledBanisTree)
        Me.ExplorerBarContainerFive.Location = New System.Drawing.Point(-10000, -10000)
        Me.ExplorerBarContainerFive.Name = "UltraExplorerBarContainerControl5"
        Me.ExplorerBarContainerFive.Size = New System.Drawing.Size(235, 328)
        Me.ExplorerBarContainerFive.TabIndex = 4
        Me.ExplorerBarContainerFive.Visible = False
        '
        'CompiledBanisTree
        '
        Me.CompiledBanisTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CompiledBanisTree.Location = New System.Drawing.Point(0, 0)
        Me.CompiledBanisTree.Name = "utCompiledBanis"
        ScrollBarLook9.ViewStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarViewStyle.Office2007
        Me.CompiledBanisTree.ScrollBarLook = ScrollBarLook9
        Me.CompiledBanisTree.Size = New System.Drawing.Size(235, 328)
        Me.CompiledBanisTree.TabIndex = 7
        '
        'SearchingPictureBox
        '
        Me.SearchingPictureBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SearchingPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SearchingPictureBox.Image = CType(resources.GetObject("picSearching.Image"), System.Drawing.Image)
        Me.SearchingPictureBox.Location = New System.Drawing.Point(8, 8)
        Me.SearchingPictureBox.Name = "picSearching"
        Me.SearchingPictureBox.Size = New System.Drawing.Size(488, 312)
        Me.SearchingPictureBox.TabIndex = 5
        Me.SearchingPictureBox.TabStop = False
        '
        'TagDataSource
        '
        Me.TagDataSource.Band.Columns.AddRange(New Object() {UltraDataColumn6, UltraDataColumn7, UltraDataColumn8, UltraDataColumn9})
        '
        'FillPanel
        '
        Me.FillPanel.Controls.Add(Me.TabControl)
        Me.FillPanel.Controls.Add(Me.TabSplitter)
        Me.FillPanel.Controls.Add(Me.ExplorerBar)
        Me.FillPanel.Controls.Add(Me.StatusBar)
        Me.FillPanel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FillPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FillPanel.Location = New System.Drawing.Point(4, 156)
        Me.FillPanel.Name = "frmMain_Fill_Panel"
        Me.FillPanel.Size = New System.Drawing.Size(1064, 420)
        Me.FillPanel.TabIndex = 0
        '
        'TabControl
        '
        Appearance58.BackColor = System.Drawing.Color.White
        Appearance58.BackColor2 = System.Drawing.Color.FromArgb(215, 228, 245)
        Appearance58.BorderColor = System.Drawing.Color.LightSteelBlue
        Appearance58.ForeColor = System.Drawing.Color.DarkBlue
        Me.TabControl.Appearance = Appearance58
        Me.TabControl.Controls.Add(Me.SharedControlsPage)
        Me.TabControl.Controls.Add(Me.ResultsTabPage)
        Me.TabControl.Controls.Add(Me.TagsTabPage)
        Me.TabControl.Controls.Add(Me.HistoryTabPage)
        Me.TabControl.Controls.Add(Me.ExtraInfoTabPage)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.Location = New System.Drawing.Point(219, 0)
        Me.TabControl.Name = "utTabs"
        Me.TabControl.SharedControlsPage = Me.SharedControlsPage
        Me.TabControl.Size = New System.Drawing.Size(845, 396)
        Me.TabControl.TabIndex = 4
        Appearance59.BackColor2 = System.Drawing.Color.White
        UltraTab1.ActiveAppearance = Appearance59
        UltraTab1.Key = "Search Results"
        UltraTab1.TabPage = Me.ResultsTabPage
        UltraTab1.Text = "Search Results"
        UltraTab1.ToolTipText = "A list of results which match your search criteria"
        UltraTab2.Key = "History"
        UltraTab2.TabPage = Me.TagsTabPage
        UltraTab2.Text = "History"
        UltraTab2.ToolTipText = "A list of all the recent Shabads that you have viewed"
        UltraTab3.Key = "Tags"
        UltraTab3.TabPage = Me.HistoryTabPage
        UltraTab3.Text = "Tags"
        UltraTab3.ToolTipText = "A list of all the Shabads that you have tagged by clicking the checkbox in the search results"
        UltraTab4.Key = "Shabad View"
        UltraTab4.TabPage = Me.ExtraInfoTabPage
        UltraTab4.Text = "Shabad View"
        UltraTab4.ToolTipText = "The simple Shabad View which is shown when you click on one of the results (use the Quick Navigation toolbar at the top to change views to Powerpoint or Akhand Paat)"
        Me.TabControl.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4})
        Me.TabControl.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2003
        '
        'SharedControlsPage
        '
        Me.SharedControlsPage.Location = New System.Drawing.Point(-10000, -10000)
        Me.SharedControlsPage.Name = "UltraTabSharedControlsPage1"
        Me.SharedControlsPage.Size = New System.Drawing.Size(841, 373)
        '
        'TabSplitter
        '
        Me.TabSplitter.Location = New System.Drawing.Point(216, 0)
        Me.TabSplitter.Name = "Splitter1"
        Me.TabSplitter.Size = New System.Drawing.Size(3, 396)
        Me.TabSplitter.TabIndex = 3
        Me.TabSplitter.TabStop = False
        '
        'ExplorerBar
        '
        Me.ExplorerBar.Controls.Add(Me.ExplorerBarContainerOne)
        Me.ExplorerBar.Controls.Add(Me.ExplorerBarContainerTwo)
        Me.ExplorerBar.Controls.Add(Me.ExplorerBarContainerThree)
        Me.ExplorerBar.Controls.Add(Me.ExplorerBarContainerFour)
        Me.ExplorerBar.Controls.Add(Me.ExplorerBarContainerFive)
        Me.ExplorerBar.Controls.Add(Me.ExplorerBarContainerSix)
        Me.ExplorerBar.Dock = System.Windows.Forms.DockStyle.Left
        UltraExplorerBarGroup1.Container = Me.ExplorerBarContainerOne
        Appearance60.Image = resources.GetObject("Appearance60.Image")
        UltraExplorerBarGroup1.ItemSettings.AppearancesSmall.Appearance = Appearance60
        Appearance61.Image = resources.GetObject("Appearance61.Image")
        UltraExplorerBarGroup1.Settings.AppearancesSmall.HeaderAppearance = Appearance61
        UltraExplorerBarGroup1.Settings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        UltraExplorerBarGroup1.Text = "Guru Granth Sahib Index"
        UltraExplorerBarGroup1.ToolTipText = "A clickable index of the Raags in the Sri Guru Granth Sahib"
        UltraExplorerBarGroup2.Container = Me.ExplorerBarContainerTwo
        Appearance62.Image = resources.GetObject("Appearance62.Image")
        UltraExplorerBarGroup2.Settings.AppearancesSmall.HeaderAppearance = Appearance62
        UltraExplorerBarGroup2.Settings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        UltraExplorerBarGroup2.Text = "Amrit Keertan Index"
        UltraExplorerBarGroup2.ToolTipText = "A clickable index of the sections in the Amrit Keertan Pothi"
        UltraExplorerBarGroup3.Container = Me.ExplorerBarContainerThree
        Appearance63.Image = resources.GetObject("Appearance63.Image")
        UltraExplorerBarGroup3.Settings.AppearancesSmall.HeaderAppearance = Appearance63
        UltraExplorerBarGroup3.Settings.ContainerHeight = 151
        UltraExplorerBarGroup3.Settings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        UltraExplorerBarGroup3.Text = "Dasam Granth Index"
        UltraExplorerBarGroup3.ToolTipText = "A clickable index of the sections in the Sri Dasam Granth Sahib"
        UltraExplorerBarGroup4.Container = Me.ExplorerBarContainerFour
        Appearance64.Image = resources.GetObject("Appearance64.Image")
        UltraExplorerBarGroup4.Settings.AppearancesSmall.HeaderAppearance = Appearance64
        UltraExplorerBarGroup4.Settings.ContainerHeight = 274
        UltraExplorerBarGroup4.Settings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        UltraExplorerBarGroup4.Text = "Bhai Gurdas Jee Index"
        UltraExplorerBarGroup4.ToolTipText = "A clickable index of the Vaars by Bhai Gurdas Jee (the Key to understanding Gurbani)"
        UltraExplorerBarGroup5.Container = Me.ExplorerBarContainerSix
        Appearance65.Image = resources.GetObject("Appearance65.Image")
        UltraExplorerBarGroup5.Settings.AppearancesSmall.HeaderAppearance = Appearance65
        UltraExplorerBarGroup5.Settings.ContainerHeight = 287
        UltraExplorerBarGroup5.Settings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        UltraExplorerBarGroup5.Text = "Hukamnama Index"
        UltraExplorerBarGroup5.ToolTipText = "Index of all Shabads that are Hukams (Commanding verses) in Guru Granth Sahib"
        UltraExplorerBarGroup6.Container = Me.ExplorerBarContainerFive
        Appearance66.Image = resources.GetObject("Appearance66.Image")
        UltraExplorerBarGroup6.Settings.AppearancesSmall.HeaderAppearance = Appearance66
        UltraExplorerBarGroup6.Settings.ContainerHeight = 274
        UltraExplorerBarGroup6.Settings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
        UltraExplorerBarGroup6.Text = "Compiled Banis"
        UltraExplorerBarGroup6.ToolTipText = "Various compiled Banis for presentation and research"
        Me.ExplorerBar.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2, UltraExplorerBarGroup3, UltraExplorerBarGroup4, UltraExplorerBarGroup5, UltraExplorerBarGroup6})
        Appearance67.Image = resources.GetObject("Appearance67.Image")
        Me.ExplorerBar.ItemSettings.AppearancesLarge.Appearance = Appearance67
        Me.ExplorerBar.Location = New System.Drawing.Point(0, 0)
        Me.ExplorerBar.Name = "UltraExplorerBar1"
        ScrollBarLook10.ViewStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarViewStyle.Office2007
        Me.ExplorerBar.ScrollBarLook = ScrollBarLook10
        Me.ExplorerBar.Size = New System.Drawing.Size(216, 396)
        Me.ExplorerBar.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.ExplorerBar.TabIndex = 0
        Me.ExplorerBar.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2007
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 396)
        Me.StatusBar.Name = "UltraStatusBar1"
        UltraStatusPanel1.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        UltraStatusPanel1.Text = "www.gurbanisearch.example"
        Me.StatusBar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel1})
        Me.StatusBar.Size = New System.Drawing.Size(1064, 24)
        Me.StatusBar.TabIndex = 2
        Me.StatusBar.Text = "UltraStatusBar1"
        Me.StatusBar.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.Office2007
        '
        'ToolbarsManager
        '
        Appearance68.FontData.SizeInPoints = 10.0!
        Me.ToolbarsManager.Appearance = Appearance68
        Me.ToolbarsManager.DesignerFlags = 0
        Me.ToolbarsManager.DockWithinContainer = Me
        Me.ToolbarsManager.MenuAnimationStyle = Infragistics.Win.UltraWinToolbars.MenuAnimationStyle.None
        OptionSet1.AllowAllUp = False
        OptionSet2.AllowAllUp = False
        Me.ToolbarsManager.OptionSets.Add(OptionSet1)
        Me.ToolbarsManager.OptionSets.Add(OptionSet2)
        Me.ToolbarsManager.OptionSets.Add(OptionSet3)
        Me.ToolbarsManager.Ribbon.ApplicationMenu.FooterToolbar.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1})
        Appearance69.Image = resources.GetObject("Appearance69.Image")
        ButtonTool2.InstanceProps.AppearancesLarge.Appearance = Appearance69
        Appearance70.Image = resources.GetObject("Appearance70.Image")
        ButtonTool3.InstanceProps.AppearancesLarge.Appearance = Appearance70
        Appearance71.Image = resources.GetObject("Appearance71.Image")
        ButtonTool4.InstanceProps.AppearancesLarge.Appearance = Appearance71
        Appearance72.Image = resources.GetObject("Appearance72.Image")
        ButtonTool5.InstanceProps.AppearancesLarge.Appearance = Appearance72
        Appearance73.Image = resources.GetObject("Appearance73.Image")
        PopupMenuTool1.InstanceProps.AppearancesLarge.Appearance = Appearance73
        Me.ToolbarsManager.Ribbon.ApplicationMenu.ToolAreaLeft.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5, PopupMenuTool1})
        Appearance74.Image = resources.GetObject("Appearance74.Image")
        ButtonTool6.InstanceProps.AppearancesSmall.Appearance = Appearance74
        ButtonTool6.InstanceProps.Caption = "Save all tagged Shabads to a file"
        Appearance75.Image = resources.GetObject("Appearance75.Image")
        ButtonTool7.InstanceProps.AppearancesSmall.Appearance = Appearance75
        ButtonTool7.InstanceProps.Caption = "Open a previously saved tag file"
        Appearance76.Image = resources.GetObject("Appearance76.Image")
        ButtonTool8.InstanceProps.AppearancesSmall.Appearance = Appearance76
        ButtonTool8.InstanceProps.Caption = "Present the tagged Shabads in the selected view mode"
        Me.ToolbarsManager.Ribbon.QuickAccessToolbar.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool6, ButtonTool7, ButtonTool8})
        RibbonGroup1.Key = "SearchText"
        TextBoxTool1.InstanceProps.Width = 240
        TextBoxTool2.InstanceProps.Width = 240
        RibbonGroup1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {TextBoxTool1, TextBoxTool2, PopupControlContainerTool1})
        RibbonGroup2.Key = "SearchType"
        ComboBoxTool1.InstanceProps.Width = 180
        ComboBoxTool2.InstanceProps.Width = 180
        RibbonGroup2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ComboBoxTool1, ComboBoxTool2})
        RibbonGroup3.Key = "RaagWriter"
        ComboBoxTool3.InstanceProps.Width = 230
        ComboBoxTool4.InstanceProps.Width = 230
        ComboBoxTool5.InstanceProps.Width = 230
        Appearance77.Image = resources.GetObject("Appearance77.Image")
        ButtonTool9.InstanceProps.AppearancesLarge.Appearance = Appearance77
        ButtonTool9.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup3.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ComboBoxTool3, ComboBoxTool4, ComboBoxTool5, ButtonTool9})
        RibbonTab1.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup1, RibbonGroup2, RibbonGroup3})
        RibbonTab1.Key = "Search"
        RibbonGroup4.Key = "ribbonGroup1"
        Appearance78.Image = resources.GetObject("Appearance78.Image")
        ButtonTool10.InstanceProps.AppearancesLarge.Appearance = Appearance78
        ButtonTool10.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup4.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {TextBoxTool3, ButtonTool10})
        RibbonTab2.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup4})
        RibbonTab2.Key = "Page Search"
        RibbonGroup5.Key = "Presentation"
        RibbonGroup5.PreferredToolSize = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        StateButtonTool1.Checked = True
        Appearance79.Image = resources.GetObject("Appearance79.Image")
        StateButtonTool1.InstanceProps.AppearancesLarge.Appearance = Appearance79
        Appearance80.Image = resources.GetObject("Appearance80.Image")
        StateButtonTool2.InstanceProps.AppearancesLarge.Appearance = Appearance80
        Appearance81.Image = resources.GetObject("Appearance81.Image")
        StateButtonTool3.InstanceProps.AppearancesLarge.Appearance = Appearance81
        Appearance82.Image = resources.GetObject("Appearance82.Image")
        StateButtonTool4.InstanceProps.AppearancesLarge.Appearance = Appearance82
        Appearance83.Image = resources.GetObject("Appearance83.Image")
        StateButtonTool5.InstanceProps.AppearancesLarge.Appearance = Appearance83
        RibbonGroup5.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {StateButtonTool1, StateButtonTool2, StateButtonTool3, StateButtonTool4, StateButtonTool5})
        RibbonTab3.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup5})
        RibbonTab3.Key = "View"
        RibbonGroup6.Key = "ribbonGroup1"
        RibbonGroup6.PreferredToolSize = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        Appearance84.Image = resources.GetObject("Appearance84.Image")
        StateButtonTool6.InstanceProps.AppearancesLarge.Appearance = Appearance84
        StateButtonTool7.Checked = True
        Appearance85.Image = resources.GetObject("Appearance85.Image")
        StateButtonTool7.InstanceProps.AppearancesLarge.Appearance = Appearance85
        Appearance86.Image = resources.GetObject("Appearance86.Image")
        StateButtonTool8.InstanceProps.AppearancesLarge.Appearance = Appearance86
        RibbonGroup6.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {StateButtonTool6, StateButtonTool7, StateButtonTool8})
        RibbonGroup7.Key = "ribbonGroup2"
        StateButtonTool9.Checked = True
        Appearance87.Image = resources.GetObject("Appearance87.Image")
        StateButtonTool9.InstanceProps.AppearancesSmall.Appearance = Appearance87
        Appearance88.Image = resources.GetObject("Appearance88.Image")
        StateButtonTool10.InstanceProps.AppearancesSmall.Appearance = Appearance88
        RibbonGroup7.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {StateButtonTool9, StateButtonTool10})
        RibbonGroup8.Key = "Powerpoint Settings"
        RibbonGroup8.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ComboBoxTool6})
        RibbonTab4.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup6, RibbonGroup7, RibbonGroup8})
        RibbonTab4.Key = "Options"
        RibbonGroup9.Key = "ribbonGroup1"
        Appearance89.Image = resources.GetObject("Appearance89.Image")
        ButtonTool11.InstanceProps.AppearancesLarge.Appearance = Appearance89
        ButtonTool11.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        Appearance90.Image = resources.GetObject("Appearance90.Image")
        ButtonTool12.InstanceProps.AppearancesLarge.Appearance = Appearance90
        ButtonTool12.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        Appearance91.Image = resources.GetObject("Appearance91.Image")
        ButtonTool13.InstanceProps.AppearancesLarge.Appearance = Appearance91
        ButtonTool13.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        Appearance92.Image = resources.GetObject("Appearance92.Image")
        ButtonTool14.InstanceProps.AppearancesLarge.Appearance = Appearance92
        ButtonTool14.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        Appearance93.Image = resources.GetObject("Appearance93.Image")
        ButtonTool15.InstanceProps.AppearancesLarge.Appearance = Appearance93
        ButtonTool15.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup9.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool11, ButtonTool12, ButtonTool13, ButtonTool14, ButtonTool15})
        RibbonGroup10.Key = "ribbonGroup6"
        Appearance94.Image = resources.GetObject("Appearance94.Image")
        ButtonTool16.InstanceProps.AppearancesLarge.Appearance = Appearance94
        ButtonTool16.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup10.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool16})
        RibbonTab5.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup9, RibbonGroup10})
        RibbonTab5.Key = "Help"
        Me.ToolbarsManager.Ribbon.Tabs.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonTab() {RibbonTab1, RibbonTab2, RibbonTab3, RibbonTab4, RibbonTab5})
        Me.ToolbarsManager.Ribbon.Visible = True
        Me.ToolbarsManager.ShowFullMenusDelay = 500
        Appearance95.Image = resources.GetObject("Appearance95.Image")
        Me.ToolbarsManager.ToolbarSettings.HotTrackAppearance = Appearance95
        Appearance96.FontData.Name = "GurbaniAkharHeavy"
        Appearance96.FontData.SizeInPoints = 13.0!
        TextBoxTool4.EditAppearance = Appearance96
        TextBoxTool4.SharedProps.Caption = "Gurmukhi"
        TextBoxTool4.SharedProps.ToolTipText = "Enter Gurmukhi search words or letters here"
        TextBoxTool5.SharedProps.Caption = "    English"
        TextBoxTool5.SharedProps.ToolTipText = "Enter English search words or letters here"
        ComboBoxTool7.SharedProps.ToolTipText = "Select the Gurmukhi search type here"
        ValueListItem1.DataValue = "Match All Words"
        ValueListItem1.DisplayText = "Match All Words"
        ValueListItem2.DataValue = "Match Any Words"
        ValueListItem2.DisplayText = "Match Any Words"
        ValueListItem3.DataValue = "First Letters (Start)"
        ValueListItem3.DisplayText = "First Letters (Start)"
        ValueListItem4.DataValue = "First Letters (Anywhere)"
        ValueListItem4.DisplayText = "First Letters (Anywhere)"
        ValueListItem5.DataValue = "Main Letters (Start)"
        ValueListItem5.DisplayText = "Main Letters (Start)"
        ValueListItem6.DataValue = "Main Letters (Anywhere)"
        ValueListItem6.DisplayText = "Main Letters (Anywhere)"
        ValueListItem7.DataValue = "Begins With"
        ValueListItem7.DisplayText = "Begins With"
        ValueList1.ValueListItems.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4, ValueListItem5, ValueListItem6, ValueListItem7})
        ComboBoxTool7.ValueList = ValueList1
        ComboBoxTool8.SharedProps.ToolTipText = "Select the English search type here"
        ValueListItem8.DataValue = "Match All Words"
        ValueListItem8.DisplayText = "Match All Words"
        ValueListItem9.DataValue = "Match Any Words"
        ValueListItem9.DisplayText = "Match Any Words"
        ValueListItem10.DataValue = "First Letters (Start)"
        ValueListItem10.DisplayText = "First Letters (Start)"
        ValueListItem11.DataValue = "First Letters (Anywhere)"
        ValueListItem11.DisplayText = "First Letters (Anywhere)"
        ValueListItem12.DataValue = "Find Exact Phrase"
        ValueListItem12.DisplayText = "Find Exact Phrase"
        ValueListItem13.DataValue = "Begins With"
        ValueListItem13.DisplayText = "Begins With"
        ValueList2.ValueListItems.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem8, ValueListItem9, ValueListItem10, ValueListItem11, ValueListItem12, ValueListItem13})
        ComboBoxTool8.ValueList = ValueList2
        ButtonTool17.SharedProps.Caption = "Search"
        ButtonTool17.SharedProps.Spring = True
        ButtonTool17.SharedProps.ToolTipText = "Click here to perform the search"
        ButtonTool17.SharedProps.ToolTipTitle = "Search Gurbani"
        PopupControlContainerTool2.Control = Me.GurmukhiLettersPanel
        PopupControlContainerTool2.SharedProps.Caption = "Gurmukhi Letters"
        ButtonTool18.SharedProps.Caption = "ButtonTool1"
        ButtonTool19.SharedProps.Caption = "ButtonTool2"
        ButtonTool20.SharedProps.Caption = "ButtonTool3"
        StateButtonTool11.OptionSetKey = "View"
        Appearance97.Image = resources.GetObject("Appearance97.Image")
        StateButtonTool11.SharedProps.AppearancesSmall.Appearance = Appearance97
        StateButtonTool11.SharedProps.Caption = "Hukamnama Scroll"
        StateButtonTool12.SharedProps.Caption = "Larreevaar Gurbani"
        StateButtonTool12.SharedProps.ToolTipText = "Show the Gurbani without the spaces (which is the original way in which Gurbani was written by the Gurus)"
        StateButtonTool13.Checked = True
        StateButtonTool13.SharedProps.Caption = "Trans-literation"
        StateButtonTool13.SharedProps.ToolTipText = "Show a romanised version of the Gurbani (for those who cannot read Gurmukhi)"
        StateButtonTool14.SharedProps.Caption = "Simple View"
        StateButtonTool15.SharedProps.Caption = "Powerpoint"
        StateButtonTool16.SharedProps.Caption = "Akhand Paat"
        StateButtonTool17.SharedProps.Caption = "Hukamnama Scroll"
        LabelTool1.SharedProps.Caption = "Raag"
        ComboBoxTool9.SharedProps.Caption = "  Raag"
        ComboBoxTool9.SharedProps.MinWidth = 200
        ComboBoxTool9.SharedProps.ToolTipText = "List of all the Raags (sections by musical measure) in the Guru Granth Sahib"
        ValueListItem14.DataValue = "AllRaags"
        ValueListItem14.DisplayText = "All Raags"
        ValueListItem15.DataValue = "5"
        ValueListItem15.DisplayText = "Siree Raag (14-93)"
        ValueListItem16.DataValue = "6"
        ValueListItem16.DisplayText = "Maajh (94-150)"
        ValueListItem17.DataValue = "7"
        ValueListItem17.DisplayText = "Gauree (151-346)"
        ValueListItem18.DataValue = "8"
        ValueListItem18.DisplayText = "Aasaa (347-488)"
        ValueListItem19.DataValue = "9"
        ValueListItem19.DisplayText = "Gujri (489-526)"
        ValueListItem20.DataValue = "10"
        ValueListItem20.DisplayText = "Dayv Gandhaaree (527-536)"
        ValueListItem21.DataValue = "11"
        ValueListItem21.DisplayText = "Bihaagraa (537-556)"
        ValueListItem22.DataValue = "12"
        ValueListItem22.DisplayText = "Vadhans (557-594)"
        ValueListItem23.DataValue = "13"
        ValueListItem23.DisplayText = "Sorath (595-659)"
        ValueListItem24.DataValue = "14"
        ValueListItem24.DisplayText = "Dhanaasree (660-695)"
        ValueListItem25.DataValue = "15"
        ValueListItem25.DisplayText = "Jaithsree (696-710)"
        ValueListItem26.DataValue = "16"
        ValueListItem26.DisplayText = "Todee (711-718)"
        ValueListItem27.DataValue = "17"
        ValueListItem27.DisplayText = "Bairaaree (719-720)"
        ValueListItem28.DataValue = "18"
        ValueListItem28.DisplayText = "Tilang (721-727)"
        ValueListItem29.DataValue = "19"
        ValueListItem29.DisplayText = "Soohee (728-794)"
        ValueListItem30.DataValue = "20"
        ValueListItem30.DisplayText = "Bilaaval (795-858)"
        ValueListItem31.DataValue = "21"
        ValueListItem31.DisplayText = "Gond (859-875)"
        ValueListItem32.DataValue = "22"
        ValueListItem32.DisplayText = "Raamkalee (876-974)"
        ValueListItem33.DataValue = "23"
        ValueListItem33.DisplayText = "Nat Naaraayan (975-983)"
        ValueListItem34.DataValue = "24"
        ValueListItem34.DisplayText = "Maalee Gauraa (984-988)"
        ValueListItem35.DataValue = "25"
        ValueListItem35.DisplayText = "Maaroo (989-1106)"
        ValueListItem36.DataValue = "26"
        ValueListItem36.DisplayText = "Tukhaaree (1107-1117)"
        ValueListItem37.DataValue = "27"
        ValueListItem37.DisplayText = "Kaydaaraa (1118-1124)"
        ValueListItem38.DataValue = "28"
        ValueListItem38.DisplayText = "Bhairao (1125-1167)"
        ValueListItem39.DataValue = "29"
        ValueListItem39.DisplayText = "Basant (1168-1196)"
        ValueListItem40.DataValue = "30"
        ValueListItem40.DisplayText = "Saarang (1197-1253)"
        ValueListItem41.DataValue = "31"
        ValueListItem41.DisplayText = "Malaar (1254-1293)"
        ValueListItem42.DataValue = "32"
        ValueListItem42.DisplayText = "Kaanraa (1294-1318)"
        ValueListItem43.DataValue = "33"
        ValueListItem43.DisplayText = "Kalyaan (1319-1326)"
        ValueListItem44.DataValue = "34"
        ValueListItem44.DisplayText = "Prabhatee (1327-1351)"
        ValueListItem45.DataValue = "35"
        ValueListItem45.DisplayText = "Jaijaavantee (1352-1359)"
        ValueListItem46.DataValue = "NoRaag"
        ValueListItem46.DisplayText = "No Raag (1-13, 1360-1430)"
        ValueList3.ValueListItems.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem14, ValueListItem15, ValueListItem16, ValueListItem17, ValueListItem18, ValueListItem19, ValueListItem20, ValueListItem21, ValueListItem22, ValueListItem23, ValueListItem24, ValueListItem25, ValueListItem26, ValueListItem27, ValueListItem28, ValueListItem29, ValueListItem30, ValueListItem31, ValueListItem32, ValueListItem33, ValueListItem34, ValueListItem35, ValueListItem36, ValueListItem37, ValueListItem38, ValueListItem39, ValueListItem40, ValueListItem41, ValueListItem42, ValueListItem43, ValueListItem44, ValueListItem45, ValueListItem46})
        ComboBoxTool9.ValueList = ValueList3
        ComboBoxTool10.SharedProps.Caption = " Writer"
        ComboBoxTool10.SharedProps.MinWidth = 200
        ComboBoxTool10.SharedProps.ToolTipText = "List of all the writers in the various source scriptures"
        ValueListItem47.DataValue = "AllWriters"
        ValueListItem47.DisplayText = "All Writers"
        ValueListItem48.DataValue = "AllGurus"
        ValueListItem48.DisplayText = "All Gurus"
        ValueListItem49.DataValue = "AllBhagats"
        ValueListItem49.DisplayText = "All Bhagats (Saints)"
        ValueListItem50.DataValue = "AllBhatts"
        ValueListItem50.DisplayText = "All Bhatts (Poets)"
        ValueListItem51.DataValue = "1"
        ValueListItem51.DisplayText = "Guru Nanak Dev Jee"
        ValueListItem52.DataValue = "2"
        ValueListItem52.DisplayText = "Guru Angad Dev Jee"
        ValueListItem53.DataValue = "3"
        ValueListItem53.DisplayText = "Guru Amar Daas Jee"
        ValueListItem54.DataValue = "4"
        ValueListItem54.DisplayText = "Guru Raam Daas Jee"
        ValueListItem55.DataValue = "5"
        ValueListItem55.DisplayText = "Guru Arjan Dev Jee"
        ValueListItem56.DataValue = "6"
        ValueListItem56.DisplayText = "Guru Tegh Bahadur Jee"
        ValueListItem57.DataValue = "47"
        ValueListItem57.DisplayText = "Guru Gobind Singh Jee"
        ValueListItem58.DataValue = "12"
        ValueListItem58.DisplayText = "Bhagat Kabeer Jee"
        ValueListItem59.DataValue = "13"
        ValueListItem59.DisplayText = "Bhagat Naam Dev Jee"
        ValueListItem60.DataValue = "16"
        ValueListItem60.DisplayText = "Bhagat Ravi Daas Jee"
        ValueListItem61.DataValue = "21"
        ValueListItem61.DisplayText = "Sheikh Fareed Jee"
        ValueListItem62.DataValue = "22"
        ValueListItem62.DisplayText = "Bhai Gurdaas Jee"
        ValueList4.ValueListItems.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem47, ValueListItem48, ValueListItem49, ValueListItem50, ValueListItem51, ValueListItem52, ValueListItem53, ValueListItem54, ValueListItem55, ValueListItem56, ValueListItem57, ValueListItem58, ValueListItem59, ValueListItem60, ValueListItem61, ValueListItem62})
        ComboBoxTool10.ValueList = ValueList4
        ComboBoxTool11.SharedProps.Caption = "Source"
        ComboBoxTool11.SharedProps.ToolTipText = "A list of the sources of Gurbani"
        ValueListItem63.DataValue = "All"
        ValueListItem63.DisplayText = "All"
        ValueListItem64.DataValue = "G"
        ValueListItem64.DisplayText = "Guru Granth Sahib"
        ValueListItem65.DataValue = "D"
        ValueListItem65.DisplayText = "Dasam Granth Sahib"
        ValueListItem66.DataValue = "B"
        ValueListItem66.DisplayText = "Bhai Gurdas"
        ValueList5.ValueListItems.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem63, ValueListItem64, ValueListItem65, ValueListItem66})
        ComboBoxTool11.ValueList = ValueList5
        LabelTool2.SharedProps.Caption = "Print the selected window"
        ButtonTool21.SharedProps.Caption = "Save Tags"
        ButtonTool22.SharedProps.Caption = "Open Tags"
        StateButtonTool18.OptionSetKey = "View"
        StateButtonTool18.SharedProps.Caption = "Powerpoint Display"
        StateButtonTool18.SharedProps.Category = "DisplayType"
        StateButtonTool18.SharedProps.ToolTipText = "Opens Microsoft Powerpoint and creates a dynamic presentation"
        StateButtonTool19.Checked = True
        StateButtonTool19.OptionSetKey = "View"
        StateButtonTool19.SharedProps.Caption = "Simple View Display"
        StateButtonTool19.SharedProps.Category = "DisplayType"
        StateButtonTool19.SharedProps.ToolTipText = "Displays the Shabad in the 'Shabad View' tab"
        StateButtonTool20.OptionSetKey = "View"
        StateButtonTool20.SharedProps.Caption = "Akhand Paat Display"
        StateButtonTool20.SharedProps.Category = "DisplayType"
        StateButtonTool20.SharedProps.ToolTipText = "Shows a scrolling view of Gurbani in a new window"
        StateButtonTool21.OptionSetKey = "View"
        StateButtonTool21.SharedProps.Caption = "Hukamnama Display"
        StateButtonTool21.SharedProps.Category = "DisplayType"
        StateButtonTool21.SharedProps.ToolTipText = "Shows a scrolling view of the Shabad and repeats continuously"
        Appearance98.Image = resources.GetObject("Appearance98.Image")
        ButtonTool23.SharedProps.AppearancesSmall.Appearance = Appearance98
        ButtonTool23.SharedProps.Caption = "Displays a scrolling Akhand Paat when a Shabad is selected"
        Appearance99.Image = resources.GetObject("Appearance99.Image")
        ButtonTool24.SharedProps.AppearancesSmall.Appearance = Appearance99
        ButtonTool24.SharedProps.Caption = "Displays the Shabad and translation in rich text when a Shabad is selected"
        Appearance100.Image = resources.GetObject("Appearance100.Image")
        ButtonTool25.SharedProps.AppearancesSmall.Appearance = Appearance100
        ButtonTool25.SharedProps.Caption = "Displays a Powerpoint presentation when a Shabad is selected"
        Appearance101.Image = resources.GetObject("Appearance101.Image")
        PopupMenuTool2.InstanceProps.AppearancesLarge.Appearance = Appearance101
        PopupMenuTool2.SharedProps.Caption = "Copy"
        PopupMenuTool3.SharedProps.Caption = "PopupMenuTool2"
        ButtonTool26.SharedProps.Caption = "Exit SikhiToTheMAX II"
        ButtonTool26.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        ButtonTool27.SharedProps.Caption = "Close Tags"
        ButtonTool28.SharedProps.Caption = "Save As..."
        PopupMenuTool4.SharedProps.Caption = "Print"
        PopupMenuTool4.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool29, ButtonTool30, ButtonTool31})
        ButtonTool32.SharedProps.Caption = "Print"
        ButtonTool33.SharedProps.Caption = "Page Setup"
        ButtonTool34.SharedProps.Caption = "Print Preview"
        StateButtonTool22.SharedProps.Caption = "Show Bisraams"
        StateButtonTool22.SharedProps.ToolTipText = "Show commas for where you should pause when reading Gurbani"
        StateButtonTool23.Checked = True
        StateButtonTool23.OptionSetKey = "Display"
        StateButtonTool23.SharedProps.Caption = "Group Box"
        StateButtonTool23.SharedProps.ToolTipText = "Show a Group box style left pane for the indexes (show a single index at a time)"
        StateButtonTool24.OptionSetKey = "Display"
        StateButtonTool24.SharedProps.Caption = "Explorer Bar"
        StateButtonTool24.SharedProps.ToolTipText = "Show an Explorer style left pane for indexes (show multiple indexes at a time)"
        StateButtonTool25.OptionSetKey = "View"
        StateButtonTool25.SharedProps.Caption = "Adobe PDF Display"
        ComboBoxTool12.SharedProps.Caption = "Powerpoint File"
        ComboBoxTool12.SharedProps.ToolTipText = "Lists all the powerpoint files that have been placed in the STTM directory"
        ComboBoxTool12.ValueList = ValueList6
        TextBoxTool6.SharedProps.Caption = "Pannaa"
        TextBoxTool6.SharedProps.ToolTipText = "Enter a Pannaa (Page) number between 1 and 1430"
        ButtonTool35.SharedProps.Caption = "Search"
        ButtonTool35.SharedProps.ToolTipText = "Search the Guru Granth Sahib and go to the Pannaa (Page) entered"
        ButtonTool36.SharedProps.Caption = "About"
        ButtonTool36.SharedProps.ToolTipText = "About the SikhiToTheMAX software"
        ButtonTool37.SharedProps.Caption = "Quick Start"
        ButtonTool37.SharedProps.ToolTipText = "Quick start to all the features of the SikhiToTheMAX software"
        ButtonTool38.SharedProps.Caption = "Searching"
        ButtonTool38.SharedProps.ToolTipText = "Learn all about the searching options in Gurmukhi and English"
        ButtonTool39.SharedProps.Caption = "Viewing"
        ButtonTool39.SharedProps.ToolTipText = "Learn about the various viewing options such as Rich Text, Powerpoint, PDF etc"
        ButtonTool40.SharedProps.Caption = "Options"
        ButtonTool40.SharedProps.ToolTipText = "Learn about the various options that refine the viewed Shabad"
        ButtonTool41.SharedProps.Caption = "Saving"
        ButtonTool41.SharedProps.ToolTipText = "Learn about saving your results using tagging and Adobe Acrobat"
        Me.ToolbarsManager.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {TextBoxTool4, TextBoxTool5, ComboBoxTool7, ComboBoxTool8, ButtonTool17, PopupControlContainerTool2, ButtonTool18, ButtonTool19, ButtonTool20, StateButtonTool11, StateButtonTool12, StateButtonTool13, StateButtonTool14, StateButtonTool15, StateButtonTool16, StateButtonTool17, LabelTool1, ComboBoxTool9, ComboBoxTool10, ComboBoxTool11, LabelTool2, ButtonTool21, ButtonTool22, StateButtonTool18, StateButtonTool19, StateButtonTool20, StateButtonTool21, ButtonTool23, ButtonTool24, ButtonTool25, PopupMenuTool2, PopupMenuTool3, ButtonTool26, ButtonTool27, ButtonTool28, PopupMenuTool4, ButtonTool32, ButtonTool33, ButtonTool34, StateButtonTool22, StateButtonTool23, StateButtonTool24, StateButtonTool25, ComboBoxTool12, TextBoxTool6, ButtonTool35, ButtonTool36, ButtonTool37, ButtonTool38, ButtonTool39, ButtonTool40, ButtonTool41})
        '
        'TopDockArea
        '
        Me.TopDockArea.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.TopDockArea.BackColor = System.Drawing.Color.FromArgb(191, 219, 255)
        Me.TopDockArea.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me.TopDockArea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TopDockArea.Location = New System.Drawing.Point(0, 0)
        Me.TopDockArea.Name = "_frmMain_Toolbars_Dock_Area_Top"
        Me.TopDockArea.Size = New System.Drawing.Size(1072, 156)
        Me.TopDockArea.ToolbarsManager = Me.ToolbarsManager
        '
        'BottomDockArea
        '
        Me.BottomDockArea.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.BottomDockArea.BackColor = System.Drawing.Color.FromArgb(191, 219, 255)
        Me.BottomDockArea.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me.BottomDockArea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BottomDockArea.InitialResizeAreaExtent = 4
        Me.BottomDockArea.Location = New System.Drawing.Point(0, 576)
        Me.BottomDockArea.Name = "_frmMain_Toolbars_Dock_Area_Bottom"
        Me.BottomDockArea.Size = New System.Drawing.Size(1072, 4)
        Me.BottomDockArea.ToolbarsManager = Me.ToolbarsManager
        '
        'LeftDockArea
        '
        Me.LeftDockArea.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.LeftDockArea.BackColor = System.Drawing.Color.FromArgb(191, 219, 255)
        Me.LeftDockArea.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me.LeftDockArea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LeftDockArea.InitialResizeAreaExtent = 4
        Me.LeftDockArea.Location = New System.Drawing.Point(0, 156)
        Me.LeftDockArea.Name = "_frmMain_Toolbars_Dock_Area_Left"
        Me.LeftDockArea.Size = New System.Drawing.Size(4, 420)
        Me.LeftDockArea.ToolbarsManager = Me.ToolbarsManager
        '
        'RightDockArea
        '
        Me.RightDockArea.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RightDockArea.BackColor = System.Drawing.Color.FromArgb(191, 219, 255)
        Me.RightDockArea.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me.RightDockArea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RightDockArea.InitialResizeAreaExtent = 4
        Me.RightDockArea.Location = New System.Drawing.Point(1068, 156)
        Me.RightDockArea.Name = "_frmMain_Toolbars_Dock_Area_Right"
        Me.RightDockArea.Size = New System.Drawing.Size(4, 420)
        Me.RightDockArea.ToolbarsManager = Me.ToolbarsManager
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'SearchingLabel
        '
        Me.SearchingLabel.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchingLabel.ForeColor = System.Drawing.Color.DimGray
        Me.SearchingLabel.Location = New System.Drawing.Point(56, 288)
        Me.SearchingLabel.Name = "lblSearching"
        Me.SearchingLabel.Size = New System.Drawing.Size(416, 24)
        Me.SearchingLabel.TabIndex = 8
        Me.SearchingLabel.Text = "Searching Gurbani....."
        Me.SearchingLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SearchingPanel
        '
        Me.SearchingPanel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SearchingPanel.BackColor = System.Drawing.Color.White
        Me.SearchingPanel.Controls.Add(Me.SearchingLabel)
        Me.SearchingPanel.Controls.Add(Me.SearchingPictureBox)
        Me.SearchingPanel.Location = New System.Drawing.Point(280, 166)
        Me.SearchingPanel.Name = "pnlSearching"
        Me.SearchingPanel.Size = New System.Drawing.Size(504, 328)
        Me.SearchingPanel.TabIndex = 9
        Me.SearchingPanel.Visible = False
        '
        'PrintDialog
        '
        Me.PrintDialog.Document = Me.PrintDocument
        '
        'PageSetupDialog
        '
        Me.PageSetupDialog.Document = Me.PrintDocument
        '
        'PrintPreviewDialog
        '
        Me.PrintPreviewDialog.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog.Document = Me.PrintDocument
        Me.PrintPreviewDialog.Enabled = True
        Me.PrintPreviewDialog.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog.Location = New System.Drawing.Point(562, 12)
        Me.PrintPreviewDialog.MinimumSize = New System.Drawing.Size(375, 250)
        Me.PrintPreviewDialog.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog.TransparencyKey = System.Drawing.Color.Empty
        Me.PrintPreviewDialog.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1072, 580)
        Me.Controls.Add(Me.SearchingPanel)
        Me.Controls.Add(Me.FillPanel)
        Me.Controls.Add(Me.LeftDockArea)
        Me.Controls.Add(Me.RightDockArea)
        Me.Controls.Add(Me.TopDockArea)
        Me.Controls.Add(Me.BottomDockArea)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "SikhiToTheMAX II - Gurbani Search"
        Me.ResultsTabPage.ResumeLayout(False)
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HistoryDataSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TagsTabPage.ResumeLayout(False)
        CType(Me.HistoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HistoryTabPage.ResumeLayout(False)
        CType(Me.TagsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExtraInfoTabPage.ResumeLayout(False)
        Me.GurmukhiLettersPanel.ResumeLayout(False)
        Me.TagsGroupBox.ResumeLayout(False)
        Me.GroupBox.ResumeLayout(False)
        Me.ExplorerBarContainerOne.ResumeLayout(False)
        CType(Me.GuruGranthSahibTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExplorerBarContainerTwo.ResumeLayout(False)
        CType(Me.AmritKeertanTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExplorerBarContainerThree.ResumeLayout(False)
        CType(Me.DasamGranthTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExplorerBarContainerFour.ResumeLayout(False)
        CType(Me.BhaiGurdaasTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExplorerBarContainerSix.ResumeLayout(False)
        CType(Me.HukamnamasTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExplorerBarContainerFive.ResumeLayout(False)
        CType(Me.CompiledBanisTree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TagDataSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FillPanel.ResumeLayout(False)
        CType(Me.TabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        CType(Me.ExplorerBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExplorerBar.ResumeLayout(False)
        CType(Me.ToolbarsManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SearchingPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
