/*
 * Maps a node chosen in the grid designer's feature tree to one line of example code that turns
 * that option on, written as a property path on the grid. The node's key drives the whole path.
 * Keys in three band-level feature families are first trimmed to a bare feature key, any other
 * parent node is turned away, and a string switch then picks a fixed assignment. Only the
 * fixed-header and scroll-tip cases read shared state: they take band and column keys from the
 * gridBeingDesigned field at call time. Nothing here writes to the grid or the tree. Keys that
 * cannot be matched end in null.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;
using Infragistics.Win.UltraWinTree;

namespace Infragistics.Win.UltraWinGrid.Design
{
    #region FeaturePickerPageControl class

	/// <summary>
	/// Designer UI which allows the user to select appearances, behaviors
	/// and features in the grid.
	/// </summary>
	internal partial class FeaturePickerPageControl : System.Windows.Forms.UserControl, Infragistics.Win.IToolTipItem
	{
        /// <summary>
        /// Returns the one-line code example for the selected tree node, or null when there is no
        /// node, no key, a parent node with no example of its own, or a key not handled below. Only
        /// leaf options normally get an example. Band-level card view, fixed-header and scroll-tip
        /// nodes are handled even when they have children.
        /// </summary>
        private string GetCodeSnippet(UltraTreeNode node)
        {
            // This check comes before anything else because the next step reads node.Key, and a
            // null node would raise a NullReferenceException there.
            if (node == null)
            {
                // Null here means there is no example to show. Callers get the same value as for
                // an unknown key, so they cannot tell the two apart.
                return null;
            }

            // The key is copied to a local because it is trimmed in place for three feature
            // families. The fixed-header and scroll-tip cases later go back to node.Key to recover
            // the band and column indices that the trimmed copy has lost.
            string key = node.Key;
            // The null test comes first, so the short-circuiting || never reads Length on a null
            // reference. A missing key and an empty key both give no example.
            if ((key == null) || (key.Length == 0))
            {
                // Returning here also keeps the Split and StartsWith calls below from running on a
                // null key, where they would throw.
                return null;
            }

            // We need to start out by killing off all child nodes. All of the settings
            // that get generated for these nodes are at the parent level. If there are
            // any qualifiers in front of the node like _1 or __0_1, get rid of them.
            // For the code snippet, they don't affect the value.
            //
            string[] splitKeys = key.Split('_');
            // These prefix checks must come before the HasNodes test. Band nodes for these three
            // features can have child nodes, and they still need to reach the switch instead of
            // returning null.
            if (key.StartsWith(FEATURENODE_CARDVIEW_BAND))
            {
                // Keeps only the text before the first underscore, so every band or child
                // qualifier maps to the single card view case. For example, a key of the feature
                // key followed by "_2" becomes the plain feature key.
                key = splitKeys[0];
            }
            else if (key.StartsWith(FEATURENODE_FIXEDHEADERS_BAND))
            {
                // Same reduction as for card view. The band and column indices are dropped here
                // because the switch matches on the bare feature key. The case below splits
                // node.Key again to recover them.
                key = splitKeys[0];
            }
            else if (key.StartsWith(FEATURENODE_SCROLLTIPS_BAND))
            {
                // The scroll-tip feature key itself holds one underscore, so the first two
                // segments are rejoined to rebuild it. Any band or column qualifier after them is
                // dropped. If the key has no underscore, splitKeys[1] does not exist and indexing
                // it throws.
                key = splitKeys[0] + "_" + splitKeys[1];
            }
            else if (node.HasNodes)
            {
                // Any other node with children is a grouping node, not a selectable option, so it
                // has no example of its own.
                return null;
            }

            // Each case returns the assignment that turns the option on, written as a property
            // path relative to the grid. Keys that match no case fall through to the null return
            // at the end.
            switch (key)
            {
                // Case labels are compile-time string constants, so two features sharing one value
                // would not compile. Each section ends in return, which meets the C#
                // no-fall-through rule without break. Matching is an exact, case-sensitive
                // comparison on the whole key. A leaf key outside the three trimmed families that
                // carries an index suffix therefore matches nothing and gets null. The card view
                // example names the type UltraGridBand rather than a band key, so every band
                // yields the same text.
                case FEATURENODE_CARDVIEW_BAND:
                    return "UltraGridBand.CardView = True";
                // The Outlook group-by option is expressed as a ViewStyleBand value on
                // DisplayLayout. It is not a setting on the group-by box, which the next case
                // handles.
                case FEATURENODE_OUTLOOKGROUPBY_ACTIVE:
                    return "DisplayLayout.ViewStyleBand = ViewStyleBand.OutlookGroupBy";
                // The option is phrased as showing the box, but the property is Hidden, so turning
                // the option on produces the inverted assignment Hidden = False. The add-new box
                // case further down follows the same pattern.
                case FEATURENODE_OUTLOOKGROUPBY_SHOWGROUPBYBOX:
                    return "DisplayLayout.GroupByBox.Hidden = False";
                // This case turns fixed headers on layout-wide. The per-column Header.Fixed
                // assignment comes from the band-level case that follows, which needs the grid to
                // resolve names.
                case FEATURENODE_FIXEDHEADERS_ACTIVE:
                    return "DisplayLayout.UseFixedHeaders = True";
                // This case is reached only when the prefix check trimmed the key, because the
                // label matches the bare feature key. The local key no longer holds the indices,
                // which is why the raw node.Key is split again.
                case FEATURENODE_FIXEDHEADERS_BAND:
                    // The key for this node is the feature key followed by the band index
                    // and the column index, separated by underscores.
                    string [] keys = node.Key.Split('_');
                    // A bare feature key with no indices splits into a single segment. It gets no
                    // example rather than failing on the parse calls below.
                    if (keys.Length != 3)
                    {
                        // Keys with more than two qualifiers are turned away the same way, so only
                        // the exact three-part shape reaches int.Parse.
                        return null;
                    }
                    // Segment 1 is the band index and segment 2 is the column index. For a key of
                    // the feature key followed by "_1_3", the result is band 1, column 3. A
                    // non-numeric segment makes int.Parse throw.
                    int bandIndex = int.Parse(keys[1]);
                    // Both values are positions in the grid's current Bands and Columns
                    // collections, not keys. A "_1_3" suffix therefore names whatever band and
                    // column sit at those positions when this runs.
                    int columnIndex = int.Parse(keys[2]);

                    // Indices are resolved against the grid being designed, so both must still be
                    // in range for its current bands and columns. The example then names the band
                    // and column by key rather than by index.
                    string bandKey = this.gridBeingDesigned.DisplayLayout.Bands[bandIndex].Key;
                    // Band and column keys are read at call time. Renaming a band or column in the
                    // grid changes the next example, while the tree node key, which stores only
                    // positions, stays the same. The band is looked up once on each of these two
                    // lines.
                    string columnKey = this.gridBeingDesigned.DisplayLayout.Bands[bandIndex].Columns[columnIndex].Key;

                    // Produces, for example,
                    // DisplayLayout.Bands["Orders"].Columns["Date"].Header.Fixed = True when band
                    // 1 has key Orders and its column 3 has key Date.
                    return String.Format("DisplayLayout.Bands[\"{0}\"].Columns[\"{1}\"].Header.Fixed = True", bandKey, columnKey);

                // Each of the three AutoFitStyle options maps to the enum member of the same name.
                // Each is a separate node, so one call produces only one assignment.
                case FEATURENODE_AUTOFITSTYLE_NONE:
                    return "DisplayLayout.AutoFitStyle = AutoFitStyle.None";
                case FEATURENODE_AUTOFITSTYLE_RESIZEALLCOLUMNS:
                    return "DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns";
                case FEATURENODE_AUTOFITSTYLE_EXTENDLASTCOLUMN:
                    return "DisplayLayout.AutoFitStyle = AutoFitStyle.ExtendLastColumn";
                // Node key names and enum member names differ here. The full-view option yields
                // ScrollToFill and the last-row option yields ScrollToLastItem, so renaming either
                // side means keeping this pairing by hand.
                case FEATURENODE_SCROLLBOUNDS_FULLVIEW:
                    return "DisplayLayout.ScrollBounds = ScrollBounds.ScrollToFill";
                case FEATURENODE_SCROLLBOUNDS_LASTROW:
                    return "DisplayLayout.ScrollBounds = ScrollBounds.ScrollToLastItem";
                // Deferred and Immediate map straight onto the ScrollStyle members of the same
                // names.
                case FEATURENODE_SCROLLSTYLE_DEFERRED:
                    return "DisplayLayout.ScrollStyle = ScrollStyle.Deferred";
                case FEATURENODE_SCROLLSTYLE_IMMEDIATE:
                    return "DisplayLayout.ScrollStyle = ScrollStyle.Immediate";
                case FEATURENODE_SCROLL_SHOW_ROW_REGION_SPLITTER:
                    // Enabling the splitter option shows the assignment of 1 as the maximum number
                    // of row scroll regions.
                    return "DisplayLayout.MaxRowScrollRegions = 1";
                case FEATURENODE_SCROLL_SHOW_COL_REGION_SPLITTER:
                    // Enabling the splitter option shows the assignment of 1 as the maximum number
                    // of column scroll regions.
                    return "DisplayLayout.MaxColScrollRegions = 1";
                // Sorting options are expressed through HeaderClickAction. The default, multi and
                // single nodes map to Default, SortMulti and SortSingle.
                case FEATURENODE_SORTING_DEFAULT:
                    return "DisplayLayout.Override.HeaderClickAction = HeaderClickAction.Default";
                case FEATURENODE_SORTING_MULTI:
                    return "DisplayLayout.Override.HeaderClickAction = HeaderClickAction.SortMulti";
                case FEATURENODE_SORTING_SINGLE:
                    return "DisplayLayout.Override.HeaderClickAction = HeaderClickAction.SortSingle";
                // Yes/no options here use DefaultableBoolean: DEFAULT gives Default, YES gives
                // True and NO gives False. The delete, update and row selector groups below follow
                // the same three-way mapping.
                case FEATURENODE_FILTERING_ALLOW_DEFAULT:
                    return "DisplayLayout.Override.AllowRowFiltering = DefaultableBoolean.Default";
                case FEATURENODE_FILTERING_ALLOW_YES:
                    return "DisplayLayout.Override.AllowRowFiltering = DefaultableBoolean.True";
                case FEATURENODE_FILTERING_ALLOW_NO:
                    return "DisplayLayout.Override.AllowRowFiltering = DefaultableBoolean.False";
                // Each row filter action node names its RowFilterAction member. APPEARANCES, HIDE
                // and DISABLE expand to the longer member names AppearancesOnly,
                // HideFilteredOutRows and DisableFilteredOutRows.
                case FEATURENODE_FILTERING_ACTION_DEFAULT:
                    return "DisplayLayout.Override.RowFilterAction = RowFilterAction.Default";
                case FEATURENODE_FILTERING_ACTION_APPEARANCES:
                    return "DisplayLayout.Override.RowFilterAction = RowFilterAction.AppearancesOnly";
                case FEATURENODE_FILTERING_ACTION_HIDE:
                    return "DisplayLayout.Override.RowFilterAction = RowFilterAction.HideFilteredOutRows";
                case FEATURENODE_FILTERING_ACTION_DISABLE:
                    return "DisplayLayout.Override.RowFilterAction = RowFilterAction.DisableFilteredOutRows";
                // Filter range options map onto RowFilterMode. ALLROWS gives AllRowsInBand and
                // SIBLINGROWS gives SiblingRowsOnly.
                case FEATURENODE_FILTERING_RANGE_DEFAULT:
                    return "DisplayLayout.Override.RowFilterMode = RowFilterMode.Default";
                case FEATURENODE_FILTERING_RANGE_ALLROWS:
                    return "DisplayLayout.Override.RowFilterMode = RowFilterMode.AllRowsInBand";
                case FEATURENODE_FILTERING_RANGE_SIBLINGROWS:
                    return "DisplayLayout.Override.RowFilterMode = RowFilterMode.SiblingRowsOnly";
                // Options in this group set FilterUIType, even though their node keys are named
                // after the filter row. HEADERICONS maps to the HeaderIcons member.
                case FEATURENODE_FILTERING_FILTERROW_DEFAULT:
                    return "DisplayLayout.Override.FilterUIType = FilterUIType.Default";
                case FEATURENODE_FILTERING_FILTERROW_FILTERROW:
                    return "DisplayLayout.Override.FilterUIType = FilterUIType.FilterRow";
                case FEATURENODE_FILTERING_FILTERROW_HEADERICONS:
                    return "DisplayLayout.Override.FilterUIType = FilterUIType.HeaderIcons";
                // The five clear-button location nodes map one-to-one onto the
                // FilterClearButtonLocation member of the same name. All five write the same
                // property, each with a different value.
                case FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_DEFAULT:
                    return "DisplayLayout.Override.FilterClearButtonLocation = FilterClearButtonLocation.Default";
                case FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_CELL:
                    return "DisplayLayout.Override.FilterClearButtonLocation = FilterClearButtonLocation.Cell";
                case FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_HIDDEN:
                    return "DisplayLayout.Override.FilterClearButtonLocation = FilterClearButtonLocation.Hidden";
                case FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_ROW:
                    return "DisplayLayout.Override.FilterClearButtonLocation = FilterClearButtonLocation.Row";
                case FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_ROWANDCELL:
                    return "DisplayLayout.Override.FilterClearButtonLocation = FilterClearButtonLocation.RowAndCell";
                // Seven trigger options cover the single events and the combined
                // enter-key-or-leave forms. Each maps to the FilterEvaluationTrigger member of the
                // same name.
                case FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_DEFAULT:
                    return "DisplayLayout.Override.FilterEvaluationTrigger = FilterEvaluationTrigger.Default";
                case FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONCELLVALUECHANGE:
                    return "DisplayLayout.Override.FilterEvaluationTrigger = FilterEvaluationTrigger.OnCellValueChange";
                case FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONLEAVECELL:
                    return "DisplayLayout.Override.FilterEvaluationTrigger = FilterEvaluationTrigger.OnLeaveCell";
                case FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONLEAVEROW:
                    return "DisplayLayout.Override.FilterEvaluationTrigger = FilterEvaluationTrigger.OnLeaveRow";
                case FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEY:
                    return "DisplayLayout.Override.FilterEvaluationTrigger = FilterEvaluationTrigger.OnEnterKey";
                case FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEYORLEAVECELL:
                    return "DisplayLayout.Override.FilterEvaluationTrigger = FilterEvaluationTrigger.OnEnterKeyOrLeaveCell";
                case FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEYORLEAVEROW:
                    return "DisplayLayout.Override.FilterEvaluationTrigger = FilterEvaluationTrigger.OnEnterKeyOrLeaveRow";
                // The default filter operator group is the largest in the switch. It has seventeen
                // cases, one for each FilterOperatorDefaultValue member named in its key, from
                // Default through DoesNotStartWith.
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DEFAULT:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.Default";
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_CONTAINS:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.Contains";
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTCONTAIN:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.DoesNotContain";
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_ENDSWITH:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.EndsWith";
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTENDWITH:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.DoesNotEndWith";
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_EQUALS:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.Equals";
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_NOTEQUALS:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.NotEquals";
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_GREATERTHAN:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.GreaterThan";
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_GREATERTHANOREQUALTO:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.GreaterThanOrEqualTo";
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LESSTHAN:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.LessThan";
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LESSTHANOREQUALTO:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.LessThanOrEqualTo";
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LIKE:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.Like";
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_NOTLIKE:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.NotLike";
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_MATCH:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.Match";
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTMATCH:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.DoesNotMatch";
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_STARTSWITH:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.StartsWith";
                case FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTSTARTWITH:
                    return "DisplayLayout.Override.FilterOperatorDefaultValue = FilterOperatorDefaultValue.DoesNotStartWith";
                // Operator location options set FilterOperatorLocation to Default, Hidden,
                // AboveOperand or WithOperand.
                case FEATURENODE_FILTERING_FILTEROPERATORLOCATION_DEFAULT:
                    return "DisplayLayout.Override.FilterOperatorLocation = FilterOperatorLocation.Default";
                case FEATURENODE_FILTERING_FILTEROPERATORLOCATION_HIDDEN:
                    return "DisplayLayout.Override.FilterOperatorLocation = FilterOperatorLocation.Hidden";
                case FEATURENODE_FILTERING_FILTEROPERATORLOCATION_ABOVEOPERAND:
                    return "DisplayLayout.Override.FilterOperatorLocation = FilterOperatorLocation.AboveOperand";
                case FEATURENODE_FILTERING_FILTEROPERATORLOCATION_WITHOPERAND:
                    return "DisplayLayout.Override.FilterOperatorLocation = FilterOperatorLocation.WithOperand";
                // Operand style options map one-to-one onto FilterOperandStyle, including None and
                // UseColumnEditor.
                case FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DEFAULT:
                    return "DisplayLayout.Override.FilterOperandStyle = FilterOperandStyle.Default";
                case FEATURENODE_FILTERING_FILTEROPERANDSTYLE_COMBO:
                    return "DisplayLayout.Override.FilterOperandStyle = FilterOperandStyle.Combo";
                case FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DISABLED:
                    return "DisplayLayout.Override.FilterOperandStyle = FilterOperandStyle.Disabled";
                case FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DROPDOWNLIST:
                    return "DisplayLayout.Override.FilterOperandStyle = FilterOperandStyle.DropDownList";
                case FEATURENODE_FILTERING_FILTEROPERANDSTYLE_EDIT:
                    return "DisplayLayout.Override.FilterOperandStyle = FilterOperandStyle.Edit";
                case FEATURENODE_FILTERING_FILTEROPERANDSTYLE_NONE:
                    return "DisplayLayout.Override.FilterOperandStyle = FilterOperandStyle.None";
                case FEATURENODE_FILTERING_FILTEROPERANDSTYLE_USECOLUMNEDITOR:
                    return "DisplayLayout.Override.FilterOperandStyle = FilterOperandStyle.UseColumnEditor";
                // Merged cell style and merged cell content area are two separate Override
                // properties. Each has its own node group and its own Default case.
                case FEATURENODE_MERGEDCELLSTYLE_DEFAULT:
                    return "DisplayLayout.Override.MergedCellStyle = MergedCellStyle.Default";
                case FEATURENODE_MERGEDCELLSTYLE_ALWAYS:
                    return "DisplayLayout.Override.MergedCellStyle = MergedCellStyle.Always";
                case FEATURENODE_MERGEDCELLSTYLE_ONLYWHENSORTED:
                    return "DisplayLayout.Override.MergedCellStyle = MergedCellStyle.OnlyWhenSorted";
                case FEATURENODE_MERGEDCELLSTYLE_NEVER:
                    return "DisplayLayout.Override.MergedCellStyle = MergedCellStyle.Never";
                // Content area options choose between Default, VirtualRect and VisibleRect.
                case FEATURENODE_MERGEDCELLCONTENTAREA_DEFAULT:
                    return "DisplayLayout.Override.MergedCellContentArea = MergedCellContentArea.Default";
                case FEATURENODE_MERGEDCELLCONTENTAREA_VIRTUALRECT:
                    return "DisplayLayout.Override.MergedCellContentArea = MergedCellContentArea.VirtualRect";
                case FEATURENODE_MERGEDCELLCONTENTAREA_VISIBLERECT:
                    return "DisplayLayout.Override.MergedCellContentArea = MergedCellContentArea.VisibleRect";
                // The node keys refer to IDataErrorInfo support, but the example writes the
                // SupportDataErrorInfo property. The five options map to its members of matching
                // name.
                case FEATURENODE_IDATAERRORINFOSUPPORT_DEFAULT:
                    return "DisplayLayout.Override.SupportDataErrorInfo = SupportDataErrorInfo.Default";
                case FEATURENODE_IDATAERRORINFOSUPPORT_NONE:
                    return "DisplayLayout.Override.SupportDataErrorInfo = SupportDataErrorInfo.None";
                case FEATURENODE_IDATAERRORINFOSUPPORT_CELLSONLY:
                    return "DisplayLayout.Override.SupportDataErrorInfo = SupportDataErrorInfo.CellsOnly";
                case FEATURENODE_IDATAERRORINFOSUPPORT_ROWSONLY:
                    return "DisplayLayout.Override.SupportDataErrorInfo = SupportDataErrorInfo.RowsOnly";
                case FEATURENODE_IDATAERRORINFOSUPPORT_ROWSANDCELLS:
                    return "DisplayLayout.Override.SupportDataErrorInfo = SupportDataErrorInfo.RowsAndCells";
                // Showing empty rows is a single option with only a True example. The style
                // options that follow write a different property, Style, on the same
                // EmptyRowSettings object.
                case FEATURENODE_EMPTYROWS_SHOWEMPTYROWS:
                    return "DisplayLayout.EmptyRowSettings.ShowEmptyRows = True";
                case FEATURENODE_EMPTYROWS_STYLE_ALIGNWITHDATAROWS:
                    return "DisplayLayout.EmptyRowSettings.Style = EmptyRowStyle.AlignWithDataRows";
                case FEATURENODE_EMPTYROWS_STYLE_EXTENDFIRSTCELL:
                    return "DisplayLayout.EmptyRowSettings.Style = EmptyRowStyle.ExtendFirstCell";
                case FEATURENODE_EMPTYROWS_STYLE_EXTENDROWSELECTOR:
                    return "DisplayLayout.EmptyRowSettings.Style = EmptyRowStyle.ExtendRowSelector";
                case FEATURENODE_EMPTYROWS_STYLE_HIDEROWSELECTOR:
                    return "DisplayLayout.EmptyRowSettings.Style = EmptyRowStyle.HideRowSelector";
                case FEATURENODE_EMPTYROWS_STYLE_PREFIXWITHEMPTYCELL:
                    return "DisplayLayout.EmptyRowSettings.Style = EmptyRowStyle.PrefixWithEmptyCell";
                // Like the group-by box, the add-new box is shown by assigning False to its Hidden
                // property.
                case FEATURENODE_SHOWADDNEWBOX:
                    return "DisplayLayout.AddNewBox.Hidden = False";
                // AllowAddNew uses its own enum rather than DefaultableBoolean, so YES and NO
                // become AllowAddNew.Yes and AllowAddNew.No.
                case FEATURENODE_ALLOWADDNEW_DEFAULT:
                    return "DisplayLayout.Override.AllowAddNew = AllowAddNew.Default";
                case FEATURENODE_ALLOWADDNEW_YES:
                    return "DisplayLayout.Override.AllowAddNew = AllowAddNew.Yes";
                case FEATURENODE_ALLOWADDNEW_NO:
                    return "DisplayLayout.Override.AllowAddNew = AllowAddNew.No";
                case FEATURENODE_ALLOWADDNEW_TABREPEAT:
                    return "DisplayLayout.Override.AllowAddNew = AllowAddNew.TabRepeat";
                // Template node keys are abbreviated: TEMPLATETOP gives TemplateOnTop,
                // TEMPLATETOPREP gives TemplateOnTopWithTabRepeat and TEMPLATEBOTTOM gives
                // TemplateOnBottom.
                case FEATURENODE_ALLOWADDNEW_TEMPLATETOP:
                    return "DisplayLayout.Override.AllowAddNew = AllowAddNew.TemplateOnTop";
                case FEATURENODE_ALLOWADDNEW_TEMPLATETOPREP:
                    return "DisplayLayout.Override.AllowAddNew = AllowAddNew.TemplateOnTopWithTabRepeat";
                case FEATURENODE_ALLOWADDNEW_TEMPLATEBOTTOM:
                    return "DisplayLayout.Override.AllowAddNew = AllowAddNew.TemplateOnBottom";
                case FEATURENODE_ALLOWADDNEW_FIXEDADDROWONTOP:
                    return "DisplayLayout.Override.AllowAddNew = AllowAddNew.FixedAddRowOnTop";
                case FEATURENODE_ALLOWADDNEW_FIXEDADDROWONBOTTOM:
                    return "DisplayLayout.Override.AllowAddNew = AllowAddNew.FixedAddRowOnBottom";
                // Delete and update permissions use the same DefaultableBoolean mapping as the row
                // filtering group above.
                case FEATURENODE_ALLOWDELETE_DEFAULT:
                    return "DisplayLayout.Override.AllowDelete = DefaultableBoolean.Default";
                case FEATURENODE_ALLOWDELETE_YES:
                    return "DisplayLayout.Override.AllowDelete = DefaultableBoolean.True";
                case FEATURENODE_ALLOWDELETE_NO:
                    return "DisplayLayout.Override.AllowDelete = DefaultableBoolean.False";
                case FEATURENODE_ALLOWUPDATE_DEFAULT:
                    return "DisplayLayout.Override.AllowUpdate = DefaultableBoolean.Default";
                case FEATURENODE_ALLOWUPDATE_YES:
                    return "DisplayLayout.Override.AllowUpdate = DefaultableBoolean.True";
                case FEATURENODE_ALLOWUPDATE_NO:
                    return "DisplayLayout.Override.AllowUpdate = DefaultableBoolean.False";
                // Row, column and cell selection share the SelectType enum but write three
                // different properties: SelectTypeRow, SelectTypeCol and SelectTypeCell. Each has
                // the same six choices.
                case FEATURENODE_SELECTROWS_DEFAULT:
                    return "DisplayLayout.Override.SelectTypeRow = SelectType.Default";
                case FEATURENODE_SELECTROWS_NONE:
                    return "DisplayLayout.Override.SelectTypeRow = SelectType.None";
                case FEATURENODE_SELECTROWS_SINGLE:
                    return "DisplayLayout.Override.SelectTypeRow = SelectType.Single";
                case FEATURENODE_SELECTROWS_SINGLEAUTODRAG:
                    return "DisplayLayout.Override.SelectTypeRow = SelectType.SingleAutoDrag";
                case FEATURENODE_SELECTROWS_EXTENDED:
                    return "DisplayLayout.Override.SelectTypeRow = SelectType.Extended";
                case FEATURENODE_SELECTROWS_EXTENDEDAUTODRAG:
                    return "DisplayLayout.Override.SelectTypeRow = SelectType.ExtendedAutoDrag";
                case FEATURENODE_SELECTCOLUMNS_DEFAULT:
                    return "DisplayLayout.Override.SelectTypeCol = SelectType.Default";
                case FEATURENODE_SELECTCOLUMNS_NONE:
                    return "DisplayLayout.Override.SelectTypeCol = SelectType.None";
                case FEATURENODE_SELECTCOLUMNS_SINGLE:
                    return "DisplayLayout.Override.SelectTypeCol = SelectType.Single";
                case FEATURENODE_SELECTCOLUMNS_SINGLEAUTODRAG:
                    return "DisplayLayout.Override.SelectTypeCol = SelectType.SingleAutoDrag";
                case FEATURENODE_SELECTCOLUMNS_EXTENDED:
                    return "DisplayLayout.Override.SelectTypeCol = SelectType.Extended";
                case FEATURENODE_SELECTCOLUMNS_EXTENDEDAUTODRAG:
                    return "DisplayLayout.Override.SelectTypeCol = SelectType.ExtendedAutoDrag";
                case FEATURENODE_SELECTCELLS_DEFAULT:
                    return "DisplayLayout.Override.SelectTypeCell = SelectType.Default";
                case FEATURENODE_SELECTCELLS_NONE:
                    return "DisplayLayout.Override.SelectTypeCell = SelectType.None";
                case FEATURENODE_SELECTCELLS_SINGLE:
                    return "DisplayLayout.Override.SelectTypeCell = SelectType.Single";
                case FEATURENODE_SELECTCELLS_SINGLEAUTODRAG:
                    return "DisplayLayout.Override.SelectTypeCell = SelectType.SingleAutoDrag";
                case FEATURENODE_SELECTCELLS_EXTENDED:
                    return "DisplayLayout.Override.SelectTypeCell = SelectType.Extended";
                case FEATURENODE_SELECTCELLS_EXTENDEDAUTODRAG:
                    return "DisplayLayout.Override.SelectTypeCell = SelectType.ExtendedAutoDrag";
                // Column moving and column swapping offer the same four choices but use separate
                // enums, AllowColMoving and AllowColSwapping.
                case FEATURENODE_COLUMNMOVING_DEFAULT:
                    return "DisplayLayout.Override.AllowColMoving = AllowColMoving.Default";
                case FEATURENODE_COLUMNMOVING_NOTALLOWED:
                    return "DisplayLayout.Override.AllowColMoving = AllowColMoving.NotAllowed";
                case FEATURENODE_COLUMNMOVING_WITHINGROUP:
                    return "DisplayLayout.Override.AllowColMoving = AllowColMoving.WithinGroup";
                case FEATURENODE_COLUMNMOVING_WITHINBAND:
                    return "DisplayLayout.Override.AllowColMoving = AllowColMoving.WithinBand";
                case FEATURENODE_COLUMNSWAPPING_DEFAULT:
                    return "DisplayLayout.Override.AllowColSwapping = AllowColSwapping.Default";
                case FEATURENODE_COLUMNSWAPPING_NOTALLOWED:
                    return "DisplayLayout.Override.AllowColSwapping = AllowColSwapping.NotAllowed";
                case FEATURENODE_COLUMNSWAPPING_WITHINGROUP:
                    return "DisplayLayout.Override.AllowColSwapping = AllowColSwapping.WithinGroup";
                case FEATURENODE_COLUMNSWAPPING_WITHINBAND:
                    return "DisplayLayout.Override.AllowColSwapping = AllowColSwapping.WithinBand";
                // Column sizing options map onto AllowColSizing. NONE, SYNCHRONIZED and FREE keep
                // their names as None, Synchronized and Free.
                case FEATURENODE_COLUMNSIZING_DEFAULT:
                    return "DisplayLayout.Override.AllowColSizing = AllowColSizing.Default";
                case FEATURENODE_COLUMNSIZING_NONE:
                    return "DisplayLayout.Override.AllowColSizing = AllowColSizing.None";
                case FEATURENODE_COLUMNSIZING_SYNCHRONIZED:
                    return "DisplayLayout.Override.AllowColSizing = AllowColSizing.Synchronized";
                case FEATURENODE_COLUMNSIZING_FREE:
                    return "DisplayLayout.Override.AllowColSizing = AllowColSizing.Free";
                // The sizing area group writes ColumnSizingArea, with one member per node.
                case FEATURENODE_COLUMNSIZINGAREA_DEFAULT:
                    return "DisplayLayout.Override.ColumnSizingArea = ColumnSizingArea.Default";
                case FEATURENODE_COLUMNSIZINGAREA_HEADERSONLY:
                    return "DisplayLayout.Override.ColumnSizingArea = ColumnSizingArea.HeadersOnly";
                case FEATURENODE_COLUMNSIZINGAREA_CELLSONLY:
                    return "DisplayLayout.Override.ColumnSizingArea = ColumnSizingArea.CellsOnly";
                case FEATURENODE_COLUMNSIZINGAREA_ENTIRECOLUMN:
                    return "DisplayLayout.Override.ColumnSizingArea = ColumnSizingArea.EntireColumn";
                // Row selector visibility is a DefaultableBoolean written to RowSelectors. The
                // header style group below uses its own RowSelectorHeaderStyle enum instead.
                case FEATURENODE_SHOWROWSELECTORS_DEFAULT:
                    return "DisplayLayout.Override.RowSelectors = DefaultableBoolean.Default";
                case FEATURENODE_SHOWROWSELECTORS_YES:
                    return "DisplayLayout.Override.RowSelectors = DefaultableBoolean.True";
                case FEATURENODE_SHOWROWSELECTORS_NO:
                    return "DisplayLayout.Override.RowSelectors = DefaultableBoolean.False";
                case FEATURENODE_ROWSELECTORHEADERSTYLE_DEFAULT:
                    return "DisplayLayout.Override.RowSelectorHeaderStyle = RowSelectorHeaderStyle.Default";
                case FEATURENODE_ROWSELECTORHEADERSTYLE_COLUMNCHOOSERBUTTON:
                    return "DisplayLayout.Override.RowSelectorHeaderStyle = RowSelectorHeaderStyle.ColumnChooserButton";
                case FEATURENODE_ROWSELECTORHEADERSTYLE_EXTENDFIRSTCOLUMN:
                    return "DisplayLayout.Override.RowSelectorHeaderStyle = RowSelectorHeaderStyle.ExtendFirstColumn";
                case FEATURENODE_ROWSELECTORHEADERSTYLE_NONE:
                    return "DisplayLayout.Override.RowSelectorHeaderStyle = RowSelectorHeaderStyle.None";
                case FEATURENODE_ROWSELECTORHEADERSTYLE_SEPARATEELEMENT:
                    return "DisplayLayout.Override.RowSelectorHeaderStyle = RowSelectorHeaderStyle.SeparateElement";
                // Six row sizing options, including the AutoFixed and AutoFree forms, each map to
                // the RowSizing member of the same name.
                case FEATURENODE_ROWSIZING_DEFAULT:
                    return "DisplayLayout.Override.RowSizing = RowSizing.Default";
                case FEATURENODE_ROWSIZING_FIXED:
                    return "DisplayLayout.Override.RowSizing = RowSizing.Fixed";
                case FEATURENODE_ROWSIZING_FREE:
                    return "DisplayLayout.Override.RowSizing = RowSizing.Free";
                case FEATURENODE_ROWSIZING_SYNCHRONIZED:
                    return "DisplayLayout.Override.RowSizing = RowSizing.Synchronized";
                case FEATURENODE_ROWSIZING_AUTOFIXED:
                    return "DisplayLayout.Override.RowSizing = RowSizing.AutoFixed";
                case FEATURENODE_ROWSIZING_AUTOFREE:
                    return "DisplayLayout.Override.RowSizing = RowSizing.AutoFree";
                // Row sizing area options map onto RowSizingArea, with one member per node.
                case FEATURENODE_ROWSIZINGAREA_DEFAULT:
                    return "DisplayLayout.Override.RowSizingArea = RowSizingArea.Default";
                case FEATURENODE_ROWSIZINGAREA_ROWSELECTORSONLY:
                    return "DisplayLayout.Override.RowSizingArea = RowSizingArea.RowSelectorsOnly";
                case FEATURENODE_ROWSIZINGAREA_ROWBORDERSONLY:
                    return "DisplayLayout.Override.RowSizingArea = RowSizingArea.RowBordersOnly";
                case FEATURENODE_ROWSIZINGAREA_ENTIREROW:
                    return "DisplayLayout.Override.RowSizingArea = RowSizingArea.EntireRow";
                // Fixed row settings are spread over three properties, FixedRowIndicator,
                // FixedRowSortOrder and FixedRowStyle, each with its own Default case.
                case FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_DEFAULT:
                    return "DisplayLayout.Override.FixedRowIndicator = FixedRowIndicator.Default";
                case FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_BUTTON:
                    return "DisplayLayout.Override.FixedRowIndicator = FixedRowIndicator.Button";
                case FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_NONE:
                    return "DisplayLayout.Override.FixedRowIndicator = FixedRowIndicator.None";
                case FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_DEFAULT:
                    return "DisplayLayout.Override.FixedRowSortOrder = FixedRowSortOrder.Default";
                case FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_FIXORDER:
                    return "DisplayLayout.Override.FixedRowSortOrder = FixedRowSortOrder.FixOrder";
                case FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_SORTED:
                    return "DisplayLayout.Override.FixedRowSortOrder = FixedRowSortOrder.Sorted";
                case FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_DEFAULT:
                    return "DisplayLayout.Override.FixedRowStyle = FixedRowStyle.Default";
                case FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_BOTTOM:
                    return "DisplayLayout.Override.FixedRowStyle = FixedRowStyle.Bottom";
                case FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_TOP:
                    return "DisplayLayout.Override.FixedRowStyle = FixedRowStyle.Top";
                // Row summary options map onto AllowRowSummaries. That enum has its own True and
                // False members, so DefaultableBoolean is not used here.
                case FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_DEFAULT:
                    return "DisplayLayout.Override.AllowRowSummaries = AllowRowSummaries.Default";
                case FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_TRUE:
                    return "DisplayLayout.Override.AllowRowSummaries = AllowRowSummaries.True";
                case FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_FALSE:
                    return "DisplayLayout.Override.AllowRowSummaries = AllowRowSummaries.False";
                case FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_BASEDONDATATYPE:
                    return "DisplayLayout.Override.AllowRowSummaries = AllowRowSummaries.BasedOnDataType";
                case FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_SINGLESUMMARY:
                    return "DisplayLayout.Override.AllowRowSummaries = AllowRowSummaries.SingleSummary";
                case FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_SINGLESUMMARYBASEDONDATATYPE:
                    return "DisplayLayout.Override.AllowRowSummaries = AllowRowSummaries.SingleSummaryBasedOnDataType";
                // Group-by summary display options map one-to-one onto GroupBySummaryDisplayStyle.
                case FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_DEFAULT:
                    return "DisplayLayout.Override.GroupBySummaryDisplayStyle = GroupBySummaryDisplayStyle.Default";
                case FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_SUMMARYCELLS:
                    return "DisplayLayout.Override.GroupBySummaryDisplayStyle = GroupBySummaryDisplayStyle.SummaryCells";
                case FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_SUMMARYCELLSALWAYSBELOWDESCRIPTION:
                    return "DisplayLayout.Override.GroupBySummaryDisplayStyle = GroupBySummaryDisplayStyle.SummaryCellsAlwaysBelowDescription";
                case FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_TEXT:
                    return "DisplayLayout.Override.GroupBySummaryDisplayStyle = GroupBySummaryDisplayStyle.Text";
                case FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_NONE:
                    // None and Default are plain assignments because they replace the whole value.
                    return "DisplayLayout.Override.SummaryDisplayArea = SummaryDisplayAreas.None";
                // Among these examples, the None and Default assignments are the only ones that
                // remove areas added by the |= examples below.
                case FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_DEFAULT:
                    return "DisplayLayout.Override.SummaryDisplayArea = SummaryDisplayAreas.Default";
                case FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_BOTTOM:
                    // The display area values below are combinable flags. Each option ORs its flag
                    // into the current value, so several areas can be turned on together.
                    return "DisplayLayout.Override.SummaryDisplayArea |= SummaryDisplayAreas.Bottom";
                // Applying the Bottom example and then the BottomFixed example leaves both flags
                // set, because each |= keeps the bits already present.
                case FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_BOTTOMFIXED:
                    return "DisplayLayout.Override.SummaryDisplayArea |= SummaryDisplayAreas.BottomFixed";
                case FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_GROUPBYROWSFOOTER:
                    return "DisplayLayout.Override.SummaryDisplayArea |= SummaryDisplayAreas.GroupByRowsFooter";
                case FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_INGROUPBYROWS:
                    return "DisplayLayout.Override.SummaryDisplayArea |= SummaryDisplayAreas.InGroupByRows";
                case FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_TOP:
                    return "DisplayLayout.Override.SummaryDisplayArea |= SummaryDisplayAreas.Top";
                case FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_TOPFIXED:
                    return "DisplayLayout.Override.SummaryDisplayArea |= SummaryDisplayAreas.TopFixed";
                case FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_HIDEDATAROWFOOTERS:
                    return "DisplayLayout.Override.SummaryDisplayArea |= SummaryDisplayAreas.HideDataRowFooters";
                case FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_ROOTROWSFOOTERSONLY:
                    return "DisplayLayout.Override.SummaryDisplayArea |= SummaryDisplayAreas.RootRowsFootersOnly";
                // Layout-wide scroll tip options write TipStyleScroll on the Override object. The
                // band-level case after them writes ScrollTipField on a single band instead.
                case FEATURENODE_SCROLLTIPS_DEFAULT:
                    return "DisplayLayout.Override.TipStyleScroll = TipStyle.Default";
                case FEATURENODE_SCROLLTIPS_HIDE:
                    return "DisplayLayout.Override.TipStyleScroll = TipStyle.Hide";
                case FEATURENODE_SCROLLTIPS_SHOW:
                    return "DisplayLayout.Override.TipStyleScroll = TipStyle.Show";
                // This case is reached only after the prefix check rebuilt the two-part feature
                // key. node.Key is split again because the rebuilt key has dropped the indices.
                case FEATURENODE_SCROLLTIPS_BAND:
                    string [] keys2 = node.Key.Split('_');
                    // Because the feature key contains one underscore, a full scroll-tip key has
                    // four segments: the two key parts, then the band index, then the column
                    // index. Any other count returns null.
                    if (keys2.Length != 4)
                    {
                        // A key with only one qualifier, such as a band index with no column
                        // index, splits into three segments and stops here.
                        return null;
                    }
                    // Segments 2 and 3 hold the band and column indices. For example, a trailing
                    // "_0_2" gives band 0, column 2. A non-numeric segment makes int.Parse throw.
                    int bandIndex2 = int.Parse(keys2[2]);
                    // int.Parse accepts the leading minus sign. A trailing "_0_-1" splits into "0"
                    // and "-1" and yields band 0 with column index -1.
                    int colIndex = int.Parse(keys2[3]);

                    // The band key is fetched for every column index, including -1, so a valid
                    // band index is needed even when no column is named.
                    string bandKey2 = this.gridBeingDesigned.DisplayLayout.Bands[bandIndex2].Key;
                    // A column index of -1 selects no column, and the example then assigns an
                    // empty string to ScrollTipField. Any other index must be in range for the
                    // band's columns.
                    string columnKey2 = colIndex > -1 ? this.gridBeingDesigned.DisplayLayout.Bands[bandIndex2].Columns[colIndex].Key : "";

                    // Produces, for example, DisplayLayout.Bands["Orders"].ScrollTipField =
                    // "Name", where Orders is the band key and Name is the column key. The column
                    // key is empty for index -1.
                    return String.Format("DisplayLayout.Bands[\"{0}\"].ScrollTipField = \"{1}\"", bandKey2, columnKey2);
            }

            // Keys that match no case, including unrecognised leaf keys, have no example.
            return null;
        }
    }
	#endregion FeaturePickerPageControl class
}
