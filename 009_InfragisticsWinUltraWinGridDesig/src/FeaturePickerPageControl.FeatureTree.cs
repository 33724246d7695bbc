/*
 * Builds the feature-picker tree in treeFeatures through one long, fixed sequence of Nodes.Add
 * calls. Each grid feature area becomes a bold root heading, and its choices become check-box or
 * option-button leaves beneath it, sometimes behind a bold sub-heading. Every node gets a key (a
 * single letter for root headings, a FEATURENODE_ constant for the rest), a text key and a
 * NodeInfo tag. The tag holds a description key, a null second argument and a flag that is true
 * exactly on the check-box and option-button nodes. Some groups and sub-groups are created only
 * when the designed grid type is UltraGrid or derives from it, and the order of the Add calls
 * fixes the order shown. The featuresAddedToTree flag is tested at the start and set at the end,
 * so the tree is filled at most once while the flag stays true.
 */
#region Using directives

using System;
using System.Drawing; using Infragistics.Win;
using System.Windows.Forms;
using System.Reflection;

using Infragistics.Win.UltraWinTree;
using Infragistics.Shared;
#endregion Using directives

namespace Infragistics.Win.UltraWinGrid.Design
{
    #region FeaturePickerPageControl Class

    /// <summary>
    /// A UserControl that allows users to select UltraGrid features.
    /// </summary>
    internal partial class FeaturePickerPageControl : 
		System.Windows.Forms.UserControl,
		IToolTipItem
	{
		#region InitializeTreeWithFeatures

		/// <summary>
		/// Adds the features to the tree.
		/// </summary>
        private void InitializeTreeWithFeatures()
        {
			// Returns at once if the tree has already been filled. The flag is set only on the
			// method's last line, so it reports true only after every group below has been added.
			// Without this check, a second call would append a second copy of every heading and
			// leaf to treeFeatures.Nodes.
			if ( this.featuresAddedToTree )
				return;

			// Level 0 of NodeLevelOverrides is the root level. The spacing value of 4 therefore
			// applies before each top-level feature heading, such as Scrolling or Sorting, and not
			// before their sub-headings or leaves, so the groups stand apart from each other.
			this.treeFeatures.NodeLevelOverrides[ 0 ].NodeSpacingBefore = 4;

			// CardView
			// 
			bool isAllowedFeature = typeof( UltraGrid ).IsAssignableFrom( this.typeOfGridBeingDesigned );

			// Only show these features for UltraWinGrid
			//
			if (isAllowedFeature)
			{
				// isAllowedFeature is true when typeOfGridBeingDesigned is UltraGrid itself or a
				// type that derives from it. IsAssignableFrom returns false for an unrelated type
				// and for null, so in those cases CardView is never created. CardView is the only
				// root heading with no children, so it is a bare entry that carries just its
				// description tag.
				UltraTreeNode node = this.treeFeatures.Nodes.Add("A", SR.GetString("FeaturePicker_Node_CardView"));

				// Bold text together with image index 0 is the look given to every root heading in
				// this method. Sub-headings such as Scrolling.Bounds are also bold, but they get
				// no image setting.
				node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
                // The image value is an index into the tree's image list, not an image object. The
                // same index is used for every root heading.
                node.Override.NodeAppearance.Image = 0;
                // The selected appearance uses the same index as the normal appearance, so the
                // heading's icon does not change when the node becomes the selected node.
                node.Override.SelectedNodeAppearance.Image = 0;

                // The flag is false here, as on every heading node built in this method. It is
                // true only on nodes given a CheckBox or OptionButton style. The second NodeInfo
                // argument is null on every node in this method.
                node.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_CardView"), null, false);
			}

			// OutlookGroupBy
			// 
			// Only show these features for UltraWinGrid
			//
			if ( isAllowedFeature )
			{
				// OutlookGroupBy, key "B", is tied to isAllowedFeature as well. For a
				// non-UltraGrid type, neither this heading nor its two check-box children exist.
				// Any lookup of the FEATURENODE_OUTLOOKGROUPBY_ keys must then cope with finding
				// nothing.
				UltraTreeNode node = this.treeFeatures.Nodes.Add("B", SR.GetString("FeaturePicker_Node_OutlookGroupBy"));

				// Same heading styling as CardView. The two headings are added one after the
				// other, so with an UltraGrid type CardView is root node 1 and OutlookGroupBy is
				// root node 2.
				node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
				node.Override.NodeAppearance.Image = 0;
                node.Override.SelectedNodeAppearance.Image = 0;

				// The heading's tag takes the description key and a false flag. The two children
				// below are added to node, not to the tree root, so they nest under this heading.
				node.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_OutlookGroupBy"),
                    null,
					false );

				// OutlookGroupBy.Active
				// 
				UltraTreeNode nodeChild = node.Nodes.Add( FEATURENODE_OUTLOOKGROUPBY_ACTIVE,
					SR.GetString("FeaturePicker_Node_OutlookGroupBy_Active") );

                // CheckBox gives Active its own independent on/off box. Toggling it does not
                // change the ShowGroupByBox box added next, unlike the option-button groups
                // elsewhere, where picking one sibling replaces the other.
                nodeChild.Override.NodeStyle = NodeStyle.CheckBox;

                // A true flag accompanies the CheckBox style here, as it does on every selectable
                // leaf in the method.
                nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_OutlookGroupBy_Active"),
                    null, true );		        

				// OutlookGroupBy.ShowGroupByBox
				// 
				nodeChild = node.Nodes.Add( FEATURENODE_OUTLOOKGROUPBY_SHOWGROUPBYBOX, 
					SR.GetString("FeaturePicker_Node_OutlookGroupBy_ShowGroupByBox") );

				// ShowGroupByBox is created disabled. Nothing in this method sets Enabled back to
				// true, so the node stays greyed out and cannot be toggled by the user unless
				// Enabled is later changed.
				nodeChild.Enabled = false;

                // The style is set even though the node is disabled, so the box is drawn from the
                // start and becomes usable as soon as Enabled is set to true.
                nodeChild.Override.NodeStyle = NodeStyle.CheckBox;

                // The variable nodeChild is reassigned here, but the Active node added earlier
                // stays under OutlookGroupBy. Nodes.Add returns a new node each time, and
                // reassigning the local does not detach earlier ones.
                nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_OutlookGroupBy_ShowGroupByBox"),
                     null, true );		        
			}

			// FixedHeaders
			// 
			{
				// FixedHeaders, key "C", is added for every grid type. It is therefore the first
				// root heading when isAllowedFeature is false. With an UltraGrid type it is the
				// third, after CardView and OutlookGroupBy.
				UltraTreeNode node = this.treeFeatures.Nodes.Add("C", SR.GetString("FeaturePicker_Node_FixedHeaders"));

				// Each group sits in its own brace block, so the locals node and nodeChild can be
				// declared again with the same names in the next group without a clash.
				node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
				node.Override.NodeAppearance.Image = 0;
                node.Override.SelectedNodeAppearance.Image = 0;

                // The tag flag is false because FixedHeaders is a heading. Its one selectable
                // child follows.
                node.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_FixedHeaders"),
                    null,
					false );

				// FixedHeaders.Active
				// 
				UltraTreeNode nodeChild = node.Nodes.Add( FEATURENODE_FIXEDHEADERS_ACTIVE,
					SR.GetString("FeaturePicker_Node_FixedHeaders_Active") );

                // A single check box is the only child, so FixedHeaders offers only an on/off
                // choice and no list of values.
                nodeChild.Override.NodeStyle = NodeStyle.CheckBox;
		        
				// The description key mirrors the text key with Desc in place of Node. Nearly
				// every node in the method follows this pairing.
				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_FixedHeaders_Active"),
					null, true );
			}

			// AutoFitStyle
			// 
			{
				// AutoFitStyle, key "D", puts three option buttons directly under the heading with
				// no sub-heading. In order they are None, ResizeAllColumns and ExtendLastColumn.
				UltraTreeNode node = this.treeFeatures.Nodes.Add("D", SR.GetString("FeaturePicker_Node_AutoFitStyle"));

				node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
				node.Override.NodeAppearance.Image = 0;
                node.Override.SelectedNodeAppearance.Image = 0;

                // The heading's false flag keeps it apart from the three selectable children that
                // follow.
                node.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_AutoFitStyle"),
                    null,
					false );

				// AutoFitStyle.None
				// 
				UltraTreeNode nodeChild = node.Nodes.Add( FEATURENODE_AUTOFITSTYLE_NONE, 
					SR.GetString("FeaturePicker_Node_AutoFitStyle_None") );

                // Option-button siblings under one parent act as a single choice in the tree, so
                // checking ResizeAllColumns or ExtendLastColumn clears None, and the reverse.
                // Unlike most groups here, this one has no Default option, and None comes first.
                nodeChild.Override.NodeStyle = NodeStyle.OptionButton;

				// None is the first of the three options.
				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_AutoFitStyle_None"),
					null, true );
		        
		        
				// AutoFitStyle.ResizeAllColumns
				// 
				nodeChild = node.Nodes.Add( FEATURENODE_AUTOFITSTYLE_RESIZEALLCOLUMNS, 
					SR.GetString("FeaturePicker_Node_AutoFitStyle_ResizeAllColumns") );

                // ResizeAllColumns is the second option. It uses the same parent node, so it joins
                // the same exclusive set as None.
                nodeChild.Override.NodeStyle = NodeStyle.OptionButton;

				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_AutoFitStyle_ResizeAllColumns"),
					null, true );


				// AutoFitStyle.ExtendLastColumn
				// 
				nodeChild = node.Nodes.Add( FEATURENODE_AUTOFITSTYLE_EXTENDLASTCOLUMN, 
					SR.GetString("FeaturePicker_Node_AutoFitStyle_ExtendLastColumn") );

                // ExtendLastColumn is the third and last option for AutoFitStyle.
                nodeChild.Override.NodeStyle = NodeStyle.OptionButton;

				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_AutoFitStyle_ExtendLastColumn"),
					null, true );
			}
		        
			// Scrolling
			// 
			{
				// Scrolling, key "E", is the most nested group that is always present. Under the
				// heading come three bold sub-headings, Bounds, ScrollStyle and ScrollTips, each
				// with its own option buttons. Two check boxes for the row and column region
				// splitters follow, directly under the heading. That makes five children of
				// Scrolling in all.
				UltraTreeNode node = this.treeFeatures.Nodes.Add( "E", SR.GetString("FeaturePicker_Node_Scrolling") );
		        
				node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
				node.Override.NodeAppearance.Image = 0;
                node.Override.SelectedNodeAppearance.Image = 0;

                // Heading flag false, as for the other root headings.
                node.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Scrolling"),
                    null,
					false );
               

				// Scrolling.Bounds
				// 
				UltraTreeNode nodeChild = node.Nodes.Add( FEATURENODE_SCROLLBOUNDS, 
					SR.GetString("FeaturePicker_Node_ScrollBounds") );

				// Bounds is an intermediate heading. It is bold, has no NodeStyle and carries a
				// false flag, so it only groups the two option buttons added beneath it through
				// node2.
				nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
		        
				// The Bounds options are added to nodeChild through a third local, node2, which
				// keeps the Scrolling heading in node free for the sibling sub-headings later on.
				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_ScrollBounds"),
					null, false );
               

				// Scrolling.Bounds.Fullview
				// 
				UltraTreeNode node2 = nodeChild.Nodes.Add( FEATURENODE_SCROLLBOUNDS_FULLVIEW, 
					SR.GetString("FeaturePicker_Node_ScrollBounds_FillWindow") );

                // The key constant is FEATURENODE_SCROLLBOUNDS_FULLVIEW, but the text and
                // description keys say FillWindow. Anything that finds this node by key must use
                // the constant, not the displayed wording.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				// The first of the two Bounds options.
				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_ScrollBounds_FillWindow"),
					null, true );
		        
		        
				// Scrolling.Bounds.LastRow
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_SCROLLBOUNDS_LASTROW, 
					SR.GetString("FeaturePicker_Node_ScrollBounds_LastRow") );

                // LastRow is the second Bounds option. Both options share the Bounds parent, so
                // they form one two-way choice.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_ScrollBounds_LastRow"),
					null, true );
               

				// Scrolling.ScrollStyle
				// 
				nodeChild = node.Nodes.Add( FEATURENODE_SCROLLSTYLE,
					SR.GetString("FeaturePicker_Node_ScrollStyle") );

				// nodeChild is reused for ScrollStyle, while node still refers to the Scrolling
				// heading. This sub-heading therefore becomes a sibling of Bounds, not a child of
				// it.
				nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

				// The description key reads ScrollScrollStyle while the text key reads
				// ScrollStyle. Both keys are used exactly as written.
				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_ScrollScrollStyle"),
					null, false );
               

				// Scrolling.ScrollStyle.Deferred
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_SCROLLSTYLE_DEFERRED,
					SR.GetString("FeaturePicker_Node_ScrollStyle_Deferred") );

                // Deferred and Immediate make up the ScrollStyle choice. Reassigning node2 leaves
                // the two Bounds options attached to Bounds.
                node2.Override.NodeStyle = NodeStyle.OptionButton;
				// Deferred is the first ScrollStyle option.
				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_ScrollScrollStyle_Deferred"),
					null, true );
		        
		        
				// Scrolling.ScrollStyle.Immediate
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_SCROLLSTYLE_IMMEDIATE,
					SR.GetString("FeaturePicker_Node_ScrollStyle_Immediate") );

                // Immediate is the second and last ScrollStyle option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_ScrollScrollStyle_Immediate"),
					null, true );
               

				// Scrolling.ScrollTips
				// 
				nodeChild = node.Nodes.Add( FEATURENODE_SCROLLTIPS,
					SR.GetString("FeaturePicker_Node_ScrollTips") );

				// ScrollTips is the third sub-heading under Scrolling and holds three options:
				// Default, Hide and Show.
				nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

				// A heading, so the flag is false. The three options below get true.
				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_ScrollTips"),
					null, false );
               

				// Scrolling.ScrollTips.Default
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_SCROLLTIPS_DEFAULT,
					SR.GetString("FeaturePicker_Node_ScrollTips_Default") );

                // Default leads the ScrollTips options. Most option groups in this method begin
                // with a Default entry.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_ScrollTips_Default"),
					null, true );
		        
		        
				// Scrolling.ScrollTips.Hide
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_SCROLLTIPS_HIDE,
					SR.GetString("FeaturePicker_Node_ScrollTips_Hide") );

                // Hide is the second ScrollTips option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_ScrollTips_Hide"),
					null, true );
		        
		        
				// Scrolling.ScrollTips.Show
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_SCROLLTIPS_SHOW,
					SR.GetString("FeaturePicker_Node_ScrollTips_Show") );

                // Show is the third ScrollTips option, which closes the sub-heading.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_ScrollTips_Show"),
					null, true );
           
				// ScrollShowRowRegionSplitter
				// 
				nodeChild = node.Nodes.Add( FEATURENODE_SCROLL_SHOW_ROW_REGION_SPLITTER ,
					SR.GetString("FeaturePicker_Node_Scroll_Show_Row_Region_Splitter") );

                // The splitter entries are added to node, not to nodeChild. They sit directly
                // under Scrolling, after the three sub-headings, instead of inside ScrollTips.
                nodeChild.Override.NodeStyle = NodeStyle.CheckBox;

				// The row splitter check box is the fourth child of Scrolling.
				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Scroll_Show_Row_Region_Splitter"),
					null, true );
               
               
				// ScrollShowColRegionSplitter
				// 
				nodeChild = node.Nodes.Add( FEATURENODE_SCROLL_SHOW_COL_REGION_SPLITTER ,
					SR.GetString("FeaturePicker_Node_Scroll_Show_Col_Region_Splitter") );

                // The row and column splitters are separate check boxes, so either, both or
                // neither can be checked.
                nodeChild.Override.NodeStyle = NodeStyle.CheckBox;

				// The column splitter is the fifth and last child of Scrolling.
				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Scroll_Show_Col_Region_Splitter"),
					null, true );
			}

			// Sorting
			// 
			{
				// Sorting, key "F", offers three option buttons under the heading: Default,
				// MultiColumn and SingleColumn.
				UltraTreeNode node = this.treeFeatures.Nodes.Add( "F", SR.GetString("FeaturePicker_Node_Sorting") );
		        
				node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
				node.Override.NodeAppearance.Image = 0;
                node.Override.SelectedNodeAppearance.Image = 0;

                // Heading tag with a false flag. All three children are option buttons under this
                // one parent.
                node.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Sorting"),
                    null,
					false );

				// Sorting.Default
				// 
				UltraTreeNode nodeChild = node.Nodes.Add( FEATURENODE_SORTING_DEFAULT, 
					SR.GetString("FeaturePicker_Node_Sorting_Default") );

                // Default is the first Sorting option.
                nodeChild.Override.NodeStyle = NodeStyle.OptionButton;

				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Sorting_Default"),
					null, true );
		        
		        
				// Sorting.MultiColumn
				// 
				nodeChild = node.Nodes.Add( FEATURENODE_SORTING_MULTI, 
					SR.GetString("FeaturePicker_Node_Sorting_MultiColumn") );

                // The key for MultiColumn is FEATURENODE_SORTING_MULTI, shorter than its text key,
                // which spells out MultiColumn.
                nodeChild.Override.NodeStyle = NodeStyle.OptionButton;

				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Sorting_MultiColumn"),
					null, true );
		        
		        
				// Sorting.SingleColumn
				// 
				nodeChild = node.Nodes.Add( FEATURENODE_SORTING_SINGLE, 
					SR.GetString("FeaturePicker_Node_Sorting_SingleColumn") );

                // SingleColumn's key, FEATURENODE_SORTING_SINGLE, is shortened in the same way.
                // This is the last Sorting option.
                nodeChild.Override.NodeStyle = NodeStyle.OptionButton;

				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Sorting_SingleColumn"),
					null, true );
			}

			// Filtering
			// 
			{
				// Filtering, key "G", is always added, but its contents depend on
				// isAllowedFeature. With an UltraGrid type it has five children: Allow, Action,
				// Range, FilterUIType and FilterRow. Otherwise it has four, because FilterUIType
				// is skipped, and FilterRow then holds only one sub-heading.
				UltraTreeNode node = this.treeFeatures.Nodes.Add( "G", SR.GetString("FeaturePicker_Node_Filtering") );
                
				node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
				node.Override.NodeAppearance.Image = 0;
                node.Override.SelectedNodeAppearance.Image = 0;                

                // Heading flag false. Every child of Filtering is itself a bold sub-heading, never
                // a leaf.
                node.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Filtering"),
                    null,
					false );
               

				// Filtering.Allow
				// 
				UltraTreeNode nodeChild = node.Nodes.Add( FEATURENODE_FILTERING_ALLOW,
					SR.GetString("FeaturePicker_Node_Filtering_Allow") );

				// Allow is the first Filtering sub-heading and holds three options: Default, Yes
				// and No.
				nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
		        
				// The flag is false because Allow only groups the options below.
				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Filtering_Allow"),
					null, false );
               

				// Filtering.Allow.Default
				// 
				UltraTreeNode node2 = nodeChild.Nodes.Add( FEATURENODE_FILTERING_ALLOW_DEFAULT,
					SR.GetString("FeaturePicker_Node_Filtering_Allow_Default") );

                // Default is the first Allow option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Filtering_Allow_Default"),
					null, true );
		        
		        
				// Filtering.Allow.Yes
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_FILTERING_ALLOW_YES,
					SR.GetString("FeaturePicker_Node_Filtering_Allow_Yes") );

                // Yes is the second Allow option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Filtering_Allow_Yes"),
					null, true );
		        
		        
				// Filtering.Allow.No
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_FILTERING_ALLOW_NO,
					SR.GetString("FeaturePicker_Node_Filtering_Allow_No") );

                // No is the third Allow option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Filtering_Allow_No"),
					null, true );
               

				// Filtering.Action
				// 
				nodeChild = node.Nodes.Add( FEATURENODE_FILTERING_ACTION,
					SR.GetString("FeaturePicker_Node_Filtering_Action") );

				// Action is assigned to nodeChild again, and node2 is reused for the Action
				// options. Each Nodes.Add returns a fresh node, so the earlier Allow options stay
				// where they were added.
				nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

				// Action is the second Filtering sub-heading.
				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Filtering_Action"),
					null, false );
               

				// Filtering.Action.Default
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_FILTERING_ACTION_DEFAULT,
					SR.GetString("FeaturePicker_Node_Filtering_Action_Default") );

                // Action offers four options: Default, ApplyAppearances, Hide and Disable. This
                // Default is the first.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Filtering_Action_Default"),
					null, true );
		        
		        
				// Filtering.Action.ApplyAppearances
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_FILTERING_ACTION_APPEARANCES,
					SR.GetString("FeaturePicker_Node_Filtering_Action_ApplyAppearances") );

                // ApplyAppearances is the second Action option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Filtering_Action_ApplyAppearances"),
					null, true );
		        
		        
				// Filtering.Action.Hide
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_FILTERING_ACTION_HIDE,
					SR.GetString("FeaturePicker_Node_Filtering_Action_Hide") );

                // Hide is the third Action option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Filtering_Action_Hide"),
					null, true );

				// Filtering.Action.Disable
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_FILTERING_ACTION_DISABLE,
					SR.GetString("FeaturePicker_Node_Filtering_Action_Disable") );

                // Disable is the fourth and last Action option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Filtering_Action_Disable"),
					null, true );
               

				// Filtering.Range
				// 
				nodeChild = node.Nodes.Add( FEATURENODE_FILTERING_RANGE,
					SR.GetString("FeaturePicker_Node_Filtering_Range") );

				// Range, the third sub-heading, holds three options: Default, AllRowsInBand and
				// SiblingRowsOnly.
				nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Filtering_Range"),
					null, false );
               

				// Filtering.Range.Default
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_FILTERING_RANGE_DEFAULT,
					SR.GetString("FeaturePicker_Node_Filtering_Range_Default") );

                // Default is the first Range option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Filtering_Range_Default"),
					null, true );
		        
		        
				// Filtering.Range.AllRowsInBand
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_FILTERING_RANGE_ALLROWS,
					SR.GetString("FeaturePicker_Node_Filtering_Range_AllRowsInBand") );

                // AllRowsInBand is the second Range option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Filtering_Range_AllRowsInBand"),
					null, true );
		        
		        
				// Filtering.Range.SiblingRowsOnly
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_FILTERING_RANGE_SIBLINGROWS,
					SR.GetString("FeaturePicker_Node_Filtering_Range_SiblingRowsOnly") );

                // SiblingRowsOnly is the third Range option. With a non-UltraGrid type, the next
                // node added under Filtering is FilterRow.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_Filtering_Range_SiblingRowsOnly"),
					null, true );

				// Filtering.FilterUIType
				// 
                if (isAllowedFeature)
                {
                    // FilterUIType exists only for UltraGrid types. It is added before FilterRow,
                    // so when present it is the fourth Filtering child, and FilterRow is the
                    // fifth.
                    nodeChild = node.Nodes.Add(FEATURENODE_FILTERING_FILTERUITYPE,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterUIType"));

                    // Bold sub-heading in the same style as Allow, Action and Range.
                    nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                    // Heading tag, flag false.
                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterUIType"),
                        null,
                        false);

                    // Filtering.FilterUIType.Default
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTERROW_DEFAULT,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterUIType_Default"));

                    // The option keys under FilterUIType are the FEATURENODE_FILTERING_FILTERROW_
                    // constants (DEFAULT, FILTERROW, HEADERICONS), not FilterUIType names. The
                    // FilterRow heading below uses the separate constant
                    // FEATURENODE_FILTERING_FILTERROW.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterUIType_Default"),
                        null, true);


                    // Filtering.FilterUIType.FilterRow
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTERROW_FILTERROW,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterUIType_FilterRow"));

                    // The second of the three FilterUIType options, keyed
                    // FEATURENODE_FILTERING_FILTERROW_FILTERROW.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterUIType_FilterRow"),
                        null, true);


                    // Filtering.FilterUIType.HeaderIcons
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTERROW_HEADERICONS,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterUIType_HeaderIcons"));

                    // HeaderIcons is the third option and ends the gated FilterUIType block.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterUIType_HeaderIcons"),
                        null, true);
                }

                // Filtering.FilterRow
                // 
                UltraTreeNode nodeFilterRow = node.Nodes.Add(FEATURENODE_FILTERING_FILTERROW,
                    SR.GetString("FeaturePicker_Node_Filtering_FilterRow"));

                // FilterRow is added outside any isAllowedFeature test, so it always exists. Most
                // of its sub-headings are gated. With a non-UltraGrid type it holds only
                // FilterEvaluationTrigger. With UltraGrid it holds five sub-headings, in the order
                // ClearButtonLocation, EvaluationTrigger, OperatorDefaultValue, OperatorLocation,
                // OperandStyle.
                nodeFilterRow.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                // The description key FeaturePicker_Desc_FilterRow lacks the Filtering_ segment
                // that the text key has. Both keys are used as written.
                nodeFilterRow.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_FilterRow"), null, false);

                // Filtering.FilterClearButtonLocation
                // 
                if (isAllowedFeature)
                {
                    // FilterClearButtonLocation is added to nodeFilterRow, not to node, so it is a
                    // grandchild of Filtering. Its five options are Default, Cell, Hidden, Row and
                    // RowAndCell.
                    nodeChild = nodeFilterRow.Nodes.Add(FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterClearButtonLocation"));

                    // A sub-heading under a sub-heading. The bold styling is applied at this depth
                    // too.
                    nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterClearButtonLocation"),
                        null,
                        false);

                    // Filtering.FilterClearButtonLocation.Default
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_DEFAULT,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterClearButtonLocation_Default"));

                    // Default is the first of the five clear-button options.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterClearButtonLocation_Default"),
                        null, true);


                    // Filtering.FilterClearButtonLocation.Cell
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_CELL,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterClearButtonLocation_Cell"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterClearButtonLocation_Cell"),
                        null, true);


                    // Filtering.FilterClearButtonLocation.Hidden
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_HIDDEN,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterClearButtonLocation_Hidden"));

                    // Hidden is the third clear-button option.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterClearButtonLocation_Hidden"),
                        null, true);


                    // Filtering.FilterClearButtonLocation.Row
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_ROW,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterClearButtonLocation_Row"));

                    // Row is the fourth clear-button option.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterClearButtonLocation_Row"),
                        null, true);


                    // Filtering.FilterClearButtonLocation.RowAndCell
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_ROWANDCELL,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterClearButtonLocation_RowAndCell"));

                    // RowAndCell is the fifth and last clear-button option.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterClearButtonLocation_RowAndCell"),
                        null, true);
                }

                // Filtering.FilterEvaluationTrigger
                // 
                nodeChild = nodeFilterRow.Nodes.Add(FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER,
                    SR.GetString("FeaturePicker_Node_Filtering_FilterEvaluationTrigger"));

                // FilterEvaluationTrigger is the one FilterRow sub-heading added for every grid
                // type. It comes after ClearButtonLocation when that sub-heading is present.
                nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterEvaluationTrigger"),
                    null,
                    false);

                // Filtering.FilterEvaluationTrigger.Default
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_DEFAULT,
                    SR.GetString("FeaturePicker_Node_Filtering_FilterEvaluationTrigger_Default"));

                // Seven options follow, in this order: Default, OnCellValueChange, OnLeaveCell,
                // OnLeaveRow, OnEnterKey, OnEnterKeyOrLeaveCell and OnEnterKeyOrLeaveRow.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterEvaluationTrigger_Default"),
                    null, true);


                // Filtering.FilterEvaluationTrigger.OnCellValueChange
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONCELLVALUECHANGE,
                    SR.GetString("FeaturePicker_Node_Filtering_FilterEvaluationTrigger_OnCellValueChange"));

                // OnCellValueChange is the second trigger option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterEvaluationTrigger_OnCellValueChange"),
                    null, true);


                // Filtering.FilterEvaluationTrigger.OnLeaveCell
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONLEAVECELL,
                    SR.GetString("FeaturePicker_Node_Filtering_FilterEvaluationTrigger_OnLeaveCell"));

                // OnLeaveCell is the third trigger option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterEvaluationTrigger_OnLeaveCell"),
                    null, true);


                // Filtering.FilterEvaluationTrigger.OnLeaveRow
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONLEAVEROW,
                    SR.GetString("FeaturePicker_Node_Filtering_FilterEvaluationTrigger_OnLeaveRow"));

                // OnLeaveRow is the fourth trigger option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterEvaluationTrigger_OnLeaveRow"),
                    null, true);


                // Filtering.FilterEvaluationTrigger.OnEnterKey
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEY,
                    SR.GetString("FeaturePicker_Node_Filtering_FilterEvaluationTrigger_OnEnterKey"));

                // OnEnterKey is the fifth trigger option. The two combined forms follow it.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterEvaluationTrigger_OnEnterKey"),
                    null, true);


                // Filtering.FilterEvaluationTrigger.OnEnterKeyOrLeaveCell
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEYORLEAVECELL,
                    SR.GetString("FeaturePicker_Node_Filtering_FilterEvaluationTrigger_OnEnterKeyOrLeaveCell"));

                // OnEnterKeyOrLeaveCell is the sixth trigger option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterEvaluationTrigger_OnEnterKeyOrLeaveCell"),
                    null, true);


                // Filtering.FilterEvaluationTrigger.OnEnterKeyOrLeaveRow
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEYORLEAVEROW,
                    SR.GetString("FeaturePicker_Node_Filtering_FilterEvaluationTrigger_OnEnterKeyOrLeaveRow"));

                // OnEnterKeyOrLeaveRow is the seventh and last trigger option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterEvaluationTrigger_OnEnterKeyOrLeaveRow"),
                    null, true);

                // Each of the next three FilterRow sub-headings is wrapped in its own
                // isAllowedFeature test. Together they behave like one combined test, but each
                // block can be removed or changed without touching the others.
                if (isAllowedFeature)
                {
                    // Filtering.FilterOperatorDefaultValue
                    // 
                    nodeChild = nodeFilterRow.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue"));

                    // FilterOperatorDefaultValue is the largest option group in the method, with
                    // seventeen option buttons running from Default through DoesNotStartWith.
                    nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue"),
                        null,
                        false);

                    // Filtering.FilterOperatorDefaultValue.Default
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DEFAULT,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_Default"));

                    // Default comes first. The other sixteen are operator names, mostly added as a
                    // positive form and its negative, such as Contains and DoesNotContain, or Like
                    // and NotLike.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_Default"),
                        null, true);


                    // Filtering.FilterOperatorDefaultValue.Contains
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_CONTAINS,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_Contains"));

                    // Contains is paired with DoesNotContain, which is added next.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_Contains"),
                        null, true);


                    // Filtering.FilterOperatorDefaultValue.DoesNotContain
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTCONTAIN,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_DoesNotContain"));

                    // DoesNotContain is the negative of the previous option.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_DoesNotContain"),
                        null, true);


                    // Filtering.FilterOperatorDefaultValue.EndsWith
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_ENDSWITH,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_EndsWith"));

                    // EndsWith is followed by its negative form, DoesNotEndWith.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_EndsWith"),
                        null, true);


                    // Filtering.FilterOperatorDefaultValue.DoesNotEndWith
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTENDWITH,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_DoesNotEndWith"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_DoesNotEndWith"),
                        null, true);


                    // Filtering.FilterOperatorDefaultValue.Equals
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_EQUALS,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_Equals"));

                    // Equals and NotEquals form the next pair.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_Equals"),
                        null, true);


                    // Filtering.FilterOperatorDefaultValue.NotEquals
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_NOTEQUALS,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_NotEquals"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_NotEquals"),
                        null, true);


                    // Filtering.FilterOperatorDefaultValue.GreaterThan
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_GREATERTHAN,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_GreaterThan"));

                    // GreaterThan is followed by GreaterThanOrEqualTo instead of a negative form.
                    // LessThan is handled the same way.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_GreaterThan"),
                        null, true);


                    // Filtering.FilterOperatorDefaultValue.GreaterThanOrEqualTo
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_GREATERTHANOREQUALTO,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_GreaterThanOrEqualTo"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_GreaterThanOrEqualTo"),
                        null, true);


                    // Filtering.FilterOperatorDefaultValue.LessThan
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LESSTHAN,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_LessThan"));

                    // LessThan and LessThanOrEqualTo make up the second comparison pair.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_LessThan"),
                        null, true);


                    // Filtering.FilterOperatorDefaultValue.LessThanOrEqualTo
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LESSTHANOREQUALTO,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_LessThanOrEqualTo"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_LessThanOrEqualTo"),
                        null, true);


                    // Filtering.FilterOperatorDefaultValue.Like
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LIKE,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_Like"));

                    // Like is followed by NotLike.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_Like"),
                        null, true);


                    // Filtering.FilterOperatorDefaultValue.NotLike
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_NOTLIKE,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_NotLike"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_NotLike"),
                        null, true);


                    // Filtering.FilterOperatorDefaultValue.Match
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_MATCH,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_Match"));

                    // Match is followed by DoesNotMatch.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_Match"),
                        null, true);


                    // Filtering.FilterOperatorDefaultValue.DoesNotMatch
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTMATCH,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_DoesNotMatch"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_DoesNotMatch"),
                        null, true);


                    // Filtering.FilterOperatorDefaultValue.StartsWith
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_STARTSWITH,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_StartsWith"));

                    // StartsWith is followed by DoesNotStartWith.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_StartsWith"),
                        null, true);


                    // Filtering.FilterOperatorDefaultValue.DoesNotStartWith
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTSTARTWITH,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorDefaultValue_DoesNotStartWith"));

                    // DoesNotStartWith is the seventeenth and last operator option. It closes the
                    // gated FilterOperatorDefaultValue block.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorDefaultValue_DoesNotStartWith"),
                        null, true);
                }

                // A separate gate for FilterOperatorLocation, with the same condition as the block
                // before it.
                if (isAllowedFeature)
                {
                    // Filtering.FilterOperatorLocation
                    // 
                    nodeChild = nodeFilterRow.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORLOCATION,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorLocation"));

                    // FilterOperatorLocation holds four options: Default, Hidden, AboveOperand and
                    // WithOperand.
                    nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorLocation"),
                        null,
                        false);

                    // Filtering.FilterOperatorLocation.Default
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORLOCATION_DEFAULT,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorLocation_Default"));

                    // Default is the first operator-location option.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorLocation_Default"),
                        null, true);


                    // Filtering.FilterOperatorLocation.Hidden
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORLOCATION_HIDDEN,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorLocation_Hidden"));

                    // Hidden is the second operator-location option. AboveOperand and WithOperand
                    // follow it.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorLocation_Hidden"),
                        null, true);


                    // Filtering.FilterOperatorLocation.AboveOperand
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORLOCATION_ABOVEOPERAND,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorLocation_AboveOperand"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorLocation_AboveOperand"),
                        null, true);


                    // Filtering.FilterOperatorLocation.WithOperand
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERATORLOCATION_WITHOPERAND,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperatorLocation_WithOperand"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperatorLocation_WithOperand"),
                        null, true);
                }

                // The last gated FilterRow block. With an UltraGrid type, FilterOperandStyle
                // becomes the fifth sub-heading of FilterRow.
                if (isAllowedFeature)
                {
                    // Filtering.FilterOperandStyle
                    // 
                    nodeChild = nodeFilterRow.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERANDSTYLE,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperandStyle"));

                    // FilterOperandStyle holds seven options: Default, Combo, Disabled,
                    // DropDownList, Edit, None and UseColumnEditor. All are option buttons under
                    // one parent, so only one is chosen at a time.
                    nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperandStyle"),
                        null,
                        false);

                    // Filtering.FilterOperandStyle.Default
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DEFAULT,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperandStyle_Default"));

                    // Default is the first operand-style option.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperandStyle_Default"),
                        null, true);


                    // Filtering.FilterOperandStyle.Combo
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERANDSTYLE_COMBO,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperandStyle_Combo"));

                    // Combo is the second operand-style option.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperandStyle_Combo"),
                        null, true);


                    // Filtering.FilterOperandStyle.Disabled
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DISABLED,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperandStyle_Disabled"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperandStyle_Disabled"),
                        null, true);


                    // Filtering.FilterOperandStyle.DropDownList
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DROPDOWNLIST,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperandStyle_DropDownList"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperandStyle_DropDownList"),
                        null, true);


                    // Filtering.FilterOperandStyle.Edit
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERANDSTYLE_EDIT,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperandStyle_Edit"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperandStyle_Edit"),
                        null, true);


                    // Filtering.FilterOperandStyle.None
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERANDSTYLE_NONE,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperandStyle_None"));

                    // None is the sixth operand-style option. Here it sits near the end instead of
                    // first, unlike in AutoFitStyle.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperandStyle_None"),
                        null, true);


                    // Filtering.FilterOperandStyle.UseColumnEditor
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_FILTERING_FILTEROPERANDSTYLE_USECOLUMNEDITOR,
                        SR.GetString("FeaturePicker_Node_Filtering_FilterOperandStyle_UseColumnEditor"));

                    // UseColumnEditor is the seventh option and the last node added under
                    // Filtering.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;

                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Filtering_FilterOperandStyle_UseColumnEditor"),
                        null, true);
                }
			}

            // MergedCell
            // 
            {
                // MergedCell, key "R", follows Filtering and is present for every grid type. It
                // has two sub-headings, Style and ContentArea. The key letter does not follow on
                // from "G", so key order and display order are not the same thing.
                UltraTreeNode node = this.treeFeatures.Nodes.Add("R", SR.GetString("FeaturePicker_Node_MergedCell"));

                node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
                node.Override.NodeAppearance.Image = 0;
                node.Override.SelectedNodeAppearance.Image = 0;

                // Heading flag false, like the other root headings.
                node.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_MergedCell"),
                    null,
                    false);

                // In this block, nodeChild and node2 are declared up front and assigned below, not
                // declared at first use as in other blocks. The surrounding braces still keep them
                // apart from the same names used in other groups.
                UltraTreeNode nodeChild;
                // node2 holds each option node in turn while nodeChild holds the current
                // sub-heading.
                UltraTreeNode node2;

                // MergedCell.Style
                // 
                nodeChild = node.Nodes.Add(FEATURENODE_MERGEDCELLSTYLE,
                    SR.GetString("FeaturePicker_Node_MergedCell_Style"));

                // Style, the first MergedCell sub-heading, has four options: Default, Always,
                // OnlyWhenSorted and Never.
                nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_MergedCell_Style"),
                    null,
                    false);

                // MergedCell.Style.Default
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_MERGEDCELLSTYLE_DEFAULT,
                    SR.GetString("FeaturePicker_Node_MergedCell_Style_Default"));

                // Default is the first Style option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_MergedCell_Style_Default"),
                    null, true);


                // MergedCell.Style.Always
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_MERGEDCELLSTYLE_ALWAYS,
                    SR.GetString("FeaturePicker_Node_MergedCell_Style_Always"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;

                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_MergedCell_Style_Always"),
                    null, true);


                // MergedCell.Style.OnlyWhenSorted
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_MERGEDCELLSTYLE_ONLYWHENSORTED,
                    SR.GetString("FeaturePicker_Node_MergedCell_Style_OnlyWhenSorted"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;

                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_MergedCell_Style_OnlyWhenSorted"),
                    null, true);


                // MergedCell.Style.Never
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_MERGEDCELLSTYLE_NEVER,
                    SR.GetString("FeaturePicker_Node_MergedCell_Style_Never"));

                // Never is the fourth and last Style option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_MergedCell_Style_Never"),
                    null, true);


                // MergedCell.ContentArea
                // 
                nodeChild = node.Nodes.Add(FEATURENODE_MERGEDCELLCONTENTAREA,
                    SR.GetString("FeaturePicker_Node_MergedCell_ContentArea"));

                // ContentArea, the second sub-heading, is added to node, which keeps it a sibling
                // of Style. Its options are Default, VirtualRect and VisibleRect.
                nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_MergedCell_ContentArea"),
                    null,
                    false);

                // MergedCell.ContentArea.Default
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_MERGEDCELLCONTENTAREA_DEFAULT,
                    SR.GetString("FeaturePicker_Node_MergedCell_ContentArea_Default"));

                // Default is the first ContentArea option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_MergedCell_ContentArea_Default"),
                    null, true);


                // MergedCell.ContentArea.VirtualRect
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_MERGEDCELLCONTENTAREA_VIRTUALRECT,
                    SR.GetString("FeaturePicker_Node_MergedCell_ContentArea_VirtualRect"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;

                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_MergedCell_ContentArea_VirtualRect"),
                    null, true);


                // MergedCell.ContentArea.VisibleRect
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_MERGEDCELLCONTENTAREA_VISIBLERECT,
                    SR.GetString("FeaturePicker_Node_MergedCell_ContentArea_VisibleRect"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;

                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_MergedCell_ContentArea_VisibleRect"),
                    null, true);
            }

			// IDataErrorInfoSupport
			// 
			{
				// IDataErrorInfoSupport, key "S", puts five option buttons directly under the
				// heading with no sub-headings: Default, None, CellsOnly, RowsOnly and
				// RowsAndCells.
				UltraTreeNode node = this.treeFeatures.Nodes.Add("S", SR.GetString("FeaturePicker_Node_IDataErrorInfoSupport") );
		        
				// The fully qualified Infragistics.Win.DefaultableBoolean is the same type the
				// other groups name as DefaultableBoolean through the using directive.
				node.Override.NodeAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True;

                // The same image index 0 as every other root heading.
                node.Override.NodeAppearance.Image = 0;                
                node.Override.SelectedNodeAppearance.Image = 0;
		        
				// Heading tag, flag false.
				node.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_IDataErrorInfoSupport"),
                    null, false );

				// IDataErrorInfoSupport.Default
				// 
				UltraTreeNode nodeChild = node.Nodes.Add(FEATURENODE_IDATAERRORINFOSUPPORT_DEFAULT,
					SR.GetString("FeaturePicker_Node_IDataErrorInfoSupport_Default") );

                // Default is the first of the five options.
                nodeChild.Override.NodeStyle = NodeStyle.OptionButton;
		        
				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_IDataErrorInfoSupport_Default"),
					null, true );
		        
		        
				// IDataErrorInfoSupport.None
				// 
				nodeChild = node.Nodes.Add(FEATURENODE_IDATAERRORINFOSUPPORT_NONE,
					SR.GetString("FeaturePicker_Node_IDataErrorInfoSupport_None") );

                // None is the second option.
                nodeChild.Override.NodeStyle = NodeStyle.OptionButton;
		        
				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_IDataErrorInfoSupport_None"),
					null, true );
		        
		        
				// IDataErrorInfoSupport.CellsOnly
				// 
				nodeChild = node.Nodes.Add(FEATURENODE_IDATAERRORINFOSUPPORT_CELLSONLY,
					SR.GetString("FeaturePicker_Node_IDataErrorInfoSupport_CellsOnly") );

                nodeChild.Override.NodeStyle = NodeStyle.OptionButton;
		        
				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_IDataErrorInfoSupport_CellsOnly"),
					null, true );
		        
		        
				// IDataErrorInfoSupport.RowsOnly
				// 
				nodeChild = node.Nodes.Add(FEATURENODE_IDATAERRORINFOSUPPORT_ROWSONLY,
					SR.GetString("FeaturePicker_Node_IDataErrorInfoSupport_RowsOnly") );

                nodeChild.Override.NodeStyle = NodeStyle.OptionButton;
		        
				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_IDataErrorInfoSupport_RowsOnly"),
					null, true );
		        
		        
				// IDataErrorInfoSupport.RowsAndCells
				// 
				nodeChild = node.Nodes.Add(FEATURENODE_IDATAERRORINFOSUPPORT_ROWSANDCELLS,
					SR.GetString("FeaturePicker_Node_IDataErrorInfoSupport_RowsAndCells") );

                // RowsAndCells is the fifth and last option.
                nodeChild.Override.NodeStyle = NodeStyle.OptionButton;
		        
				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_IDataErrorInfoSupport_RowsAndCells"),
					null, true );
			}

			// Empty Rows
			// 
			{
				// Empty Rows, key "V", mixes styles. A ShowEmptyRows check box sits directly under
				// the heading, then a bold Style sub-heading with five option buttons.
				UltraTreeNode node = this.treeFeatures.Nodes.Add("V", SR.GetString("FeaturePicker_Node_EmptyRows") );

				node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
				node.Override.NodeAppearance.Image = 0;
                node.Override.SelectedNodeAppearance.Image = 0;

                node.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_EmptyRows"),
                    null,
					false );

				// EmptyRows.ShowEmptyRows
				// 
				UltraTreeNode nodeChild = node.Nodes.Add( FEATURENODE_EMPTYROWS_SHOWEMPTYROWS,
					SR.GetString("FeaturePicker_Node_EmptyRows_ShowEmptyRows") );

                // ShowEmptyRows is a check box, so it can be on or off whichever Style option is
                // picked. It sits outside the Style sub-heading, so checking it does not affect
                // those option buttons.
                nodeChild.Override.NodeStyle = NodeStyle.CheckBox;
		        
				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_EmptyRows_ShowEmptyRows"),
					null, true );
               

				// EmptyRows.Style
				// 
				nodeChild = node.Nodes.Add( FEATURENODE_EMPTYROWS_STYLE,
					SR.GetString("FeaturePicker_Node_EmptyRows_Style") );

				// Style is a sibling of the check box. Its options go under it through node2.
				nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

				nodeChild.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_EmptyRows_Style"),
					null, false );


				// EmptyRows.Style.AlignWithDataRows
				// 
				UltraTreeNode node2 = nodeChild.Nodes.Add( FEATURENODE_EMPTYROWS_STYLE_ALIGNWITHDATAROWS,
					SR.GetString("FeaturePicker_Node_EmptyRows_Style_AlignWithDataRows") );

                // The Style options are AlignWithDataRows, ExtendFirstCell, ExtendRowSelector,
                // HideRowSelector and PrefixWithEmptyCell. Unlike most groups here, there is no
                // Default option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_EmptyRows_Style_AlignWithDataRows"),
					null, true );
		        
		        
				// EmptyRows.Style.ExtendFirstCell
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_EMPTYROWS_STYLE_EXTENDFIRSTCELL,
					SR.GetString("FeaturePicker_Node_EmptyRows_Style_ExtendFirstCell") );

                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_EmptyRows_Style_ExtendFirstCell"),
					null, true );
		        
		        
				// EmptyRows.Style.ExtendRowSelector
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_EMPTYROWS_STYLE_EXTENDROWSELECTOR,
					SR.GetString("FeaturePicker_Node_EmptyRows_Style_ExtendRowSelector") );

                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_EmptyRows_Style_ExtendRowSelector"),
					null, true );
		        
		        
				// EmptyRows.Style.HideRowSelector
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_EMPTYROWS_STYLE_HIDEROWSELECTOR,
					SR.GetString("FeaturePicker_Node_EmptyRows_Style_HideRowSelector") );

                // HideRowSelector is the fourth of the five Empty Rows style options.
                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_EmptyRows_Style_HideRowSelector"),
					null, true );
		        
		        
				// EmptyRows.Style.PrefixWithEmptyCell
				// 
				node2 = nodeChild.Nodes.Add( FEATURENODE_EMPTYROWS_STYLE_PREFIXWITHEMPTYCELL,
					SR.GetString("FeaturePicker_Node_EmptyRows_Style_PrefixWithEmptyCell") );

                node2.Override.NodeStyle = NodeStyle.OptionButton;

				node2.Tag = new NodeInfo( SR.GetString("FeaturePicker_Desc_EmptyRows_Style_PrefixWithEmptyCell"),
					null, true );
			}

			// From here, the root headings alternate between gated and ungated groups. Updating,
			// Selection, ColumnMoving, ColumnSwapping and RowSelectors need an UltraGrid type.
			// ColumnSizing, RowSizing, FixedRows and Summaries are always added. Each gated group
			// has its own if statement.
			if ( isAllowedFeature )
			{
                // Updating
                // 
                {
                    // Updating, key "I", has a ShowAddNewBox check box first, then three bold
                    // sub-headings: AllowAdd, AllowDelete and AllowUpdate.
                    UltraTreeNode node = this.treeFeatures.Nodes.Add("I", SR.GetString("FeaturePicker_Node_Updating"));

                    node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
                    node.Override.NodeAppearance.Image = 0;
                    node.Override.SelectedNodeAppearance.Image = 0;

                    node.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating"),
                        null,
                        false);

                    // Updating.ShowAddNewBox
                    // 
                    UltraTreeNode nodeChild = node.Nodes.Add(FEATURENODE_SHOWADDNEWBOX,
                        SR.GetString("FeaturePicker_Node_Updating_ShowAddNewBox"));

                    // ShowAddNewBox is a stand-alone check box directly under Updating,
                    // independent of the option groups that follow.
                    nodeChild.Override.NodeStyle = NodeStyle.CheckBox;

                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_ShowAddNewBox"),
                        null, true);


                    // Updating.AllowAdd
                    // 
                    nodeChild = node.Nodes.Add(FEATURENODE_ALLOWADDNEW,
                        SR.GetString("FeaturePicker_Node_Updating_AllowAdd"));

                    // AllowAdd carries nine options, more than the other Updating choices:
                    // Default, Yes, No, WithTabRepeat, TemplateTop, TemplateTopWithTabRepeat,
                    // TemplateBottom, FixedAddRowOnTop and FixedAddRowOnBottom.
                    nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowAdd"),
                        null,
                        false);

                    // Updating.AllowAdd.Default
                    // 
                    UltraTreeNode node2 = nodeChild.Nodes.Add(FEATURENODE_ALLOWADDNEW_DEFAULT,
                        SR.GetString("FeaturePicker_Node_Updating_AllowAdd_Default"));

                    // Default is the first AllowAdd option.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowAdd_Default"),
                        null, true);


                    // Updating.AllowAdd.Yes
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ALLOWADDNEW_YES,
                        SR.GetString("FeaturePicker_Node_Updating_AllowAdd_Yes"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowAdd_Yes"),
                        null, true);


                    // Updating.AllowAdd.No
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ALLOWADDNEW_NO,
                        SR.GetString("FeaturePicker_Node_Updating_AllowAdd_No"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowAdd_No"),
                        null, true);


                    // Updating.AllowAdd.WithTabRepeat
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ALLOWADDNEW_TABREPEAT,
                        SR.GetString("FeaturePicker_Node_Updating_AllowAdd_WithTabRepeat"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowAdd_WithTabRepeat"),
                        null, true);


                    // Updating.AllowAdd.TemplateTop
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ALLOWADDNEW_TEMPLATETOP,
                        SR.GetString("FeaturePicker_Node_Updating_AllowAdd_AtTop"));

                    // The key says TEMPLATETOP while the text and description keys say AtTop.
                    // TemplateTopWithTabRepeat and TemplateBottom follow the same pattern, with
                    // AtTopWithTabRepeat and AtBottom.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowAdd_AtTop"),
                        null, true);


                    // Updating.AllowAdd.TemplateTopWithTabRepeat
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ALLOWADDNEW_TEMPLATETOPREP,
                        SR.GetString("FeaturePicker_Node_Updating_AllowAdd_AtTopWithTabRepeat"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowAdd_AtTopWithTabRepeat"),
                        null, true);


                    // Updating.AllowAdd.TemplateBottom
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ALLOWADDNEW_TEMPLATEBOTTOM,
                        SR.GetString("FeaturePicker_Node_Updating_AllowAdd_AtBottom"));

                    // TemplateBottom is the seventh AllowAdd option.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowAdd_AtBottom"),
                        null, true);


                    // Updating.AllowAdd.FixedAddRowOnTop
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ALLOWADDNEW_FIXEDADDROWONTOP,
                        SR.GetString("FeaturePicker_Node_Updating_AllowAdd_FixedAddRowOnTop"));

                    // FixedAddRowOnTop is the eighth option. FixedAddRowOnBottom follows as the
                    // ninth.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowAdd_FixedAddRowOnTop"),
                        null, true);


                    // Updating.AllowAdd.FixedAddRowOnBottom
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ALLOWADDNEW_FIXEDADDROWONBOTTOM,
                        SR.GetString("FeaturePicker_Node_Updating_AllowAdd_FixedAddRowOnBottom"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowAdd_FixedAddRowOnBottom"),
                        null, true);


                    // Updating.AllowDelete
                    // 
                    nodeChild = node.Nodes.Add(FEATURENODE_ALLOWDELETE,
                        SR.GetString("FeaturePicker_Node_Updating_AllowDelete"));

                    // AllowDelete and AllowUpdate each offer Default, Yes and No.
                    nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowDelete"),
                        null,
                        false);

                    // Updating.AllowDelete.Default
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ALLOWDELETE_DEFAULT,
                        SR.GetString("FeaturePicker_Node_Updating_AllowDelete_Default"));

                    // Default is the first AllowDelete option.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowDelete_Default"),
                        null, true);


                    // Updating.AllowDelete.Yes
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ALLOWDELETE_YES,
                        SR.GetString("FeaturePicker_Node_Updating_AllowDelete_Yes"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowDelete_Yes"),
                        null, true);


                    // Updating.AllowDelete.No
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ALLOWDELETE_NO,
                        SR.GetString("FeaturePicker_Node_Updating_AllowDelete_No"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowDelete_No"),
                        null, true);


                    // Updating.AllowUpdate
                    // 
                    nodeChild = node.Nodes.Add(FEATURENODE_ALLOWUPDATE,
                        SR.GetString("FeaturePicker_Node_Updating_AllowUpdate"));

                    // AllowUpdate is the third and last Updating sub-heading.
                    nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowUpdate"),
                        null,
                        false);

                    // Updating.AllowUpdate.Default
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ALLOWUPDATE_DEFAULT,
                        SR.GetString("FeaturePicker_Node_Updating_AllowUpdate_Default"));

                    // Default is the first AllowUpdate option.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowUpdate_Default"),
                        null, true);


                    // Updating.AllowUpdate.Yes
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ALLOWUPDATE_YES,
                        SR.GetString("FeaturePicker_Node_Updating_AllowUpdate_Yes"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowUpdate_Yes"),
                        null, true);


                    // Updating.AllowUpdate.No
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ALLOWUPDATE_NO,
                        SR.GetString("FeaturePicker_Node_Updating_AllowUpdate_No"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Updating_AllowUpdate_No"),
                        null, true);
                }
			}

			// Selection is gated separately from Updating, so the two blocks can be moved or
			// changed independently.
			if ( isAllowedFeature )
			{
                // Selection
                // 
                {
                    // Selection, key "J", has Row, Column and Cell sub-headings. Each has the same
                    // six options: Default, No, Single, SingleAutoDrag, Extended and
                    // ExtendedAutoDrag.
                    UltraTreeNode node = this.treeFeatures.Nodes.Add("J", SR.GetString("FeaturePicker_Node_Selection"));

                    node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
                    node.Override.NodeAppearance.Image = 0;
                    node.Override.SelectedNodeAppearance.Image = 0;

                    node.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection"),
                        null,
                        false);

                    // Selection.Row
                    // 
                    UltraTreeNode nodeChild = node.Nodes.Add(FEATURENODE_SELECTROWS,
                        SR.GetString("FeaturePicker_Node_Selection_Row"));

                    // Row is the first Selection sub-heading.
                    nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Row"),
                        null,
                        false);

                    // Selection.Row.Default
                    // 
                    UltraTreeNode node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTROWS_DEFAULT,
                        SR.GetString("FeaturePicker_Node_Selection_Row_Default"));

                    // Default is the first Row option.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Row_Default"),
                        null, true);


                    // Selection.Row.No
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTROWS_NONE,
                        SR.GetString("FeaturePicker_Node_Selection_Row_No"));

                    // The No option's key ends in NONE while its text key ends in No. The Column
                    // and Cell groups repeat this naming.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Row_No"),
                        null, true);


                    // Selection.Row.Single
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTROWS_SINGLE,
                        SR.GetString("FeaturePicker_Node_Selection_Row_Single"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Row_Single"),
                        null, true);


                    // Selection.Row.SingleAutoDrag
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTROWS_SINGLEAUTODRAG,
                        SR.GetString("FeaturePicker_Node_Selection_Row_SingleAutoDrag"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Row_SingleAutoDrag"),
                        null, true);


                    // Selection.Row.Extended
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTROWS_EXTENDED,
                        SR.GetString("FeaturePicker_Node_Selection_Row_Extended"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Row_Extended"),
                        null, true);


                    // Selection.Row.ExtendedAutoDrag
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTROWS_EXTENDEDAUTODRAG,
                        SR.GetString("FeaturePicker_Node_Selection_Row_Extended_AutoDrag"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Row_Extended_AutoDrag"),
                        null, true);


                    // Selection.Column
                    // 
                    nodeChild = node.Nodes.Add(FEATURENODE_SELECTCOLUMNS,
                        SR.GetString("FeaturePicker_Node_Selection_Column"));

                    // Column uses the same six-option layout as Row, with
                    // FEATURENODE_SELECTCOLUMNS_ keys.
                    nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Column"),
                        null,
                        false);

                    // Selection.Column.Default
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTCOLUMNS_DEFAULT,
                        SR.GetString("FeaturePicker_Node_Selection_Column_Default"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Column_Default"),
                        null, true);


                    // Selection.Column.No
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTCOLUMNS_NONE,
                        SR.GetString("FeaturePicker_Node_Selection_Column_No"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Column_No"),
                        null, true);


                    // Selection.Column.Single
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTCOLUMNS_SINGLE,
                        SR.GetString("FeaturePicker_Node_Selection_Column_Single"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Column_Single"),
                        null, true);


                    // Selection.Column.SingleAutoDrag
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTCOLUMNS_SINGLEAUTODRAG,
                        SR.GetString("FeaturePicker_Node_Selection_Column_SingleAutoDrag"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Column_SingleAutoDrag"),
                        null, true);


                    // Selection.Column.Extended
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTCOLUMNS_EXTENDED,
                        SR.GetString("FeaturePicker_Node_Selection_Column_Extended"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Column_Extended"),
                        null, true);


                    // Selection.Column.ExtendedAutoDrag
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTCOLUMNS_EXTENDEDAUTODRAG,
                        SR.GetString("FeaturePicker_Node_Selection_Column_Extended_AutoDrag"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Column_Extended_AutoDrag"),
                        null, true);


                    // Selection.Cell
                    // 
                    nodeChild = node.Nodes.Add(FEATURENODE_SELECTCELLS,
                        SR.GetString("FeaturePicker_Node_Selection_Cell"));

                    // Cell is the third sub-heading and completes the Selection group, with
                    // FEATURENODE_SELECTCELLS_ keys.
                    nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Cell"),
                        null,
                        false);

                    // Selection.Cell.Default
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTCELLS_DEFAULT,
                        SR.GetString("FeaturePicker_Node_Selection_Cell_Default"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Cell_Default"),
                        null, true);


                    // Selection.Cell.No
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTCELLS_NONE,
                        SR.GetString("FeaturePicker_Node_Selection_Cell_No"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Cell_No"),
                        null, true);


                    // Selection.Cell.Single
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTCELLS_SINGLE,
                        SR.GetString("FeaturePicker_Node_Selection_Cell_Single"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Cell_Single"),
                        null, true);


                    // Selection.Cell.SingleAutoDrag
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTCELLS_SINGLEAUTODRAG,
                        SR.GetString("FeaturePicker_Node_Selection_Cell_SingleAutoDrag"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Cell_SingleAutoDrag"),
                        null, true);


                    // Selection.Cell.Extended
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTCELLS_EXTENDED,
                        SR.GetString("FeaturePicker_Node_Selection_Cell_Extended"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Cell_Extended"),
                        null, true);


                    // Selection.Cell.ExtendedAutoDrag
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_SELECTCELLS_EXTENDEDAUTODRAG,
                        SR.GetString("FeaturePicker_Node_Selection_Cell_Extended_AutoDrag"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Selection_Cell_Extended_AutoDrag"),
                        null, true);
                }
			}

            // ColumnMoving is gated like the two groups before it.
            if (isAllowedFeature)
            {
                // ColumnMoving
                // 
                {
                    // ColumnMoving, key "M", has four options directly under the heading: Default,
                    // NotAllowed, WithinGroup and WithinBand.
                    UltraTreeNode node = this.treeFeatures.Nodes.Add("M", SR.GetString("FeaturePicker_Node_ColumnMoving"));

                    node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
                    node.Override.NodeAppearance.Image = 0;
                    node.Override.SelectedNodeAppearance.Image = 0;

                    node.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnMoving"),
                        null,
                        false);

                    // ColumnMoving.Default
                    // 
                    UltraTreeNode nodeChild = node.Nodes.Add(FEATURENODE_COLUMNMOVING_DEFAULT,
                        SR.GetString("FeaturePicker_Node_ColumnMoving_Default"));

                    // Default is the first ColumnMoving option.
                    nodeChild.Override.NodeStyle = NodeStyle.OptionButton;
                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnMoving_Default"),
                        null, true);


                    // ColumnMoving.NotAllowed
                    // 
                    nodeChild = node.Nodes.Add(FEATURENODE_COLUMNMOVING_NOTALLOWED,
                        SR.GetString("FeaturePicker_Node_ColumnMoving_No"));

                    // The key says NOTALLOWED while the text key ends in No.
                    nodeChild.Override.NodeStyle = NodeStyle.OptionButton;
                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnMoving_No"),
                        null, true);


                    // ColumnMoving.WithinGroup
                    // 
                    nodeChild = node.Nodes.Add(FEATURENODE_COLUMNMOVING_WITHINGROUP,
                        SR.GetString("FeaturePicker_Node_ColumnMoving_WithinGroup"));

                    nodeChild.Override.NodeStyle = NodeStyle.OptionButton;
                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnMoving_WithinGroup"),
                        null, true);


                    // ColumnMoving.WithinBand
                    // 
                    nodeChild = node.Nodes.Add(FEATURENODE_COLUMNMOVING_WITHINBAND,
                        SR.GetString("FeaturePicker_Node_ColumnMoving_WithinBand"));

                    nodeChild.Override.NodeStyle = NodeStyle.OptionButton;
                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnMoving_WithinBand"),
                        null, true);
                }
			}

			// ColumnSwapping is gated the same way as ColumnMoving.
			if ( isAllowedFeature )
			{
                // ColumnSwapping
                // 
                {
                    // ColumnSwapping, key "N", mirrors ColumnMoving, with four options of the same
                    // names and FEATURENODE_COLUMNSWAPPING_ keys.
                    UltraTreeNode node = this.treeFeatures.Nodes.Add("N", SR.GetString("FeaturePicker_Node_ColumnSwapping"));

                    node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
                    node.Override.NodeAppearance.Image = 0;
                    node.Override.SelectedNodeAppearance.Image = 0;

                    node.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnSwapping"),
                        null,
                        false);

                    // ColumnSwapping.Default
                    // 
                    UltraTreeNode nodeChild = node.Nodes.Add(FEATURENODE_COLUMNSWAPPING_DEFAULT,
                        SR.GetString("FeaturePicker_Node_ColumnSwapping_Default"));

                    // Default is the first ColumnSwapping option.
                    nodeChild.Override.NodeStyle = NodeStyle.OptionButton;
                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnSwapping_Default"),
                        null, true);


                    // ColumnSwapping.NotAllowed
                    // 
                    nodeChild = node.Nodes.Add(FEATURENODE_COLUMNSWAPPING_NOTALLOWED,
                        SR.GetString("FeaturePicker_Node_ColumnSwapping_No"));

                    nodeChild.Override.NodeStyle = NodeStyle.OptionButton;
                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnSwapping_No"),
                        null, true);


                    // ColumnSwapping.WithinGroup
                    // 
                    nodeChild = node.Nodes.Add(FEATURENODE_COLUMNSWAPPING_WITHINGROUP,
                        SR.GetString("FeaturePicker_Node_ColumnSwapping_WithinGroup"));

                    nodeChild.Override.NodeStyle = NodeStyle.OptionButton;
                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnSwapping_WithinGroup"),
                        null, true);


                    // ColumnSwapping.WithinBand
                    // 
                    nodeChild = node.Nodes.Add(FEATURENODE_COLUMNSWAPPING_WITHINBAND,
                        SR.GetString("FeaturePicker_Node_ColumnSwapping_WithinBand"));

                    nodeChild.Override.NodeStyle = NodeStyle.OptionButton;
                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnSwapping_WithinBand"),
                        null, true);
                }
			}

            // ColumnSizing
            // 
            {
                // ColumnSizing, key "O", is always added. With a non-UltraGrid type it is the
                // ninth root heading, directly after Empty Rows. It has AllowColumnSizing and
                // SizingArea sub-headings.
                UltraTreeNode node = this.treeFeatures.Nodes.Add("O", SR.GetString("FeaturePicker_Node_ColumnSizing"));

                node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
                node.Override.NodeAppearance.Image = 0;
                node.Override.SelectedNodeAppearance.Image = 0;

                node.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnSizing"),
                    null,
                    false);

                // ColumnSizing.AllowColumnSizing
                // 
                UltraTreeNode nodeChild = node.Nodes.Add(FEATURENODE_COLUMNSIZING_ALLOW,
                    SR.GetString("FeaturePicker_Node_ColumnSizing_Allow"));

                // AllowColumnSizing is the first sub-heading of ColumnSizing.
                nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnSizing_Allow"),
                    null, false);

                // ColumnSizing.AllowColumnSizing.Default
                // 
                UltraTreeNode node2 = nodeChild.Nodes.Add(FEATURENODE_COLUMNSIZING_DEFAULT,
                    SR.GetString("FeaturePicker_Node_ColumnSizing_Default"));

                // Four options follow: Default, No, Synchronized and Free.
                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnSizing_Default"),
                    null, true);


                // ColumnSizing.AllowColumnSizing.No
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_COLUMNSIZING_NONE,
                    SR.GetString("FeaturePicker_Node_ColumnSizing_No"));

                // The No option uses the key FEATURENODE_COLUMNSIZING_NONE.
                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnSizing_No"),
                    null, true);


                // ColumnSizing.AllowColumnSizing.Synchronized
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_COLUMNSIZING_SYNCHRONIZED,
                    SR.GetString("FeaturePicker_Node_ColumnSizing_Synchronized"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnSizing_Synchronized"),
                    null, true);


                // ColumnSizing.AllowColumnSizing.Free
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_COLUMNSIZING_FREE,
                    SR.GetString("FeaturePicker_Node_ColumnSizing_Free"));

                // Free is the fourth and last AllowColumnSizing option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnSizing_Free"),
                    null, true);


                // ColumnSizing.SizingArea
                // 
                nodeChild = nodeChild.Parent.Nodes.Add(FEATURENODE_COLUMNSIZINGAREA,
                    SR.GetString("FeaturePicker_Node_ColumnSizingArea"));

                // nodeChild.Parent is the ColumnSizing heading, so SizingArea is added as a
                // sibling of AllowColumnSizing, the same place node.Nodes.Add would put it.
                nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnSizingArea"),
                    null, false);

                // ColumnSizing.SizingArea.Default
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_COLUMNSIZINGAREA_DEFAULT,
                    SR.GetString("FeaturePicker_Node_ColumnSizingArea_Default"));

                // SizingArea options are Default, HeadersOnly, CellsOnly and EntireColumn.
                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnSizingArea_Default"),
                    null, true);


                // ColumnSizing.SizingArea.HeadersOnly
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_COLUMNSIZINGAREA_HEADERSONLY,
                    SR.GetString("FeaturePicker_Node_ColumnSizingArea_HeadersOnly"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnSizingArea_HeadersOnly"),
                    null, true);


                // ColumnSizing.SizingArea.CellsOnly
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_COLUMNSIZINGAREA_CELLSONLY,
                    SR.GetString("FeaturePicker_Node_ColumnSizingArea_CellsOnly"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnSizingArea_CellsOnly"),
                    null, true);


                // ColumnSizing.SizingArea.EntireColumn
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_COLUMNSIZINGAREA_ENTIRECOLUMN,
                    SR.GetString("FeaturePicker_Node_ColumnSizingArea_EntireColumn"));

                // EntireColumn is the fourth and last SizingArea option.
                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_ColumnSizingArea_EntireColumn"),
                    null, true);
            }

			// RowSelectors is the last gated group.
			if ( isAllowedFeature )
			{
                // RowSelectors
                // 
                {
                    // RowSelectors, key "P", puts three options (Default, Show, DontShow) directly
                    // under the heading, then a bold RowSelectorHeaderStyle sub-heading as their
                    // sibling.
                    UltraTreeNode node = this.treeFeatures.Nodes.Add("P", SR.GetString("FeaturePicker_Node_RowSelectors"));

                    node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
                    node.Override.NodeAppearance.Image = 0;
                    node.Override.SelectedNodeAppearance.Image = 0;

                    node.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSelectors"),
                        null,
                        false);

                    // RowSelectors.Default
                    // 
                    UltraTreeNode nodeChild = node.Nodes.Add(FEATURENODE_SHOWROWSELECTORS_DEFAULT,
                        SR.GetString("FeaturePicker_Node_RowSelectors_Default"));

                    // Default is the first RowSelectors option. The key and text keys then
                    // diverge: YES pairs with Show, and NO with DontShow.
                    nodeChild.Override.NodeStyle = NodeStyle.OptionButton;
                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSelectors_Default"),
                        null, true);


                    // RowSelectors.Yes
                    // 
                    nodeChild = node.Nodes.Add(FEATURENODE_SHOWROWSELECTORS_YES,
                        SR.GetString("FeaturePicker_Node_RowSelectors_Show"));

                    nodeChild.Override.NodeStyle = NodeStyle.OptionButton;
                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSelectors_Show"),
                        null, true);


                    // RowSelectors.No
                    // 
                    nodeChild = node.Nodes.Add(FEATURENODE_SHOWROWSELECTORS_NO,
                        SR.GetString("FeaturePicker_Node_RowSelectors_DontShow"));

                    nodeChild.Override.NodeStyle = NodeStyle.OptionButton;
                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSelectors_DontShow"),
                        null, true);


                    // RowSelectors.RowSelectorHeaderStyle
                    // 
                    nodeChild = node.Nodes.Add(FEATURENODE_ROWSELECTORHEADERSTYLE,
                        SR.GetString("FeaturePicker_Node_RowSelectorHeaderStyle"));

                    // RowSelectorHeaderStyle sits among the Default, Show and DontShow option
                    // siblings but has no NodeStyle, so it stays a plain heading and not one of
                    // the choices.
                    nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                    nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSelectorHeaderStyle"),
                        null, false);

                    // RowSelectors.RowSelectorHeaderStyle.Default
                    // 
                    UltraTreeNode node2 = nodeChild.Nodes.Add(FEATURENODE_ROWSELECTORHEADERSTYLE_DEFAULT,
                        SR.GetString("FeaturePicker_Node_RowSelectorHeaderStyle_Default"));

                    // Five header-style options follow: Default, ColumnChooserButton,
                    // ExtendFirstColumn, None and SeparateElement.
                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSelectorHeaderStyle_Default"),
                        null, true);


                    // RowSelectors.RowSelectorHeaderStyle.ColumnChooserButton
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ROWSELECTORHEADERSTYLE_COLUMNCHOOSERBUTTON,
                        SR.GetString("FeaturePicker_Node_RowSelectorHeaderStyle_ColumnChooserButton"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSelectorHeaderStyle_ColumnChooserButton"),
                        null, true);


                    // RowSelectors.RowSelectorHeaderStyle.ExtendFirstColumn
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ROWSELECTORHEADERSTYLE_EXTENDFIRSTCOLUMN,
                        SR.GetString("FeaturePicker_Node_RowSelectorHeaderStyle_ExtendFirstColumn"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSelectorHeaderStyle_ExtendFirstColumn"),
                        null, true);


                    // RowSelectors.RowSelectorHeaderStyle.None
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ROWSELECTORHEADERSTYLE_NONE,
                        SR.GetString("FeaturePicker_Node_RowSelectorHeaderStyle_None"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSelectorHeaderStyle_None"),
                         null, true);


                    // RowSelectors.RowSelectorHeaderStyle.SeparateElement
                    // 
                    node2 = nodeChild.Nodes.Add(FEATURENODE_ROWSELECTORHEADERSTYLE_SEPARATEELEMENT,
                        SR.GetString("FeaturePicker_Node_RowSelectorHeaderStyle_SeparateElement"));

                    node2.Override.NodeStyle = NodeStyle.OptionButton;
                    node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSelectorHeaderStyle_SeparateElement"),
                        null, true);
                }
			}

            // RowSizing
            // 
            {
                // RowSizing, key "Q", is built like ColumnSizing, with an AllowRowSizing
                // sub-heading followed by a SizingArea sub-heading.
                UltraTreeNode node = this.treeFeatures.Nodes.Add("Q", SR.GetString("FeaturePicker_Node_RowSizing"));

                node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
                node.Override.NodeAppearance.Image = 0;
                node.Override.SelectedNodeAppearance.Image = 0;

                node.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSizing"),
                    null,
                    false);

                // RowSizing.AllowRowSizing
                // 
                UltraTreeNode nodeChild = node.Nodes.Add(FEATURENODE_ROWSIZING_ALLOW,
                    SR.GetString("FeaturePicker_Node_RowSizing_Allow"));

                // AllowRowSizing is the first RowSizing sub-heading.
                nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSizing_Allow"),
                    null, false);

                // RowSizing.AllowRowSizing.Default
                // 
                UltraTreeNode node2 = nodeChild.Nodes.Add(FEATURENODE_ROWSIZING_DEFAULT,
                    SR.GetString("FeaturePicker_Node_RowSizing_Default"));

                // Six options: Default, Fixed, Free, Synchronized, AutoFixed and AutoFree.
                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSizing_Default"),
                    null, true);


                // RowSizing.AllowRowSizing.FixedRows
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_ROWSIZING_FIXED,
                    SR.GetString("FeaturePicker_Node_RowSizing_Fixed"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSizing_Fixed"),
                    null, true);


                // RowSizing.AllowRowSizing.FreeRows
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_ROWSIZING_FREE,
                    SR.GetString("FeaturePicker_Node_RowSizing_Free"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSizing_Free"),
                    null, true);


                // RowSizing.AllowRowSizing.SynchronizedRows
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_ROWSIZING_SYNCHRONIZED,
                    SR.GetString("FeaturePicker_Node_RowSizing_Synchronized"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSizing_Synchronized"),
                    null, true);


                // RowSizing.AllowRowSizing.AutoFixed
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_ROWSIZING_AUTOFIXED,
                    SR.GetString("FeaturePicker_Node_RowSizing_AutoFixed"));

                // AutoFixed is the fifth option. AutoFree follows as the sixth.
                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSizing_AutoFixed"),
                    null, true);


                // RowSizing.AllowRowSizing.AutoFree
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_ROWSIZING_AUTOFREE,
                    SR.GetString("FeaturePicker_Node_RowSizing_AutoFree"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSizing_AutoFree"),
                    null, true);


                // RowSizing.SizingArea
                // 
                nodeChild = nodeChild.Parent.Nodes.Add(FEATURENODE_ROWSIZINGAREA,
                    SR.GetString("FeaturePicker_Node_RowSizingArea"));

                // As in ColumnSizing, Parent resolves to the RowSizing heading, so this SizingArea
                // becomes a sibling of AllowRowSizing.
                nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSizingArea"),
                    null, false);

                // RowSizing.SizingArea.Default
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_ROWSIZINGAREA_DEFAULT,
                    SR.GetString("FeaturePicker_Node_RowSizingArea_Default"));

                // Options: Default, RowSelectorsOnly, RowBordersOnly and EntireRow.
                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSizingArea_Default"),
                    null, true);


                // RowSizing.SizingArea.RowSelectorsOnly
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_ROWSIZINGAREA_ROWSELECTORSONLY,
                    SR.GetString("FeaturePicker_Node_RowSizingArea_RowSelectorsOnly"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSizingArea_RowSelectorsOnly"),
                    null, true);


                // RowSizing.SizingArea.RowBordersOnly
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_ROWSIZINGAREA_ROWBORDERSONLY,
                    SR.GetString("FeaturePicker_Node_RowSizingArea_RowBordersOnly"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSizingArea_RowBordersOnly"),
                    null, true);


                // RowSizing.SizingArea.EntireRow
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_ROWSIZINGAREA_ENTIREROW,
                    SR.GetString("FeaturePicker_Node_RowSizingArea_EntireRow"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_RowSizingArea_EntireRow"),
                    null, true);
            }

            // FixedRows
            // 
            {
                // FixedRows, key "T", has three sub-headings (FixedRowIndicator, FixedRowSortOrder
                // and FixedRowStyle), each with three options.
                UltraTreeNode node = this.treeFeatures.Nodes.Add("T", SR.GetString("FeaturePicker_Node_FixedRows"));

                node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
                node.Override.NodeAppearance.Image = 0;
                node.Override.SelectedNodeAppearance.Image = 0;

                node.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_FixedRows"),
                    null,
                    false);

                // FixedRows.FixedRowIndicator
                // 
                UltraTreeNode nodeChild = node.Nodes.Add(FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR,
                    SR.GetString("FeaturePicker_Node_FixedRows_FixedRowIndicator"));

                // FixedRowIndicator is the first sub-heading.
                nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_FixedRows_FixedRowIndicator"),
                    null, false);

                // FixedRows.FixedRowIndicator.Default
                // 
                UltraTreeNode node2 = nodeChild.Nodes.Add(FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_DEFAULT,
                    SR.GetString("FeaturePicker_Node_FixedRows_FixedRowIndicator_Default"));

                // FixedRowIndicator offers Default, Button and None.
                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_FixedRows_FixedRowIndicator_Default"),
                    null, true);


                // FixedRows.FixedRowIndicator.Button
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_BUTTON,
                    SR.GetString("FeaturePicker_Node_FixedRows_FixedRowIndicator_Button"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_FixedRows_FixedRowIndicator_Button"),
                    null, true);


                // FixedRows.FixedRowIndicator.None
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_NONE,
                    SR.GetString("FeaturePicker_Node_FixedRows_FixedRowIndicator_None"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_FixedRows_FixedRowIndicator_None"),
                    null, true);


                // FixedRows.FixedRowSortOrder
                // 
                nodeChild = node.Nodes.Add(FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER,
                    SR.GetString("FeaturePicker_Node_FixedRows_FixedRowSortOrder"));

                // FixedRowSortOrder is the second sub-heading.
                nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_FixedRows_FixedRowSortOrder"),
                    null, false);

                // FixedRows.FixedRowSortOrder.Default
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_DEFAULT,
                    SR.GetString("FeaturePicker_Node_FixedRows_FixedRowSortOrder_Default"));

                // FixedRowSortOrder offers Default, FixOrder and Sorted.
                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_FixedRows_FixedRowSortOrder_Default"),
                    null, true);


                // FixedRows.FixedRowSortOrder.FixOrder
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_FIXORDER,
                    SR.GetString("FeaturePicker_Node_FixedRows_FixedRowSortOrder_FixOrder"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_FixedRows_FixedRowSortOrder_FixOrder"),
                    null, true);


                // FixedRows.FixedRowSortOrder.Sorted
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_SORTED,
                    SR.GetString("FeaturePicker_Node_FixedRows_FixedRowSortOrder_Sorted"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_FixedRows_FixedRowSortOrder_Sorted"),
                    null, true);


                // FixedRows.FixedRowStyle
                // 
                nodeChild = node.Nodes.Add(FEATURENODE_FIXEDROWS_FIXEDROWSTYLE,
                    SR.GetString("FeaturePicker_Node_FixedRows_FixedRowStyle"));

                // FixedRowStyle is the third sub-heading.
                nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_FixedRows_FixedRowStyle"),
                    null, false);

                // FixedRows.FixedRowStyle.Default
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_DEFAULT,
                    SR.GetString("FeaturePicker_Node_FixedRows_FixedRowStyle_Default"));

                // FixedRowStyle offers Default, Bottom and Top. Bottom is added before Top.
                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_FixedRows_FixedRowStyle_Default"),
                    null, true);


                // FixedRows.FixedRowStyle.Bottom
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_BOTTOM,
                    SR.GetString("FeaturePicker_Node_FixedRows_FixedRowStyle_Bottom"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_FixedRows_FixedRowStyle_Bottom"),
                    null, true);


                // FixedRows.FixedRowStyle.Top
                //
                node2 = nodeChild.Nodes.Add(FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_TOP,
                    SR.GetString("FeaturePicker_Node_FixedRows_FixedRowStyle_Top"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_FixedRows_FixedRowStyle_Top"),
                    null, true);
            }

            // Summaries
            // 
            {
                // Summaries, key "U", is the last root heading for every grid type. It has three
                // sub-headings: AllowRowSummaries, GroupBySummaryDisplayStyle and
                // SummaryDisplayArea.
                UltraTreeNode node = this.treeFeatures.Nodes.Add("U", SR.GetString("FeaturePicker_Node_Summaries"));

                node.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;
                node.Override.NodeAppearance.Image = 0;
                node.Override.SelectedNodeAppearance.Image = 0;

                node.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries"),
                    null,
                    false);

                // Summaries.AllowRowSummaries
                // 
                UltraTreeNode nodeChild = node.Nodes.Add(FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES,
                    SR.GetString("FeaturePicker_Node_Summaries_AllowRowSummaries"));

                // AllowRowSummaries is the first sub-heading.
                nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_AllowRowSummaries"),
                    null, false);

                // Summaries.AllowRowSummaries.Default
                // 
                UltraTreeNode node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_DEFAULT,
                    SR.GetString("FeaturePicker_Node_Summaries_AllowRowSummaries_Default"));

                // AllowRowSummaries has six options: Default, True, False, BasedOnDataType,
                // SingleSummary and SingleSummaryBasedOnDataType.
                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_AllowRowSummaries_Default"),
                    null, true);


                // Summaries.AllowRowSummaries.True
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_TRUE,
                    SR.GetString("FeaturePicker_Node_Summaries_AllowRowSummaries_True"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_AllowRowSummaries_True"),
                    null, true);


                // Summaries.AllowRowSummaries.False
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_FALSE,
                    SR.GetString("FeaturePicker_Node_Summaries_AllowRowSummaries_False"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_AllowRowSummaries_False"),
                    null, true);


                // Summaries.AllowRowSummaries.BasedOnDataType
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_BASEDONDATATYPE,
                    SR.GetString("FeaturePicker_Node_Summaries_AllowRowSummaries_BasedOnDataType"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_AllowRowSummaries_BasedOnDataType"),
                    null, true);


                // Summaries.AllowRowSummaries.SingleSummary
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_SINGLESUMMARY,
                    SR.GetString("FeaturePicker_Node_Summaries_AllowRowSummaries_SingleSummary"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_AllowRowSummaries_SingleSummary"),
                    null, true);


                // Summaries.AllowRowSummaries.SingleSummaryBasedOnDataType
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_SINGLESUMMARYBASEDONDATATYPE,
                    SR.GetString("FeaturePicker_Node_Summaries_AllowRowSummaries_SingleSummaryBasedOnDataType"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_AllowRowSummaries_SingleSummaryBasedOnDataType"),
                    null, true);


                // Summaries.GroupBySummaryDisplayStyle
                // 
                nodeChild = node.Nodes.Add(FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE,
                    SR.GetString("FeaturePicker_Node_Summaries_GroupBySummaryDisplayStyle"));

                // GroupBySummaryDisplayStyle is the second sub-heading.
                nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_GroupBySummaryDisplayStyle"),
                    null, false);

                // Summaries.GroupBySummaryDisplayStyle.Default
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_DEFAULT,
                    SR.GetString("FeaturePicker_Node_Summaries_GroupBySummaryDisplayStyle_Default"));

                // Four options: Default, SummaryCells, SummaryCellsAlwaysBelowDescription and
                // Text.
                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_GroupBySummaryDisplayStyle_Default"),
                    null, true);


                // Summaries.GroupBySummaryDisplayStyle.SummaryCells
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_SUMMARYCELLS,
                    SR.GetString("FeaturePicker_Node_Summaries_GroupBySummaryDisplayStyle_SummaryCells"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_GroupBySummaryDisplayStyle_SummaryCells"),
                    null, true);


                // Summaries.GroupBySummaryDisplayStyle.SummaryCellsAlwaysBelowDescription
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_SUMMARYCELLSALWAYSBELOWDESCRIPTION,
                    SR.GetString("FeaturePicker_Node_Summaries_GroupBySummaryDisplayStyle_SummaryCellsAlwaysBelowDescription"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_GroupBySummaryDisplayStyle_SummaryCellsAlwaysBelowDescription"),
                    null, true);


                // Summaries.GroupBySummaryDisplayStyle.Text
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_TEXT,
                    SR.GetString("FeaturePicker_Node_Summaries_GroupBySummaryDisplayStyle_Text"));

                node2.Override.NodeStyle = NodeStyle.OptionButton;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_GroupBySummaryDisplayStyle_Text"),
                    null, true);


                // Summaries.SummaryDisplayArea
                // 
                nodeChild = node.Nodes.Add(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA,
                    SR.GetString("FeaturePicker_Node_Summaries_SummaryDisplayArea"));

                // SummaryDisplayArea is the only sub-heading whose children are all check boxes
                // and not option buttons. Its nine entries (None, Default, Bottom, BottomFixed,
                // GroupByRowsFooter, InGroupByRows, Top, TopFixed, HideDataRowFooters and
                // RootRowsFootersOnly, ten keys in all) can be checked in any combination.
                nodeChild.Override.NodeAppearance.FontData.Bold = DefaultableBoolean.True;

                nodeChild.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_SummaryDisplayArea"),
                    null, false);

                // Summaries.SummaryDisplayArea.None
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_NONE,
                    SR.GetString("FeaturePicker_Node_Summaries_SummaryDisplayArea_None"));

                // None and Default are check boxes like their siblings, so the tree does not clear
                // the other area boxes when either is checked.
                node2.Override.NodeStyle = NodeStyle.CheckBox;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_SummaryDisplayArea_None"),
                    null, true);


                // Summaries.SummaryDisplayArea.Default
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_DEFAULT,
                    SR.GetString("FeaturePicker_Node_Summaries_SummaryDisplayArea_Default"));

                // Default is the second SummaryDisplayArea check box.
                node2.Override.NodeStyle = NodeStyle.CheckBox;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_SummaryDisplayArea_Default"),
                    null, true);


                // Summaries.SummaryDisplayArea.Bottom
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_BOTTOM,
                    SR.GetString("FeaturePicker_Node_Summaries_SummaryDisplayArea_Bottom"));

                node2.Override.NodeStyle = NodeStyle.CheckBox;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_SummaryDisplayArea_Bottom"),
                    null, true);


                // Summaries.SummaryDisplayArea.BottomFixed
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_BOTTOMFIXED,
                    SR.GetString("FeaturePicker_Node_Summaries_SummaryDisplayArea_BottomFixed"));

                node2.Override.NodeStyle = NodeStyle.CheckBox;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_SummaryDisplayArea_BottomFixed"),
                    null, true);


                // Summaries.SummaryDisplayArea.GroupByRowsFooter
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_GROUPBYROWSFOOTER,
                    SR.GetString("FeaturePicker_Node_Summaries_SummaryDisplayArea_GroupByRowsFooter"));

                node2.Override.NodeStyle = NodeStyle.CheckBox;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_SummaryDisplayArea_GroupByRowsFooter"),
                    null, true);


                // Summaries.SummaryDisplayArea.InGroupByRows
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_INGROUPBYROWS,
                    SR.GetString("FeaturePicker_Node_Summaries_SummaryDisplayArea_InGroupByRows"));

                node2.Override.NodeStyle = NodeStyle.CheckBox;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_SummaryDisplayArea_InGroupByRows"),
                    null, true);


                // Summaries.SummaryDisplayArea.Top
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_TOP,
                    SR.GetString("FeaturePicker_Node_Summaries_SummaryDisplayArea_Top"));

                node2.Override.NodeStyle = NodeStyle.CheckBox;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_SummaryDisplayArea_Top"),
                    null, true);


                // Summaries.SummaryDisplayArea.TopFixed
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_TOPFIXED,
                    SR.GetString("FeaturePicker_Node_Summaries_SummaryDisplayArea_TopFixed"));

                node2.Override.NodeStyle = NodeStyle.CheckBox;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_SummaryDisplayArea_TopFixed"),
                    null, true);


                // Summaries.SummaryDisplayArea.HideDataRowFooters
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_HIDEDATAROWFOOTERS,
                    SR.GetString("FeaturePicker_Node_Summaries_SummaryDisplayArea_HideDataRowFooters"));

                // HideDataRowFooters is the ninth check box.
                node2.Override.NodeStyle = NodeStyle.CheckBox;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_SummaryDisplayArea_HideDataRowFooters"),
                    null, true);


                // Summaries.SummaryDisplayArea.RootRowsFootersOnly
                // 
                node2 = nodeChild.Nodes.Add(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_ROOTROWSFOOTERSONLY,
                    SR.GetString("FeaturePicker_Node_Summaries_SummaryDisplayArea_RootRowsFootersOnly"));

                // RootRowsFootersOnly is the tenth and last check box, and the last node added by
                // the method.
                node2.Override.NodeStyle = NodeStyle.CheckBox;
                node2.Tag = new NodeInfo(SR.GetString("FeaturePicker_Desc_Summaries_SummaryDisplayArea_RootRowsFootersOnly"),
                    null, true);
            }

			// The flag is set only after the final group, so the guard at the top skips every
			// later call. With an UltraGrid type the tree now holds 19 root headings, in the order
			// A, B, C, D, E, F, G, R, S, V, I, J, M, N, O, P, Q, T, U. Otherwise it holds 12: C,
			// D, E, F, G, R, S, V, O, Q, T, U.
			this.featuresAddedToTree = true;
		}
        #endregion InitializeTreeWithFeatures
    }

    #endregion FeaturePickerPageControl Class
}
