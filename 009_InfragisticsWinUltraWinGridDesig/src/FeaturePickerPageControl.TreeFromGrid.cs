/*
 * Copies the designed grid's current layout settings into the checked state of the feature
 * picker's tree nodes, so the page opens showing what the grid already uses.
 * UpdateTreeFeatureSettingsFromGrid turns off the tree's events and reads the layout-level
 * properties and the layout Override of the grid it is given. For each setting it checks the node
 * whose key matches the current value, and it hands the band-level nodes to helper methods that
 * receive the same grid. It then sorts the nodes and turns events back on. Last, it calls the
 * AfterCheck handler directly for the Outlook group-by node, with dontSetDirtyOnTreeCheck set to
 * true only for that call.
 */
using System;
using System.Data;
using System.Windows.Forms;
using System.ComponentModel.Design; 
using Infragistics.Win;
using Infragistics.Win.UltraWinTree;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.Misc;
using Infragistics.Win.DataSource.Design;
using Infragistics.Win.UltraWinGrid.RelationshipUI.Design;

namespace Infragistics.Win.UltraWinGrid.Design
{
	internal partial class FeaturePickerPageControl : System.Windows.Forms.UserControl, IToolTipItem
	{
		/// <summary>
		/// Reads fromGrid and only writes tree node states, so fromGrid must be non-null: it is
		/// dereferenced at once with no check. Most groups follow one pattern: an if-chain or
		/// switch over one enum value passes true to SetNodeCheckedState for the single matching
		/// node, and this method never passes false to the other nodes in that group. The summary
		/// display area group is the exception. Chains that end in a bare else route every unlisted
		/// value to one fallback node. Chains and switches with no else or default leave their
		/// group untouched when the value matches none of the listed cases.
		/// </summary>
		private void UpdateTreeFeatureSettingsFromGrid( UltraGridBase fromGrid )
		{
			// Suspend the tree events while the nodes are being updated.
			// 
			this.treeFeatures.EventManager.AllEventsEnabled = false;

			// Update the values of the tree features based on settings in the grid.
			//
			this.UpdateCardViewBandNodes( fromGrid );

			// The layout-wide fixed-header flag is passed straight through as the node state, true
			// or false. This is unlike the enum groups, which only ever pass true.
			this.SetNodeCheckedState( FEATURENODE_FIXEDHEADERS_ACTIVE, fromGrid.DisplayLayout.UseFixedHeaders );
			// Band-level fixed-header nodes are filled in after the layout-level node from the
			// same grid. This is the same layout-then-bands order used for the card-view nodes
			// just above and for the scroll tips further down.
			this.UpdateFixedHeaderBandNodes( fromGrid ); 

			// The Outlook group-by node is checked only when ViewStyleBand equals OutlookGroupBy,
			// and it is explicitly unchecked for any other view style. The group-by box node is
			// the inverse of GroupByBox.Hidden, so a hidden box gives an unchecked node.
			this.SetNodeCheckedState( FEATURENODE_OUTLOOKGROUPBY_ACTIVE, ( fromGrid.DisplayLayout.ViewStyleBand == ViewStyleBand.OutlookGroupBy ) );
			// This state is read independently of the view style. The group-by box node can
			// therefore be checked even while the Outlook group-by node is not.
			this.SetNodeCheckedState( FEATURENODE_OUTLOOKGROUPBY_SHOWGROUPBYBOX, !fromGrid.DisplayLayout.GroupByBox.Hidden );
		
			// Three-way mapping. None and ResizeAllColumns each have their own node, and every
			// other AutoFitStyle value falls into the else and checks the extend-last-column node.
			if ( fromGrid.DisplayLayout.AutoFitStyle == AutoFitStyle.None )
				this.SetNodeCheckedState( FEATURENODE_AUTOFITSTYLE_NONE, true );
			else if ( fromGrid.DisplayLayout.AutoFitStyle == AutoFitStyle.ResizeAllColumns )
				this.SetNodeCheckedState( FEATURENODE_AUTOFITSTYLE_RESIZEALLCOLUMNS, true );
			else
				this.SetNodeCheckedState( FEATURENODE_AUTOFITSTYLE_EXTENDLASTCOLUMN, true );

			// Only ScrollToFill maps to the full-view node. Any other ScrollBounds value,
			// including ones not named here, checks the last-row node.
			if ( fromGrid.DisplayLayout.ScrollBounds == ScrollBounds.ScrollToFill )
				this.SetNodeCheckedState( FEATURENODE_SCROLLBOUNDS_FULLVIEW, true );
			else 
				this.SetNodeCheckedState( FEATURENODE_SCROLLBOUNDS_LASTROW, true );

			// Deferred is the only value tested, so every other ScrollStyle value shows as
			// immediate.
			if ( fromGrid.DisplayLayout.ScrollStyle == ScrollStyle.Deferred )
				this.SetNodeCheckedState( FEATURENODE_SCROLLSTYLE_DEFERRED, true );
			else
				this.SetNodeCheckedState( FEATURENODE_SCROLLSTYLE_IMMEDIATE, true );

			// The scroll tool tips are settable on band level.
			//
			// ---------------------------------------------------------------------------
			if ( fromGrid.DisplayLayout.Override.TipStyleScroll == TipStyle.Default )
				this.SetNodeCheckedState( FEATURENODE_SCROLLTIPS_DEFAULT, true );
			else if ( fromGrid.DisplayLayout.Override.TipStyleScroll == TipStyle.Hide )
				this.SetNodeCheckedState( FEATURENODE_SCROLLTIPS_HIDE, true );
			else
				this.SetNodeCheckedState( FEATURENODE_SCROLLTIPS_SHOW, true );

			// The band-level scroll tip nodes are updated after the layout-level TipStyleScroll
			// choice above. Default and Hide have their own nodes, and any other tip style checks
			// the show node.
			this.UpdateScrollTipBandNodes( fromGrid );
			// ---------------------------------------------------------------------------

			this.SetNodeCheckedState( FEATURENODE_SCROLL_SHOW_ROW_REGION_SPLITTER, ( 1 != fromGrid.DisplayLayout.MaxRowScrollRegions ) );
			// Each splitter node is checked when the matching maximum scroll region count is
			// anything other than exactly 1. For example, a count of 1 gives false, while 0 or 4
			// give true. The sorting chain that follows treats both Default and Select as the
			// default node, and every other header click action other than SortMulti as
			// single-column sorting.
			this.SetNodeCheckedState( FEATURENODE_SCROLL_SHOW_COL_REGION_SPLITTER, ( 1 != fromGrid.DisplayLayout.MaxColScrollRegions ) );

			// Sorting
			//
			if ( fromGrid.DisplayLayout.Override.HeaderClickAction == HeaderClickAction.Default || 
				 fromGrid.DisplayLayout.Override.HeaderClickAction == HeaderClickAction.Select )
				this.SetNodeCheckedState( FEATURENODE_SORTING_DEFAULT, true );
			else if ( fromGrid.DisplayLayout.Override.HeaderClickAction == HeaderClickAction.SortMulti ) 
				this.SetNodeCheckedState( FEATURENODE_SORTING_MULTI, true );
			else
				this.SetNodeCheckedState( FEATURENODE_SORTING_SINGLE, true );

			// Filtering
			// 
			if ( fromGrid.DisplayLayout.Override.AllowRowFiltering == Infragistics.Win.DefaultableBoolean.Default )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_ALLOW_DEFAULT, true );
			else if ( fromGrid.DisplayLayout.Override.AllowRowFiltering == Infragistics.Win.DefaultableBoolean.True )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_ALLOW_YES, true );
			else
				this.SetNodeCheckedState( FEATURENODE_FILTERING_ALLOW_NO, true );

