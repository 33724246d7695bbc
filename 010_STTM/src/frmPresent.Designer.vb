Partial Class frmPresent
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 0")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 1")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 0")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 1")
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPresent))
        Dim DockAreaPane1 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.DockedBottom, New System.Guid("d5a31ce7-2209-4421-be7f-ef37333c7ae7"))
        Dim DockableControlPane1 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("940a3568-8453-4960-8bd0-6ebf006bb71b"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("d5a31ce7-2209-4421-be7f-ef37333c7ae7"), -1)
        Dim DockableControlPane2 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("06d61935-5279-4679-8b21-05b5bdf664cc"), New System.Guid("e83ba7b3-d792-48c2-9668-db4309f9eaac"), -1, New System.Guid("d5a31ce7-2209-4421-be7f-ef37333c7ae7"), 1)
        Dim DockAreaPane2 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.DockedLeft, New System.Guid("97971895-cc8c-408f-9a48-f86b504e0028"))
        Dim DockableControlPane3 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("05eeee32-b1e3-4d98-a65d-547b3b58f692"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("97971895-cc8c-408f-9a48-f86b504e0028"), -1)
        Dim DockAreaPane3 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.Floating, New System.Guid("e83ba7b3-d792-48c2-9668-db4309f9eaac"))
        Me.ShabadPanel = New System.Windows.Forms.Panel
        Me.ShabadList = New System.Windows.Forms.ListView
        Me.ShabadColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.BackButton = New Infragistics.Win.Misc.UltraButton
        Me.SubSearchPanel = New System.Windows.Forms.Panel
        Me.GurmukhiSearchBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.SubSearchList = New System.Windows.Forms.ListView
        Me.SubSearchColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.SearchButton = New Infragistics.Win.Misc.UltraButton
        Me.FontPanel = New System.Windows.Forms.Panel
        Me.EnglishFontCombo = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.EnglishLabel = New Infragistics.Win.Misc.UltraLabel
        Me.GurbaniLabel = New Infragistics.Win.Misc.UltraLabel
        Me.GurmukhiFontCombo = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.Browser = New AxSHDocVw.AxWebBrowser
        Me.BrowserPanel = New System.Windows.Forms.Panel
        Me.TopToolbarDockArea = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.BottomToolbarDockArea = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.LeftToolbarDockArea = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.RightToolbarDockArea = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.DockManager = New Infragistics.Win.UltraWinDock.UltraDockManager(Me.components)
        Me.LeftUnpinnedTabArea = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me.RightUnpinnedTabArea = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me.TopUnpinnedTabArea = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me.BottomUnpinnedTabArea = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me.AutoHideArea = New Infragistics.Win.UltraWinDock.AutoHideControl
        Me.ShabadWindow = New Infragistics.Win.UltraWinDock.DockableWindow
        Me.SubSearchWindow = New Infragistics.Win.UltraWinDock.DockableWindow
        Me.FontWindow = New Infragistics.Win.UltraWinDock.DockableWindow
        Me.ContentDockingArea = New Infragistics.Win.UltraWinDock.WindowDockingArea
        Me.FontDockingArea = New Infragistics.Win.UltraWinDock.WindowDockingArea
        Me.TopDockingArea = New Infragistics.Win.UltraWinDock.WindowDockingArea
        Me.ShabadPanel.SuspendLayout()
        Me.SubSearchPanel.SuspendLayout()
        CType(Me.GurmukhiSearchBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FontPanel.SuspendLayout()
        CType(Me.EnglishFontCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GurmukhiFontCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Browser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BrowserPanel.SuspendLayout()
        CType(Me.DockManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AutoHideArea.SuspendLayout()
        Me.ShabadWindow.SuspendLayout()
        Me.SubSearchWindow.SuspendLayout()
        Me.FontWindow.SuspendLayout()
        Me.ContentDockingArea.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShabadPanel
        '
        Me.ShabadPanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.ShabadPanel.Controls.Add(Me.ShabadList)
        Me.ShabadPanel.Controls.Add(Me.BackButton)
        Me.ShabadPanel.Location = New System.Drawing.Point(0, 18)
        Me.ShabadPanel.Name = "Panel2"
        Me.ShabadPanel.Size = New System.Drawing.Size(472, 241)
        Me.ShabadPanel.TabIndex = 8
        '
        'ShabadList
        '
        Me.ShabadList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ShabadList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShabadList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ShabadColumnHeader})
        Me.ShabadList.Font = New System.Drawing.Font("GurbaniAkharHeavy", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShabadList.FullRowSelect = True
        Me.ShabadList.HideSelection = False
        Me.ShabadList.Location = New System.Drawing.Point(8, 40)
        Me.ShabadList.Name = "lvShabad"
        Me.ShabadList.Size = New System.Drawing.Size(454, 189)
        Me.ShabadList.TabIndex = 1
        Me.ShabadList.View = System.Windows.Forms.View.Details
        '
        'ShabadColumnHeader
        '
        Me.ShabadColumnHeader.Text = "gurbwxI"
        Me.ShabadColumnHeader.Width = 956
        '
        'BackButton
        '
        Me.BackButton.Location = New System.Drawing.Point(8, 8)
        Me.BackButton.Name = "UltraButton1"
        Me.BackButton.Size = New System.Drawing.Size(96, 23)
        Me.BackButton.TabIndex = 0
        Me.BackButton.Text = "Back to Search"
        '
        'SubSearchPanel
        '
        Me.SubSearchPanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.SubSearchPanel.Controls.Add(Me.GurmukhiSearchBox)
        Me.SubSearchPanel.Controls.Add(Me.SubSearchList)
        Me.SubSearchPanel.Controls.Add(Me.SearchButton)
        Me.SubSearchPanel.Location = New System.Drawing.Point(0, 18)
        Me.SubSearchPanel.Name = "Panel4"
        Me.SubSearchPanel.Size = New System.Drawing.Size(502, 241)
        Me.SubSearchPanel.TabIndex = 9
        '
        'GurmukhiSearchBox
        '
        Me.GurmukhiSearchBox.Font = New System.Drawing.Font("GurbaniAkharHeavy", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GurmukhiSearchBox.Location = New System.Drawing.Point(8, 4)
        Me.GurmukhiSearchBox.Name = "utxGur"
        Me.GurmukhiSearchBox.Size = New System.Drawing.Size(144, 29)
        Me.GurmukhiSearchBox.TabIndex = 21
        '
        'SubSearchList
        '
        Me.SubSearchList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SubSearchList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SubSearchList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SubSearchColumnHeader})
        Me.SubSearchList.Font = New System.Drawing.Font("GurbaniAkharHeavy", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubSearchList.FullRowSelect = True
        Me.SubSearchList.HideSelection = False
        Me.SubSearchList.Location = New System.Drawing.Point(8, 40)
        Me.SubSearchList.Name = "lvSubSearch"
        Me.SubSearchList.Size = New System.Drawing.Size(484, 189)
        Me.SubSearchList.TabIndex = 1
        Me.SubSearchList.View = System.Windows.Forms.View.Details
        '
        'SubSearchColumnHeader
        '
        Me.SubSearchColumnHeader.Text = "gurbwxI"
        Me.SubSearchColumnHeader.Width = 809
        '
        'SearchButton
        '
        Me.SearchButton.Location = New System.Drawing.Point(168, 8)
        Me.SearchButton.Name = "ubSearch"
        Me.SearchButton.Size = New System.Drawing.Size(56, 23)
        Me.SearchButton.TabIndex = 0
        Me.SearchButton.Text = "Search"
        '
        'FontPanel
        '
        Me.FontPanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.FontPanel.Controls.Add(Me.EnglishFontCombo)
        Me.FontPanel.Controls.Add(Me.EnglishLabel)
        Me.FontPanel.Controls.Add(Me.GurbaniLabel)
        Me.FontPanel.Controls.Add(Me.GurmukhiFontCombo)
        Me.FontPanel.Location = New System.Drawing.Point(0, 18)
        Me.FontPanel.Name = "Panel3"
        Me.FontPanel.Size = New System.Drawing.Size(188, 535)
        Me.FontPanel.TabIndex = 8
        '
        'EnglishFontCombo
        '
        Me.EnglishFontCombo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Appearance.BorderColor3DBase = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.EnglishFontCombo.DisplayLayout.Appearance = Appearance
        UltraDataColumn1.Header.VisiblePosition = 0
        UltraDataColumn2.Header.VisiblePosition = 1
        UltraDataBand1.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2})
        Me.EnglishFontCombo.DisplayLayout.BandsSerializer.Add(UltraDataBand1)
        Me.EnglishFontCombo.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.EnglishFontCombo.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.EnglishFontCombo.Location = New System.Drawing.Point(72, 43)
        Me.EnglishFontCombo.Name = "ucbEngFont"
        Me.EnglishFontCombo.Size = New System.Drawing.Size(72, 22)
        Me.EnglishFontCombo.TabIndex = 30
        '
        'EnglishLabel
        '
        Me.EnglishLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnglishLabel.Location = New System.Drawing.Point(8, 48)
        Me.EnglishLabel.Name = "UltraLabel2"
        Me.EnglishLabel.Size = New System.Drawing.Size(64, 16)
        Me.EnglishLabel.TabIndex = 29
        Me.EnglishLabel.Text = "English"
        '
        'GurbaniLabel
        '
        Me.GurbaniLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GurbaniLabel.Location = New System.Drawing.Point(8, 16)
        Me.GurbaniLabel.Name = "UltraLabel1"
        Me.GurbaniLabel.Size = New System.Drawing.Size(64, 16)
        Me.GurbaniLabel.TabIndex = 28
        Me.GurbaniLabel.Text = "Gurbani"
        '
        'GurmukhiFontCombo
        '
        Me.GurmukhiFontCombo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Appearance2.BorderColor3DBase = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GurmukhiFontCombo.DisplayLayout.Appearance = Appearance2
        UltraDataColumn3.Header.VisiblePosition = 0
        UltraDataColumn4.Header.VisiblePosition = 1
        UltraDataBand2.Columns.AddRange(New Object() {UltraDataColumn3, UltraDataColumn4})
        Me.GurmukhiFontCombo.DisplayLayout.BandsSerializer.Add(UltraDataBand2)
        Me.GurmukhiFontCombo.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.GurmukhiFontCombo.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.GurmukhiFontCombo.Location = New System.Drawing.Point(72, 12)
        Me.GurmukhiFontCombo.Name = "ucbGurFont"
        Me.GurmukhiFontCombo.Size = New System.Drawing.Size(72, 22)
        Me.GurmukhiFontCombo.TabIndex = 27
        '
        'Browser
        '
        Me.Browser.ContainingControl = Me
        Me.Browser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Browser.Enabled = True
        Me.Browser.Location = New System.Drawing.Point(0, 0)
        Me.Browser.OcxState = CType(resources.GetObject("WebBrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Browser.Size = New System.Drawing.Size(979, 310)
        Me.Browser.TabIndex = 7
        '
        'BrowserPanel
        '
        Me.BrowserPanel.Controls.Add(Me.Browser)
        Me.BrowserPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BrowserPanel.Location = New System.Drawing.Point(21, 0)
        Me.BrowserPanel.Name = "Panel1"
        Me.BrowserPanel.Size = New System.Drawing.Size(979, 310)
        Me.BrowserPanel.TabIndex = 8
        '
        'TopToolbarDockArea
        '
        Me.TopToolbarDockArea.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.TopToolbarDockArea.BackColor = System.Drawing.SystemColors.Control
        Me.TopToolbarDockArea.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me.TopToolbarDockArea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TopToolbarDockArea.Location = New System.Drawing.Point(0, 0)
        Me.TopToolbarDockArea.Name = "_frmPresent_Toolbars_Dock_Area_Top"
        Me.TopToolbarDockArea.Size = New System.Drawing.Size(1000, 0)
        '
        'BottomToolbarDockArea
        '
        Me.BottomToolbarDockArea.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.BottomToolbarDockArea.BackColor = System.Drawing.SystemColors.Control
        Me.BottomToolbarDockArea.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me.BottomToolbarDockArea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BottomToolbarDockArea.Location = New System.Drawing.Point(0, 574)
        Me.BottomToolbarDockArea.Name = "_frmPresent_Toolbars_Dock_Area_Bottom"
        Me.BottomToolbarDockArea.Size = New System.Drawing.Size(1000, 0)
        '
        'LeftToolbarDockArea
        '
        Me.LeftToolbarDockArea.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.LeftToolbarDockArea.BackColor = System.Drawing.SystemColors.Control
        Me.LeftToolbarDockArea.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me.LeftToolbarDockArea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LeftToolbarDockArea.Location = New System.Drawing.Point(0, 0)
        Me.LeftToolbarDockArea.Name = "_frmPresent_Toolbars_Dock_Area_Left"
        Me.LeftToolbarDockArea.Size = New System.Drawing.Size(0, 574)
        '
        'RightToolbarDockArea
        '
        Me.RightToolbarDockArea.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RightToolbarDockArea.BackColor = System.Drawing.SystemColors.Control
        Me.RightToolbarDockArea.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me.RightToolbarDockArea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RightToolbarDockArea.Location = New System.Drawing.Point(1000, 0)
        Me.RightToolbarDockArea.Name = "_frmPresent_Toolbars_Dock_Area_Right"
        Me.RightToolbarDockArea.Size = New System.Drawing.Size(0, 574)
        '
        'DockManager
        '
        DockAreaPane1.ChildPaneStyle = Infragistics.Win.UltraWinDock.ChildPaneStyle.HorizontalSplit
        DockAreaPane1.DockedBefore = New System.Guid("97971895-cc8c-408f-9a48-f86b504e0028")
        DockableControlPane1.Control = Me.ShabadPanel
        DockableControlPane1.FlyoutSize = New System.Drawing.Size(218, -1)
        DockableControlPane1.OriginalControlBounds = New System.Drawing.Rectangle(376, 144, 216, 280)
        DockableControlPane1.Size = New System.Drawing.Size(471, 259)
        DockableControlPane1.Text = "Slide Navigator"
        DockableControlPane2.Control = Me.SubSearchPanel
        DockableControlPane2.FlyoutSize = New System.Drawing.Size(241, 259)
        DockableControlPane2.OriginalControlBounds = New System.Drawing.Rectangle(364, 9, 218, 500)
        DockableControlPane2.Size = New System.Drawing.Size(502, 259)
        DockableControlPane2.Text = "Sub-Search"
        DockAreaPane1.Panes.AddRange(New Infragistics.Win.UltraWinDock.DockablePaneBase() {DockableControlPane1, DockableControlPane2})
        DockAreaPane1.Size = New System.Drawing.Size(979, 259)
        DockAreaPane2.ChildPaneStyle = Infragistics.Win.UltraWinDock.ChildPaneStyle.TabGroup
        DockAreaPane2.DockedBefore = New System.Guid("e83ba7b3-d792-48c2-9668-db4309f9eaac")
        DockableControlPane3.Control = Me.FontPanel
        DockableControlPane3.FlyoutSize = New System.Drawing.Size(188, -1)
        DockableControlPane3.OriginalControlBounds = New System.Drawing.Rectangle(304, 208, 200, 100)
        DockableControlPane3.Pinned = False
        DockableControlPane3.Size = New System.Drawing.Size(207, 278)
        DockableControlPane3.Text = "Font Sizes"
        DockAreaPane2.Panes.AddRange(New Infragistics.Win.UltraWinDock.DockablePaneBase() {DockableControlPane3})
        DockAreaPane2.Size = New System.Drawing.Size(207, 278)
        DockAreaPane3.FloatingLocation = New System.Drawing.Point(206, 304)
        DockAreaPane3.Size = New System.Drawing.Size(979, 127)
        Me.DockManager.DockAreas.AddRange(New Infragistics.Win.UltraWinDock.DockAreaPane() {DockAreaPane1, DockAreaPane2, DockAreaPane3})
        Me.DockManager.HostControl = Me
        '
        'LeftUnpinnedTabArea
        '
        Me.LeftUnpinnedTabArea.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftUnpinnedTabArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeftUnpinnedTabArea.Location = New System.Drawing.Point(0, 0)
        Me.LeftUnpinnedTabArea.Name = "_frmPresentUnpinnedTabAreaLeft"
        Me.LeftUnpinnedTabArea.Owner = Me.DockManager
        Me.LeftUnpinnedTabArea.Size = New System.Drawing.Size(21, 574)
        Me.LeftUnpinnedTabArea.TabIndex = 14
        '
        'RightUnpinnedTabArea
        '
        Me.RightUnpinnedTabArea.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightUnpinnedTabArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightUnpinnedTabArea.Location = New System.Drawing.Point(1000, 0)
        Me.RightUnpinnedTabArea.Name = "_frmPresentUnpinnedTabAreaRight"
        Me.RightUnpinnedTabArea.Owner = Me.DockManager
        Me.RightUnpinnedTabArea.Size = New System.Drawing.Size(0, 574)
        Me.RightUnpinnedTabArea.TabIndex = 15
        '
        'TopUnpinnedTabArea
        '
        Me.TopUnpinnedTabArea.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopUnpinnedTabArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopUnpinnedTabArea.Location = New System.Drawing.Point(21, 0)
        Me.TopUnpinnedTabArea.Name = "_frmPresentUnpinnedTabAreaTop"
        Me.TopUnpinnedTabArea.Owner = Me.DockManager
        Me.TopUnpinnedTabArea.Size = New System.Drawing.Size(979, 0)
        Me.TopUnpinnedTabArea.TabIndex = 16
        '
        'BottomUnpinnedTabArea
        '
        Me.BottomUnpinnedTabArea.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomUnpinnedTabArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomUnpinnedTabArea.Location = New System.Drawing.Point(21, 574)
        Me.BottomUnpinnedTabArea.Name = "_frmPresentUnpinnedTabAreaBottom"
        Me.BottomUnpinnedTabArea.Owner = Me.DockManager
        Me.BottomUnpinnedTabArea.Size = New System.Drawing.Size(979, 0)
        Me.BottomUnpinnedTabArea.TabIndex = 17
        '
        'AutoHideArea
        '
        Me.AutoHideArea.Controls.Add(Me.FontWindow)
        Me.AutoHideArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoHideArea.Location = New System.Drawing.Point(21, 289)
        Me.AutoHideArea.Name = "_frmPresentAutoHideControl"
        Me.AutoHideArea.Owner = Me.DockManager
        Me.AutoHideArea.Size = New System.Drawing.Size(979, 264)
        Me.AutoHideArea.TabIndex = 18
        '
        'ShabadWindow
        '
        Me.ShabadWindow.Controls.Add(Me.ShabadPanel)
        Me.ShabadWindow.Location = New System.Drawing.Point(477, 5)
        Me.ShabadWindow.Name = "DockableWindow1"
        Me.ShabadWindow.Owner = Me.DockManager
        Me.ShabadWindow.Size = New System.Drawing.Size(502, 259)
        Me.ShabadWindow.TabIndex = 30
        '
        'SubSearchWindow
        '
        Me.SubSearchWindow.Controls.Add(Me.SubSearchPanel)
        Me.SubSearchWindow.Location = New System.Drawing.Point(477, 5)
        Me.SubSearchWindow.Name = "DockableWindow2"
        Me.SubSearchWindow.Owner = Me.DockManager
        Me.SubSearchWindow.Size = New System.Drawing.Size(502, 259)
        Me.SubSearchWindow.TabIndex = 31
        '
        'FontWindow
        '
        Me.FontWindow.Controls.Add(Me.FontPanel)
        Me.FontWindow.Location = New System.Drawing.Point(0, 5)
        Me.FontWindow.Name = "DockableWindow3"
        Me.FontWindow.Owner = Me.DockManager
        Me.FontWindow.Size = New System.Drawing.Size(472, 259)
        Me.FontWindow.TabIndex = 32
        '
        'ContentDockingArea
        '
        Me.ContentDockingArea.Controls.Add(Me.SubSearchWindow)
        Me.ContentDockingArea.Controls.Add(Me.ShabadWindow)
        Me.ContentDockingArea.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ContentDockingArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContentDockingArea.Location = New System.Drawing.Point(21, 310)
        Me.ContentDockingArea.Name = "WindowDockingArea2"
        Me.ContentDockingArea.Owner = Me.DockManager
        Me.ContentDockingArea.Size = New System.Drawing.Size(979, 264)
        Me.ContentDockingArea.TabIndex = 24
        '
        'FontDockingArea
        '
        Me.FontDockingArea.Dock = System.Windows.Forms.DockStyle.Left
        Me.FontDockingArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FontDockingArea.Location = New System.Drawing.Point(21, 0)
        Me.FontDockingArea.Name = "WindowDockingArea3"
        Me.FontDockingArea.Owner = Me.DockManager
        Me.FontDockingArea.Size = New System.Drawing.Size(212, 278)
        Me.FontDockingArea.TabIndex = 25
        '
        'TopDockingArea
        '
        Me.TopDockingArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TopDockingArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopDockingArea.Location = New System.Drawing.Point(4, 4)
        Me.TopDockingArea.Name = "WindowDockingArea1"
        Me.TopDockingArea.Owner = Me.DockManager
        Me.TopDockingArea.Size = New System.Drawing.Size(979, 127)
        Me.TopDockingArea.TabIndex = 0
        '
        'frmPresent
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1000, 574)
        Me.Controls.Add(Me.AutoHideArea)
        Me.Controls.Add(Me.BrowserPanel)
        Me.Controls.Add(Me.FontDockingArea)
        Me.Controls.Add(Me.ContentDockingArea)
        Me.Controls.Add(Me.TopUnpinnedTabArea)
        Me.Controls.Add(Me.BottomUnpinnedTabArea)
        Me.Controls.Add(Me.LeftUnpinnedTabArea)
        Me.Controls.Add(Me.RightUnpinnedTabArea)
        Me.Controls.Add(Me.LeftToolbarDockArea)
        Me.Controls.Add(Me.RightToolbarDockArea)
        Me.Controls.Add(Me.TopToolbarDockArea)
        Me.Controls.Add(Me.BottomToolbarDockArea)
        Me.Name = "frmPresent"
        Me.Text = "SikhiToTheMAX Shabad Presentation"
        Me.ShabadPanel.ResumeLayout(False)
        Me.SubSearchPanel.ResumeLayout(False)
        CType(Me.GurmukhiSearchBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FontPanel.ResumeLayout(False)
        CType(Me.EnglishFontCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GurmukhiFontCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Browser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BrowserPanel.ResumeLayout(False)
        CType(Me.DockManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AutoHideArea.ResumeLayout(False)
        Me.ShabadWindow.ResumeLayout(False)
        Me.SubSearchWindow.ResumeLayout(False)
        Me.FontWindow.ResumeLayout(False)
        Me.ContentDockingArea.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BrowserPanel As System.Windows.Forms.Panel
    Friend WithEvents TopToolbarDockArea As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents BottomToolbarDockArea As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents LeftToolbarDockArea As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents RightToolbarDockArea As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents ShabadPanel As System.Windows.Forms.Panel
    Friend WithEvents BackButton As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ShabadList As System.Windows.Forms.ListView
    Friend WithEvents Browser As AxSHDocVw.AxWebBrowser
    Friend WithEvents FontWindow As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents DockManager As Infragistics.Win.UltraWinDock.UltraDockManager
    Friend WithEvents FontDockingArea As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents SubSearchColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents SubSearchPanel As System.Windows.Forms.Panel
    Friend WithEvents SubSearchWindow As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents ContentDockingArea As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents ShabadColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents AutoHideArea As Infragistics.Win.UltraWinDock.AutoHideControl
    Friend WithEvents BottomUnpinnedTabArea As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents TopUnpinnedTabArea As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents RightUnpinnedTabArea As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents LeftUnpinnedTabArea As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents SearchButton As Infragistics.Win.Misc.UltraButton
    Friend WithEvents FontPanel As System.Windows.Forms.Panel
    Friend WithEvents GurmukhiSearchBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ShabadWindow As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents SubSearchList As System.Windows.Forms.ListView
    Friend WithEvents GurbaniLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents GurmukhiFontCombo As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents EnglishLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents EnglishFontCombo As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents TopDockingArea As Infragistics.Win.UltraWinDock.WindowDockingArea
End Class
