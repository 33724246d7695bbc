Partial Class frmAkhand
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

    Friend WithEvents SpeedBox As System.Windows.Forms.TextBox
    Friend WithEvents GurmukhiLine1 As System.Windows.Forms.TextBox
    Friend WithEvents GurmukhiLine2 As System.Windows.Forms.TextBox
    Friend WithEvents GurmukhiLine3 As System.Windows.Forms.TextBox
    Friend WithEvents GurmukhiLine4 As System.Windows.Forms.TextBox
    Friend WithEvents GurmukhiLine5 As System.Windows.Forms.TextBox
    Friend WithEvents GurmukhiLine6 As System.Windows.Forms.TextBox
    Friend WithEvents GurmukhiLine7 As System.Windows.Forms.TextBox
    Friend WithEvents FontsPanel As System.Windows.Forms.Panel
    Friend WithEvents EngFontCombo As infragistics.win.ultrawingrid.UltraCombo
    Friend WithEvents EnglishLabel As infragistics.win.Misc.UltraLabel
    Friend WithEvents GurbaniLabel As infragistics.win.Misc.UltraLabel
    Friend WithEvents GurFontCombo As infragistics.win.ultrawingrid.UltraCombo
    Friend WithEvents GurmukhiLine0 As System.Windows.Forms.TextBox
    Friend WithEvents EnglishLine0 As System.Windows.Forms.TextBox
    Friend WithEvents EnglishLine1 As System.Windows.Forms.TextBox
    Friend WithEvents EnglishLine2 As System.Windows.Forms.TextBox
    Friend WithEvents EnglishLine3 As System.Windows.Forms.TextBox
    Friend WithEvents EnglishLine4 As System.Windows.Forms.TextBox
    Friend WithEvents EnglishLine5 As System.Windows.Forms.TextBox
    Friend WithEvents EnglishLine6 As System.Windows.Forms.TextBox
    Friend WithEvents EnglishLine7 As System.Windows.Forms.TextBox
    Friend WithEvents GurmukhiLine8 As System.Windows.Forms.TextBox
    Friend WithEvents GurmukhiLine10 As System.Windows.Forms.TextBox
    Friend WithEvents EnglishLine8 As System.Windows.Forms.TextBox
    Friend WithEvents EnglishLine9 As System.Windows.Forms.TextBox
    Friend WithEvents EnglishLine10 As System.Windows.Forms.TextBox
    Friend WithEvents DockManager As infragistics.win.ultrawindock.UltraDockManager
    Friend WithEvents LeftUnpinnedArea As infragistics.win.ultrawindock.UnpinnedTabArea
    Friend WithEvents RightUnpinnedArea As infragistics.win.ultrawindock.UnpinnedTabArea
    Friend WithEvents TopUnpinnedArea As infragistics.win.ultrawindock.UnpinnedTabArea
    Friend WithEvents BottomUnpinnedArea As infragistics.win.ultrawindock.UnpinnedTabArea
    Friend WithEvents AutoHideControl As infragistics.win.ultrawindock.AutoHideControl
    Friend WithEvents DockingArea As infragistics.win.ultrawindock.WindowDockingArea
    Friend WithEvents DockableWindow As infragistics.win.ultrawindock.DockableWindow
    Friend WithEvents TextPadBox As System.Windows.Forms.TextBox
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents LogoPicture As System.Windows.Forms.PictureBox
    Friend WithEvents TipTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EnglishBox As System.Windows.Forms.TextBox
    Friend WithEvents SpeedLabel As infragistics.win.Misc.UltraLabel
    Friend WithEvents GurmukhiLine9 As System.Windows.Forms.TextBox
    Friend WithEvents SpeedIncButton As infragistics.win.Misc.UltraButton
    Friend WithEvents SpeedDecButton As infragistics.win.Misc.UltraButton
    Friend WithEvents TransliterationCheck As System.Windows.Forms.CheckBox
    Friend WithEvents PunjabiLabel As infragistics.win.Misc.UltraLabel
    Friend WithEvents PunjFontCombo As infragistics.win.ultrawingrid.UltraCombo

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 0")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 1")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAkhand))
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 0")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 1")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 0")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 1")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DockAreaPane1 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(CType(1, Infragistics.Win.UltraWinDock.DockedLocation), New System.Guid("844108ff-4e5e-40c5-bfd7-94d38db0b42c"))
        Dim DockableControlPane1 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("081c51a1-183d-4bc4-83b9-8348b2a7ec8e"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("844108ff-4e5e-40c5-bfd7-94d38db0b42c"), -1)
        Me.FontsPanel = New System.Windows.Forms.Panel
        Me.PunjFontCombo = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.PunjabiLabel = New Infragistics.Win.Misc.UltraLabel
        Me.TransliterationCheck = New System.Windows.Forms.CheckBox
        Me.SpeedDecButton = New Infragistics.Win.Misc.UltraButton
        Me.SpeedIncButton = New Infragistics.Win.Misc.UltraButton
        Me.TipTextBox = New System.Windows.Forms.TextBox
        Me.LogoPicture = New System.Windows.Forms.PictureBox
        Me.SpeedLabel = New Infragistics.Win.Misc.UltraLabel
        Me.EngFontCombo = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.EnglishLabel = New Infragistics.Win.Misc.UltraLabel
        Me.GurbaniLabel = New Infragistics.Win.Misc.UltraLabel
        Me.GurFontCombo = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.SpeedBox = New System.Windows.Forms.TextBox
        Me.TextPadBox = New System.Windows.Forms.TextBox
        Me.GurmukhiLine1 = New System.Windows.Forms.TextBox
        Me.GurmukhiLine2 = New System.Windows.Forms.TextBox
        Me.GurmukhiLine3 = New System.Windows.Forms.TextBox
        Me.GurmukhiLine4 = New System.Windows.Forms.TextBox
        Me.GurmukhiLine5 = New System.Windows.Forms.TextBox
        Me.GurmukhiLine6 = New System.Windows.Forms.TextBox
        Me.GurmukhiLine7 = New System.Windows.Forms.TextBox
        Me.GurmukhiLine0 = New System.Windows.Forms.TextBox
        Me.EnglishLine0 = New System.Windows.Forms.TextBox
        Me.EnglishLine7 = New System.Windows.Forms.TextBox
        Me.EnglishLine6 = New System.Windows.Forms.TextBox
        Me.EnglishLine5 = New System.Windows.Forms.TextBox
        Me.EnglishLine4 = New System.Windows.Forms.TextBox
        Me.EnglishLine3 = New System.Windows.Forms.TextBox
        Me.EnglishLine2 = New System.Windows.Forms.TextBox
        Me.EnglishLine1 = New System.Windows.Forms.TextBox
        Me.GurmukhiLine8 = New System.Windows.Forms.TextBox
        Me.GurmukhiLine10 = New System.Windows.Forms.TextBox
        Me.EnglishLine8 = New System.Windows.Forms.TextBox
        Me.EnglishLine9 = New System.Windows.Forms.TextBox
        Me.EnglishLine10 = New System.Windows.Forms.TextBox
        Me.DockManager = New Infragistics.Win.UltraWinDock.UltraDockManager(Me.components)
        Me.LeftUnpinnedArea = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me.RightUnpinnedArea = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me.TopUnpinnedArea = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me.BottomUnpinnedArea = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me.AutoHideControl = New Infragistics.Win.UltraWinDock.AutoHideControl
        Me.DockableWindow = New Infragistics.Win.UltraWinDock.DockableWindow
        Me.DockingArea = New Infragistics.Win.UltraWinDock.WindowDockingArea
        Me.MainPanel = New System.Windows.Forms.Panel
        Me.GurmukhiLine9 = New System.Windows.Forms.TextBox
        Me.EnglishBox = New System.Windows.Forms.TextBox
        Me.FontsPanel.SuspendLayout()
        CType(Me.PunjFontCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EngFontCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GurFontCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockableWindow.SuspendLayout()
        Me.DockingArea.SuspendLayout()
        Me.MainPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'FontsPanel
        '
        Me.FontsPanel.BackColor = System.Drawing.Color.FromArgb(215, 228, 245)
        Me.FontsPanel.Controls.Add(Me.PunjFontCombo)
        Me.FontsPanel.Controls.Add(Me.PunjabiLabel)
        Me.FontsPanel.Controls.Add(Me.TransliterationCheck)
        Me.FontsPanel.Controls.Add(Me.SpeedDecButton)
        Me.FontsPanel.Controls.Add(Me.SpeedIncButton)
        Me.FontsPanel.Controls.Add(Me.TipTextBox)
        Me.FontsPanel.Controls.Add(Me.LogoPicture)
        Me.FontsPanel.Controls.Add(Me.SpeedLabel)
        Me.FontsPanel.Controls.Add(Me.EngFontCombo)
        Me.FontsPanel.Controls.Add(Me.EnglishLabel)
        Me.FontsPanel.Controls.Add(Me.GurbaniLabel)
        Me.FontsPanel.Controls.Add(Me.GurFontCombo)
        Me.FontsPanel.Controls.Add(Me.SpeedBox)
        Me.FontsPanel.Location = New System.Drawing.Point(0, 18)
        Me.FontsPanel.Name = "Panel3"
        Me.FontsPanel.Size = New System.Drawing.Size(175, 628)
        Me.FontsPanel.TabIndex = 31
        '
        'PunjFontCombo
        '
        Me.PunjFontCombo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Appearance1.BorderColor3DBase = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.PunjFontCombo.DisplayLayout.Appearance = Appearance1
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2})
        Me.PunjFontCombo.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.PunjFontCombo.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.PunjFontCombo.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.PunjFontCombo.Location = New System.Drawing.Point(72, 80)
        Me.PunjFontCombo.Name = "ucbPunjFont"
        Me.PunjFontCombo.Size = New System.Drawing.Size(72, 22)
        Me.PunjFontCombo.TabIndex = 38
        '
        'PunjabiLabel
        '
        Me.PunjabiLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PunjabiLabel.Location = New System.Drawing.Point(8, 83)
        Me.PunjabiLabel.Name = "UltraLabel4"
        Me.PunjabiLabel.Size = New System.Drawing.Size(64, 16)
        Me.PunjabiLabel.TabIndex = 37
        Me.PunjabiLabel.Text = "Punjabi"
        '
        'TransliterationCheck
        '
        Me.TransliterationCheck.Location = New System.Drawing.Point(16, 296)
        Me.TransliterationCheck.Name = "chkTransliteration"
        Me.TransliterationCheck.Size = New System.Drawing.Size(136, 24)
        Me.TransliterationCheck.TabIndex = 36
        Me.TransliterationCheck.Text = "Transliterate Gurbani"
        '
        'SpeedDecButton
        '
        Me.SpeedDecButton.AutoRepeat = True
        Me.SpeedDecButton.Location = New System.Drawing.Point(136, 120)
        Me.SpeedDecButton.Name = "btnSpeedDec"
        Me.SpeedDecButton.Size = New System.Drawing.Size(32, 32)
        Me.SpeedDecButton.TabIndex = 35
        Me.SpeedDecButton.Text = "-"
        '
        'SpeedIncButton
        '
        Appearance2.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Appearance2.BackGradientStyle = CType(11, Infragistics.Win.GradientStyle)
        Me.SpeedIncButton.Appearance = Appearance2
        Me.SpeedIncButton.AutoRepeat = True
        Me.SpeedIncButton.Location = New System.Drawing.Point(104, 120)
        Me.SpeedIncButton.Name = "btnSpeedInc"
        Me.SpeedIncButton.Size = New System.Drawing.Size(32, 32)
        Me.SpeedIncButton.TabIndex = 34
        Me.SpeedIncButton.Text = "+"
        '
        'TipTextBox
        '
        Me.TipTextBox.BackColor = System.Drawing.Color.FromArgb(215, 228, 245)
        Me.TipTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TipTextBox.ForeColor = System.Drawing.Color.Black
        Me.TipTextBox.Location = New System.Drawing.Point(40, 168)
        Me.TipTextBox.Multiline = True
        Me.TipTextBox.Name = "TextBox1"
        Me.TipTextBox.Size = New System.Drawing.Size(120, 112)
        Me.TipTextBox.TabIndex = 33
        Me.TipTextBox.Text = "Tip:  Set the scroll speed to run faster than the pace of the Akhand Paat.  Then you can use the space bar or mouse click to pause and restart the scrolling."
        '
        'LogoPicture
        '
        Me.LogoPicture.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.LogoPicture.Location = New System.Drawing.Point(16, 168)
        Me.LogoPicture.Name = "PictureBox1"
        Me.LogoPicture.Size = New System.Drawing.Size(16, 24)
        Me.LogoPicture.TabIndex = 32
        Me.LogoPicture.TabStop = False
        '
        'SpeedLabel
        '
        Me.SpeedLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpeedLabel.Location = New System.Drawing.Point(8, 128)
        Me.SpeedLabel.Name = "UltraLabel3"
        Me.SpeedLabel.Size = New System.Drawing.Size(48, 16)
        Me.SpeedLabel.TabIndex = 31
        Me.SpeedLabel.Text = "Speed"
        '
        'EngFontCombo
        '
        Me.EngFontCombo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Appearance3.BorderColor3DBase = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.EngFontCombo.DisplayLayout.Appearance = Appearance3
        UltraGridColumn3.Header.VisiblePosition = 0
        UltraGridColumn4.Header.VisiblePosition = 1
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn3, UltraGridColumn4})
        Me.EngFontCombo.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.EngFontCombo.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.EngFontCombo.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.EngFontCombo.Location = New System.Drawing.Point(72, 48)
        Me.EngFontCombo.Name = "ucbEngFont"
        Me.EngFontCombo.Size = New System.Drawing.Size(72, 22)
        Me.EngFontCombo.TabIndex = 30
        '
        'EnglishLabel
        '
        Me.EnglishLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnglishLabel.Location = New System.Drawing.Point(8, 51)
        Me.EnglishLabel.Name = "UltraLabel2"
        Me.EnglishLabel.Size = New System.Drawing.Size(64, 16)
        Me.EnglishLabel.TabIndex = 29
        Me.EnglishLabel.Text = "English"
        '
        'GurbaniLabel
        '
        Me.GurbaniLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GurbaniLabel.Location = New System.Drawing.Point(8, 19)
        Me.GurbaniLabel.Name = "UltraLabel1"
        Me.GurbaniLabel.Size = New System.Drawing.Size(64, 16)
        Me.GurbaniLabel.TabIndex = 28
        Me.GurbaniLabel.Text = "Gurbani"
        '
        'GurFontCombo
        '
        Me.GurFontCombo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Appearance4.BorderColor3DBase = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.GurFontCombo.DisplayLayout.Appearance = Appearance4
        UltraGridColumn5.Header.VisiblePosition = 0
        UltraGridColumn6.Header.VisiblePosition = 1
        UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn5, UltraGridColumn6})
        Me.GurFontCombo.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        Me.GurFontCombo.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.GurFontCombo.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.GurFontCombo.Location = New System.Drawing.Point(72, 16)
        Me.GurFontCombo.Name = "ucbGurFont"
        Me.GurFontCombo.Size = New System.Drawing.Size(72, 22)
        Me.GurFontCombo.TabIndex = 27
        '
        'SpeedBox
        '
        Me.SpeedBox.Location = New System.Drawing.Point(72, 128)
        Me.SpeedBox.MaxLength = 3
        Me.SpeedBox.Name = "txtSpeed"
        Me.SpeedBox.Size = New System.Drawing.Size(32, 20)
        Me.SpeedBox.TabIndex = 0
        Me.SpeedBox.Text = "60"
        '
        'TextPadBox
        '
        Me.TextPadBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextPadBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextPadBox.Font = New System.Drawing.Font("GurbaniAkharHeavy", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPadBox.Location = New System.Drawing.Point(0, 0)
        Me.TextPadBox.Name = "txtPadShedh"
        Me.TextPadBox.Size = New System.Drawing.Size(900, 20)
        Me.TextPadBox.TabIndex = 3
        Me.TextPadBox.Text = ""
        Me.TextPadBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GurmukhiLine1
        '
        Me.GurmukhiLine1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GurmukhiLine1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GurmukhiLine1.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GurmukhiLine1.Location = New System.Drawing.Point(8, 83)
        Me.GurmukhiLine1.Name = "txtGurmukhi1"
        Me.GurmukhiLine1.Size = New System.Drawing.Size(884, 22)
        Me.GurmukhiLine1.TabIndex = 4
        Me.GurmukhiLine1.Text = ""
        Me.GurmukhiLine1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GurmukhiLine2
        '
        Me.GurmukhiLine2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GurmukhiLine2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GurmukhiLine2.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GurmukhiLine2.Location = New System.Drawing.Point(8, 107)
        Me.GurmukhiLine2.Name = "txtGurmukhi2"
        Me.GurmukhiLine2.Size = New System.Drawing.Size(884, 22)
        Me.GurmukhiLine2.TabIndex = 5
        Me.GurmukhiLine2.Text = ""
        Me.GurmukhiLine2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GurmukhiLine3
        '
        Me.GurmukhiLine3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GurmukhiLine3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GurmukhiLine3.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GurmukhiLine3.Location = New System.Drawing.Point(8, 131)
        Me.GurmukhiLine3.Name = "txtGurmukhi3"
        Me.GurmukhiLine3.Size = New System.Drawing.Size(884, 22)
        Me.GurmukhiLine3.TabIndex = 6
        Me.GurmukhiLine3.Text = ""
        Me.GurmukhiLine3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GurmukhiLine4
        '
        Me.GurmukhiLine4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GurmukhiLine4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GurmukhiLine4.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GurmukhiLine4.Location = New System.Drawing.Point(8, 155)
        Me.GurmukhiLine4.Name = "txtGurmukhi4"
        Me.GurmukhiLine4.Size = New System.Drawing.Size(884, 22)
        Me.GurmukhiLine4.TabIndex = 7
        Me.GurmukhiLine4.Text = ""
        Me.GurmukhiLine4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GurmukhiLine5
        '
        Me.GurmukhiLine5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GurmukhiLine5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GurmukhiLine5.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GurmukhiLine5.Location = New System.Drawing.Point(8, 179)
        Me.GurmukhiLine5.Name = "txtGurmukhi5"
        Me.GurmukhiLine5.Size = New System.Drawing.Size(884, 22)
        Me.GurmukhiLine5.TabIndex = 8
        Me.GurmukhiLine5.Text = ""
        Me.GurmukhiLine5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GurmukhiLine6
        '
        Me.GurmukhiLine6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GurmukhiLine6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GurmukhiLine6.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GurmukhiLine6.Location = New System.Drawing.Point(8, 203)
        Me.GurmukhiLine6.Name = "txtGurmukhi6"
        Me.GurmukhiLine6.Size = New System.Drawing.Size(884, 22)
        Me.GurmukhiLine6.TabIndex = 9
        Me.GurmukhiLine6.Text = ""
        Me.GurmukhiLine6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GurmukhiLine7
        '
        Me.GurmukhiLine7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GurmukhiLine7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GurmukhiLine7.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GurmukhiLine7.Location = New System.Drawing.Point(8, 227)
        Me.GurmukhiLine7.Name = "txtGurmukhi7"
        Me.GurmukhiLine7.Size = New System.Drawing.Size(884, 22)
        Me.GurmukhiLine7.TabIndex = 10
        Me.GurmukhiLine7.Text = ""
        Me.GurmukhiLine7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GurmukhiLine0
        '
        Me.GurmukhiLine0.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GurmukhiLine0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GurmukhiLine0.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GurmukhiLine0.Location = New System.Drawing.Point(8, 59)
        Me.GurmukhiLine0.Name = "txtGurmukhi0"
        Me.GurmukhiLine0.Size = New System.Drawing.Size(884, 22)
        Me.GurmukhiLine0.TabIndex = 11
        Me.GurmukhiLine0.Text = ""
        Me.GurmukhiLine0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EnglishLine0
        '
        Me.EnglishLine0.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EnglishLine0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EnglishLine0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnglishLine0.Location = New System.Drawing.Point(8, 315)
        Me.EnglishLine0.Multiline = True
        Me.EnglishLine0.Name = "txtEnglish0"
        Me.EnglishLine0.Size = New System.Drawing.Size(884, 40)
        Me.EnglishLine0.TabIndex = 19
        Me.EnglishLine0.Text = "TextBox7"
        Me.EnglishLine0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EnglishLine7
        '
        Me.EnglishLine7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EnglishLine7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EnglishLine7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnglishLine7.Location = New System.Drawing.Point(8, 483)
        Me.EnglishLine7.Multiline = True
        Me.EnglishLine7.Name = "txtEnglish7"
        Me.EnglishLine7.Size = New System.Drawing.Size(884, 40)
        Me.EnglishLine7.TabIndex = 18
        Me.EnglishLine7.Text = "TextBox7"
        Me.EnglishLine7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EnglishLine6
        '
        Me.EnglishLine6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EnglishLine6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EnglishLine6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnglishLine6.Location = New System.Drawing.Point(8, 459)
        Me.EnglishLine6.Multiline = True
        Me.EnglishLine6.Name = "txtEnglish6"
        Me.EnglishLine6.Size = New System.Drawing.Size(884, 40)
        Me.EnglishLine6.TabIndex = 17
        Me.EnglishLine6.Text = "TextBox6"
        Me.EnglishLine6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EnglishLine5
        '
        Me.EnglishLine5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EnglishLine5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EnglishLine5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnglishLine5.Location = New System.Drawing.Point(8, 435)
        Me.EnglishLine5.Multiline = True
        Me.EnglishLine5.Name = "txtEnglish5"
        Me.EnglishLine5.Size = New System.Drawing.Size(884, 40)
        Me.EnglishLine5.TabIndex = 16
        Me.EnglishLine5.Text = "TextBox5"
        Me.EnglishLine5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EnglishLine4
        '
        Me.EnglishLine4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EnglishLine4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EnglishLine4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnglishLine4.Location = New System.Drawing.Point(8, 411)
        Me.EnglishLine4.Multiline = True
        Me.EnglishLine4.Name = "txtEnglish4"
        Me.EnglishLine4.Size = New System.Drawing.Size(884, 40)
        Me.EnglishLine4.TabIndex = 15
        Me.EnglishLine4.Text = "TextBox4"
        Me.EnglishLine4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EnglishLine3
        '
        Me.EnglishLine3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EnglishLine3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EnglishLine3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnglishLine3.Location = New System.Drawing.Point(8, 387)
        Me.EnglishLine3.Multiline = True
        Me.EnglishLine3.Name = "txtEnglish3"
        Me.EnglishLine3.Size = New System.Drawing.Size(884, 40)
        Me.EnglishLine3.TabIndex = 14
        Me.EnglishLine3.Text = "TextBox3"
        Me.EnglishLine3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EnglishLine2
        '
        Me.EnglishLine2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EnglishLine2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EnglishLine2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnglishLine2.Location = New System.Drawing.Point(8, 363)
        Me.EnglishLine2.Multiline = True
        Me.EnglishLine2.Name = "txtEnglish2"
        Me.EnglishLine2.Size = New System.Drawing.Size(884, 40)
        Me.EnglishLine2.TabIndex = 13
        Me.EnglishLine2.Text = "TextBox2"
        Me.EnglishLine2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EnglishLine1
        '
        Me.EnglishLine1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EnglishLine1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EnglishLine1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnglishLine1.Location = New System.Drawing.Point(8, 339)
        Me.EnglishLine1.Multiline = True
        Me.EnglishLine1.Name = "txtEnglish1"
        Me.EnglishLine1.Size = New System.Drawing.Size(884, 40)
        Me.EnglishLine1.TabIndex = 12
        Me.EnglishLine1.Text = "TextBox1"
        Me.EnglishLine1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GurmukhiLine8
        '
        Me.GurmukhiLine8.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GurmukhiLine8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GurmukhiLine8.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GurmukhiLine8.Location = New System.Drawing.Point(8, 251)
        Me.GurmukhiLine8.Name = "txtGurmukhi8"
        Me.GurmukhiLine8.Size = New System.Drawing.Size(884, 22)
        Me.GurmukhiLine8.TabIndex = 21
        Me.GurmukhiLine8.Text = ""
        Me.GurmukhiLine8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GurmukhiLine10
        '
        Me.GurmukhiLine10.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GurmukhiLine10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GurmukhiLine10.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GurmukhiLine10.Location = New System.Drawing.Point(8, 291)
        Me.GurmukhiLine10.Name = "txtGurmukhi10"
        Me.GurmukhiLine10.Size = New System.Drawing.Size(884, 22)
        Me.GurmukhiLine10.TabIndex = 22
        Me.GurmukhiLine10.Text = ""
        Me.GurmukhiLine10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EnglishLine8
        '
        Me.EnglishLine8.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EnglishLine8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EnglishLine8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnglishLine8.Location = New System.Drawing.Point(8, 552)
        Me.EnglishLine8.Multiline = True
        Me.EnglishLine8.Name = "txtEnglish8"
        Me.EnglishLine8.Size = New System.Drawing.Size(884, 40)
        Me.EnglishLine8.TabIndex = 23
        Me.EnglishLine8.Text = "Textbox7"
        Me.EnglishLine8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EnglishLine9
        '
        Me.EnglishLine9.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EnglishLine9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EnglishLine9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnglishLine9.Location = New System.Drawing.Point(8, 584)
        Me.EnglishLine9.Multiline = True
        Me.EnglishLine9.Name = "txtEnglish9"
        Me.EnglishLine9.Size = New System.Drawing.Size(884, 40)
        Me.EnglishLine9.TabIndex = 24
        Me.EnglishLine9.Text = "TextBox7"
        Me.EnglishLine9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EnglishLine10
        '
        Me.EnglishLine10.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EnglishLine10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EnglishLine10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnglishLine10.Location = New System.Drawing.Point(8, 520)
        Me.EnglishLine10.Multiline = True
        Me.EnglishLine10.Name = "txtEnglish10"
        Me.EnglishLine10.Size = New System.Drawing.Size(884, 40)
        Me.EnglishLine10.TabIndex = 25
        Me.EnglishLine10.Text = "TextBox7"
        Me.EnglishLine10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DockManager
        '
        Appearance5.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.DockManager.DefaultPaneSettings.Appearance = Appearance5
        DockAreaPane1.ChildPaneStyle = CType(2, Infragistics.Win.UltraWinDock.ChildPaneStyle)
        DockableControlPane1.Control = Me.FontsPanel
        DockableControlPane1.FlyoutSize = New System.Drawing.Size(182, -1)
        DockableControlPane1.OriginalControlBounds = New System.Drawing.Rectangle(144, 48, 188, 556)
        DockableControlPane1.Size = New System.Drawing.Size(182, 646)
        DockableControlPane1.Text = "Fonts and Speed"
        DockAreaPane1.Panes.AddRange(New Infragistics.Win.UltraWinDock.DockablePaneBase() {DockableControlPane1})
        DockAreaPane1.Size = New System.Drawing.Size(175, 646)
        Me.DockManager.DockAreas.AddRange(New Infragistics.Win.UltraWinDock.DockAreaPane() {DockAreaPane1})
        Me.DockManager.DragWindowColor = System.Drawing.Color.FromArgb(215, 228, 245)
        Me.DockManager.HostControl = Me
        '
        'LeftUnpinnedArea
        '
        Me.LeftUnpinnedArea.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftUnpinnedArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeftUnpinnedArea.Location = New System.Drawing.Point(0, 0)
        Me.LeftUnpinnedArea.Name = "_frmAkhandUnpinnedTabAreaLeft"
        Me.LeftUnpinnedArea.Owner = Me.DockManager
        Me.LeftUnpinnedArea.Size = New System.Drawing.Size(0, 646)
        Me.LeftUnpinnedArea.TabIndex = 26
        '
        'RightUnpinnedArea
        '
        Me.RightUnpinnedArea.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightUnpinnedArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightUnpinnedArea.Location = New System.Drawing.Point(1080, 0)
        Me.RightUnpinnedArea.Name = "_frmAkhandUnpinnedTabAreaRight"
        Me.RightUnpinnedArea.Owner = Me.DockManager
        Me.RightUnpinnedArea.Size = New System.Drawing.Size(0, 646)
        Me.RightUnpinnedArea.TabIndex = 27
        '
        'TopUnpinnedArea
        '
        Me.TopUnpinnedArea.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopUnpinnedArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopUnpinnedArea.Location = New System.Drawing.Point(0, 0)
        Me.TopUnpinnedArea.Name = "_frmAkhandUnpinnedTabAreaTop"
        Me.TopUnpinnedArea.Owner = Me.DockManager
        Me.TopUnpinnedArea.Size = New System.Drawing.Size(1080, 0)
        Me.TopUnpinnedArea.TabIndex = 28
        '
        'BottomUnpinnedArea
        '
        Me.BottomUnpinnedArea.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomUnpinnedArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomUnpinnedArea.Location = New System.Drawing.Point(0, 646)
        Me.BottomUnpinnedArea.Name = "_frmAkhandUnpinnedTabAreaBottom"
        Me.BottomUnpinnedArea.Owner = Me.DockManager
        Me.BottomUnpinnedArea.Size = New System.Drawing.Size(1080, 0)
        Me.BottomUnpinnedArea.TabIndex = 29
        '
        'AutoHideControl
        '
        Me.AutoHideControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoHideControl.Location = New System.Drawing.Point(21, 0)
        Me.AutoHideControl.Name = "_frmAkhandAutoHideControl"
        Me.AutoHideControl.Owner = Me.DockManager
        Me.AutoHideControl.Size = New System.Drawing.Size(187, 646)
        Me.AutoHideControl.TabIndex = 30
        '
        'DockableWindow
        '
        Me.DockableWindow.Controls.Add(Me.FontsPanel)
        Me.DockableWindow.Location = New System.Drawing.Point(0, 0)
        Me.DockableWindow.Name = "DockableWindow1"
        Me.DockableWindow.Owner = Me.DockManager
        Me.DockableWindow.Size = New System.Drawing.Size(175, 646)
        Me.DockableWindow.TabIndex = 34
        '
        'DockingArea
        '
        Me.DockingArea.Controls.Add(Me.DockableWindow)
        Me.DockingArea.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockingArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DockingArea.Location = New System.Drawing.Point(0, 0)
        Me.DockingArea.Name = "WindowDockingArea1"
        Me.DockingArea.Owner = Me.DockManager
        Me.DockingArea.Size = New System.Drawing.Size(180, 646)
        Me.DockingArea.TabIndex = 32
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.GurmukhiLine9)
        Me.MainPanel.Controls.Add(Me.EnglishBox)
        Me.MainPanel.Controls.Add(Me.TextPadBox)
        Me.MainPanel.Controls.Add(Me.EnglishLine7)
        Me.MainPanel.Controls.Add(Me.EnglishLine6)
        Me.MainPanel.Controls.Add(Me.EnglishLine5)
        Me.MainPanel.Controls.Add(Me.EnglishLine4)
        Me.MainPanel.Controls.Add(Me.EnglishLine3)
        Me.MainPanel.Controls.Add(Me.GurmukhiLine1)
        Me.MainPanel.Controls.Add(Me.GurmukhiLine2)
        Me.MainPanel.Controls.Add(Me.EnglishLine2)
        Me.MainPanel.Controls.Add(Me.GurmukhiLine3)
        Me.MainPanel.Controls.Add(Me.EnglishLine1)
        Me.MainPanel.Controls.Add(Me.GurmukhiLine4)
        Me.MainPanel.Controls.Add(Me.GurmukhiLine5)
        Me.MainPanel.Controls.Add(Me.GurmukhiLine8)
        Me.MainPanel.Controls.Add(Me.GurmukhiLine6)
        Me.MainPanel.Controls.Add(Me.GurmukhiLine10)
        Me.MainPanel.Controls.Add(Me.GurmukhiLine7)
        Me.MainPanel.Controls.Add(Me.EnglishLine8)
        Me.MainPanel.Controls.Add(Me.GurmukhiLine0)
        Me.MainPanel.Controls.Add(Me.EnglishLine9)
        Me.MainPanel.Controls.Add(Me.EnglishLine0)
        Me.MainPanel.Controls.Add(Me.EnglishLine10)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(180, 0)
        Me.MainPanel.Name = "Panel1"
        Me.MainPanel.Size = New System.Drawing.Size(900, 646)
        Me.MainPanel.TabIndex = 33
        '
        'GurmukhiLine9
        '
        Me.GurmukhiLine9.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GurmukhiLine9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GurmukhiLine9.Font = New System.Drawing.Font("GurbaniAkharHeavy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GurmukhiLine9.Location = New System.Drawing.Point(8, 264)
        Me.GurmukhiLine9.Name = "txtGurmukhi9"
        Me.GurmukhiLine9.Size = New System.Drawing.Size(884, 22)
        Me.GurmukhiLine9.TabIndex = 27
        Me.GurmukhiLine9.Text = ""
        Me.GurmukhiLine9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EnglishBox
        '
        Me.EnglishBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EnglishBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.EnglishBox.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnglishBox.Location = New System.Drawing.Point(0, 20)
        Me.EnglishBox.Name = "txtEnglish"
        Me.EnglishBox.Size = New System.Drawing.Size(900, 18)
        Me.EnglishBox.TabIndex = 26
        Me.EnglishBox.Text = ""
        Me.EnglishBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmAkhand
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1080, 646)
        Me.Controls.Add(Me.AutoHideControl)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.DockingArea)
        Me.Controls.Add(Me.TopUnpinnedArea)
        Me.Controls.Add(Me.BottomUnpinnedArea)
        Me.Controls.Add(Me.RightUnpinnedArea)
        Me.Controls.Add(Me.LeftUnpinnedArea)
        Me.KeyPreview = True
        Me.Name = "frmAkhand"
        Me.Text = "SikhiToTheMAX"
        Me.FontsPanel.ResumeLayout(False)
        CType(Me.PunjFontCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EngFontCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GurFontCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockableWindow.ResumeLayout(False)
        Me.DockingArea.ResumeLayout(False)
        Me.MainPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
