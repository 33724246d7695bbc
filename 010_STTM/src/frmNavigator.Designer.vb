Partial Public Class frmNavigator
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
    Friend WithEvents OpacityTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents TransparencyLabel As System.Windows.Forms.Label
    Friend WithEvents TabControl As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents SharedControlsPage As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents ShabadPage As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents SearchButton As Infragistics.Win.Misc.UltraButton
    Friend WithEvents SettingsPage As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents SubSearchPage As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents CloseButton As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GurmukhiTextEditor As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents SubSearchList As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents SearchPicture As System.Windows.Forms.PictureBox
    Friend WithEvents ShabadTree As Infragistics.Win.UltraWinTree.UltraTree
    Private ImageList1 As System.Windows.Forms.ImageList
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmNavigator))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ShabadPage = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ShabadTree = New Infragistics.Win.UltraWinTree.UltraTree
        Me.SubSearchPage = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.SearchPicture = New System.Windows.Forms.PictureBox
        Me.SubSearchList = New Infragistics.Win.UltraWinListView.UltraListView
        Me.GurmukhiTextEditor = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.SearchButton = New Infragistics.Win.Misc.UltraButton
        Me.SettingsPage = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.TransparencyLabel = New System.Windows.Forms.Label
        Me.OpacityTrackBar = New System.Windows.Forms.TrackBar
        Me.TabControl = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.SharedControlsPage = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.CloseButton = New Infragistics.Win.Misc.UltraButton
        Me.ShabadPage.SuspendLayout()
        CType(Me.ShabadTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SubSearchPage.SuspendLayout()
        CType(Me.SubSearchList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GurmukhiTextEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SettingsPage.SuspendLayout()
        CType(Me.OpacityTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShabadPage
        '
        Me.ShabadPage.Controls.Add(Me.ShabadTree)
        Me.ShabadPage.Location = New System.Drawing.Point(-10000, -10000)
        Me.ShabadPage.Name = "UltraTabPageControl1"
        Me.ShabadPage.Size = New System.Drawing.Size(346, 177)
        '
        'ShabadTree
        '
        Me.ShabadTree.Font = New System.Drawing.Font("GurbaniAkharHeavy", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShabadTree.HideSelection = False
        Me.ShabadTree.Location = New System.Drawing.Point(8, 8)
        Me.ShabadTree.Name = "utShabad"
        Me.ShabadTree.Size = New System.Drawing.Size(328, 160)
        Me.ShabadTree.TabIndex = 0
        '
        'SubSearchPage
        '
        Me.SubSearchPage.Controls.Add(Me.SearchPicture)
        Me.SubSearchPage.Controls.Add(Me.SubSearchList)
        Me.SubSearchPage.Controls.Add(Me.GurmukhiTextEditor)
        Me.SubSearchPage.Controls.Add(Me.SearchButton)
        Me.SubSearchPage.Location = New System.Drawing.Point(-10000, -10000)
        Me.SubSearchPage.Name = "UltraTabPageControl3"
        Me.SubSearchPage.Size = New System.Drawing.Size(346, 177)
        '
        'SearchPicture
        '
        Me.SearchPicture.Image = CType(resources.GetObject("picSearch.Image"), System.Drawing.Image)
        Me.SearchPicture.Location = New System.Drawing.Point(88, 24)
        Me.SearchPicture.Name = "picSearch"
        Me.SearchPicture.Size = New System.Drawing.Size(168, 112)
        Me.SearchPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SearchPicture.TabIndex = 26
        Me.SearchPicture.TabStop = False
        Me.SearchPicture.Visible = False
        '
        'SubSearchList
        '
        Me.SubSearchList.Font = New System.Drawing.Font("GurbaniAkharHeavy", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubSearchList.Location = New System.Drawing.Point(8, 8)
        Me.SubSearchList.Name = "ulSubSearch"
        Me.SubSearchList.Size = New System.Drawing.Size(328, 136)
        Me.SubSearchList.TabIndex = 25
        Me.SubSearchList.Text = "UltraListView1"
        Me.SubSearchList.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        '
        'GurmukhiTextEditor
        '
        Me.GurmukhiTextEditor.Font = New System.Drawing.Font("GurbaniAkharHeavy", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GurmukhiTextEditor.Location = New System.Drawing.Point(8, 152)
        Me.GurmukhiTextEditor.Name = "utxGur"
        Me.GurmukhiTextEditor.Size = New System.Drawing.Size(144, 29)
        Me.GurmukhiTextEditor.TabIndex = 24
        '
        'SearchButton
        '
        Me.SearchButton.Location = New System.Drawing.Point(160, 152)
        Me.SearchButton.Name = "ubSearch"
        Me.SearchButton.Size = New System.Drawing.Size(56, 32)
        Me.SearchButton.TabIndex = 22
        Me.SearchButton.Text = "Search"
        '
        'SettingsPage
        '
        Me.SettingsPage.Controls.Add(Me.TransparencyLabel)
        Me.SettingsPage.Controls.Add(Me.OpacityTrackBar)
        Me.SettingsPage.Location = New System.Drawing.Point(2, 2)
        Me.SettingsPage.Name = "UltraTabPageControl2"
        Me.SettingsPage.Size = New System.Drawing.Size(346, 177)
        '
        'TransparencyLabel
        '
        Me.TransparencyLabel.Location = New System.Drawing.Point(8, 16)
        Me.TransparencyLabel.Name = "Label1"
        Me.TransparencyLabel.Size = New System.Drawing.Size(80, 16)
        Me.TransparencyLabel.TabIndex = 2
        Me.TransparencyLabel.Text = "Transparency"
        '
        'OpacityTrackBar
        '
        Me.OpacityTrackBar.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.OpacityTrackBar.LargeChange = 10
        Me.OpacityTrackBar.Location = New System.Drawing.Point(48, 48)
        Me.OpacityTrackBar.Maximum = 100
        Me.OpacityTrackBar.Minimum = 10
        Me.OpacityTrackBar.Name = "TrackBarOp"
        Me.OpacityTrackBar.Size = New System.Drawing.Size(256, 45)
        Me.OpacityTrackBar.SmallChange = 5
        Me.OpacityTrackBar.TabIndex = 1
        Me.OpacityTrackBar.TickStyle = System.Windows.Forms.TickStyle.None
        Me.OpacityTrackBar.Value = 100
        '
        'TabControl
        '
        Appearance1.BackColor = System.Drawing.SystemColors.HighlightText
        Appearance1.BackColor2 = System.Drawing.SystemColors.InactiveCaptionText
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalLeftDark
        Me.TabControl.Appearance = Appearance1
        Me.TabControl.Controls.Add(Me.SharedControlsPage)
        Me.TabControl.Controls.Add(Me.ShabadPage)
        Me.TabControl.Controls.Add(Me.SettingsPage)
        Me.TabControl.Controls.Add(Me.SubSearchPage)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Name = "UltraTabControl1"
        Me.TabControl.SharedControlsPage = Me.SharedControlsPage
        Me.TabControl.Size = New System.Drawing.Size(350, 200)
        Me.TabControl.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.HotTrack
        Me.TabControl.TabButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Appearance2.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Appearance2.BackColor2 = System.Drawing.SystemColors.HighlightText
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBottomLight
        Me.TabControl.TabHeaderAreaAppearance = Appearance2
        Me.TabControl.TabIndex = 4
        Me.TabControl.TabOrientation = Infragistics.Win.UltraWinTabs.TabOrientation.LeftTop
        UltraTab5.TabPage = Me.ShabadPage
        UltraTab5.Text = "Shabad"
        UltraTab6.TabPage = Me.SubSearchPage
        UltraTab6.Text = "Sub Search"
        UltraTab7.TabPage = Me.SettingsPage
        UltraTab7.Text = "Settings"
        UltraTab7.Visible = False
        Me.TabControl.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab5, UltraTab6, UltraTab7})
        '
        'SharedControlsPage
        '
        Me.SharedControlsPage.Location = New System.Drawing.Point(-10000, -10000)
        Me.SharedControlsPage.Name = "UltraTabSharedControlsPage1"
        Me.SharedControlsPage.Size = New System.Drawing.Size(346, 177)
        '
        'CloseButton
        '
        Appearance3.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBottom
        Me.CloseButton.Appearance = Appearance3
        Me.CloseButton.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.CloseButton.Location = New System.Drawing.Point(208, 176)
        Me.CloseButton.Name = "ubClose"
        Me.CloseButton.Size = New System.Drawing.Size(136, 24)
        Me.CloseButton.TabIndex = 5
        Me.CloseButton.Text = "Back To Search Screen"
        '
        'frmNavigator
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        'Text is set before ClientSize: under Mono, setting it after shrinks the client area and cuts off Back To Search Screen
        Me.Text = "SikhiToTheMAX - Slide Navigator"
        Me.ClientSize = New System.Drawing.Size(350, 200)
        Me.ControlBox = False
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.TabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNavigator"
        Me.ShabadPage.ResumeLayout(False)
        CType(Me.ShabadTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SubSearchPage.ResumeLayout(False)
        CType(Me.SubSearchList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GurmukhiTextEditor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SettingsPage.ResumeLayout(False)
        CType(Me.OpacityTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
