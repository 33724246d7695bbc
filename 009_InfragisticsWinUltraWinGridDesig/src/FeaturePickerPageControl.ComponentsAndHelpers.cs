/*
 * Builds and supports the feature-picker page: a header, a left-hand feature tree with an apply
 * button, a right-hand preview grid and a bottom description area, joined by a vertical splitter.
 * The helpers fill the feature tree one band at a time. They recurse through child bands so that
 * tree nesting mirrors band nesting. Each node gets a string key built from a prefix, band index
 * and column index, and a NodeInfo tag with a description and a BandInfo or ColumnInfo. Other
 * helpers restore the splitter position from the current user's registry, make a scratch grid
 * bound to the designed grid's form, compare grid shapes, collect which band nodes are expanded,
 * and load localized captions.
 */
using System;
using System.ComponentModel;
using Infragistics.Shared;
using System.Windows.Forms;
using System.ComponentModel.Design;
using System.Design;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTree;
using Infragistics.Win.Misc;
using Microsoft.Win32;

namespace Infragistics.Win.UltraWinGrid.Design
{
	internal partial class FeaturePickerPageControl : System.Windows.Forms.UserControl, Infragistics.Win.IToolTipItem
	{
		#region InitializeComponent

		/// <summary>
		/// Layout is suspended and both Infragistics controls are in BeginInit until every property
		/// is set. In pnlMain, AddRange order matters for docking: pnlRight (Fill) comes first so
		/// it takes the space left after pnlLeft (Left) and the splitter are docked, and the
		/// splitter sits between them so dragging it resizes pnlLeft.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(FeaturePickerPageControl));
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
			this.pnlHeader = new System.Windows.Forms.Panel();
			this.pictureBox19 = new System.Windows.Forms.PictureBox();
			this.lblHeading1 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlLeft = new System.Windows.Forms.Panel();
			this.cmdApplyFeatures = new Infragistics.Win.Misc.UltraButton();
			this.treeFeatures = new Infragistics.Win.UltraWinTree.UltraTree();
			this.imageList1 = new System.Windows.Forms.ImageList(this.components);
			this.pnlRight = new System.Windows.Forms.Panel();
			this.gridPreviewFeatures = new Infragistics.Win.UltraWinGrid.UltraGrid();
			this.lblPreviewDescription = new Infragistics.Win.UltraLabelEx();
			this.pnlBottom = new System.Windows.Forms.Panel();
			this.lblFeatureDescription = new Infragistics.Win.UltraLabelEx();
			this.lblFeatureDescriptionTitle = new Infragistics.Win.UltraLabelEx();
			this.pnlMain = new System.Windows.Forms.Panel();
			this.splitterVert = new System.Windows.Forms.Splitter();
			this.pnlHeader.SuspendLayout();
			this.pnlLeft.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.treeFeatures)).BeginInit();
			this.pnlRight.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.gridPreviewFeatures)).BeginInit();
			this.pnlBottom.SuspendLayout();
			this.pnlMain.SuspendLayout();
			this.SuspendLayout();
			// 
			// pnlHeader
			// 
			this.pnlHeader.Controls.AddRange(new System.Windows.Forms.Control[] {
																																						this.pictureBox19,
																																						this.lblHeading1});
			this.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top;
			this.pnlHeader.Name = "pnlHeader";
			this.pnlHeader.Size = new System.Drawing.Size(576, 40);
			this.pnlHeader.TabIndex = 0;
			// 
			// pictureBox19
			// 
			this.pictureBox19.Image = ((System.Drawing.Bitmap)(resources.GetObject("pictureBox19.Image")));
			this.pictureBox19.Location = new System.Drawing.Point(8, 12);
			this.pictureBox19.Name = "pictureBox19";
			this.pictureBox19.Size = new System.Drawing.Size(16, 16);
			this.pictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
			this.pictureBox19.TabIndex = 31;
			this.pictureBox19.TabStop = false;
			// 
			// lblHeading1
			// 
			this.lblHeading1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
				| System.Windows.Forms.AnchorStyles.Right)));
			appearance1.TextVAlign = Infragistics.Win.VAlign.Middle;
			this.lblHeading1.Appearance = appearance1;
			this.lblHeading1.Location = new System.Drawing.Point(24, 8);
			this.lblHeading1.Name = "lblHeading1";
			this.lblHeading1.Size = new System.Drawing.Size(544, 24);
			this.lblHeading1.TabIndex = 0;
			this.lblHeading1.Text = "Select desired control features below.  Note that some features may be non-selec" +
				"table if they conflict with other selected features.";
			// 
			// pnlLeft
			// 
			this.pnlLeft.Controls.AddRange(new System.Windows.Forms.Control[] {
																																					this.cmdApplyFeatures,
																																					this.treeFeatures});
			this.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left;
			this.pnlLeft.Name = "pnlLeft";
			this.pnlLeft.Size = new System.Drawing.Size(144, 264);
			this.pnlLeft.TabIndex = 1;
			// 
			// cmdApplyFeatures
			// 
			this.cmdApplyFeatures.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
			this.cmdApplyFeatures.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPCommandButton;
			this.cmdApplyFeatures.Location = new System.Drawing.Point(8, 224);
			this.cmdApplyFeatures.Name = "cmdApplyFeatures";
			this.cmdApplyFeatures.Size = new System.Drawing.Size(128, 24);
			this.cmdApplyFeatures.TabIndex = 1;
			this.cmdApplyFeatures.Text = "Apply Features";
			this.cmdApplyFeatures.Click += new System.EventHandler(this.cmdApplyFeatures_Click);
			// 
			// treeFeatures
			// 
			this.treeFeatures.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
				| System.Windows.Forms.AnchorStyles.Left)
				| System.Windows.Forms.AnchorStyles.Right)));
			this.treeFeatures.HideSelection = false;
			this.treeFeatures.ImageList = this.imageList1;
			this.treeFeatures.Name = "treeFeatures";
			this.treeFeatures.Size = new System.Drawing.Size(144, 208);
			this.treeFeatures.TabIndex = 0;
			this.treeFeatures.AfterSelect += new Infragistics.Win.UltraWinTree.AfterNodeSelectEventHandler(this.treeFeatures_AfterSelect);
			this.treeFeatures.AfterCheck += new Infragistics.Win.UltraWinTree.AfterNodeChangedEventHandler(this.treeFeatures_AfterCheck);
			// 
			// imageList1
			// 
			this.imageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit;
			this.imageList1.ImageSize = new System.Drawing.Size(16, 16);
			this.imageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList1.ImageStream")));
			this.imageList1.TransparentColor = System.Drawing.Color.Transparent;
			// 
			// pnlRight
			// 
			this.pnlRight.Controls.AddRange(new System.Windows.Forms.Control[] {
																																						this.gridPreviewFeatures,
																																						this.lblPreviewDescription});
			this.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill;
			this.pnlRight.Location = new System.Drawing.Point(150, 0);
			this.pnlRight.Name = "pnlRight";
			this.pnlRight.Size = new System.Drawing.Size(426, 264);
			this.pnlRight.TabIndex = 3;
			// 
			// gridPreviewFeatures
			// 
			this.gridPreviewFeatures.Cursor = System.Windows.Forms.Cursors.Default;
			this.gridPreviewFeatures.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.FixedAddRowOnTop;
			this.gridPreviewFeatures.Dock = System.Windows.Forms.DockStyle.Fill;
			this.gridPreviewFeatures.Location = new System.Drawing.Point(0, 24);
			this.gridPreviewFeatures.Name = "gridPreviewFeatures";
			this.gridPreviewFeatures.Size = new System.Drawing.Size(426, 240);
			this.gridPreviewFeatures.TabIndex = 1;
            this.gridPreviewFeatures.PropertyChanged += new Infragistics.Win.PropertyChangedEventHandler(this.gridPreviewFeatures_PropertyChanged);
			// 
			// lblPreviewDescription
			// 
			appearance15.BackColor = System.Drawing.SystemColors.ControlDarkDark;
			appearance15.BackColor2 = System.Drawing.SystemColors.ControlDark;
			appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
			appearance15.FontData.BoldAsString = "True";
            appearance15.ForeColor = System.Drawing.SystemColors.ControlLightLight;
			appearance15.TextVAlign = Infragistics.Win.VAlign.Middle;
			this.lblPreviewDescription.Appearance = appearance15;
			this.lblPreviewDescription.Dock = System.Windows.Forms.DockStyle.Top;
			this.lblPreviewDescription.Name = "lblPreviewDescription";
			this.lblPreviewDescription.Padding = new System.Drawing.Size(3, 0);
			this.lblPreviewDescription.Size = new System.Drawing.Size(426, 24);
			this.lblPreviewDescription.Style = Infragistics.Win.UltraLabelExStyle.Office2003OutlookNavPaneGroupHeader;
			this.lblPreviewDescription.TabIndex = 0;
			this.lblPreviewDescription.Text = "Preview";
			// 
			// pnlBottom
			// 
			this.pnlBottom.Controls.AddRange(new System.Windows.Forms.Control[] {
																																						this.lblFeatureDescription,
																																						this.lblFeatureDescriptionTitle});
			this.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.pnlBottom.Location = new System.Drawing.Point(0, 304);
			this.pnlBottom.Name = "pnlBottom";
			this.pnlBottom.Size = new System.Drawing.Size(576, 48);
			this.pnlBottom.TabIndex = 4;
			// 
			// lblFeatureDescription
			// 
			appearance16.TextVAlign = Infragistics.Win.VAlign.Middle;
			this.lblFeatureDescription.Appearance = appearance16;
			this.lblFeatureDescription.Dock = System.Windows.Forms.DockStyle.Fill;
			this.lblFeatureDescription.Location = new System.Drawing.Point(0, 16);
			this.lblFeatureDescription.Name = "lblFeatureDescription";
			this.lblFeatureDescription.Padding = new System.Drawing.Size(3, 0);
			this.lblFeatureDescription.Size = new System.Drawing.Size(576, 32);
			this.lblFeatureDescription.TabIndex = 1;
			this.lblFeatureDescription.Text = "Feature description";
			// 
			// lblFeatureDescriptionTitle
			// 
			appearance17.BackColor = System.Drawing.SystemColors.ControlDarkDark;
			appearance17.BackColor2 = System.Drawing.SystemColors.ControlDark;
			appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
			appearance17.FontData.BoldAsString = "True";
            appearance17.ForeColor = System.Drawing.SystemColors.ControlLightLight;
			appearance17.TextVAlign = Infragistics.Win.VAlign.Middle;
			this.lblFeatureDescriptionTitle.Appearance = appearance17;
			this.lblFeatureDescriptionTitle.Dock = System.Windows.Forms.DockStyle.Top;
			this.lblFeatureDescriptionTitle.Name = "lblFeatureDescriptionTitle";
			this.lblFeatureDescriptionTitle.Padding = new System.Drawing.Size(3, 0);
			this.lblFeatureDescriptionTitle.Size = new System.Drawing.Size(576, 16);
			this.lblFeatureDescriptionTitle.Style = Infragistics.Win.UltraLabelExStyle.Office2003OutlookNavPaneGroupHeader;
			this.lblFeatureDescriptionTitle.TabIndex = 0;
			this.lblFeatureDescriptionTitle.Text = "Feature Description";
			// 
			// pnlMain
			// 
			this.pnlMain.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
				| System.Windows.Forms.AnchorStyles.Left)
				| System.Windows.Forms.AnchorStyles.Right)));
			this.pnlMain.Controls.AddRange(new System.Windows.Forms.Control[] {
																																					this.pnlRight,
																																					this.splitterVert,
																																					this.pnlLeft});
			this.pnlMain.Location = new System.Drawing.Point(0, 40);
			this.pnlMain.Name = "pnlMain";
			this.pnlMain.Size = new System.Drawing.Size(576, 264);
			this.pnlMain.TabIndex = 5;
			// 
			// splitterVert
			// 
			this.splitterVert.Location = new System.Drawing.Point(144, 0);
			this.splitterVert.Name = "splitterVert";
			this.splitterVert.Size = new System.Drawing.Size(6, 264);
			this.splitterVert.TabIndex = 4;
			this.splitterVert.TabStop = false;
			// 
			// FeaturePickerPageControl
			// 
			this.BackColor = System.Drawing.SystemColors.Window;
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																																	this.pnlBottom,
																																	this.pnlHeader,
																																	this.pnlMain});
			this.Name = "FeaturePickerPageControl";
			this.Size = new System.Drawing.Size(576, 352);
			this.Load += new System.EventHandler(this.FeaturePickerPageControl_Load);
			this.pnlHeader.ResumeLayout(false);
			this.pnlLeft.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.treeFeatures)).EndInit();
			this.pnlRight.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.gridPreviewFeatures)).EndInit();
			this.pnlBottom.ResumeLayout(false);
			this.pnlMain.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion InitializeComponent

        #region PreviewGrid
        /// <summary>
        /// Exposes the preview grid itself, not a copy, so callers act on the control shown in the
        /// right panel.
        /// </summary>
        internal UltraGrid PreviewGrid
		{
			get
			{
				return this.gridPreviewFeatures;
			}
		}
		#endregion PreviewGrid

		#region AddCardViewFeatureNodeForBand
		
		/// <summary>
		/// Keys take the form "A1_" plus the band index, so band 2 gets "A1_2".
		/// </summary>
		private void AddCardViewFeatureNodeForBand( TreeNodesCollection nodesParentBand, UltraGridBand currentBand )
		{
			UltraTreeNode node_BandCardView = nodesParentBand.Add( "A1_" + currentBand.Index.ToString( ), Utility.FormatBandDisplayName( currentBand ) );
			node_BandCardView.Tag = new NodeInfo( SR.GetString( "FeaturePicker_Desc_CardViewBand", Utility.FormatBandDisplayName( currentBand ) ), new BandInfo( currentBand.Index ), false );
			node_BandCardView.Override.NodeStyle = NodeStyle.CheckBox;

			node_BandCardView.CheckedState = Utility.CheckStateFromBool( currentBand.CardView );

			if ( null != currentBand.ParentBand )
			{
				// Parent is non-null here because child bands are always added into their parent
				// band's node collection. A child is disabled while its parent band's node is
				// checked.
				node_BandCardView.Enabled = !Utility.BoolFromCheckState( node_BandCardView.Parent.CheckedState );
			}

			// Recursively add children bands of the current band.
			//
			foreach ( UltraGridBand childBand in currentBand.Layout.Bands )
			{
				// Layout.Bands is flat, so only bands whose ParentBand is this band are recursed
				// into; this keeps each band under exactly one tree parent.
				if ( childBand.ParentBand == currentBand )
					AddCardViewFeatureNodeForBand( node_BandCardView.Nodes, childBand );
			}
		}
		#endregion AddCardViewFeatureNodeForBand

		#region AddFixedHeaderFeatureNodeForBand
		
		private void AddFixedHeaderFeatureNodeForBand( TreeNodesCollection nodesParentBand, UltraGridBand currentBand )
		{
			// VS.NET can only design one level down. This is merely
            // a design-time restriction.
			// 
			if ( this.typeOfGridBeingDesigned != typeof( UltraGrid ) && currentBand.Index > 0 )
				return;

            UltraTreeNode node_BandFreezeHeaders;

			node_BandFreezeHeaders = nodesParentBand.Add( this.GetFixedHeaderBandTreeNodeKey( currentBand ), Utility.FormatBandDisplayName( currentBand ) );
			node_BandFreezeHeaders.Tag = new NodeInfo( SR.GetString( "FeaturePicker_Desc_FixedHeadersBand", Utility.FormatBandDisplayName( currentBand ) ),
				new BandInfo( currentBand.Index ), false );

			// A band in card view always gets a disabled node. The root band's node follows
			// Layout.UseFixedHeaders. For child bands the Enabled state is not set here.
			if ( currentBand.CardView )
			{
				node_BandFreezeHeaders.Enabled = false;
			}
			else if ( null == currentBand.ParentBand )
			{
				node_BandFreezeHeaders.Enabled = currentBand.Layout.UseFixedHeaders;
			}

			// Also display all the unchaptered columns of this band.
			// 
			foreach ( UltraGridColumn column in currentBand.Columns )
			{
				// Chaptered columns get no node; every other column gets a checkbox that mirrors
				// Header.Fixed.
				if ( !column.IsChaptered )
				{
					UltraTreeNode node_Fixed_col = node_BandFreezeHeaders.Nodes.Add( this.GetFixedHeaderColumnTreeNodeKey( column ), column.Header.Caption );
					node_Fixed_col.Override.NodeStyle = NodeStyle.CheckBox;
					node_Fixed_col.CheckedState = Utility.CheckStateFromBool( column.Header.Fixed );
					node_Fixed_col.Tag = new NodeInfo( SR.GetString( "FeaturePicker_Desc_FixedHeadersColumn", column.Key ), new ColumnInfo( currentBand.Index, column.Index ), true );
				}
			}

			// Recursively add children bands of the current band.
			// 
			foreach ( UltraGridBand childBand in currentBand.Layout.Bands )
			{
				if ( childBand.ParentBand == currentBand )
					AddFixedHeaderFeatureNodeForBand( node_BandFreezeHeaders.Nodes, childBand );
			}

		}
		#endregion AddFixedHeaderFeatureNodeForBand

		#region AddScrollTipsFeatureNodeForBand
		
		private void AddScrollTipsFeatureNodeForBand( TreeNodesCollection nodesParentBand, UltraGridBand currentBand )
		{
			// VS.NET can only design one level down. This is merely
            // a design-time restriction.
			// 
			if ( this.typeOfGridBeingDesigned != typeof( UltraGrid ) && currentBand.Index > 0 )
				return;

            UltraTreeNode node_BandScrollTips = nodesParentBand.Add( this.GetScrollTipsBandTreeNodeKey( currentBand ), Utility.FormatBandDisplayName( currentBand ) );
			node_BandScrollTips.Tag = new NodeInfo( SR.GetString( "FeaturePicker_Desc_ScrollTipsBand", Utility.FormatBandDisplayName( currentBand ) ),
				new BandInfo( currentBand.Index ), false );

			// The band node is disabled if either the layout-wide override or the band's own
			// override hides scroll tips.
			if ( Infragistics.Win.UltraWinGrid.TipStyle.Hide == currentBand.Layout.Override.TipStyleScroll || Infragistics.Win.UltraWinGrid.TipStyle.Hide == currentBand.Override.TipStyleScroll )
			{
				node_BandScrollTips.Enabled = false;
			}
			else
			{
				node_BandScrollTips.Enabled = true;
			}

			// The default entry uses column index -1, for example key "E5_2_0_-1" for band 0, so
			// it cannot clash with a real column key such as "E5_2_0_3".
			UltraTreeNode node_Tips_col = node_BandScrollTips.Nodes.Add( this.GetDefaultScrollTipsColumnTreeNodeKey( currentBand ), SR.GetString( "FeaturePicker_Node_ScrollTips_DefaultColumn" ) );

			node_Tips_col.Override.NodeStyle = NodeStyle.OptionButton;
			// Checked when ScrollTipField is null or empty; otherwise the column whose Key equals
			// ScrollTipField is checked below.
			node_Tips_col.CheckedState = Utility.CheckStateFromBool( null == currentBand.ScrollTipField || currentBand.ScrollTipField.Length == 0 );
			node_Tips_col.Tag = new NodeInfo( SR.GetString( "FeaturePicker_Desc_ScrollTipsColumn", SR.GetString( "FeaturePicker_Node_ScrollTips_DefaultColumn" ) ), new ColumnInfo( currentBand.Index, -1 ), true );

			// Add columns of the current band.
			// 
			foreach ( UltraGridColumn column in currentBand.Columns )
			{
				if ( !column.IsChaptered )
				{
					UltraTreeNode node_Tips_col2 = node_BandScrollTips.Nodes.Add( this.GetScrollTipsColumnTreeNodeKey( column ), column.Header.Caption );
					node_Tips_col2.Override.NodeStyle = NodeStyle.OptionButton;
					node_Tips_col2.CheckedState = Utility.CheckStateFromBool( currentBand.ScrollTipField == column.Key );
					node_Tips_col2.Tag = new NodeInfo( SR.GetString( "FeaturePicker_Desc_ScrollTipsColumn", column.Key ), new ColumnInfo( currentBand.Index, column.Index ), true );
				}
			}

			// Recursively add children bands of the current band.
			// 
			foreach ( UltraGridBand childBand in currentBand.Layout.Bands )
			{
				if ( childBand.ParentBand == currentBand )
					AddScrollTipsFeatureNodeForBand( node_BandScrollTips.Nodes, childBand );
			}

		}
		#endregion AddScrollTipsFeatureNodeForBand

		#region ApplySettingsFromRegistry

		private void ApplySettingsFromRegistry()
		{
			RegistryKey regKey = null;
			try 
			{
				// CreateSubKey opens the key, or creates it if it is missing.
				regKey = Registry.CurrentUser.CreateSubKey( FEATUREPICKER_REG_KEY );

				if ( null != regKey )
				{
					// The current SplitPosition is the default when no value is stored. A stored
					// value that cannot be converted throws, and the catch block swallows it, so
					// the splitter stays where it is.
					Int32 vertPos = Convert.ToInt32( regKey.GetValue( "SplitterVertPosition", splitterVert.SplitPosition ) );

					splitterVert.SplitPosition = vertPos;
				}
			}
			catch
			{
				// Reg key does not exist.
			}
			finally
			{
				// Closed in finally, so the handle is released on both the success and the
				// exception path.
				if ( null !=  regKey )
					regKey.Close();
			}
		}
		#endregion ApplySettingsFromRegistry

		#region CreateWorkGrid
		/// <summary>
		/// The scratch grid uses the designed grid's form BindingContext when there is a form, so
		/// its bindings go through the same context. If no form is found, it gets a new
		/// BindingContext of its own.
		/// </summary>
		private UltraGridBase CreateWorkGrid()
		{
			UltraGridBase grid_Work = new UltraGrid();

			// Set the BindingContext to that of the actual grid.
			// 
			if ( null != this.gridBeingDesigned.FindForm() )
				grid_Work.BindingContext = this.gridBeingDesigned.FindForm().BindingContext;
			else
				grid_Work.BindingContext = new BindingContext();

			return grid_Work;
		}
		#endregion CreateWorkGrid

		#region GetFixedHeaderBandTreeNodeKey

		/// <summary>
		/// The band key is "C2_" plus the band index; the column keys below add "_" plus the column
		/// index, for example "C2_1_3" for band 1, column 3.
		/// </summary>
		private string GetFixedHeaderBandTreeNodeKey( UltraGridBand band )
		{
			return "C2_" +
				band.Index.ToString();
		}

		#endregion GetFixedHeaderBandTreeNodeKey

		#region GetScrollTipsBandTreeNodeKey

		private string GetScrollTipsBandTreeNodeKey( UltraGridBand band )
		{
			return "E5_2_" +
				band.Index.ToString();
		}

		#endregion GetScrollTipsBandTreeNodeKey

		#region GetFixedHeaderColumnTreeNodeKey

		private string GetFixedHeaderColumnTreeNodeKey( UltraGridColumn column )
		{
			return "C2_" +
				column.Band.Index.ToString() + "_" + column.Index.ToString();
		}

		#endregion GetFixedHeaderColumnTreeNodeKey

		#region GetScrollTipsColumnTreeNodeKey

		private string GetScrollTipsColumnTreeNodeKey( UltraGridColumn column )
		{
			return "E5_2_" +
				column.Band.Index.ToString() + "_" + column.Index.ToString();
		}

		#endregion GetScrollTipsColumnTreeNodeKey

		#region GetDefaultScrollTipsColumnTreeNodeKey

		private string GetDefaultScrollTipsColumnTreeNodeKey( UltraGridBand band )
		{
			return "E5_2_" +
				band.Index.ToString() + "_-1";
		}

		#endregion GetDefaultScrollTipsColumnTreeNodeKey

		#region GetBandNodesExpandedStatus
		// recursive algorithm
		private void GetBandNodesExpandedStatus( TreeNodesCollection nodes, bool[] expandedBands )
		{
			// Walks the tree depth-first and records node.Expanded at each band's index. The array
			// must have at least as many slots as the highest band index plus one. Nodes whose
			// NodeInfo data is not a BandInfo are skipped together with their subtrees, so column
			// nodes are never descended into.
			foreach (UltraTreeNode node in nodes) 
			{
				if ( null == node || !( ((NodeInfo)node.Tag).NodeData is BandInfo ) )
					continue;

				BandInfo info = ((NodeInfo)node.Tag).NodeData as BandInfo;

				if (info != null)
					expandedBands[info.BandIndex] = node.Expanded;

				GetBandNodesExpandedStatus(node.Nodes, expandedBands);
			}
		}
		#endregion GetBandNodesExpandedStatus

		#region GetGridDataStructuresAreEquivalent
		/// <summary>
		/// Only counts are compared. For example, two grids that both have bands of 5 and 3 columns
		/// are equivalent even if their column keys differ.
		/// </summary>
		private bool GetGridDataStructuresAreEquivalent( UltraGridBase grid1, UltraGridBase grid2 )
		{
			// compare band count
			// 
			if ( grid1.DisplayLayout.Bands.Count != grid2.DisplayLayout.Bands.Count )
				return false;

			// compare columns collection count for each band
			// 
			foreach ( UltraGridBand gridBand1 in grid1.DisplayLayout.Bands )
			{
				// Indexing grid2 by gridBand1.Index stays in range because the band counts were
				// already found equal.
				if ( gridBand1.Columns.Count != grid2.DisplayLayout.Bands[gridBand1.Index].Columns.Count )
					return false;
			}

			return true;
		}
		#endregion GetGridDataStructuresAreEquivalent

		#region InitializeDialogStrings

		/// <summary>
		/// Must run after InitializeComponent, because that method assigns fixed English texts that
		/// would otherwise replace these localized ones.
		/// </summary>
		private void InitializeDialogStrings()
		{
			this.cmdApplyFeatures.Text = SR.GetString("FeaturePicker_btn_ApplyFeatures");
			this.lblHeading1.Text = SR.GetString("FeaturePicker_lbl_Heading1");
			this.lblPreviewDescription.Text = SR.GetString("FeaturePicker_lbl_PreviewDescription");
		}
		#endregion InitializeDialogStrings
    }
}
