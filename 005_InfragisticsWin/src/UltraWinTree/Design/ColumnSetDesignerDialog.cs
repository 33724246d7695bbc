/*
 * Shows a dialog where the user picks one of an UltraTree's column sets from a drop-down and edits
 * its layout in an embedded ColumnSetLayoutDesigner. When the form loads, the combo is filled
 * first from the tree's column sets. Window position, size and the resize-guide setting are then
 * restored from a per-user registry key. Switching the selection calls UpdateColumnSet on the
 * designer before it receives the new set, and closing the form calls UpdateColumnSet once more.
 * Settings are written back to the registry only when closing is not cancelled.
 */
#region Using directives

using System;
using System.Collections;
using System.Drawing;
using Microsoft.Win32;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing.Design;
using System.Globalization;

using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinTree;
using Infragistics.Win.UltraWinEditors;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree.Design
{
    internal class ColumnSetDesignerDialog : System.Windows.Forms.Form
    {
		/// <summary>
		/// Subkey under HKEY_CURRENT_USER shared by SaveSettingsToRegistry and
		/// ApplySettingsFromRegistry; the opened key is also handed to the embedded designer for
		/// its own values.
		/// </summary>
		internal const string COLUMNSETLAYOUTDESIGNER_REG_KEY = @"Software\Infragistics\UltraWinTree\ColumnSetLayoutDialog";


		#region Form Components

		private IGPanelEx pnlTop;
		private Infragistics.Win.Misc.UltraLabel lblChooseColumnSet;
		private Infragistics.Win.UltraWinEditors.UltraComboEditor cboColumnSet;
		private ColumnSetLayoutDesigner columnSetLayoutDesigner;
		private Infragistics.Win.Misc.UltraButton btnOK;
		private Infragistics.Win.Misc.UltraButton btnCancel;
		private IGPanelEx pnlBottom;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkShowAdorners;

		#endregion // Form Components

        #region Private Members

		/// <summary>
		/// Stays null when the parameterless constructor is used, in which case the combo is
		/// disabled at Load and the designer gets no column set.
		/// </summary>
		private Infragistics.Win.UltraWinTree.UltraTree		treeBeingEdited = null;
		private IGToolTip					tooltip				= null;
		private Infragistics.Win.Misc.UltraGridBagLayoutManager ultraGridBagLayoutManager1;
		private Infragistics.Win.Misc.UltraLabel lblSpacer;
		private System.ComponentModel.IContainer components = null;


        #endregion // Private Members

		#region Constructors

		/// <summary>
		/// Constructor
		/// </summary>
		public ColumnSetDesignerDialog()
		{
			InitializeComponent();

			// Initializes the components member, if it hasn't already been done...
			if ( this.components == null )
				this.components = new System.ComponentModel.Container();

			// Created on the components container, so Dispose releases it together with the grid
			// bag layout manager.
			this.tooltip			= new IGToolTip( this.components );
			this.tooltip.SetToolTip( this.chkShowAdorners, SR.GetString("ColumnSetLayoutDialog_ShowResizeGuides_Tooltip") );

			this.MinimizeBox = false;
			this.MaximizeBox = false;
			this.ControlBox = false;
			this.ShowInTaskbar = false;

			// initialize the strings on the UI...
			this.InitializeDialogStrings( );
		}

		/// <summary>
		/// Convenience constructor. This constructor sets up the tree that will serve
		/// as the data source that will be edited by the designer.
		/// </summary>
		/// <param name="treeBeingEdited">The tree that will serve as the datasource to the designer.</param>
		public ColumnSetDesignerDialog( Infragistics.Win.UltraWinTree.UltraTree treeBeingEdited ) : this()
		{
			// Must be set before the form is shown, because the combo is filled from this tree
			// during Load.
			this.treeBeingEdited = treeBeingEdited;

			// If we're in design time, then force native messages so hot tracking works.
			//
			if ( treeBeingEdited != null && treeBeingEdited.Site != null && treeBeingEdited.Site.DesignMode )
				Utilities.ForceNativeMessageFilter();
		}
		#endregion // Constructors

		#region Base class overrides
		/// <summary>
		/// Clean up resources used by this component.
		/// </summary>
		/// <param name="disposing"></param>
		protected override void Dispose( bool disposing )
		{
			if( disposing && (components != null) )
				components.Dispose();
			
			base.Dispose( disposing );
		}
		#endregion // Base class overrides

		#region Methods
		#region Windows Generated Code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Layout.GridBagConstraint gridBagConstraint1 = new Infragistics.Win.Layout.GridBagConstraint();
			Infragistics.Win.Layout.GridBagConstraint gridBagConstraint2 = new Infragistics.Win.Layout.GridBagConstraint();
			Infragistics.Win.Layout.GridBagConstraint gridBagConstraint3 = new Infragistics.Win.Layout.GridBagConstraint();
			Infragistics.Win.Layout.GridBagConstraint gridBagConstraint4 = new Infragistics.Win.Layout.GridBagConstraint();
			this.pnlTop = new Infragistics.Win.IGPanelEx();
			this.chkShowAdorners = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.cboColumnSet = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.lblChooseColumnSet = new Infragistics.Win.Misc.UltraLabel();
			this.columnSetLayoutDesigner = new Infragistics.Win.UltraWinTree.Design.ColumnSetLayoutDesigner();
			this.pnlBottom = new Infragistics.Win.IGPanelEx();
			this.btnCancel = new Infragistics.Win.Misc.UltraButton();
			this.btnOK = new Infragistics.Win.Misc.UltraButton();
			this.ultraGridBagLayoutManager1 = new Infragistics.Win.Misc.UltraGridBagLayoutManager(this.components);
			this.lblSpacer = new Infragistics.Win.Misc.UltraLabel();
			this.pnlTop.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.cboColumnSet)).BeginInit();
			this.pnlBottom.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ultraGridBagLayoutManager1)).BeginInit();
			this.SuspendLayout();
			// 
			// pnlTop
			// 
			this.pnlTop.Controls.Add(this.lblSpacer);
			this.pnlTop.Controls.Add(this.lblChooseColumnSet);
			this.pnlTop.Controls.Add(this.chkShowAdorners);
			this.pnlTop.Controls.Add(this.cboColumnSet);
			this.pnlTop.Dock = System.Windows.Forms.DockStyle.Top;
			this.pnlTop.Name = "pnlTop";
			this.pnlTop.Size = new System.Drawing.Size(612, 40);
			this.pnlTop.TabIndex = 0;
			// 
			// chkShowAdorners
			// 
			this.chkShowAdorners.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			this.chkShowAdorners.Checked = true;
			this.chkShowAdorners.CheckState = System.Windows.Forms.CheckState.Checked;
			gridBagConstraint1.Anchor = Infragistics.Win.Layout.AnchorType.CenterEast;
			gridBagConstraint1.Fill = Infragistics.Win.Layout.FillType.Horizontal;
			gridBagConstraint1.OriginX = 3;
			this.ultraGridBagLayoutManager1.SetGridBagConstraint(this.chkShowAdorners, gridBagConstraint1);
			this.chkShowAdorners.Location = new System.Drawing.Point(437, 9);
			this.chkShowAdorners.Name = "chkShowAdorners";
            this.ultraGridBagLayoutManager1.SetPreferredSize(this.chkShowAdorners, new System.Drawing.Size(165, 20));
			this.chkShowAdorners.Size = new System.Drawing.Size(165, 20);
			this.chkShowAdorners.TabIndex = 2;
			this.chkShowAdorners.Text = "Show Resizing Guides";
			this.chkShowAdorners.CheckedChanged += new System.EventHandler(this.chkShowAdorners_CheckedChanged);
			// 
			// cboColumnSet
			// 
			this.cboColumnSet.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005;
			this.cboColumnSet.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			gridBagConstraint2.Anchor = Infragistics.Win.Layout.AnchorType.CenterWest;
			gridBagConstraint2.Fill = Infragistics.Win.Layout.FillType.Horizontal;
			gridBagConstraint2.Insets.Left = 10;
			gridBagConstraint2.OriginX = 1;
			this.ultraGridBagLayoutManager1.SetGridBagConstraint(this.cboColumnSet, gridBagConstraint2);
			this.cboColumnSet.Location = new System.Drawing.Point(134, 9);
			this.cboColumnSet.Name = "cboColumnSet";
            this.ultraGridBagLayoutManager1.SetPreferredSize(this.cboColumnSet, new System.Drawing.Size(176, 21));
			this.cboColumnSet.Size = new System.Drawing.Size(176, 21);
			this.cboColumnSet.TabIndex = 1;
			this.cboColumnSet.SelectionChanged += new System.EventHandler(this.cboColumnSet_SelectionChanged);
			// 
			// lblChooseColumnSet
			// 
			this.lblChooseColumnSet.AutoSize = true;
			gridBagConstraint3.OriginX = 0;
			this.ultraGridBagLayoutManager1.SetGridBagConstraint(this.lblChooseColumnSet, gridBagConstraint3);
			this.lblChooseColumnSet.Location = new System.Drawing.Point(10, 12);
			this.lblChooseColumnSet.Name = "lblChooseColumnSet";
			this.lblChooseColumnSet.Size = new System.Drawing.Size(114, 14);
			this.lblChooseColumnSet.TabIndex = 0;
			this.lblChooseColumnSet.Text = "UltraTree ColumnSet:";
			// 
			// columnSetLayoutDesigner
			// 
			this.columnSetLayoutDesigner.ColumnSet = null;
			this.columnSetLayoutDesigner.DisplayAdorners = true;
			this.columnSetLayoutDesigner.Dock = System.Windows.Forms.DockStyle.Fill;
			this.columnSetLayoutDesigner.Location = new System.Drawing.Point(0, 40);
			this.columnSetLayoutDesigner.Name = "columnSetLayoutDesigner";
			this.columnSetLayoutDesigner.Size = new System.Drawing.Size(612, 336);
			this.columnSetLayoutDesigner.TabIndex = 1;
			// 
			// pnlBottom
			// 
			this.pnlBottom.Controls.Add(this.btnCancel);
			this.pnlBottom.Controls.Add(this.btnOK);
			this.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.pnlBottom.Location = new System.Drawing.Point(0, 376);
			this.pnlBottom.Name = "pnlBottom";
			this.pnlBottom.Size = new System.Drawing.Size(612, 30);
			this.pnlBottom.TabIndex = 2;
			// 
			// btnCancel
			// 
			this.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.btnCancel.Location = new System.Drawing.Point(532, 4);
			this.btnCancel.Name = "btnCancel";
			this.btnCancel.TabIndex = 1;
			this.btnCancel.Text = "Cancel";
			this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
			// 
			// btnOK
			// 
			this.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			this.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.btnOK.Location = new System.Drawing.Point(452, 4);
			this.btnOK.Name = "btnOK";
			this.btnOK.TabIndex = 0;
			this.btnOK.Text = "OK";
			// 
			// ultraGridBagLayoutManager1
			// 
			this.ultraGridBagLayoutManager1.ContainerControl = this.pnlTop;
			this.ultraGridBagLayoutManager1.ExpandToFitWidth = true;
			this.ultraGridBagLayoutManager1.Margins.Left = 10;
			this.ultraGridBagLayoutManager1.Margins.Right = 10;
			gridBagConstraint4.Fill = Infragistics.Win.Layout.FillType.Both;
			gridBagConstraint4.OriginX = 2;
			gridBagConstraint4.WeightX = 1F;
			this.ultraGridBagLayoutManager1.SetGridBagConstraint(this.lblSpacer, gridBagConstraint4);
			this.lblSpacer.Location = new System.Drawing.Point(310, 9);
			this.lblSpacer.Name = "lblSpacer";
            this.ultraGridBagLayoutManager1.SetPreferredSize(this.lblSpacer, new System.Drawing.Size(1, 1));
			this.lblSpacer.Size = new System.Drawing.Size(127, 21);
			this.lblSpacer.TabIndex = 3;
			// 
			// ColumnSetDesignerDialog
			// 
			this.AcceptButton = this.btnOK;
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.CancelButton = this.btnCancel;
			this.ClientSize = new System.Drawing.Size(612, 406);
			this.Controls.Add(this.columnSetLayoutDesigner);
			this.Controls.Add(this.pnlBottom);
			this.Controls.Add(this.pnlTop);
			this.Name = "ColumnSetDesignerDialog";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "ColumnSetDesigner";
			this.Load += new System.EventHandler(this.ColumnSetDesigner_Load);
			this.Closed += new System.EventHandler(this.ColumnSetDesignerDialog_Closed);
			this.pnlTop.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.cboColumnSet)).EndInit();
			this.pnlBottom.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ultraGridBagLayoutManager1)).EndInit();
			this.ResumeLayout(false);

		}
        #endregion // Windows Generated Code

        #region NonPublic Methods

        #region HasNonChapteredColumns

		/// <summary>
		/// Returns true at the first column that is not chaptered. A null set, an empty set, or a
		/// set whose columns are all chaptered gives false. Load uses this to decide whether the
		/// root column set gets a combo entry.
		/// </summary>
		internal static bool HasNonChapteredColumns( UltraTreeColumnSet columnSet )
		{
			if ( columnSet == null )
				return false;

			foreach ( UltraTreeNodeColumn column in columnSet.Columns )
			{
				if ( !column.IsChaptered )
					return true;
			}

			return false;
		}

		#endregion // HasNonChapteredColumns

		#region InitializeDialogStrings

		private void InitializeDialogStrings( )
		{
			this.Text							= SR.GetString("ColumnSetLayoutDialog_Title");

			this.chkShowAdorners.Text = SR.GetString( "ColumnSetLayoutDialog_ShowResizeGuides" );
			this.lblChooseColumnSet.Text = SR.GetString( "ColumnSetLayoutDialog_ColumnSetLabel" );
			this.btnCancel.Text = SR.GetString( "UltraTreeDesigner_Cancel" );
			this.btnOK.Text = SR.GetString( "UltraTreeDesigner_OK" );
		}

		#endregion // InitializeDialogStrings

		#region SaveSettingsToRegistry

		/// <summary>
		/// CreateSubKey opens the key or creates it when missing. The boolean is stored as an
		/// invariant "True"/"False" string, which Convert.ToBoolean reads back on the next load.
		/// The finally block closes the key even if the designer's own save throws.
		/// </summary>
		private void SaveSettingsToRegistry()
		{
			RegistryKey regKey = null;
			
			try
			{
				regKey = Registry.CurrentUser.CreateSubKey( ColumnSetDesignerDialog.COLUMNSETLAYOUTDESIGNER_REG_KEY );

				if ( regKey != null )
				{
					regKey.SetValue("DialogX", this.Location.X );
					regKey.SetValue("DialogY", this.Location.Y );
					regKey.SetValue("DialogWidth", this.ClientSize.Width );
					regKey.SetValue("DialogHeight", this.ClientSize.Height );

					regKey.SetValue("ShowResizingGuides", this.chkShowAdorners.Checked.ToString( System.Globalization.CultureInfo.InvariantCulture ) );

					// The ColumnSetLayoutDesigner has some settings that should be saved as well,
					// like the size/layout of the scrollbars...
					this.columnSetLayoutDesigner.SaveSettingsToRegistry( regKey );
				}
			}
			finally
			{
				if ( regKey != null )
					regKey.Close();
			}
		}
		#endregion // SaveSettingsToRegistry

		#region ApplySettingsFromRegistry

		/// <summary>
		/// OpenSubKey returns null on the first run, when the key does not exist yet, so every
		/// property keeps its current value. Any single missing value falls back to the current
		/// property as well.
		/// </summary>
		private void ApplySettingsFromRegistry()
		{
			RegistryKey regKey = null;

			try
			{
				regKey = Registry.CurrentUser.OpenSubKey( ColumnSetDesignerDialog.COLUMNSETLAYOUTDESIGNER_REG_KEY );

				if ( regKey != null )
				{
					int left					= Convert.ToInt32( regKey.GetValue("DialogX", this.Left ) );
					int top						= Convert.ToInt32( regKey.GetValue("DialogY", this.Top ) );

					Point pt = new Point(left, top);

					// Ensure that the point where the dialog is to appear is within one of
					// the display monitors. If not, leave the default start position.
					//
					Screen screen				= Screen.FromPoint( pt );

					// Screen.FromPoint returns the nearest screen even for an off-screen point.
					// For example, a stored (-3000, 100) with no monitor there fails Contains, so
					// the form keeps its CenterParent start position. Size is restored either way.
					if ( screen.Bounds.Contains( pt ) )
					{
						this.StartPosition	= FormStartPosition.Manual;
						this.Location		= pt;
					}

					int width					= Convert.ToInt32( regKey.GetValue("DialogWidth", this.ClientSize.Width ) );
					int height					= Convert.ToInt32( regKey.GetValue("DialogHeight", this.ClientSize.Height ) );
					this.ClientSize				= new Size( width, height );

					// Assigning Checked raises CheckedChanged when the value differs, which pushes
					// the restored setting into the designer's DisplayAdorners.
					this.chkShowAdorners.Checked = Convert.ToBoolean( regKey.GetValue("ShowResizingGuides", true ) );

					// The ColumnsetLayoutDesigner has some settings that should be restored
					// as well, like the size/layout of the scrollbars...
					this.columnSetLayoutDesigner.ApplySettingsFromRegistry( regKey );
				}
			}
			finally
			{
				if ( regKey != null )
					regKey.Close();
			}
		}

		#endregion // ApplySettingsFromRegistry

		#region EnsureDesignerTreeColumnSetsGenerated

		/// <summary>
		/// Does nothing unless a tree is set and AutoGenerateColumnSets is on. Otherwise it walks
		/// the tree's nodes, reading each visited node's DataColumnSetResolved before Load lists
		/// ColumnSets.
		/// </summary>
		private void EnsureDesignerTreeColumnSetsGenerated()
		{
			if ( this.treeBeingEdited == null )
				return;

			if ( !this.treeBeingEdited.ColumnSettings.AutoGenerateColumnSets )
				return;

			ArrayList processedColumnsets = new ArrayList();
			this.EnsureDesignerTreeColumnSetsGeneratedHelper( this.treeBeingEdited.Nodes, processedColumnsets );
		}

		/// <summary>
		/// Descends into a node's children only the first time its resolved column set is seen. For
		/// example, if root nodes A and B both resolve to set S, A records S and its children are
		/// walked, while B's children are skipped. A null resolved set is also recorded once.
		/// </summary>
		private void EnsureDesignerTreeColumnSetsGeneratedHelper( TreeNodesCollection nodes,
			ArrayList processedColumnsets )
		{
			foreach ( UltraTreeNode node in nodes )
			{
				if ( !processedColumnsets.Contains( node.DataColumnSetResolved ) )
				{
					processedColumnsets.Add( node.DataColumnSetResolved );

					this.EnsureDesignerTreeColumnSetsGeneratedHelper( node.Nodes, processedColumnsets );
				}
			}
		}

		#endregion // EnsureDesignerTreeColumnSetsGenerated

		#endregion // NonPublic Methods

		#endregion // Methods

		#region Base Class Overridden Methods

		#region ProcessDialogKey

		protected override bool ProcessDialogKey( Keys keyData )
		{
			// We don't want the Escape keypress to cancel as it cancels dragging resizing
			// of column widths. Return false in case of escape key while dragging resizing
			// of column widths.
			// 
			if ( Keys.Escape == ( keyData & Keys.Escape )
				&& ControlUIElementBase.ControlElementWithMouseCapture != null )
				return false;

			return base.ProcessDialogKey( keyData );
		}

		#endregion // ProcessDialogKey

		#region OnClosing

		/// <summary>
		/// base.OnClosing raises the Closing event, so a handler there can set Cancel before the
		/// save is decided.
		/// </summary>
		protected override void OnClosing(CancelEventArgs e)
		{
			base.OnClosing( e );

			// Saves settings to the registry.
			//
			if ( !e.Cancel )
				this.SaveSettingsToRegistry();
		}
		#endregion // OnClosing

		#region OnLoad

		/// <summary>
		/// base.OnLoad raises Load, so ColumnSetDesigner_Load fills the combo and selects the first
		/// entry before the registry values are applied.
		/// </summary>
		protected override void OnLoad( EventArgs e )
		{
			base.OnLoad( e );

			// Reads settings from the registry.
			//
			this.ApplySettingsFromRegistry( );

			// Initialize the dialog strings again in case the language and/or culture
			// has changed.
			// 
			this.InitializeDialogStrings( );
		}
		#endregion  OnLoad

		#endregion // Base Class Overridden Methods

		#region Events

		#region ColumnSetDesigner_Load
		private void ColumnSetDesigner_Load(object sender, System.EventArgs e)
		{
			this.EnsureDesignerTreeColumnSetsGenerated( );

			this.cboColumnSet.Items.Clear();

			if ( this.treeBeingEdited == null )
			{
				this.cboColumnSet.Enabled = false;
			}
			else
			{
				// Handle root column set, if it has non-chaptered columns.
				// 
				if ( this.treeBeingEdited.ColumnSettings.RootColumnSetIndex < 0
					&& HasNonChapteredColumns( this.treeBeingEdited.ColumnSettings.RootColumnSet ) )
				{
					// Add the root column set to the columnsets collection. Use "Root" as the displayed
					// text.
					// 
					this.cboColumnSet.Items.Add( this.treeBeingEdited.ColumnSettings.RootColumnSet,
						SR.GetString( "ColumnSetLayoutDialog_RootColumnSet" ) );
				}

				foreach ( UltraTreeColumnSet columnSet in this.treeBeingEdited.ColumnSettings.ColumnSets )
				{
					// Column sets whose Control is null are left out of the list.
					if ( null != columnSet.Control )
						this.cboColumnSet.Items.Add( columnSet );
				}
			}

			// Setting SelectedIndex raises SelectionChanged, which loads the first set into the
			// designer. With an empty list the designer's ColumnSet stays null.
			if ( this.cboColumnSet.Items.Count > 0 )
				this.cboColumnSet.SelectedIndex = 0;
		}
		#endregion // ColumnSetDesigner_Load
		
		#region cboColumnSet_SelectionChanged
		private void cboColumnSet_SelectionChanged(object sender, System.EventArgs e)
		{
			// Runs while the designer still holds the previously selected set, before it is
			// replaced. The cast yields null when there is no selection.
			this.columnSetLayoutDesigner.UpdateColumnSet( ); 
			this.columnSetLayoutDesigner.ColumnSet = this.cboColumnSet.Value as UltraTreeColumnSet;
		}
		#endregion // cboColumnSet_SelectionChanged

		#region ColumnSetDesignerDialog_Closed
		private void ColumnSetDesignerDialog_Closed(object sender, System.EventArgs e)
		{
			// Closed fires after both OK and Cancel, so the designer's current set gets
			// UpdateColumnSet in either case.
			this.columnSetLayoutDesigner.UpdateColumnSet( );
		}
		#endregion // ColumnSetDesignerDialog_Closed

		#region btnCancel_Click
		private void btnCancel_Click(object sender, System.EventArgs e)
		{
	
		}
		#endregion // btnCancel_Click

		#region chkShowAdorners_CheckedChanged
		private void chkShowAdorners_CheckedChanged(object sender, System.EventArgs e)
		{
			// Also runs when ApplySettingsFromRegistry changes Checked, keeping the designer in
			// step with the restored value.
			this.columnSetLayoutDesigner.DisplayAdorners = this.chkShowAdorners.Checked;
		}
		#endregion // chkShowAdorners_CheckedChanged

		#endregion // Events
    }
}