			// Filtering: AllowRowFiltering, just above, maps Default and True to their own nodes
			// and anything else to the "no" node. Here the three named RowFilterAction values get
			// their own nodes. Every other value, which includes any Default value, checks the
			// default action node.
			if ( fromGrid.DisplayLayout.Override.RowFilterAction == RowFilterAction.DisableFilteredOutRows )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_ACTION_DISABLE, true );
			else if ( fromGrid.DisplayLayout.Override.RowFilterAction == RowFilterAction.HideFilteredOutRows )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_ACTION_HIDE, true );
			else if ( fromGrid.DisplayLayout.Override.RowFilterAction == RowFilterAction.AppearancesOnly )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_ACTION_APPEARANCES, true );
			else
				this.SetNodeCheckedState( FEATURENODE_FILTERING_ACTION_DEFAULT, true );

			// Default and AllRowsInBand are tested by name, and any other RowFilterMode is shown
			// as the sibling-rows range.
			if ( fromGrid.DisplayLayout.Override.RowFilterMode == RowFilterMode.Default )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_RANGE_DEFAULT, true );
			else if ( fromGrid.DisplayLayout.Override.RowFilterMode == RowFilterMode.AllRowsInBand )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_RANGE_ALLROWS, true );
			else
				this.SetNodeCheckedState( FEATURENODE_FILTERING_RANGE_SIBLINGROWS, true );

			// Any FilterUIType besides Default and FilterRow checks the header-icons node.
			if ( fromGrid.DisplayLayout.Override.FilterUIType == FilterUIType.Default )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTERROW_DEFAULT, true );
			else if ( fromGrid.DisplayLayout.Override.FilterUIType == FilterUIType.FilterRow )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTERROW_FILTERROW, true );
			else
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTERROW_HEADERICONS, true );

			// Six operand styles are compared one by one. Every remaining value, whatever it is,
			// lands in the final else and checks the use-column-editor node.
			if ( fromGrid.DisplayLayout.Override.FilterOperandStyle == FilterOperandStyle.Default )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DEFAULT, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperandStyle == FilterOperandStyle.None )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERANDSTYLE_NONE, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperandStyle == FilterOperandStyle.Disabled )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DISABLED, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperandStyle == FilterOperandStyle.Edit )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERANDSTYLE_EDIT, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperandStyle == FilterOperandStyle.Combo )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERANDSTYLE_COMBO, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperandStyle == FilterOperandStyle.DropDownList )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DROPDOWNLIST, true );
			else
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERANDSTYLE_USECOLUMNEDITOR, true );

			// Default, Hidden and AboveOperand are tested, and all other operator locations check
			// the with-operand node.
			if ( fromGrid.DisplayLayout.Override.FilterOperatorLocation == FilterOperatorLocation.Default )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORLOCATION_DEFAULT, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorLocation == FilterOperatorLocation.Hidden )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORLOCATION_HIDDEN, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorLocation == FilterOperatorLocation.AboveOperand )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORLOCATION_ABOVEOPERAND, true );
			else
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORLOCATION_WITHOPERAND, true );

			// This chain has no final else. If FilterOperatorDefaultValue holds a value that none
			// of the comparisons name, no node in this group is set by this call.
			if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.Default )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DEFAULT, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.Contains )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_CONTAINS, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.DoesNotContain )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTCONTAIN, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.DoesNotEndWith )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTENDWITH, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.DoesNotMatch )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTMATCH, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.DoesNotStartWith )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTSTARTWITH, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.EndsWith )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_ENDSWITH, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.Equals )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_EQUALS, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.GreaterThan )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_GREATERTHAN, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.GreaterThanOrEqualTo )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_GREATERTHANOREQUALTO, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.LessThan )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LESSTHAN, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.LessThanOrEqualTo )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LESSTHANOREQUALTO, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.Like )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LIKE, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.Match )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_MATCH, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.NotEquals )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_NOTEQUALS, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.NotLike )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_NOTLIKE, true );
			else if ( fromGrid.DisplayLayout.Override.FilterOperatorDefaultValue == FilterOperatorDefaultValue.StartsWith )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_STARTSWITH, true );

			// The five named clear-button locations each map to one node. With no final else, any
			// other value sets nothing in this group.
			if ( fromGrid.DisplayLayout.Override.FilterClearButtonLocation == FilterClearButtonLocation.Default )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_DEFAULT, true );
			else if ( fromGrid.DisplayLayout.Override.FilterClearButtonLocation == FilterClearButtonLocation.Cell )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_CELL, true );
			else if ( fromGrid.DisplayLayout.Override.FilterClearButtonLocation == FilterClearButtonLocation.Hidden )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_HIDDEN, true );
			else if ( fromGrid.DisplayLayout.Override.FilterClearButtonLocation == FilterClearButtonLocation.Row )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_ROW, true );
			else if ( fromGrid.DisplayLayout.Override.FilterClearButtonLocation == FilterClearButtonLocation.RowAndCell )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_ROWANDCELL, true );

			// The seven evaluation triggers are compared in turn. As above, with no else branch an
			// unlisted value leaves the trigger nodes as they were.
			if ( fromGrid.DisplayLayout.Override.FilterEvaluationTrigger == FilterEvaluationTrigger.Default )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_DEFAULT, true );
			else if ( fromGrid.DisplayLayout.Override.FilterEvaluationTrigger == FilterEvaluationTrigger.OnCellValueChange )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONCELLVALUECHANGE, true );
			else if ( fromGrid.DisplayLayout.Override.FilterEvaluationTrigger == FilterEvaluationTrigger.OnEnterKey )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEY, true );
			else if ( fromGrid.DisplayLayout.Override.FilterEvaluationTrigger == FilterEvaluationTrigger.OnEnterKeyOrLeaveCell )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEYORLEAVECELL, true );
			else if ( fromGrid.DisplayLayout.Override.FilterEvaluationTrigger == FilterEvaluationTrigger.OnEnterKeyOrLeaveRow )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEYORLEAVEROW, true );
			else if ( fromGrid.DisplayLayout.Override.FilterEvaluationTrigger == FilterEvaluationTrigger.OnLeaveCell )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONLEAVECELL, true );
			else if ( fromGrid.DisplayLayout.Override.FilterEvaluationTrigger == FilterEvaluationTrigger.OnLeaveRow )
				this.SetNodeCheckedState( FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONLEAVEROW, true );

			// Merged cell settings
			//
			switch ( fromGrid.DisplayLayout.Override.MergedCellStyle )
			{
				// The merged-cell switches below have no default branch, so a MergedCellStyle
				// other than these four leaves its nodes untouched.
				case MergedCellStyle.Default:
					this.SetNodeCheckedState( FEATURENODE_MERGEDCELLSTYLE_DEFAULT, true ); 
					break;
				case MergedCellStyle.Always:
					this.SetNodeCheckedState( FEATURENODE_MERGEDCELLSTYLE_ALWAYS, true ); 
					break;
				case MergedCellStyle.OnlyWhenSorted:
					this.SetNodeCheckedState( FEATURENODE_MERGEDCELLSTYLE_ONLYWHENSORTED, true ); 
					break;
				case MergedCellStyle.Never:
					this.SetNodeCheckedState( FEATURENODE_MERGEDCELLSTYLE_NEVER, true ); 
					break;				
			}
			// The content-area switch covers three values. Any other value falls through the
			// switch without setting a node.
			switch ( fromGrid.DisplayLayout.Override.MergedCellContentArea )
			{
				case MergedCellContentArea.Default:
					this.SetNodeCheckedState( FEATURENODE_MERGEDCELLCONTENTAREA_DEFAULT, true ); 
					break;
				case MergedCellContentArea.VirtualRect:
					this.SetNodeCheckedState( FEATURENODE_MERGEDCELLCONTENTAREA_VIRTUALRECT, true ); 
					break;
				case MergedCellContentArea.VisibleRect:
					this.SetNodeCheckedState( FEATURENODE_MERGEDCELLCONTENTAREA_VISIBLERECT, true ); 
					break;
			}
			
			// The IDataErrorInfo support switch covers five values, with no default branch.
			switch ( fromGrid.DisplayLayout.Override.SupportDataErrorInfo )
			{
				case SupportDataErrorInfo.Default:
					this.SetNodeCheckedState( FEATURENODE_IDATAERRORINFOSUPPORT_DEFAULT, true ); 
					break;
				case SupportDataErrorInfo.None:
					this.SetNodeCheckedState( FEATURENODE_IDATAERRORINFOSUPPORT_NONE, true ); 
					break;
				case SupportDataErrorInfo.CellsOnly:
					this.SetNodeCheckedState( FEATURENODE_IDATAERRORINFOSUPPORT_CELLSONLY, true ); 
					break;
				case SupportDataErrorInfo.RowsOnly:
					this.SetNodeCheckedState( FEATURENODE_IDATAERRORINFOSUPPORT_ROWSONLY, true ); 
					break;
				case SupportDataErrorInfo.RowsAndCells:
					this.SetNodeCheckedState( FEATURENODE_IDATAERRORINFOSUPPORT_ROWSANDCELLS, true ); 
					break;
			}

			// Empty rows
			//
			this.SetNodeCheckedState( FEATURENODE_EMPTYROWS_SHOWEMPTYROWS, fromGrid.DisplayLayout.EmptyRowSettings.ShowEmptyRows );
			// The ShowEmptyRows node, set just above, takes the boolean directly. The style switch
			// checks one of five nodes, and a style outside these cases sets none.
			switch ( fromGrid.DisplayLayout.EmptyRowSettings.Style )
			{
				case EmptyRowStyle.AlignWithDataRows :
					this.SetNodeCheckedState( FEATURENODE_EMPTYROWS_STYLE_ALIGNWITHDATAROWS, true ); 
					break;
				case EmptyRowStyle.ExtendFirstCell :
					this.SetNodeCheckedState( FEATURENODE_EMPTYROWS_STYLE_EXTENDFIRSTCELL, true ); 
					break;
				case EmptyRowStyle.ExtendRowSelector :
					this.SetNodeCheckedState( FEATURENODE_EMPTYROWS_STYLE_EXTENDROWSELECTOR, true ); 
					break;
				case EmptyRowStyle.HideRowSelector :
					this.SetNodeCheckedState( FEATURENODE_EMPTYROWS_STYLE_HIDEROWSELECTOR, true ); 
					break;
				case EmptyRowStyle.PrefixWithEmptyCell :
					this.SetNodeCheckedState( FEATURENODE_EMPTYROWS_STYLE_PREFIXWITHEMPTYCELL, true ); 
					break;
			}

			// Add-New
			//
			this.SetNodeCheckedState( FEATURENODE_SHOWADDNEWBOX, !fromGrid.DisplayLayout.AddNewBox.Hidden );
			// Add-new: the add-new box node is the inverse of AddNewBox.Hidden, set just above.
			// Eight named AllowAddNew values each have their own node, and anything else, such as
			// a Default value, reaches the final else and checks the default node. The
			// TemplateOnBottom test has its operands reversed, but it compares the same two
			// values.
			if ( fromGrid.DisplayLayout.Override.AllowAddNew == AllowAddNew.No )
				this.SetNodeCheckedState( FEATURENODE_ALLOWADDNEW_NO, true );
			else if ( fromGrid.DisplayLayout.Override.AllowAddNew== AllowAddNew.Yes )
				this.SetNodeCheckedState( FEATURENODE_ALLOWADDNEW_YES, true );
			else if ( fromGrid.DisplayLayout.Override.AllowAddNew == AllowAddNew.TabRepeat )
				this.SetNodeCheckedState( FEATURENODE_ALLOWADDNEW_TABREPEAT, true );
			else if ( AllowAddNew.TemplateOnBottom == fromGrid.DisplayLayout.Override.AllowAddNew )
				this.SetNodeCheckedState( FEATURENODE_ALLOWADDNEW_TEMPLATEBOTTOM, true );
			else if ( fromGrid.DisplayLayout.Override.AllowAddNew == AllowAddNew.TemplateOnTop )
				this.SetNodeCheckedState( FEATURENODE_ALLOWADDNEW_TEMPLATETOP, true );
			else if ( fromGrid.DisplayLayout.Override.AllowAddNew == AllowAddNew.TemplateOnTopWithTabRepeat )
				this.SetNodeCheckedState( FEATURENODE_ALLOWADDNEW_TEMPLATETOPREP, true );
			else if ( fromGrid.DisplayLayout.Override.AllowAddNew == AllowAddNew.FixedAddRowOnTop )
				this.SetNodeCheckedState( FEATURENODE_ALLOWADDNEW_FIXEDADDROWONTOP, true );
			else if ( fromGrid.DisplayLayout.Override.AllowAddNew == AllowAddNew.FixedAddRowOnBottom )
				this.SetNodeCheckedState( FEATURENODE_ALLOWADDNEW_FIXEDADDROWONBOTTOM, true );
			else
				this.SetNodeCheckedState( FEATURENODE_ALLOWADDNEW_DEFAULT, true );

			// Deleting and updating
			//
			if ( fromGrid.DisplayLayout.Override.AllowDelete == DefaultableBoolean.True )
				this.SetNodeCheckedState( FEATURENODE_ALLOWDELETE_YES, true );
			else if ( fromGrid.DisplayLayout.Override.AllowDelete == DefaultableBoolean.False )
				this.SetNodeCheckedState( FEATURENODE_ALLOWDELETE_NO, true );
			else
				this.SetNodeCheckedState( FEATURENODE_ALLOWDELETE_DEFAULT, true );

			// Like AllowDelete above, only True and False are tested by name, and every other
			// DefaultableBoolean value shows as the default node.
			if ( fromGrid.DisplayLayout.Override.AllowUpdate == DefaultableBoolean.True )
				this.SetNodeCheckedState( FEATURENODE_ALLOWUPDATE_YES, true );
			else if ( fromGrid.DisplayLayout.Override.AllowUpdate == DefaultableBoolean.False )
				this.SetNodeCheckedState( FEATURENODE_ALLOWUPDATE_NO, true );
			else
				this.SetNodeCheckedState( FEATURENODE_ALLOWUPDATE_DEFAULT, true );

			// Selection of rows, columns and cells
			//
			if ( fromGrid.DisplayLayout.Override.SelectTypeRow == SelectType.Extended )
				this.SetNodeCheckedState( FEATURENODE_SELECTROWS_EXTENDED, true );
			else if ( fromGrid.DisplayLayout.Override.SelectTypeRow == SelectType.ExtendedAutoDrag )
				this.SetNodeCheckedState( FEATURENODE_SELECTROWS_EXTENDEDAUTODRAG, true );
			else if ( fromGrid.DisplayLayout.Override.SelectTypeRow == SelectType.None )
				this.SetNodeCheckedState( FEATURENODE_SELECTROWS_NONE, true );
			else if ( fromGrid.DisplayLayout.Override.SelectTypeRow == SelectType.Single )
				this.SetNodeCheckedState( FEATURENODE_SELECTROWS_SINGLE, true );
			else if ( fromGrid.DisplayLayout.Override.SelectTypeRow == SelectType.SingleAutoDrag )
				this.SetNodeCheckedState( FEATURENODE_SELECTROWS_SINGLEAUTODRAG, true );
			else
				this.SetNodeCheckedState( FEATURENODE_SELECTROWS_DEFAULT, true );

			// Column selection mirrors the row selection chain above: five named SelectType
			// values, with everything else mapped to the default node.
			if ( fromGrid.DisplayLayout.Override.SelectTypeCol == SelectType.Extended )
				this.SetNodeCheckedState( FEATURENODE_SELECTCOLUMNS_EXTENDED, true );
			else if ( fromGrid.DisplayLayout.Override.SelectTypeCol == SelectType.ExtendedAutoDrag )
				this.SetNodeCheckedState( FEATURENODE_SELECTCOLUMNS_EXTENDEDAUTODRAG, true );
			else if ( fromGrid.DisplayLayout.Override.SelectTypeCol == SelectType.None )
				this.SetNodeCheckedState( FEATURENODE_SELECTCOLUMNS_NONE, true );
			else if ( fromGrid.DisplayLayout.Override.SelectTypeCol == SelectType.Single )
				this.SetNodeCheckedState( FEATURENODE_SELECTCOLUMNS_SINGLE, true );
			else if ( fromGrid.DisplayLayout.Override.SelectTypeCol == SelectType.SingleAutoDrag )
				this.SetNodeCheckedState( FEATURENODE_SELECTCOLUMNS_SINGLEAUTODRAG, true );
			else
				this.SetNodeCheckedState( FEATURENODE_SELECTCOLUMNS_DEFAULT, true );

			// Cell selection uses the same five comparisons and the same default fallback as rows
			// and columns.
			if ( fromGrid.DisplayLayout.Override.SelectTypeCell == SelectType.Extended )
				this.SetNodeCheckedState( FEATURENODE_SELECTCELLS_EXTENDED, true );
			else if ( fromGrid.DisplayLayout.Override.SelectTypeCell == SelectType.ExtendedAutoDrag )
				this.SetNodeCheckedState( FEATURENODE_SELECTCELLS_EXTENDEDAUTODRAG, true );
			else if ( fromGrid.DisplayLayout.Override.SelectTypeCell == SelectType.None )
				this.SetNodeCheckedState( FEATURENODE_SELECTCELLS_NONE, true );
			else if ( fromGrid.DisplayLayout.Override.SelectTypeCell == SelectType.Single )
				this.SetNodeCheckedState( FEATURENODE_SELECTCELLS_SINGLE, true );
			else if ( fromGrid.DisplayLayout.Override.SelectTypeCell == SelectType.SingleAutoDrag )
				this.SetNodeCheckedState( FEATURENODE_SELECTCELLS_SINGLEAUTODRAG, true );
			else
				this.SetNodeCheckedState( FEATURENODE_SELECTCELLS_DEFAULT, true );

			// Column moving and swapping
			//
			if ( fromGrid.DisplayLayout.Override.AllowColMoving == AllowColMoving.NotAllowed )
				this.SetNodeCheckedState( FEATURENODE_COLUMNMOVING_NOTALLOWED, true );
			else if ( fromGrid.DisplayLayout.Override.AllowColMoving == AllowColMoving.WithinBand )
				this.SetNodeCheckedState( FEATURENODE_COLUMNMOVING_WITHINBAND, true );
			else if ( fromGrid.DisplayLayout.Override.AllowColMoving == AllowColMoving.WithinGroup )
				this.SetNodeCheckedState( FEATURENODE_COLUMNMOVING_WITHINGROUP, true );
			else
				this.SetNodeCheckedState( FEATURENODE_COLUMNMOVING_DEFAULT, true );

			// Column swapping uses the same three-way test as column moving above. NotAllowed,
			// WithinBand and WithinGroup are named, and other values check the default node.
			if ( fromGrid.DisplayLayout.Override.AllowColSwapping == AllowColSwapping.NotAllowed )
				this.SetNodeCheckedState( FEATURENODE_COLUMNSWAPPING_NOTALLOWED, true );
			else if ( fromGrid.DisplayLayout.Override.AllowColSwapping == AllowColSwapping.WithinBand )
				this.SetNodeCheckedState( FEATURENODE_COLUMNSWAPPING_WITHINBAND, true );
			else if ( fromGrid.DisplayLayout.Override.AllowColSwapping == AllowColSwapping.WithinGroup )
				this.SetNodeCheckedState( FEATURENODE_COLUMNSWAPPING_WITHINGROUP, true );
			else
				this.SetNodeCheckedState( FEATURENODE_COLUMNSWAPPING_DEFAULT, true );

			// Free, None and Synchronized are named. Every other AllowColSizing value checks the
			// default sizing node.
			if ( fromGrid.DisplayLayout.Override.AllowColSizing == AllowColSizing.Free )
				this.SetNodeCheckedState( FEATURENODE_COLUMNSIZING_FREE, true );
			else if ( fromGrid.DisplayLayout.Override.AllowColSizing == AllowColSizing.None )
				this.SetNodeCheckedState( FEATURENODE_COLUMNSIZING_NONE, true );
			else if ( fromGrid.DisplayLayout.Override.AllowColSizing == AllowColSizing.Synchronized )
				this.SetNodeCheckedState( FEATURENODE_COLUMNSIZING_SYNCHRONIZED, true );
			else
				this.SetNodeCheckedState( FEATURENODE_COLUMNSIZING_DEFAULT, true );

			// The sizing-area switch has four cases and no default branch.
			switch ( fromGrid.DisplayLayout.Override.ColumnSizingArea )
			{
				case ColumnSizingArea.Default:
					this.SetNodeCheckedState( FEATURENODE_COLUMNSIZINGAREA_DEFAULT, true ); 
					break;
				case ColumnSizingArea.HeadersOnly:
					this.SetNodeCheckedState( FEATURENODE_COLUMNSIZINGAREA_HEADERSONLY, true ); 
					break;
				case ColumnSizingArea.CellsOnly:
					this.SetNodeCheckedState( FEATURENODE_COLUMNSIZINGAREA_CELLSONLY, true ); 
					break;
				case ColumnSizingArea.EntireColumn:
					this.SetNodeCheckedState( FEATURENODE_COLUMNSIZINGAREA_ENTIRECOLUMN, true ); 
					break;
			}

			// displaylayout settings
			//
			if ( typeof( UltraGrid ).IsAssignableFrom( this.typeOfGridBeingDesigned ) )
			{
				// This whole block runs only when typeOfGridBeingDesigned is UltraGrid or a type
				// derived from it. The test uses that stored type, not the runtime type of
				// fromGrid. For any other designed type the row selector nodes are not touched at
				// all.
				if ( fromGrid.DisplayLayout.Override.RowSelectors == Infragistics.Win.DefaultableBoolean.True )
					this.SetNodeCheckedState( FEATURENODE_SHOWROWSELECTORS_YES, true );
				else if ( fromGrid.DisplayLayout.Override.RowSelectors == Infragistics.Win.DefaultableBoolean.False )
					this.SetNodeCheckedState( FEATURENODE_SHOWROWSELECTORS_NO, true );
				else
					this.SetNodeCheckedState( FEATURENODE_SHOWROWSELECTORS_DEFAULT, true );

				// The header-style switch covers five values with no default, so an unlisted style
				// sets none of these nodes.
				switch ( fromGrid.DisplayLayout.Override.RowSelectorHeaderStyle )
				{
					case RowSelectorHeaderStyle.Default:
						this.SetNodeCheckedState( FEATURENODE_ROWSELECTORHEADERSTYLE_DEFAULT, true );
						break;
					case RowSelectorHeaderStyle.ColumnChooserButton :
						this.SetNodeCheckedState( FEATURENODE_ROWSELECTORHEADERSTYLE_COLUMNCHOOSERBUTTON, true );
						break;
					case RowSelectorHeaderStyle.ExtendFirstColumn :
						this.SetNodeCheckedState( FEATURENODE_ROWSELECTORHEADERSTYLE_EXTENDFIRSTCOLUMN, true );
						break;
					case RowSelectorHeaderStyle.None :
						this.SetNodeCheckedState( FEATURENODE_ROWSELECTORHEADERSTYLE_NONE, true );
						break;
					case RowSelectorHeaderStyle.SeparateElement :
						this.SetNodeCheckedState( FEATURENODE_ROWSELECTORHEADERSTYLE_SEPARATEELEMENT, true );
						break;
				}
			}

			// Five RowSizing values are named, and any other value checks the default node.
			if ( fromGrid.DisplayLayout.Override.RowSizing == RowSizing.AutoFixed )
				this.SetNodeCheckedState( FEATURENODE_ROWSIZING_AUTOFIXED, true );
			else if ( fromGrid.DisplayLayout.Override.RowSizing == RowSizing.AutoFree )
				this.SetNodeCheckedState( FEATURENODE_ROWSIZING_AUTOFREE, true );
			else if ( fromGrid.DisplayLayout.Override.RowSizing == RowSizing.Fixed )
				this.SetNodeCheckedState( FEATURENODE_ROWSIZING_FIXED, true );
			else if ( fromGrid.DisplayLayout.Override.RowSizing == RowSizing.Free )
				this.SetNodeCheckedState( FEATURENODE_ROWSIZING_FREE, true );
			else if ( fromGrid.DisplayLayout.Override.RowSizing == RowSizing.Synchronized )
				this.SetNodeCheckedState( FEATURENODE_ROWSIZING_SYNCHRONIZED, true );
			else
				this.SetNodeCheckedState( FEATURENODE_ROWSIZING_DEFAULT, true );

			// The row sizing-area switch has four cases and no default branch.
			switch ( fromGrid.DisplayLayout.Override.RowSizingArea )
			{
				case RowSizingArea.Default:
					this.SetNodeCheckedState( FEATURENODE_ROWSIZINGAREA_DEFAULT, true ); 
					break;
				case RowSizingArea.RowSelectorsOnly:
					this.SetNodeCheckedState( FEATURENODE_ROWSIZINGAREA_ROWSELECTORSONLY, true ); 
					break;
				case RowSizingArea.RowBordersOnly:
					this.SetNodeCheckedState( FEATURENODE_ROWSIZINGAREA_ROWBORDERSONLY, true ); 
					break;
				case RowSizingArea.EntireRow:
					this.SetNodeCheckedState( FEATURENODE_ROWSIZINGAREA_ENTIREROW, true ); 
					break;
			}

			// Fixed Rows
			//
			if ( fromGrid.DisplayLayout.Override.FixedRowIndicator == FixedRowIndicator.Default )
				this.SetNodeCheckedState( FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_DEFAULT, true );
			else if ( fromGrid.DisplayLayout.Override.FixedRowIndicator == FixedRowIndicator.Button )
				this.SetNodeCheckedState( FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_BUTTON, true );
			else if ( fromGrid.DisplayLayout.Override.FixedRowIndicator == FixedRowIndicator.None )
				this.SetNodeCheckedState( FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_NONE, true );

			// Fixed rows: the indicator chain above and the sort-order and style chains here have
			// no final else. A value outside the named ones leaves that group's nodes unchanged.
			if ( fromGrid.DisplayLayout.Override.FixedRowSortOrder== FixedRowSortOrder.Default )
				this.SetNodeCheckedState( FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_DEFAULT, true );
			else if ( fromGrid.DisplayLayout.Override.FixedRowSortOrder== FixedRowSortOrder.FixOrder )
				this.SetNodeCheckedState( FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_FIXORDER, true );
			else if ( fromGrid.DisplayLayout.Override.FixedRowSortOrder== FixedRowSortOrder.Sorted )
				this.SetNodeCheckedState( FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_SORTED, true );

			// Default, Bottom and Top are the only fixed-row styles that set a node.
			if ( fromGrid.DisplayLayout.Override.FixedRowStyle == FixedRowStyle.Default )
				this.SetNodeCheckedState( FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_DEFAULT, true );
			else if ( fromGrid.DisplayLayout.Override.FixedRowStyle== FixedRowStyle.Bottom )
				this.SetNodeCheckedState( FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_BOTTOM, true );
			else if ( fromGrid.DisplayLayout.Override.FixedRowStyle== FixedRowStyle.Top )
				this.SetNodeCheckedState( FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_TOP, true );
		
			// Summaries
			//
			if ( fromGrid.DisplayLayout.Override.AllowRowSummaries== AllowRowSummaries.Default )
				this.SetNodeCheckedState( FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_DEFAULT, true );
			else if ( fromGrid.DisplayLayout.Override.AllowRowSummaries == AllowRowSummaries.BasedOnDataType )
				this.SetNodeCheckedState( FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_BASEDONDATATYPE, true );
			else if ( fromGrid.DisplayLayout.Override.AllowRowSummaries== AllowRowSummaries.False )
				this.SetNodeCheckedState( FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_FALSE, true );
			else if ( fromGrid.DisplayLayout.Override.AllowRowSummaries == AllowRowSummaries.SingleSummary )
				this.SetNodeCheckedState( FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_SINGLESUMMARY, true );
			else if ( fromGrid.DisplayLayout.Override.AllowRowSummaries == AllowRowSummaries.SingleSummaryBasedOnDataType )
				this.SetNodeCheckedState( FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_SINGLESUMMARYBASEDONDATATYPE, true );
			else if ( fromGrid.DisplayLayout.Override.AllowRowSummaries== AllowRowSummaries.True )
				this.SetNodeCheckedState( FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_TRUE, true );

			// Like AllowRowSummaries above, this chain names every value it maps and has no final
			// else.
			if ( fromGrid.DisplayLayout.Override.GroupBySummaryDisplayStyle == GroupBySummaryDisplayStyle.Default)
				this.SetNodeCheckedState( FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_DEFAULT, true );
			else if ( fromGrid.DisplayLayout.Override.GroupBySummaryDisplayStyle == GroupBySummaryDisplayStyle.SummaryCells )
				this.SetNodeCheckedState( FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_SUMMARYCELLS, true );
			else if ( fromGrid.DisplayLayout.Override.GroupBySummaryDisplayStyle == GroupBySummaryDisplayStyle.SummaryCellsAlwaysBelowDescription )
				this.SetNodeCheckedState( FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_SUMMARYCELLSALWAYSBELOWDESCRIPTION, true );
			else if ( fromGrid.DisplayLayout.Override.GroupBySummaryDisplayStyle == GroupBySummaryDisplayStyle.Text )
				this.SetNodeCheckedState( FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_TEXT, true );

			// SummaryDisplayArea is a combinable flags value, so unlike the groups above its nodes
			// can be checked several at a time. The None and Default nodes act as exclusive
			// choices here, and the remaining nodes mirror individual bits.
			if ( fromGrid.DisplayLayout.Override.SummaryDisplayArea == SummaryDisplayAreas.None )
			{
				// None is exclusive. After it is checked, every sibling node in the display-area
				// group is set unchecked so no leftover flag node stays on.
				this.SetNodeCheckedState( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_NONE, true );
				this.SetSiblingNodesCheckedState( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_NONE, false );
			}
			else if ( fromGrid.DisplayLayout.Override.SummaryDisplayArea == SummaryDisplayAreas.Default )
			{
				// Default is handled the same way: it is checked and all of its siblings are
				// explicitly unchecked.
				this.SetNodeCheckedState( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_DEFAULT, true );
				this.SetSiblingNodesCheckedState( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_DEFAULT, false );
			}
			else
			{
				// For any value equal to neither None nor Default, both exclusive nodes are
				// cleared before the individual flag nodes are checked.
				this.SetNodeCheckedState( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_NONE, false );
				this.SetNodeCheckedState( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_DEFAULT, false );
				// Each flag is tested with a bitwise AND against the combined value. For example,
				// Bottom combined with Top makes only the Bottom and Top tests nonzero, so exactly
				// those two nodes are passed true. Flag nodes whose bit is clear are not passed
				// any state by this branch.
				if ( (fromGrid.DisplayLayout.Override.SummaryDisplayArea & SummaryDisplayAreas.Bottom) != 0 )
					this.SetNodeCheckedState( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_BOTTOM, true );
				if ( (fromGrid.DisplayLayout.Override.SummaryDisplayArea & SummaryDisplayAreas.BottomFixed) != 0 )
					this.SetNodeCheckedState( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_BOTTOMFIXED, true );
				if ( (fromGrid.DisplayLayout.Override.SummaryDisplayArea & SummaryDisplayAreas.GroupByRowsFooter) != 0 )
					this.SetNodeCheckedState( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_GROUPBYROWSFOOTER, true );
				if ( (fromGrid.DisplayLayout.Override.SummaryDisplayArea & SummaryDisplayAreas.InGroupByRows) != 0 )
					this.SetNodeCheckedState( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_INGROUPBYROWS, true );
				if ( (fromGrid.DisplayLayout.Override.SummaryDisplayArea & SummaryDisplayAreas.Top) != 0 )
					this.SetNodeCheckedState( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_TOP, true );
				if ( (fromGrid.DisplayLayout.Override.SummaryDisplayArea & SummaryDisplayAreas.TopFixed) != 0 )
					this.SetNodeCheckedState( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_TOPFIXED, true );
				if ( (fromGrid.DisplayLayout.Override.SummaryDisplayArea & SummaryDisplayAreas.HideDataRowFooters) != 0 )
					this.SetNodeCheckedState( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_HIDEDATAROWFOOTERS, true );
				// The last two flags are tested the same way. Every test is independent, so any
				// combination of the eight bits can be reflected at once.
				if ( (fromGrid.DisplayLayout.Override.SummaryDisplayArea & SummaryDisplayAreas.RootRowsFootersOnly) != 0 )
					this.SetNodeCheckedState( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_ROOTROWSFOOTERSONLY, true );			
			}
			
			// The ascending sort is set on every call, while events are still disabled, so the
			// reorder happens before any tree event can be raised.
			this.treeFeatures.Nodes.Override.Sort = SortType.Ascending;

			// Events are re-enabled only after every node state and the sort have been set. The
			// replayed handler call below is direct, so it runs regardless of this flag.
			this.treeFeatures.EventManager.AllEventsEnabled = true;

			// Now do the checking for the sibling nodes.
			//
			UltraTreeNode node = this.treeFeatures.GetNodeByKey( FEATURENODE_OUTLOOKGROUPBY_ACTIVE );

			// GetNodeByKey can return null when no node has this key. In that case the replay is
			// skipped and the method ends.
			if ( null != node )
			{
				// While events were disabled, checking the Outlook group-by node raised no
				// AfterCheck. The handler is therefore invoked directly with event args built for
				// that node, so it can apply its effect to the sibling nodes, as the comment above
				// says.
				NodeEventArgs args = new NodeEventArgs( node );
				// dontSetDirtyOnTreeCheck is true only for the span of this direct call and is set
				// back to false right after. A check the user makes later sees it as false again.
				this.dontSetDirtyOnTreeCheck = true;
				this.treeFeatures_AfterCheck( this.treeFeatures, args );
				this.dontSetDirtyOnTreeCheck = false;
			}
		}
	}
}
