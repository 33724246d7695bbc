/*
 * Lets the user edit the layout of one column set of a tree on a private copy, then write the
 * result back. Setting ColumnSet copies the whole source tree into columnSetTree through a binary
 * stream. DesignerColumnSet maps the source set to its counterpart in that copy. Drags, context
 * menus, the layout options tree and the property grid all act on the copy, except the five Allow*
 * options, which are bound to the source set. UpdateColumnSet copies visibility, layout info,
 * label position and label style back to the source. The dock layout can be saved to and restored
 * from the registry.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using System.Reflection;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using Infragistics.Shared;
using Microsoft.Win32;
using Infragistics.Win.Layout;
using Infragistics.Win.UltraWinDock;
using Infragistics.Win.UltraWinTabs;
using Infragistics.Win.Misc;

using Infragistics.Win;
using Infragistics.Win.UltraWinTree;
using Infragistics.Win.UltraWinToolbars;


namespace Infragistics.Win.UltraWinTree.Design
{
	/// <summary>
	/// Control for designing the layout of a column set.
	/// </summary>
	[System.ComponentModel.ToolboxItem(false)]
	internal class ColumnSetLayoutDesigner : System.Windows.Forms.UserControl, IToolTipItem
	{
		#region Member Variables

		/// <summary>
		/// Source column set being edited. Most edits land on the copy in columnSetTree and reach
		/// this object only when UpdateColumnSet runs.
		/// </summary>
		private UltraTreeColumnSet			columnSet = null;
		/// <summary>
		/// Available-columns list. It is bound to the designer copy when ColumnSet is set and to
		/// null when ColumnSet is cleared.
		/// </summary>
		private ColumnSetColumnList			columnSetList = null;

		#region Tool keys

		/// <summary>
		/// Each key names a tool in toolbarsManagerMenu's Tools collection, the menu instances
		/// added by key, and a case label in the click and dropdown handlers. All of these must
		/// stay equal.
		/// </summary>
		private const string				ColumnContextMenuKey			= "ColumnContextMenu";
		private const string				LabelPositonContextMenuKey		= "LabelPositionContextMenu";
		private const string				LabelPositonListToolKey			= "LabelPositionList";
		private const string				HideColumnToolKey				= "HideColumn";
		private const string				ColumnSettingsToolKey			= "ColumnSettings";
		private const string				TreeContextMenuKey				= "TreeContextMenu";
		private const string				SelectAllColumnsKey				= "SelectAllColumns";
		private const string				ShowAllColumnsKey				= "ShowAllColumns";
		private const string				HideAllColumnsKey				= "HideAllColumns";
		private const string				AvailableColumnsKey				= "AvailableColumns";
		private const string				LayoutOptionsKey				= "LayoutOptions";
		private const string				ResetLayoutKey					= "ResetLayout";

		#endregion Tool keys

		/// <summary>
		/// Resource lookups build their names from this prefix. A property caption is prefix plus
		/// property name, for example "ColumnSetLayout_AllowColMoving". A value tooltip also
		/// appends an underscore and the enum value name.
		/// </summary>
		private const string		PropertyNameResourcePrefix				= "ColumnSetLayout_";

		#region Private Vars

		private System.ComponentModel.IContainer		components;
		private UltraDockManager						dockManager;
		private UnpinnedTabArea							_ColumnSetLayoutDesignerUnpinnedTabAreaLeft;
		private UnpinnedTabArea							_ColumnSetLayoutDesignerUnpinnedTabAreaRight;
		private UnpinnedTabArea							_ColumnSetLayoutDesignerUnpinnedTabAreaTop;
		private UnpinnedTabArea							_ColumnSetLayoutDesignerUnpinnedTabAreaBottom;
		private AutoHideControl							_ColumnSetLayoutDesignerAutoHideControl;
		private System.Windows.Forms.Panel				pnlColumnList;
		private System.Windows.Forms.Panel				pnlLayoutProperties;
		private DockableWindow							dockableWindow1;
		private DockableWindow							dockableWindow2;
		private System.Windows.Forms.Panel				pnlTreeLayout;
		private ColumnSetLayoutTree				        columnSetTree;
		private UltraPropPagePropertyGrid				propertyGrid;
		private UltraButton								cmdReflowLayout;
		private System.Windows.Forms.NumericUpDown		numericUpDownColumns;
		private UltraExpandableGroupBox					grpArrangeColumns;
		private UltraExpandableGroupBoxPanel			grpPanelArrangeColumns;
		private System.Windows.Forms.Panel				pnlColumnProperties;
		private DockableWindow							dockableWindow3;
		private System.Windows.Forms.ImageList			ilTreeImages;
		private UltraTree								treePropertyList;
		private UltraToolbarsManager					toolbarsManagerMenu;
		private UltraToolbarsDockArea					_ColumnSetLayoutDesigner_Toolbars_Dock_Area_Left;
		private UltraToolbarsDockArea					_ColumnSetLayoutDesigner_Toolbars_Dock_Area_Right;
		private UltraToolbarsDockArea					_ColumnSetLayoutDesigner_Toolbars_Dock_Area_Top;
		private UltraToolbarsDockArea					_ColumnSetLayoutDesigner_Toolbars_Dock_Area_Bottom;
		private WindowDockingArea						windowDockingArea2;
		/// <summary>
		/// Serves as both the CreationFilter and the DrawFilter of columnSetTree. It is not added
		/// to components, so Dispose releases it explicitly.
		/// </summary>
		private ColumnSetAdornerFilter					adornerFilter;
		/// <summary>
		/// Loaded on first use by HideColumnCursor and released in Dispose.
		/// </summary>
		private Cursor									hideColumnCursor;
		/// <summary>
		/// Created into components in the constructor, so components.Dispose releases it.
		/// </summary>
		private IGToolTip								tooltip;

		#endregion Private Vars

		#endregion Member Variables

		#region Constructor

		/// <summary>
		/// Builds the UI in dependency order: designer-generated controls, then the layout tree,
		/// column list and property grid created in code, then both context menus.
		/// InitializeDialogStrings comes last because it looks up menu tools by key and would fail
		/// if they were not yet registered.
		/// </summary>
		public ColumnSetLayoutDesigner()
		{
			InitializeComponent();

			// The arrange-columns controls stay disabled until the ColumnSet setter finds at least
			// one non-chaptered column.
			this.numericUpDownColumns.Enabled = false;
			this.cmdReflowLayout.Enabled = false;
			// InitializeComponent assigns components, so this normally finds it set. The tooltip
			// is registered with it so that Dispose releases it.
			if( components == null )
				components = new Container();
			this.tooltip = new IGToolTip( this.components );
			this.tooltip.SetToolTip( this.cmdReflowLayout, SR.GetString( "ColumnSetLayout_ArrangeColumnsTooltip" ) );

			///////////////////////////////////////////////////////////////
			// Initialize tree.
			///////////////////////////////////////////////////////////////

			this.pnlTreeLayout.SuspendLayout();
			// The layout tree is created in code. Its selection change fills the property grid,
			// its mouse-up opens the context menus, and its drag-cursor event picks the
			// hide-column cursor.
			this.columnSetTree = new ColumnSetLayoutTree();
			this.columnSetTree.Dock = System.Windows.Forms.DockStyle.Fill;
			this.columnSetTree.SelectedColumnsChanged += new EventHandler( OnSelectedColumnsChanged );
			this.columnSetTree.MouseUp += new MouseEventHandler( OnColumnSetTreeMouseUp );
			this.columnSetTree.InitializeDragCursor += new InitializeDragCursorEventHandler( OnInitializeDragCursor );
			this.pnlTreeLayout.Controls.Add( this.columnSetTree );
			this.pnlTreeLayout.ResumeLayout();

			// One filter instance handles both creating and drawing elements. The DisplayAdorners
			// property toggles it and then dirties the tree's elements.
			this.adornerFilter = new ColumnSetAdornerFilter();
			this.columnSetTree.CreationFilter = this.adornerFilter;
			this.columnSetTree.DrawFilter = this.adornerFilter;

			///////////////////////////////////////////////////////////////
			// Initialize column list.
			///////////////////////////////////////////////////////////////

			this.pnlColumnList.SuspendLayout();
			this.columnSetList = new ColumnSetColumnList();
			this.columnSetList.Dock = DockStyle.Fill;
			this.pnlColumnList.Controls.Add( this.columnSetList );
			this.pnlColumnList.ResumeLayout();

            // No column set is assigned yet, so the property tree binds to the layout tree's own
            // root column set and columnSetTree is disabled.
            this.InitializePropertyTree();

			// Node tips are supplied by this control's IToolTipItem implementation, which the
			// MouseEnterElement handler attaches to each node element.
			this.treePropertyList.Override.TipStyleNode = TipStyleNode.Show;
			this.treePropertyList.MouseUp += new MouseEventHandler( OnPropertyTreeMouseUp );

			///////////////////////////////////////////////////////////////
			// Initialize property grid.
			///////////////////////////////////////////////////////////////

			this.pnlColumnProperties.SuspendLayout();
			// The grid starts with no component. The ColumnSet setter initializes it with the
			// source tree control, or with null when the set is cleared.
			this.propertyGrid = new UltraPropPagePropertyGrid( null );
			this.propertyGrid.ToolbarVisible = false;
			this.propertyGrid.HelpVisible = true;
			this.propertyGrid.PropertySort = PropertySort.CategorizedAlphabetical;
			this.propertyGrid.Dock = DockStyle.Fill;
			this.pnlColumnProperties.Controls.Add( this.propertyGrid );
			this.pnlColumnProperties.ResumeLayout();

			///////////////////////////////////////////////////////////////
			// Initialize context menus.
			///////////////////////////////////////////////////////////////

			this.CreateColumnContextMenu();
			// Must follow CreateColumnContextMenu: the tree menu adds instances of the
			// LabelPosition and ColumnSettings tools, which that method registers with the
			// manager.
			this.CreateTreeContextMenu();



            this.dockManager.CompressUnpinnedTabs = false;


            // Runs after both menus exist because it sets captions on tools found by key.
            InitializeDialogStrings();
		}

		/// <summary>
		/// Runs the parameterless constructor first, so the ColumnSet setter sees fully built
		/// controls.
		/// </summary>
		public ColumnSetLayoutDesigner( UltraTreeColumnSet columnSet ) : this()
		{
			this.ColumnSet = columnSet;
		}

		#endregion Constructor

		#region Protected Overrides

		/// <summary>
		/// components holds the dock manager, toolbars manager, image list and tooltip. The adorner
		/// filter and the lazily created cursor are not in it, so they are disposed here as well.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if ( disposing )
			{
				if ( this.components != null )
				{
					this.components.Dispose();
				}

				if ( this.adornerFilter != null )
				{
					this.adornerFilter.Dispose();
				}

				if ( this.hideColumnCursor != null )
				{
					this.hideColumnCursor.Dispose();
				}
			}

			base.Dispose( disposing );
		}

		#endregion Protected Overrides

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinTree.UltraTreeColumnSet ultraTreeColumnSet1 = new Infragistics.Win.UltraWinTree.UltraTreeColumnSet();
            Infragistics.Win.UltraWinTree.Override _override1 = new Infragistics.Win.UltraWinTree.Override();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(ColumnSetLayoutDesigner));
            Infragistics.Win.UltraWinDock.DockAreaPane dockAreaPane1 = new Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.DockedLeft, new System.Guid("7b799ae0-d100-47b7-9cb5-2c83a479c239"));
            Infragistics.Win.UltraWinDock.DockableControlPane dockableControlPane1 = new Infragistics.Win.UltraWinDock.DockableControlPane(new System.Guid("b453ea3f-bc3c-487a-a546-f0859caa1d1d"), new System.Guid("00000000-0000-0000-0000-000000000000"), -1, new System.Guid("7b799ae0-d100-47b7-9cb5-2c83a479c239"), -1);
            Infragistics.Win.UltraWinDock.DockableGroupPane dockableGroupPane1 = new Infragistics.Win.UltraWinDock.DockableGroupPane(new System.Guid("573583db-e87e-4dc9-8acb-0da96336548f"), new System.Guid("00000000-0000-0000-0000-000000000000"), -1, new System.Guid("7b799ae0-d100-47b7-9cb5-2c83a479c239"), -1);
            Infragistics.Win.UltraWinDock.DockableControlPane dockableControlPane3 = new Infragistics.Win.UltraWinDock.DockableControlPane(new System.Guid("75dde4ec-66db-4d9e-90e2-b2da87b44c76"), new System.Guid("00000000-0000-0000-0000-000000000000"), -1, new System.Guid("573583db-e87e-4dc9-8acb-0da96336548f"), -1);
            Infragistics.Win.UltraWinDock.DockableControlPane dockableControlPane2 = new Infragistics.Win.UltraWinDock.DockableControlPane(new System.Guid("52c69793-d703-43a4-b432-e5b1af7cd85b"), new System.Guid("00000000-0000-0000-0000-000000000000"), -1, new System.Guid("573583db-e87e-4dc9-8acb-0da96336548f"), -1);
            this.pnlColumnList = new System.Windows.Forms.Panel();
            this.pnlLayoutProperties = new System.Windows.Forms.Panel();
            this.treePropertyList = new Infragistics.Win.UltraWinTree.UltraTree();
            this.ilTreeImages = new System.Windows.Forms.ImageList(this.components);
            this.grpArrangeColumns = new Infragistics.Win.Misc.UltraExpandableGroupBox();
            this.grpPanelArrangeColumns = new Infragistics.Win.Misc.UltraExpandableGroupBoxPanel();
            this.cmdReflowLayout = new Infragistics.Win.Misc.UltraButton();
            this.numericUpDownColumns = new System.Windows.Forms.NumericUpDown();
            this.pnlColumnProperties = new System.Windows.Forms.Panel();
            this.dockManager = new Infragistics.Win.UltraWinDock.UltraDockManager(this.components);
            this._ColumnSetLayoutDesignerUnpinnedTabAreaLeft = new Infragistics.Win.UltraWinDock.UnpinnedTabArea();
            this._ColumnSetLayoutDesignerUnpinnedTabAreaRight = new Infragistics.Win.UltraWinDock.UnpinnedTabArea();
            this._ColumnSetLayoutDesignerUnpinnedTabAreaTop = new Infragistics.Win.UltraWinDock.UnpinnedTabArea();
            this._ColumnSetLayoutDesignerUnpinnedTabAreaBottom = new Infragistics.Win.UltraWinDock.UnpinnedTabArea();
            this._ColumnSetLayoutDesignerAutoHideControl = new Infragistics.Win.UltraWinDock.AutoHideControl();
            this.dockableWindow1 = new Infragistics.Win.UltraWinDock.DockableWindow();
            this.dockableWindow2 = new Infragistics.Win.UltraWinDock.DockableWindow();
            this.pnlTreeLayout = new System.Windows.Forms.Panel();
            this.dockableWindow3 = new Infragistics.Win.UltraWinDock.DockableWindow();
            this.toolbarsManagerMenu = new Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(this.components);
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Left = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Right = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Top = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Bottom = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this.windowDockingArea2 = new Infragistics.Win.UltraWinDock.WindowDockingArea();
            this.pnlLayoutProperties.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.treePropertyList)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpArrangeColumns)).BeginInit();
            this.grpArrangeColumns.SuspendLayout();
            this.grpPanelArrangeColumns.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownColumns)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dockManager)).BeginInit();
            this.dockableWindow1.SuspendLayout();
            this.dockableWindow2.SuspendLayout();
            this.dockableWindow3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.toolbarsManagerMenu)).BeginInit();
            this.windowDockingArea2.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlColumnList
            // 
            this.pnlColumnList.Location = new System.Drawing.Point(0, 26);
            this.pnlColumnList.Name = "pnlColumnList";
            this.pnlColumnList.Size = new System.Drawing.Size(195, 142);
            this.pnlColumnList.TabIndex = 0;
            // 
            // pnlLayoutProperties
            // 
            this.pnlLayoutProperties.Controls.AddRange(new System.Windows.Forms.Control[] {
            this.treePropertyList,
            this.grpArrangeColumns});
            this.pnlLayoutProperties.Location = new System.Drawing.Point(0, 26);
            this.pnlLayoutProperties.Name = "pnlLayoutProperties";
            this.pnlLayoutProperties.Size = new System.Drawing.Size(195, 171);
            this.pnlLayoutProperties.TabIndex = 6;
            this.pnlLayoutProperties.Enter += new System.EventHandler(this.pnlLayoutProperties_Enter);
            this.pnlLayoutProperties.Leave += new System.EventHandler(this.pnlLayoutProperties_Leave);
            // 
            // treePropertyList
            // 
            this.treePropertyList.ColumnSettings.RootColumnSet = ultraTreeColumnSet1;
            this.treePropertyList.Dock = System.Windows.Forms.DockStyle.Fill;
            this.treePropertyList.ImageList = this.ilTreeImages;
            this.treePropertyList.Location = new System.Drawing.Point(0, 52);
            this.treePropertyList.Name = "treePropertyList";
            appearance1.Image = 0;
            _override1.NodeAppearance = appearance1;
            this.treePropertyList.NodeLevelOverrides.Add(_override1);
            this.treePropertyList.Size = new System.Drawing.Size(195, 119);
            this.treePropertyList.TabIndex = 1;
            this.treePropertyList.MouseEnterElement += new Infragistics.Win.UIElementEventHandler(this.treePropertyList_MouseEnterElement);
            this.treePropertyList.MouseLeaveElement += new Infragistics.Win.UIElementEventHandler(this.treePropertyList_MouseLeaveElement);
            // 
            // ilTreeImages
            // 
            this.ilTreeImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit;
            this.ilTreeImages.ImageSize = new System.Drawing.Size(16, 16);
            this.ilTreeImages.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("ilTreeImages.ImageStream")));
            this.ilTreeImages.TransparentColor = System.Drawing.Color.Transparent;
            // 
            // grpArrangeColumns
            // 
            this.grpArrangeColumns.Controls.AddRange(new System.Windows.Forms.Control[] {
            this.grpPanelArrangeColumns});
            this.grpArrangeColumns.Dock = System.Windows.Forms.DockStyle.Top;
            this.grpArrangeColumns.ExpandedSize = new System.Drawing.Size(240, 96);
            this.grpArrangeColumns.ExpansionIndicator = Infragistics.Win.Misc.GroupBoxExpansionIndicator.CollapseButtonOnRight;
            this.grpArrangeColumns.Name = "grpArrangeColumns";
            this.grpArrangeColumns.Size = new System.Drawing.Size(195, 52);
            this.grpArrangeColumns.SupportThemes = false;
            this.grpArrangeColumns.TabIndex = 0;
            this.grpArrangeColumns.Text = "Number of Logical Columns";
            this.grpArrangeColumns.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003;
            this.grpArrangeColumns.WrapText = false;
            // 
            // grpPanelArrangeColumns
            // 
            this.grpPanelArrangeColumns.Controls.AddRange(new System.Windows.Forms.Control[] {
            this.cmdReflowLayout,
            this.numericUpDownColumns});
            this.grpPanelArrangeColumns.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpPanelArrangeColumns.Location = new System.Drawing.Point(2, 18);
            this.grpPanelArrangeColumns.Name = "grpPanelArrangeColumns";
            this.grpPanelArrangeColumns.Size = new System.Drawing.Size(191, 32);
            this.grpPanelArrangeColumns.TabIndex = 0;
            // 
            // cmdReflowLayout
            // 
            this.cmdReflowLayout.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            this.cmdReflowLayout.Location = new System.Drawing.Point(8, 4);
            this.cmdReflowLayout.Name = "cmdReflowLayout";
            this.cmdReflowLayout.Size = new System.Drawing.Size(104, 24);
            this.cmdReflowLayout.TabIndex = 0;
            this.cmdReflowLayout.Text = "Arrange Columns";
            this.cmdReflowLayout.Click += new System.EventHandler(this.cmdReflowLayout_Click);
            // 
            // numericUpDownColumns
            // 
            this.numericUpDownColumns.Location = new System.Drawing.Point(130, 6);
            this.numericUpDownColumns.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.numericUpDownColumns.Name = "numericUpDownColumns";
            this.numericUpDownColumns.Size = new System.Drawing.Size(48, 20);
            this.numericUpDownColumns.TabIndex = 1;
            this.numericUpDownColumns.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            // 
            // pnlColumnProperties
            // 
            this.pnlColumnProperties.Location = new System.Drawing.Point(0, 26);
            this.pnlColumnProperties.Name = "pnlColumnProperties";
            this.pnlColumnProperties.Size = new System.Drawing.Size(194, 344);
            this.pnlColumnProperties.TabIndex = 0;
            // 
            // dockManager
            // 
            this.dockManager.DefaultGroupSettings.TabStyle = Infragistics.Win.UltraWinTabs.TabStyle.VisualStudio2005;
            this.dockManager.DefaultPaneSettings.AllowClose = Infragistics.Win.DefaultableBoolean.False;
            dockableControlPane1.Control = this.pnlColumnList;
            dockableControlPane1.OriginalControlBounds = new System.Drawing.Rectangle(88, 16, 160, 168);
            dockableControlPane1.Size = new System.Drawing.Size(100, 232);
            dockableControlPane1.Text = "pnlColumnList";
            dockableGroupPane1.ChildPaneStyle = Infragistics.Win.UltraWinDock.ChildPaneStyle.TabGroup;
            dockableControlPane3.Control = this.pnlLayoutProperties;
            dockableControlPane3.OriginalControlBounds = new System.Drawing.Rectangle(96, 200, 144, 160);
            dockableControlPane3.Size = new System.Drawing.Size(100, 100);
            dockableControlPane3.Text = "pnlLayoutProperties";
            dockableControlPane2.Control = this.pnlColumnProperties;
            dockableControlPane2.OriginalControlBounds = new System.Drawing.Rectangle(156, 216, 152, 128);
            dockableControlPane2.Size = new System.Drawing.Size(100, 100);
            dockableControlPane2.Text = "pnlColumnProperties";
            dockableGroupPane1.Panes.AddRange(new Infragistics.Win.UltraWinDock.DockablePaneBase[] {
            dockableControlPane3,
            dockableControlPane2});
            dockableGroupPane1.Size = new System.Drawing.Size(194, 303);
            dockAreaPane1.Panes.AddRange(new Infragistics.Win.UltraWinDock.DockablePaneBase[] {
            dockableControlPane1,
            dockableGroupPane1});
            dockAreaPane1.Size = new System.Drawing.Size(195, 392);
            this.dockManager.DockAreas.AddRange(new Infragistics.Win.UltraWinDock.DockAreaPane[] {
            dockAreaPane1});
            this.dockManager.HostControl = this;
            this.dockManager.ShowDisabledButtons = false;
            this.dockManager.ShowMenuButton = Infragistics.Win.DefaultableBoolean.False;
            this.dockManager.WindowStyle = Infragistics.Win.UltraWinDock.WindowStyle.Office2003;
            // 
            // _ColumnSetLayoutDesignerUnpinnedTabAreaLeft
            // 
            this._ColumnSetLayoutDesignerUnpinnedTabAreaLeft.Dock = System.Windows.Forms.DockStyle.Left;
            this._ColumnSetLayoutDesignerUnpinnedTabAreaLeft.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this._ColumnSetLayoutDesignerUnpinnedTabAreaLeft.Name = "_ColumnSetLayoutDesignerUnpinnedTabAreaLeft";
            this._ColumnSetLayoutDesignerUnpinnedTabAreaLeft.Owner = this.dockManager;
            this._ColumnSetLayoutDesignerUnpinnedTabAreaLeft.Size = new System.Drawing.Size(0, 392);
            this._ColumnSetLayoutDesignerUnpinnedTabAreaLeft.TabIndex = 0;
            // 
            // _ColumnSetLayoutDesignerUnpinnedTabAreaRight
            // 
            this._ColumnSetLayoutDesignerUnpinnedTabAreaRight.Dock = System.Windows.Forms.DockStyle.Right;
            this._ColumnSetLayoutDesignerUnpinnedTabAreaRight.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this._ColumnSetLayoutDesignerUnpinnedTabAreaRight.Location = new System.Drawing.Point(592, 0);
            this._ColumnSetLayoutDesignerUnpinnedTabAreaRight.Name = "_ColumnSetLayoutDesignerUnpinnedTabAreaRight";
            this._ColumnSetLayoutDesignerUnpinnedTabAreaRight.Owner = this.dockManager;
            this._ColumnSetLayoutDesignerUnpinnedTabAreaRight.Size = new System.Drawing.Size(0, 392);
            this._ColumnSetLayoutDesignerUnpinnedTabAreaRight.TabIndex = 1;
            // 
            // _ColumnSetLayoutDesignerUnpinnedTabAreaTop
            // 
            this._ColumnSetLayoutDesignerUnpinnedTabAreaTop.Dock = System.Windows.Forms.DockStyle.Top;
            this._ColumnSetLayoutDesignerUnpinnedTabAreaTop.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this._ColumnSetLayoutDesignerUnpinnedTabAreaTop.Name = "_ColumnSetLayoutDesignerUnpinnedTabAreaTop";
            this._ColumnSetLayoutDesignerUnpinnedTabAreaTop.Owner = this.dockManager;
            this._ColumnSetLayoutDesignerUnpinnedTabAreaTop.Size = new System.Drawing.Size(592, 0);
            this._ColumnSetLayoutDesignerUnpinnedTabAreaTop.TabIndex = 2;
            // 
            // _ColumnSetLayoutDesignerUnpinnedTabAreaBottom
            // 
            this._ColumnSetLayoutDesignerUnpinnedTabAreaBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this._ColumnSetLayoutDesignerUnpinnedTabAreaBottom.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this._ColumnSetLayoutDesignerUnpinnedTabAreaBottom.Location = new System.Drawing.Point(0, 392);
            this._ColumnSetLayoutDesignerUnpinnedTabAreaBottom.Name = "_ColumnSetLayoutDesignerUnpinnedTabAreaBottom";
            this._ColumnSetLayoutDesignerUnpinnedTabAreaBottom.Owner = this.dockManager;
            this._ColumnSetLayoutDesignerUnpinnedTabAreaBottom.Size = new System.Drawing.Size(592, 0);
            this._ColumnSetLayoutDesignerUnpinnedTabAreaBottom.TabIndex = 3;
            // 
            // _ColumnSetLayoutDesignerAutoHideControl
            // 
            this._ColumnSetLayoutDesignerAutoHideControl.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this._ColumnSetLayoutDesignerAutoHideControl.Name = "_ColumnSetLayoutDesignerAutoHideControl";
            this._ColumnSetLayoutDesignerAutoHideControl.Owner = this.dockManager;
            this._ColumnSetLayoutDesignerAutoHideControl.TabIndex = 4;
            // 
            // dockableWindow1
            // 
            this.dockableWindow1.Controls.AddRange(new System.Windows.Forms.Control[] {
            this.pnlColumnList});
            this.dockableWindow1.Name = "dockableWindow1";
            this.dockableWindow1.Owner = this.dockManager;
            this.dockableWindow1.Size = new System.Drawing.Size(195, 168);
            this.dockableWindow1.TabIndex = 0;
            // 
            // dockableWindow2
            // 
            this.dockableWindow2.Controls.AddRange(new System.Windows.Forms.Control[] {
            this.pnlLayoutProperties});
            this.dockableWindow2.Location = new System.Drawing.Point(0, 173);
            this.dockableWindow2.Name = "dockableWindow2";
            this.dockableWindow2.Owner = this.dockManager;
            this.dockableWindow2.Size = new System.Drawing.Size(195, 199);
            this.dockableWindow2.TabIndex = 1;
            // 
            // pnlTreeLayout
            // 
            this.pnlTreeLayout.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlTreeLayout.DockPadding.All = 4;
            this.pnlTreeLayout.Location = new System.Drawing.Point(200, 0);
            this.pnlTreeLayout.Name = "pnlTreeLayout";
            this.pnlTreeLayout.Size = new System.Drawing.Size(392, 392);
            this.pnlTreeLayout.TabIndex = 0;
            // 
            // dockableWindow3
            // 
            this.dockableWindow3.Controls.AddRange(new System.Windows.Forms.Control[] {
            this.pnlColumnProperties});
            this.dockableWindow3.Location = new System.Drawing.Point(-10000, 0);
            this.dockableWindow3.Name = "dockableWindow3";
            this.dockableWindow3.Owner = this.dockManager;
            this.dockableWindow3.Size = new System.Drawing.Size(194, 372);
            this.dockableWindow3.TabIndex = 0;
            // 
            // toolbarsManagerMenu
            // 
            this.toolbarsManagerMenu.DesignerFlags = 0;
            this.toolbarsManagerMenu.DockWithinContainer = this;
            this.toolbarsManagerMenu.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2003;
            this.toolbarsManagerMenu.BeforeToolDropdown += new Infragistics.Win.UltraWinToolbars.BeforeToolDropdownEventHandler(this.toolbarsManagerMenu_BeforeToolDropdown);
            this.toolbarsManagerMenu.ToolClick += new Infragistics.Win.UltraWinToolbars.ToolClickEventHandler(this.toolbarsManagerMenu_ToolClick);
            // 
            // _ColumnSetLayoutDesigner_Toolbars_Dock_Area_Left
            // 
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(217)))), ((int)(((byte)(217)))), ((int)(((byte)(167)))));
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left;
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText;
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Left.Name = "_ColumnSetLayoutDesigner_Toolbars_Dock_Area_Left";
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Left.Size = new System.Drawing.Size(0, 392);
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Left.ToolbarsManager = this.toolbarsManagerMenu;
            // 
            // _ColumnSetLayoutDesigner_Toolbars_Dock_Area_Right
            // 
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(217)))), ((int)(((byte)(217)))), ((int)(((byte)(167)))));
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right;
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText;
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Right.Location = new System.Drawing.Point(592, 0);
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Right.Name = "_ColumnSetLayoutDesigner_Toolbars_Dock_Area_Right";
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Right.Size = new System.Drawing.Size(0, 392);
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Right.ToolbarsManager = this.toolbarsManagerMenu;
            // 
            // _ColumnSetLayoutDesigner_Toolbars_Dock_Area_Top
            // 
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(217)))), ((int)(((byte)(217)))), ((int)(((byte)(167)))));
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top;
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText;
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Top.Name = "_ColumnSetLayoutDesigner_Toolbars_Dock_Area_Top";
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Top.Size = new System.Drawing.Size(592, 0);
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Top.ToolbarsManager = this.toolbarsManagerMenu;
            // 
            // _ColumnSetLayoutDesigner_Toolbars_Dock_Area_Bottom
            // 
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(217)))), ((int)(((byte)(217)))), ((int)(((byte)(167)))));
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom;
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText;
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Bottom.Location = new System.Drawing.Point(0, 392);
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Bottom.Name = "_ColumnSetLayoutDesigner_Toolbars_Dock_Area_Bottom";
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Bottom.Size = new System.Drawing.Size(592, 0);
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Bottom.ToolbarsManager = this.toolbarsManagerMenu;
            // 
            // windowDockingArea2
            // 
            this.windowDockingArea2.Controls.AddRange(new System.Windows.Forms.Control[] {
            this.dockableWindow1,
            this.dockableWindow3,
            this.dockableWindow2});
            this.windowDockingArea2.Dock = System.Windows.Forms.DockStyle.Left;
            this.windowDockingArea2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.windowDockingArea2.Name = "windowDockingArea2";
            this.windowDockingArea2.Owner = this.dockManager;
            this.windowDockingArea2.Size = new System.Drawing.Size(200, 392);
            this.windowDockingArea2.TabIndex = 16;
            // 
            // ColumnSetLayoutDesigner
            // 
            this.Controls.AddRange(new System.Windows.Forms.Control[] {
            this.pnlTreeLayout,
            this._ColumnSetLayoutDesignerAutoHideControl,
            this.windowDockingArea2,
            this._ColumnSetLayoutDesignerUnpinnedTabAreaTop,
            this._ColumnSetLayoutDesignerUnpinnedTabAreaBottom,
            this._ColumnSetLayoutDesignerUnpinnedTabAreaLeft,
            this._ColumnSetLayoutDesignerUnpinnedTabAreaRight,
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Left,
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Right,
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Top,
            this._ColumnSetLayoutDesigner_Toolbars_Dock_Area_Bottom});
            this.Name = "ColumnSetLayoutDesigner";
            this.Size = new System.Drawing.Size(592, 392);
            this.pnlLayoutProperties.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.treePropertyList)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpArrangeColumns)).EndInit();
            this.grpArrangeColumns.ResumeLayout(false);
            this.grpPanelArrangeColumns.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownColumns)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dockManager)).EndInit();
            this.dockableWindow1.ResumeLayout(false);
            this.dockableWindow2.ResumeLayout(false);
            this.dockableWindow3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.toolbarsManagerMenu)).EndInit();
            this.windowDockingArea2.ResumeLayout(false);
            this.ResumeLayout(false);

		}
		#endregion Component Designer generated code

		#region Public Interface

		public UltraTreeColumnSet ColumnSet
		{
			get
			{
				return this.columnSet;
			}
			set
			{
				this.columnSet = value;

				if ( value != null )
				{
					// Serialize the source tree's settings to the layout tree.
					System.IO.MemoryStream ms = new System.IO.MemoryStream();
					// The whole source tree is saved and reloaded into the layout tree, which
					// makes columnSetTree an independent copy. Edits made there do not touch the
					// source until UpdateColumnSet.
					value.Control.SaveAsBinary( ms );
					ms.Position = 0;
					this.columnSetTree.LoadFromBinary( ms );
					ms.Close();
					// DesignerColumnSet depends on columnSet being assigned and on the load having
					// finished, so this must come after both.
					UltraTreeColumnSet rootColumnSet = this.DesignerColumnSet;

					// Initialize column set settings.
					this.columnSetTree.ColumnSettings.RootColumnSet = rootColumnSet;
					// The copy is forced into multi-column view with solid cell borders, and
					// sorting is turned off, whatever the source tree used.
					this.columnSetTree.ViewStyle = ViewStyle.MultiColumn;
					rootColumnSet.BorderStyleCell = UIElementBorderStyle.Solid;
					rootColumnSet.AllowSorting = DefaultableBoolean.False;
					rootColumnSet.SortedColumns.Clear();
					// Events are suppressed while the copied selection is cleared, then turned
					// back on unconditionally.
					this.columnSetTree.EventManager.AllEventsEnabled = false;
					this.columnSetTree.SelectedNodes.Clear();
					this.columnSetTree.EventManager.AllEventsEnabled = true;

					// Initialize column layout settings.
					rootColumnSet.AllowCellSizing = LayoutSizing.ResizeNode;
					rootColumnSet.AllowCellSpanSizing = GridBagLayoutAllowSpanSizing.Both;
					rootColumnSet.AllowColMoving = GridBagLayoutAllowMoving.Colliding;
					rootColumnSet.AllowLabelSizing = LayoutSizing.ResizeNode;
					rootColumnSet.AllowLabelSpanSizing = GridBagLayoutAllowSpanSizing.Both;

					// Initialize layout.
					this.columnSetTree.UIElement.VerifyChildElements(true);

					// Initialize column list.
					this.columnSetList.ColumnSet = rootColumnSet;

					// Determine actual number of columns in set.
					int colCount = 0;
					foreach ( UltraTreeNodeColumn column in rootColumnSet.Columns )
					{
						if ( !column.IsChaptered )
						{
							colCount++;
						}

						// Add sorting to allow display sort order.
						column.SortType = SortType.Ascending;
					}

					// Initialize layout options.
					if ( colCount < 1 )
					{
						this.numericUpDownColumns.Value = 1;
						this.numericUpDownColumns.Maximum = 1;
					}
					else
					{
						// Value is lowered before Maximum is changed, so Value never exceeds
						// Maximum at any point. Here colCount is at least 1.
						if ( this.numericUpDownColumns.Value > colCount )
						{
							this.numericUpDownColumns.Value = colCount;
						}
						this.numericUpDownColumns.Maximum = Math.Max( 1, colCount );
					}
					this.numericUpDownColumns.Enabled = colCount > 0;
					this.cmdReflowLayout.Enabled      = colCount > 0;

					// Initialize tree for displaying column set.
					this.columnSetTree.Nodes.Clear();
					this.columnSetTree.Nodes.Add();
					this.propertyGrid.Initialize( value.Control );

					// Select first visible column.
					foreach ( UltraTreeNodeColumn column in rootColumnSet.Columns )
					{
						if ( !column.IsChaptered && column.Visible )
						{
							this.columnSetTree.SelectColumn( column, true );
							break;
						}
					}

					// Update layout properties.
					this.InitializePropertyTree();

					// Display tree with new settings.
					this.columnSetTree.Invalidate(false);
				}
				else
				{
					// Re-initialize tree.
					this.propertyGrid.Initialize( null );
					this.columnSetTree.ClearSelectedColumns();
					this.InitializePropertyTree();
					this.columnSetTree.ColumnSettings.ColumnSets.Clear();

					// Re-initialize column list.
					this.columnSetList.ColumnSet = null;
				}
			}
		}

		/// <summary>
		/// Returns the layout tree's column set that corresponds to the current ColumnSet.
		/// </summary>
		private UltraTreeColumnSet DesignerColumnSet
		{
			get
			{
				if ( this.columnSet == null )
				{
					return null;
				}

				// The source set's position in its own tree's ColumnSets picks the set at the same
				// position in the copy, relying on the binary load keeping that order. Index 2
				// gives the copy's ColumnSets[2]. A set not in the collection (-1) maps to the
				// copy's RootColumnSet.
				int ix = this.columnSet.ColumnSettings.ColumnSets.IndexOf(this.columnSet);
				if (ix < 0)
					return this.columnSetTree.ColumnSettings.RootColumnSet;
				else
					return this.columnSetTree.ColumnSettings.ColumnSets[ix];
			}
		}

		/// <summary>
		/// Display cell adornments.
		/// </summary>
		public bool DisplayAdorners
		{
			get
			{
				return this.adornerFilter.DisplayAdorners;
			}
			set
			{
				// The filter is changed and elements are dirtied only when the value actually
				// changes, so redundant sets cause no repaint.
				if ( value != this.adornerFilter.DisplayAdorners )
				{
					this.adornerFilter.DisplayAdorners = value;
					this.columnSetTree.UIElement.DirtyChildElements(true);
				}
			}
		}

		/// <summary>
		/// Return the resolved label style.
		/// </summary>
		private NodeLayoutLabelStyle LabelStyleResolved
		{
			get
			{
				// Resolution order: the column set's own LabelStyle, then its ColumnSettings'
				// LabelStyle, then WithCellData when both are Default.
				if (this.DesignerColumnSet.LabelStyle != NodeLayoutLabelStyle.Default)
					return this.DesignerColumnSet.LabelStyle;
				else if (this.DesignerColumnSet.ColumnSettings.LabelStyle != NodeLayoutLabelStyle.Default)
					return this.DesignerColumnSet.ColumnSettings.LabelStyle;
				else
					return NodeLayoutLabelStyle.WithCellData;
			}
		}

		/// <summary>
		/// Returns the cursor used when dragging a node to hide a column.
		/// </summary>
		internal Cursor HideColumnCursor
		{
			get
			{
				// Loaded once from the embedded "ColumnSet.HideColumn16.cur" resource. The stream
				// is closed once the cursor is built, and later calls reuse the same cursor.
				if ( null == this.hideColumnCursor )
				{
					System.IO.Stream s = typeof( ColumnSetLayoutDesigner ).Module.Assembly.GetManifestResourceStream( typeof( ColumnSetLayoutDesigner ), "ColumnSet.HideColumn16.cur" );
					this.hideColumnCursor = new Cursor( s );
					s.Close();
				}

				return this.hideColumnCursor;
			}
		}

		/// <summary>
		/// Returns whether all columns are visible.
		/// </summary>
		private bool AreAllColumnsVisible
		{
			get
			{
				// Chaptered columns are skipped. With no non-chaptered columns, both this and
				// AreAllColumnsHidden return true.
				foreach ( UltraTreeNodeColumn column in this.DesignerColumnSet.Columns )
				{
					if ( !column.IsChaptered && !column.Visible )
					{
						return false;
					}
				}

				return true;
			}
		}

		/// <summary>
		/// Returns whether all columns are hidden.
		/// </summary>
		private bool AreAllColumnsHidden
		{
			get
			{
				foreach ( UltraTreeNodeColumn column in this.DesignerColumnSet.Columns )
				{
					if ( !column.IsChaptered && column.Visible )
					{
						return false;
					}
				}

				return true;
			}
		}

		/// <summary>
		/// Returns whether all columns are selected.
		/// </summary>
		private bool AreAllColumnsSelected
		{
			get
			{
				// Chaptered columns are skipped, so one unselected non-chaptered column is enough
				// to return false.
				foreach ( UltraTreeNodeColumn column in this.DesignerColumnSet.Columns )
				{
					if ( !column.IsChaptered && !this.columnSetTree.IsColumnSelected( column ) )
					{
						return false;
					}
				}

				return true;
			}
		}

		/// <summary>
		/// Update the column set information.
		/// </summary>
		public void UpdateColumnSet()
		{
			// Writes the designer copy back to the source. It does nothing when no column set is
			// assigned.
			if ( this.columnSet != null )
			{
				this.CopyColumnSetInfo( this.DesignerColumnSet, this.columnSet );
			}
		}

		#endregion Public Interface

		#region Private Instance Methods

		/// <summary>
		/// Updates column set info.
		/// </summary>
		private void CopyColumnSetInfo( UltraTreeColumnSet source, UltraTreeColumnSet destination )
		{
			// Copy layout info.
			for ( int i = 0; i < destination.Columns.Count; i++ )
			{
				// Columns are paired by index, and the loop runs over the destination's count.
				this.CopyColumnLayoutInfo( source.Columns[i], destination.Columns[i] );
			}

			destination.LabelPosition	= source.LabelPosition;
			destination.LabelStyle		= source.LabelStyle;
		}

		/// <summary>
		/// Updates layout info.
		/// </summary>
		private void CopyColumnLayoutInfo( UltraTreeNodeColumn source, UltraTreeNodeColumn destination )
		{
			// Visibility and each layout field are copied one by one. Insets go through CopyInset,
			// which updates the destination's own Insets objects in place instead of replacing
			// them.
			destination.Visible									= source.Visible;
			destination.LayoutInfo.AllowCellSizing				= source.LayoutInfo.AllowCellSizing;
			destination.LayoutInfo.AllowLabelSizing				= source.LayoutInfo.AllowLabelSizing;
			this.CopyInset( source.LayoutInfo.CellInsets, destination.LayoutInfo.CellInsets );
			this.CopyInset( source.LayoutInfo.LabelInsets, destination.LayoutInfo.LabelInsets );
			destination.LayoutInfo.LabelPosition				= source.LayoutInfo.LabelPosition;
			destination.LayoutInfo.LabelSpan						= source.LayoutInfo.LabelSpan;
			destination.LayoutInfo.MinimumCellSize				= source.LayoutInfo.MinimumCellSize;
			destination.LayoutInfo.MinimumLabelSize				= source.LayoutInfo.MinimumLabelSize;
			destination.LayoutInfo.OriginX							= source.LayoutInfo.OriginX;
			destination.LayoutInfo.OriginY							= source.LayoutInfo.OriginY;
			destination.LayoutInfo.PreferredCellSize				= source.LayoutInfo.PreferredCellSize;
			destination.LayoutInfo.PreferredLabelSize				= source.LayoutInfo.PreferredLabelSize;
			destination.LayoutInfo.SpanX							= source.LayoutInfo.SpanX;
			destination.LayoutInfo.SpanY							= source.LayoutInfo.SpanY;
			destination.LayoutInfo.WeightX						= source.LayoutInfo.WeightX;
			destination.LayoutInfo.WeightY						= source.LayoutInfo.WeightY;
		}

		/// <summary>
		/// Helper method to copy insets.
		/// </summary>
		private void CopyInset( Insets source, Insets destination )
		{
			// Overwrites all four sides of the existing destination object.
			destination.Initialize( source.Left, source.Top, source.Right, source.Bottom );
		}

		/// <summary>
		/// Reflows the current layout.
		/// </summary>
		private void ReflowLayout( UltraTreeColumnSet columnSet, int nCols )
		{
			// A null set leaves every layout unchanged.
			if ( columnSet == null )
			{
				return;
			}

			// Reset column origins.
			object[] columns = columnSet.Columns.All;
			// Every column's layout info is reset, including hidden ones, before new origins are
			// assigned.
			for ( int i = 0; i < columns.Length; ++i )
			{
				((UltraTreeNodeColumn)columns[i]).LayoutInfo.Reset();
			}

			// Set new origins in row-major order.
			int index = 0;
			for ( int i = 0; i < columns.Length; ++i )
			{
				UltraTreeNodeColumn column = (UltraTreeNodeColumn)columns[i];
				if ( column.Visible )
				{
					// Only visible columns take a slot, and slots step by 2 in each direction.
					// With nCols 3, slots 0 to 4 get origins (0,0), (2,0), (4,0), (0,2) and (2,2).
					// nCols comes from the numeric box, whose Minimum is 1.
					column.LayoutInfo.OriginX = 2 * ( index % nCols );
					column.LayoutInfo.OriginY = 2 * ( index / nCols );
					index++;
				}
			}
		}

		/// <summary>
		/// Initialize dialog strings
		/// </summary>
		private void InitializeDialogStrings()
		{
			DockableControlPane pane;

			// Column list tab.
			pane = this.dockManager.PaneFromControl( this.pnlColumnList );
			pane.Text = SR.GetString( "ColumnSetLayout_Pane_AvailableColumns" );
			pane.ToolTipTab = SR.GetString( "ColumnSetLayout_Pane_AvailableColumnsTooltip" );

			// Layout properties tab.
			pane = this.dockManager.PaneFromControl( this.pnlLayoutProperties );
			pane.Text = SR.GetString( "ColumnSetLayout_Pane_Layout" );
			pane.ToolTipTab = SR.GetString( "ColumnSetLayout_Pane_LayoutTooltip" );

			// Layout properties number of columns group box.
			this.grpArrangeColumns.Text = SR.GetString( "ColumnSetLayout_Pane_NumberOfLogicalColumns_GroupBox_Title" );

			// Column settings tab.
			pane = this.dockManager.PaneFromControl( this.pnlColumnProperties );
			pane.Text = SR.GetString( "ColumnSetLayout_Pane_ColumnSettings" );
			pane.ToolTipTab = SR.GetString( "ColumnSetLayout_Pane_ColumnSettingsTooltip" );

			// Set menu text.
			ToolsCollectionBase tools = this.toolbarsManagerMenu.Tools;
			tools[HideColumnToolKey].SharedProps.Caption = SR.GetString( "ColumnSetLayout_Menu_HideColumn" );
			tools[LabelPositonContextMenuKey].SharedProps.Caption = SR.GetString( "ColumnSetLayout_Menu_LabelPosition" );
			tools[ColumnSettingsToolKey].SharedProps.Caption = SR.GetString( "ColumnSetLayout_Menu_ColumnSettings" );
			tools[SelectAllColumnsKey].SharedProps.Caption = SR.GetString( "ColumnSetLayout_Menu_SelectAllColumns" );
			tools[ShowAllColumnsKey].SharedProps.Caption = SR.GetString( "ColumnSetLayout_Menu_ShowAllColumns" );
			tools[HideAllColumnsKey].SharedProps.Caption = SR.GetString( "ColumnSetLayout_Menu_HideAllColumns" );
			tools[AvailableColumnsKey].SharedProps.Caption = SR.GetString( "ColumnSetLayout_Menu_AvailableColumns" );
			tools[LayoutOptionsKey].SharedProps.Caption = SR.GetString( "ColumnSetLayout_Menu_LayoutOptions" );
			tools[ResetLayoutKey].SharedProps.Caption = SR.GetString( "ColumnSetLayout_Menu_ResetLayout" );

			// Set button text.
			this.cmdReflowLayout.Text = SR.GetString( "ColumnSetLayout_ArrangeColumns" );
		}

		/// <summary>
		/// Initializes layout properties tree.
		/// </summary>
		private void InitializePropertyTree()
		{
            // With no column set, the property tree edits the layout tree's own root, and the
            // layout tree is disabled until a set is assigned.
            if (this.ColumnSet == null)
            {
                this.InitializePropertyTreeHelper(this.columnSetTree.ColumnSettings.RootColumnSet,
                    this.columnSetTree.ColumnSettings.RootColumnSet);
            }
            else
            {
                this.InitializePropertyTreeHelper(this.ColumnSet,
                    this.DesignerColumnSet);
            }
            
            this.columnSetTree.Enabled = this.ColumnSet != null;
		}

        /// <summary>
        /// The five Allow* nodes bind to the actual source set, so clicking them changes the source
        /// at once. LabelStyle and LabelPosition bind to the designer copy and reach the source
        /// only through UpdateColumnSet.
        /// </summary>
        private void InitializePropertyTreeHelper(UltraTreeColumnSet actualColumnSet, UltraTreeColumnSet designerColumnSet)
        {
            this.treePropertyList.Nodes.Clear();

            // Descriptors are taken from the type, not from an instance, so the same collection
            // serves both sets.
            PropertyDescriptorCollection properties = TypeDescriptor.GetProperties(typeof(UltraTreeColumnSet));

            // Layout options tree.
            this.treePropertyList.Nodes.Add(this.CreatePropertyNode(properties, "AllowCellSizing", actualColumnSet));
            this.treePropertyList.Nodes.Add(this.CreatePropertyNode(properties, "AllowCellSpanSizing", actualColumnSet));
            this.treePropertyList.Nodes.Add(this.CreatePropertyNode(properties, "AllowColMoving", actualColumnSet));
            this.treePropertyList.Nodes.Add(this.CreatePropertyNode(properties, "AllowLabelSizing", actualColumnSet));
            this.treePropertyList.Nodes.Add(this.CreatePropertyNode(properties, "AllowLabelSpanSizing", actualColumnSet));
            this.treePropertyList.Nodes.Add(this.CreatePropertyNode(properties, "LabelStyle", designerColumnSet));
            this.treePropertyList.Nodes.Add(this.CreatePropertyNode(properties, "LabelPosition", designerColumnSet));
        }

		/// <summary>
		/// Helper method to create and initialize a property node.
		/// </summary>
		private PropertyNode CreatePropertyNode( PropertyDescriptorCollection properties, string propertyName, UltraTreeColumnSet columnSet )
		{
			// The descriptor is looked up by property name, and the caption comes from the
			// resource named by the prefix plus that name.
			return new PropertyNode( properties[propertyName], columnSet, propertyName, SR.GetString( PropertyNameResourcePrefix + propertyName ) );
		}

		/// <summary>
		/// Initializes the local property grid.
		/// </summary>
		private void InitializePropertyGrid()
		{
			// When nothing is selected this is null, and the grid is disabled as well as emptied.
			UltraTreeNodeLayoutInfo[] columns = this.columnSetTree.SelectedColumnLayouts;
			this.propertyGrid.Enabled = ( columns != null );
			this.propertyGrid.SelectedObjects = columns;
		}

		/// <summary>
		/// Creates the column context menu.
		/// </summary>
		private void CreateColumnContextMenu()
		{
			UltraToolbarsManager manager = this.toolbarsManagerMenu;
			// Tools are registered with the manager first. The AddTool calls below create menu
			// instances that refer to them by key.
			manager.Tools.Add( new PopupMenuTool( ColumnContextMenuKey ) );
			manager.Tools.Add( new PopupMenuTool( LabelPositonContextMenuKey ) );
			manager.Tools.Add( new ListTool( LabelPositonListToolKey ) );
			manager.Tools.Add( new ButtonTool( HideColumnToolKey ) );
			manager.Tools.Add( new ButtonTool( ColumnSettingsToolKey ) );

			// Column context menu
			PopupMenuTool popupToolColumnMenu = (PopupMenuTool)manager.Tools[ColumnContextMenuKey];
			ButtonTool buttonTool				 = (ButtonTool)popupToolColumnMenu.Tools.AddTool( HideColumnToolKey );
			PopupMenuTool popupToolLabelPosition	 = (PopupMenuTool)popupToolColumnMenu.Tools.AddTool( LabelPositonContextMenuKey );
			ButtonTool buttonColumnSettings		 = (ButtonTool)popupToolColumnMenu.Tools.AddTool( ColumnSettingsToolKey );
			// These fixed captions are later replaced by InitializeDialogStrings.
			buttonTool.SharedProps.Caption = "Hide Column";

			// Label position sub-menu.
			popupToolLabelPosition.SharedProps.Caption = "Label Position";
			popupToolLabelPosition.InstanceProps.IsFirstInGroup = true;
			ListTool listTool = (ListTool)popupToolLabelPosition.Tools.AddTool( LabelPositonListToolKey );
			// One list item per NodeLayoutLabelPosition value, keyed by the enum name. The click
			// handler and InitializeLabelPositionListTool parse that key back with Enum.Parse. The
			// caption comes from "ColumnSetLayout_Enum_NodeLayoutLabelPosition_" followed by the
			// value name.
			foreach ( object item in Enum.GetValues( typeof( NodeLayoutLabelPosition ) ) )
			{
				string name = string.Format( "ColumnSetLayout_Enum_{0}_{1}", item.GetType().Name, item.ToString() );
				string text = SR.GetString( name );
				listTool.ListToolItems.Add( item.ToString(), text );
			}


			// Column settings button tool.
			buttonColumnSettings.SharedProps.Caption = "Column Settings";
		}

		/// <summary>
		/// Gets the root menu tool.
		/// </summary>
		private static PopupMenuTool GetRootMenuTool( ToolBase tool )
		{
			// Walks OwningMenu upward until it reaches a tool not owned by a menu, then returns it
			// only if it is a PopupMenuTool. For example, a label-position list item inside the
			// column menu resolves to the column context menu, whose Tag holds the clicked column.
			if ( tool == null )
			{
				return null;
			}

			if ( tool.OwnerIsMenu )
			{
				return GetRootMenuTool( tool.OwningMenu );
			}
			else if ( tool is PopupMenuTool )
			{
				return tool as PopupMenuTool;
			}
			else
			{
				return null;
			}
		}

		/// <summary>
		/// Creates the column set context menu.
		/// </summary>
		private void CreateTreeContextMenu()
		{
			UltraToolbarsManager manager = this.toolbarsManagerMenu;
			manager.Tools.Add( new PopupMenuTool( TreeContextMenuKey ) );
			manager.Tools.Add( new ButtonTool( SelectAllColumnsKey ) );
			manager.Tools.Add( new ButtonTool( ShowAllColumnsKey ) );
			manager.Tools.Add( new ButtonTool( HideAllColumnsKey ) );
			manager.Tools.Add( new ButtonTool( AvailableColumnsKey ) );
			manager.Tools.Add( new ButtonTool( LayoutOptionsKey ) );
			manager.Tools.Add( new ButtonTool( ResetLayoutKey ) );

			// Column set context menu.
			PopupMenuTool	popupToolColumnSetMenu = (PopupMenuTool) manager.Tools[TreeContextMenuKey];
			// The LabelPosition popup and ColumnSettings button are instances of tools already
			// registered by CreateColumnContextMenu.
			ButtonTool buttonTool = (ButtonTool)popupToolColumnSetMenu.Tools.AddTool( SelectAllColumnsKey );
			ButtonTool buttonShowColumns = (ButtonTool)popupToolColumnSetMenu.Tools.AddTool( ShowAllColumnsKey );
			ButtonTool buttonHideColumns = (ButtonTool)popupToolColumnSetMenu.Tools.AddTool( HideAllColumnsKey );
			PopupMenuTool popupToolLabelPosition	 = (PopupMenuTool) popupToolColumnSetMenu.Tools.AddTool( LabelPositonContextMenuKey );
			ButtonTool buttonAvailableColumns = (ButtonTool) popupToolColumnSetMenu.Tools.AddTool( AvailableColumnsKey );
			ButtonTool buttonLayoutOptions = (ButtonTool)popupToolColumnSetMenu.Tools.AddTool( LayoutOptionsKey );
			popupToolColumnSetMenu.Tools.AddTool( ColumnSettingsToolKey );
			ButtonTool buttonResetLayout = (ButtonTool)popupToolColumnSetMenu.Tools.AddTool( ResetLayoutKey );

			// These captions are replaced by InitializeDialogStrings. The IsFirstInGroup flags
			// split the menu into separated groups.
			buttonTool.SharedProps.Caption = "Select All Columns";
			buttonShowColumns.SharedProps.Caption = "Show All Columns";
			buttonHideColumns.SharedProps.Caption = "Hide All Columns";
			buttonAvailableColumns.SharedProps.Caption = "Available Columns";
			buttonLayoutOptions.SharedProps.Caption = "Layout Options";
			buttonResetLayout.SharedProps.Caption = "Reset Layout";
			buttonShowColumns.InstanceProps.IsFirstInGroup = true;
			buttonAvailableColumns.InstanceProps.IsFirstInGroup = true;
			popupToolLabelPosition.InstanceProps.IsFirstInGroup = true;
			buttonLayoutOptions.InstanceProps.IsFirstInGroup = true;
			buttonResetLayout.InstanceProps.IsFirstInGroup = true;
		}

		/// <summary>
		/// Restores the layout settings to their defaults.
		/// </summary>
		private void ResetCurrentLayout()
		{
			// Asks for confirmation. On Yes, each column's layout info is reset on the designer
			// copy only.
			if ( this.DesignerColumnSet != null )
			{
				DialogResult result = MessageBox.Show( this.FindForm(), SR.GetString( "ColumnSetLayout_ResetLayout_Message" ), SR.GetString( "ColumnSetLayout_ResetLayout_Title" ), MessageBoxButtons.YesNo, MessageBoxIcon.Question );
				if ( DialogResult.Yes == result )
				{
					for ( int i = 0, count = this.DesignerColumnSet.Columns.Count; i < count; ++i )
					{
						this.DesignerColumnSet.Columns[i].ResetLayoutInfo();
					}
				}
			}
		}

		/// <summary>
		/// Initializes the label position combo.
		/// </summary>
		private void InitializeLabelPositionListTool( NodeLayoutLabelPosition labelPosition )
		{
			// ToolValueChanged is turned off while items are enabled and the selection is moved.
			// The finally block restores whatever state it had before, even if parsing throws.
			bool enabledOld = this.toolbarsManagerMenu.EventManager.IsEnabled( ToolbarEventIds.ToolValueChanged );
			this.toolbarsManagerMenu.EventManager.SetEnabled( ToolbarEventIds.ToolValueChanged, false );
			try
			{
				System.Type type = typeof( NodeLayoutLabelPosition );
				ListTool listTool = (ListTool)this.toolbarsManagerMenu.Tools[LabelPositonListToolKey];
				// Unless labels are separate elements, AboveCell, BelowCell and Default are
				// disabled. With WithCellData, for example, only the remaining positions can be
				// picked.
				bool separateElementLayout = this.LabelStyleResolved == NodeLayoutLabelStyle.SeparateElement;
				foreach ( ListToolItem item in listTool.ListToolItems )
				{
					NodeLayoutLabelPosition pos = (NodeLayoutLabelPosition)System.Enum.Parse( type, item.Key );

					if ( separateElementLayout )
					{
						item.Enabled = true;
					}
					else if ( pos == NodeLayoutLabelPosition.AboveCell
						|| pos == NodeLayoutLabelPosition.BelowCell
						|| pos == NodeLayoutLabelPosition.Default )
					{
						item.Enabled = false;
					}
					else
					{
						item.Enabled = true;
					}

					// The selection is moved only when the matching item is not already selected.
					if ( pos == labelPosition && listTool.SelectedItemIndex != item.Index )
					{
						listTool.SelectedItemIndex = item.Index;
					}

				}
			}
			finally
			{
				this.toolbarsManagerMenu.EventManager.SetEnabled( ToolbarEventIds.ToolValueChanged, enabledOld );
			}
		}

		/// <summary>
		/// Finds a named property node in the tree.
		/// </summary>
		private PropertyNode FindPropertyNode( string propertyName )
		{
			// Searches only top-level nodes, matching by descriptor name, and returns null when
			// nothing matches.
			foreach ( UltraTreeNode node in this.treePropertyList.Nodes )
			{
				PropertyNode propertyNode = node as PropertyNode;
				if ( propertyNode != null && propertyNode.Property.Name == propertyName )
				{
					return propertyNode;
				}
			}

			return null;
		}

		/// <summary>
		/// Shows or hides all non-chaptered columns.
		/// </summary>
		private void SetColumnVisibility( bool newValue )
		{
			// Chaptered columns keep their visibility.
			foreach ( UltraTreeNodeColumn column in this.DesignerColumnSet.Columns )
			{
				if ( !column.IsChaptered )
				{
					column.Visible = newValue;
				}
			}
		}

		/// <summary>
		/// Saves dock manager settings to the registry.
		/// </summary>
		internal void SaveSettingsToRegistry( RegistryKey registryKey )
		{
			// A null key does nothing. The value name matches the one read back by
			// ApplySettingsFromRegistry.
			if ( registryKey != null )
			{
				using ( System.IO.MemoryStream s = new System.IO.MemoryStream() )
				{
					this.dockManager.SaveAsBinary( s );
					byte[] buf = s.GetBuffer();
					registryKey.SetValue( "DockManagerSettings", buf );
				}
			}
		}

		/// <summary>
		/// Loads dock manager settings from the registry.
		/// </summary>
		internal void ApplySettingsFromRegistry( RegistryKey registryKey )
		{
			if ( registryKey != null )
			{
				// A missing value, or one that is not a byte array, leaves the dock layout
				// unchanged.
				byte[] buf = registryKey.GetValue( "DockManagerSettings", null ) as byte[];

				if ( buf != null )
				{
					using ( System.IO.MemoryStream s = new System.IO.MemoryStream( buf ) )
					{
						this.dockManager.LoadFromBinary( s );
					}
				}
			}
		}

		#endregion Private Instance Methods

		#region Event Handlers

		/// <summary>
		/// Overlap prevention is on only while focus is inside the layout properties pane, and the
		/// Leave handler turns it back off.
		/// </summary>
		private void pnlLayoutProperties_Enter( object sender, System.EventArgs e )
		{
			// Turn on column overlap prevention
			((ITreeDesignInfo)this.columnSetTree).PreventColumnOverlap = true;
		}

		private void pnlLayoutProperties_Leave( object sender, System.EventArgs e )
		{
			// Turn off column overlap prevention
			((ITreeDesignInfo)this.columnSetTree).PreventColumnOverlap = false;
		}

		/// <summary>
		/// Updates layout properties display with column selection changes.
		/// </summary>
		private void OnSelectedColumnsChanged( object sender, EventArgs e )
		{
			// Display properties of selected columns.
			InitializePropertyGrid();
		}

		/// <summary>
		/// The numeric box's Minimum of 1 keeps the column count used for the modulo and division
		/// above zero.
		/// </summary>
		private void cmdReflowLayout_Click(object sender, System.EventArgs e)
		{
			// Rearrange column origins to best fit the specfied nCols
			ReflowLayout(this.DesignerColumnSet, (int) numericUpDownColumns.Value);
		}

		private void treePropertyList_MouseEnterElement(object sender, Infragistics.Win.UIElementEventArgs e)
		{
			// Only node elements get this control as their tooltip source, and MouseLeaveElement
			// detaches it again.
			if (e.Element is TreeNodeUIElement)
				e.Element.ToolTipItem = (Infragistics.Win.IToolTipItem)this;
		}

		private void treePropertyList_MouseLeaveElement(object sender, Infragistics.Win.UIElementEventArgs e)
		{
			if (e.Element is TreeNodeUIElement)
				e.Element.ToolTipItem = null;
		}

		/// <summary>
		/// A click on a value node of the layout options tree sets that value on the column set.
		/// </summary>
		private void OnPropertyTreeMouseUp( object sender, MouseEventArgs e )
		{
			// Only a left click on a value node whose parent is a PropertyNode sets a value.
			// Clicks anywhere else do nothing.
			EnumPropertyValueNode valueNode = this.treePropertyList.GetNodeFromPoint( e.X, e.Y ) as EnumPropertyValueNode;
			PropertyNode propertyNode = valueNode == null ? null : valueNode.Parent as PropertyNode;
			if ( e.Button == MouseButtons.Left && propertyNode != null )
				propertyNode.SetValue( valueNode.EnumValue );
		}

		private void OnColumnSetTreeMouseUp( object sender, MouseEventArgs e )
		{
			// Show the context menu on mouse up.
			if ( e.Button == MouseButtons.Right )
			{
				// The element under the cursor decides which menu opens: a column context gives
				// the column menu, anything else gives the tree menu. A click on empty space with
				// no element shows nothing.
				UIElement element = this.columnSetTree.UIElement.ElementFromPoint( new Point( e.X, e.Y ), UIElementInputType.MouseMove );
				if ( element != null )
				{
					UltraTreeNodeColumn column = element.GetContext( typeof( UltraTreeNodeColumn ), true ) as UltraTreeNodeColumn;

					PopupMenuTool toolContextMenu = null;
					if ( column != null )
					{
						toolContextMenu = (PopupMenuTool)this.toolbarsManagerMenu.Tools[ColumnContextMenuKey];
						// Stored so that ToolClick can recover the column through GetRootMenuTool.
						toolContextMenu.Tag = column;
						this.InitializeLabelPositionListTool( column.LayoutInfo.LabelPosition );
					}
					else
					{
						// This menu's Tag is not set in this code, so ToolClick receives no column
						// and applies the label position to the whole set.
						toolContextMenu = (PopupMenuTool)this.toolbarsManagerMenu.Tools[TreeContextMenuKey];
						// NOTE: Because we're displaying the layout information as an aggregate, we show 'Default'
						//		 as the layout position when the layouts don't conform.
						this.InitializeLabelPositionListTool( this.DesignerColumnSet.LabelPosition );
					}

					if ( toolContextMenu != null )
					{
						// ShowPopup takes screen coordinates, so the tree-relative mouse point is
						// converted first.
						Point p = this.columnSetTree.PointToScreen( new Point( e.X, e.Y ) );
						toolContextMenu.ShowPopup( p, this.columnSetTree );
					}
				}
			}
		}

		private void toolbarsManagerMenu_BeforeToolDropdown( object sender, BeforeToolDropdownEventArgs e )
		{
			// Select, show and hide all are enabled only when they would change something. Other
			// dropdowns are left as they are.
			switch ( e.Tool.Key )
			{
				case TreeContextMenuKey:
				{
					this.toolbarsManagerMenu.Tools[SelectAllColumnsKey].SharedProps.Enabled = !this.AreAllColumnsSelected;
					this.toolbarsManagerMenu.Tools[ShowAllColumnsKey].SharedProps.Enabled = !this.AreAllColumnsVisible;
					this.toolbarsManagerMenu.Tools[HideAllColumnsKey].SharedProps.Enabled = !this.AreAllColumnsHidden;
				}
					break;
			}
		}

		private void toolbarsManagerMenu_ToolClick( object sender, ToolClickEventArgs e )
		{
			// The column is null for the tree menu, and also when the root menu's Tag is not a
			// column.
			PopupMenuTool toolRootMenu = GetRootMenuTool( e.Tool );
			UltraTreeNodeColumn column = toolRootMenu == null ? null : toolRootMenu.Tag as UltraTreeNodeColumn;

			switch ( e.Tool.Key )
			{
				case HideColumnToolKey:
				{
					if ( column == null ) break;
					column.Visible = false;
					break;
				}
				case ColumnSettingsToolKey:
				{
					if ( column != null )
					{
						this.columnSetTree.SelectColumn( column, true );
					}
					// The settings pane is activated even when no column was clicked.
					this.dockManager.PaneFromControl( this.pnlColumnProperties ).Activate();
					break;
				}
				case LabelPositonListToolKey:
				{
					if ( e.ListToolItem == null ) break;
					// The item key is the enum name, so parsing is case-sensitive and gives back
					// the exact value.
					NodeLayoutLabelPosition pos = (NodeLayoutLabelPosition)System.Enum.Parse( typeof( NodeLayoutLabelPosition ), e.ListToolItem.Key, false );
					if ( column != null )
					{
						column.LayoutInfo.LabelPosition = pos;
					}
					// If no column is provided, the label position is set on the column set.
					else
					{
						// At set level the copy is changed and the LabelPosition node is refreshed
						// so the layout tree shows the new value.
						this.DesignerColumnSet.LabelPosition = pos;
						PropertyNode node = this.FindPropertyNode( "LabelPosition" );
						if ( node != null )
						{
							node.RefreshProperty();
						}
					}
					break;
				}
				case SelectAllColumnsKey:
				{
					foreach ( UltraTreeNodeColumn col in this.DesignerColumnSet.Columns )
					{
						if ( !col.IsChaptered )
						{
							// Passes false here, unlike the single-column selections elsewhere,
							// which pass true.
							this.columnSetTree.SelectColumn( col, false );
						}
					}
					break;
				}
				case ShowAllColumnsKey:
				{
					this.SetColumnVisibility( true );
					break;
				}
				case HideAllColumnsKey:
				{
					this.SetColumnVisibility( false );
					break;
				}
				case AvailableColumnsKey:
				{
					this.dockManager.PaneFromControl( this.pnlColumnList ).Activate();
					break;
				}
				case LayoutOptionsKey:
				{
					this.dockManager.PaneFromControl( this.pnlLayoutProperties ).Activate();
					break;
				}
				case ResetLayoutKey:
				{
					this.ResetCurrentLayout();
					break;
				}
			}
		}

		private void OnInitializeDragCursor( object sender, InitializeDragCursorEventArgs e )
		{
			// Off the tree, the cursor becomes an arrow over the available-columns pane and the
			// hide cursor elsewhere while the tree holds capture. Otherwise it is left as is.
			if ( !e.IsOverTree )
			{
				DockablePaneBase canidateWindow = this.dockManager.PaneFromPosition( e.ScreenLocation, false );
				if ( canidateWindow != null && canidateWindow is DockableControlPane && ( (DockableControlPane)canidateWindow ).Control == this.pnlColumnList )
				{
					e.Cursor = Cursors.Arrow;
				}
				else if ( this.columnSetTree.Capture )
				{
					e.Cursor = this.HideColumnCursor;
				}
			}
		}

		#endregion Event Handlers

		#region IToolTipItem Members

		/// <summary>
		/// For a property node the tip is the property description. For a value node it is a
		/// resource string formatted with a code expression. With key "Cols", AllowColMoving and
		/// Colliding, that expression is tree.ColumnSettings.ColumnSets("Cols").AllowColMoving =
		/// &lt;enum full name&gt;.Colliding, and the resource name is
		/// "ColumnSetLayout_AllowColMoving_Colliding". Other elements get null text.
		/// </summary>
		ToolTipInfo Infragistics.Win.IToolTipItem.GetToolTipInfo( Point mousePosition, UIElement element, UIElement previousToolTipElement, ToolTipInfo toolTipInfoDefault )
		{			
			// Obtain the element under the mouse.
			string strToolTip = null;

			TreeNodeUIElement nodeElement = element as TreeNodeUIElement;
			UltraTreeNode node = nodeElement == null ? null : nodeElement.Node;
			PropertyNode propertyNode = node as PropertyNode;
			EnumPropertyValueNode valueNode = node as EnumPropertyValueNode;
			if ( propertyNode != null )
			{
				strToolTip = propertyNode.Property.Description;
			}
			else if ( valueNode != null )
			{
				propertyNode = valueNode.Parent as PropertyNode;
				if ( propertyNode != null )
				{
					System.Text.StringBuilder sb = new System.Text.StringBuilder();
					// Columnset.
					if ( this.ColumnSet == null )
					{
						sb.Append( "UltraTreeColumnSet." );
					}
					else
					{
						// A set not in its tree's ColumnSets (index -1) is written as
						// RootColumnSet. A keyed set is written by key, and an unkeyed one by
						// index.
						int index = this.ColumnSet.Control.ColumnSettings.ColumnSets.IndexOf( this.ColumnSet );
						sb.Append( "tree.ColumnSettings." );
						if ( index < 0 )
						{
							sb.Append( "RootColumnSet." );
						}
						else if ( this.ColumnSet.Key != null && this.ColumnSet.Key.Length > 0 )
						{
							sb.AppendFormat( "ColumnSets(\"{0}\").", this.ColumnSet.Key );
						}
						else
						{
							sb.AppendFormat( "ColumnSets({0}).", index );
						}
					}

					// Columnset property.
					sb.Append( propertyNode.Property.Name );
					sb.Append( " = " );

					// Property value.
					sb.Append( valueNode.EnumValue.GetType().FullName );
					sb.Append( '.' );
					sb.Append( valueNode.EnumValue.ToString() );

					// Deal with the substitution via SR.
					string name = string.Format( "{0}{1}_{2}", PropertyNameResourcePrefix, propertyNode.Property.Name, valueNode.EnumValue.ToString() );
					strToolTip = SR.GetString( name, sb.ToString() );
				}
			}

			toolTipInfoDefault.ToolTipText = strToolTip;
			return toolTipInfoDefault;
		}

		#endregion
	}
}
