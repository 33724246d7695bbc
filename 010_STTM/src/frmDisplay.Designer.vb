Partial Class frmDisplay
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents EditorBox As System.Windows.Forms.RichTextBox
	Friend WithEvents ToolbarsManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
	Friend WithEvents FillPanel As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
     Me.components = New System.ComponentModel.Container
     Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("UltraToolbar1")
     Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool1")
     Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool2")
     Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool1")
     Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool2")
     Me.EditorBox = New System.Windows.Forms.RichTextBox
     Me.ToolbarsManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
     Me.FillPanel = New System.Windows.Forms.Panel
     Me.LeftDockArea = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
     Me.RightDockArea = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
     Me.TopDockArea = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
     Me.BottomDockArea = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
     CType(Me.ToolbarsManager, System.ComponentModel.ISupportInitialize).BeginInit()
     Me.FillPanel.SuspendLayout()
     Me.SuspendLayout()
     '
     'EditorBox
     '
     Me.EditorBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                 Or System.Windows.Forms.AnchorStyles.Left) _
                 Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
     Me.EditorBox.Location = New System.Drawing.Point(0, 0)
     Me.EditorBox.Name = "RichTextBox1"
     Me.EditorBox.Size = New System.Drawing.Size(924, 460)
     Me.EditorBox.TabIndex = 0
     Me.EditorBox.Text = "RichTextBox1"
     '
     'ToolbarsManager
     '
     Me.ToolbarsManager.DesignerFlags = 1
     Me.ToolbarsManager.DockWithinContainer = Me
     Me.ToolbarsManager.ShowFullMenusDelay = 500
     UltraToolbar1.DockedColumn = 0
     UltraToolbar1.DockedRow = 0
     UltraToolbar1.Text = "UltraToolbar1"
     UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2})
     Me.ToolbarsManager.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
     ButtonTool4.SharedProps.Caption = "Line By Line"
     ButtonTool4.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
     ButtonTool5.SharedProps.Caption = "Split"
     ButtonTool5.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
     Me.ToolbarsManager.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool4, ButtonTool5})
     '
     'FillPanel
     '
     Me.FillPanel.Controls.Add(Me.EditorBox)
     Me.FillPanel.Cursor = System.Windows.Forms.Cursors.Default
     Me.FillPanel.Dock = System.Windows.Forms.DockStyle.Fill
     Me.FillPanel.Location = New System.Drawing.Point(0, 24)
     Me.FillPanel.Name = "frmDisplay_Fill_Panel"
     Me.FillPanel.Size = New System.Drawing.Size(920, 454)
     Me.FillPanel.TabIndex = 0
     '
     'LeftDockArea
     '
     Me.LeftDockArea.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
     Me.LeftDockArea.BackColor = System.Drawing.SystemColors.Control
     Me.LeftDockArea.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
     Me.LeftDockArea.ForeColor = System.Drawing.SystemColors.ControlText
     Me.LeftDockArea.Location = New System.Drawing.Point(0, 24)
     Me.LeftDockArea.Name = "_frmDisplay_Toolbars_Dock_Area_Left"
     Me.LeftDockArea.Size = New System.Drawing.Size(0, 454)
     Me.LeftDockArea.ToolbarsManager = Me.ToolbarsManager
     '
     'RightDockArea
     '
     Me.RightDockArea.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
     Me.RightDockArea.BackColor = System.Drawing.SystemColors.Control
     Me.RightDockArea.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
     Me.RightDockArea.ForeColor = System.Drawing.SystemColors.ControlText
     Me.RightDockArea.Location = New System.Drawing.Point(920, 24)
     Me.RightDockArea.Name = "_frmDisplay_Toolbars_Dock_Area_Right"
     Me.RightDockArea.Size = New System.Drawing.Size(0, 454)
     Me.RightDockArea.ToolbarsManager = Me.ToolbarsManager
     '
     'TopDockArea
     '
     Me.TopDockArea.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
     Me.TopDockArea.BackColor = System.Drawing.SystemColors.Control
     Me.TopDockArea.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
     Me.TopDockArea.ForeColor = System.Drawing.SystemColors.ControlText
     Me.TopDockArea.Location = New System.Drawing.Point(0, 0)
     Me.TopDockArea.Name = "_frmDisplay_Toolbars_Dock_Area_Top"
     Me.TopDockArea.Size = New System.Drawing.Size(920, 24)
     Me.TopDockArea.ToolbarsManager = Me.ToolbarsManager
     '
     'BottomDockArea
     '
     Me.BottomDockArea.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
     Me.BottomDockArea.BackColor = System.Drawing.SystemColors.Control
     Me.BottomDockArea.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
     Me.BottomDockArea.ForeColor = System.Drawing.SystemColors.ControlText
     Me.BottomDockArea.Location = New System.Drawing.Point(0, 478)
     Me.BottomDockArea.Name = "_frmDisplay_Toolbars_Dock_Area_Bottom"
     Me.BottomDockArea.Size = New System.Drawing.Size(920, 0)
     Me.BottomDockArea.ToolbarsManager = Me.ToolbarsManager
     '
     'frmDisplay
     '
     Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
     Me.ClientSize = New System.Drawing.Size(920, 478)
     Me.Controls.Add(Me.FillPanel)
     Me.Controls.Add(Me.LeftDockArea)
     Me.Controls.Add(Me.RightDockArea)
     Me.Controls.Add(Me.TopDockArea)
     Me.Controls.Add(Me.BottomDockArea)
     Me.Name = "frmDisplay"
     Me.Text = "frmDisplay"
     CType(Me.ToolbarsManager, System.ComponentModel.ISupportInitialize).EndInit()
     Me.FillPanel.ResumeLayout(False)
     Me.ResumeLayout(False)

   End Sub
	Friend WithEvents LeftDockArea As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents RightDockArea As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents TopDockArea As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents BottomDockArea As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
#End Region
End Class
