/*
 * Turns each check change in the feature tree into grid layout settings. On first use,
 * treeFeatures_AfterCheck builds a static table that maps each feature node key to a small
 * integer. It then looks up the changed node's key and switches on that number to write one
 * setting onto both gridTemp and gridPreviewFeatures, so the work grid and the preview get
 * identical assignments. After the switch, three container checks read BandInfo or ColumnInfo from
 * the node's NodeInfo tag to set band card view, fixed headers and scroll tip fields.
 * ignorePreviewGridPropertyChangedEvent stays set during these writes and is cleared before
 * OnSettingsDirty raises DirtyStateChanged, unless dontSetDirtyOnTreeCheck suppresses that call.
 */
using System;
using System.Collections;

namespace Infragistics.Win.UltraWinGrid.Design
{
    internal partial class FeaturePickerPageControl : System.Windows.Forms.UserControl, IToolTipItem
    {
        // Feature node key -> case number of treeFeatures_AfterCheck; built on first use.
        private static Hashtable s_hashTreeNodes;

        /// <summary>
        /// Raises DirtyStateChanged with this control as the sender and the given arguments.
        /// treeFeatures_AfterCheck calls it as its last step, after the grids and the tree have
        /// been updated, so handlers see the settings already applied.
        /// </summary>
        private void OnSettingsDirty( EventArgs e )
        {
            // The null test skips the call when no handler has subscribed; invoking a null
            // delegate would throw a NullReferenceException.
            if ( null != this.dirtyStateChanged )
                this.dirtyStateChanged( this, e );
        }

        /// <summary>
        /// Runs after any node in the feature tree changes its check state. It copies the matching
        /// setting onto both gridTemp and gridPreviewFeatures so the two layouts stay the same,
        /// updates dependent nodes, and then raises the settings-dirty notification unless
        /// dontSetDirtyOnTreeCheck is set.
        /// </summary>
        private void treeFeatures_AfterCheck(Object sender, Infragistics.Win.UltraWinTree.NodeEventArgs e)
        { 
            // Statish initiaition of a hash of all tree nodes for a quick access
            // during a tree walk by key value
            if ( null == s_hashTreeNodes )
			{
                // The table maps each feature node key to the case number used by the switch
                // below. Every index added here must match its case label, or a check will apply
                // the wrong setting. Hashtable.Add throws on a duplicate key, so two FEATURENODE
                // constants with the same string value would fail the first time this runs. The
                // capacity of 372 with a 0.5 load factor is enough for the 186 entries without the
                // table growing.
                System.Collections.Hashtable hash = new System.Collections.Hashtable( 372, 0.5F );
                // Index 0 is the outlook group-by toggle. Its case also looks up the index 1 node
                // by key and enables it to match, so these two keys are linked in the switch as
                // well as in the tree.
                hash.Add( FEATURENODE_OUTLOOKGROUPBY_ACTIVE,                                0 );
                hash.Add( FEATURENODE_OUTLOOKGROUPBY_SHOWGROUPBYBOX,                        1 );
                // Index 2 is the fixed headers toggle. Its case writes UseFixedHeaders and then
                // walks the children of container "C" to enable or disable the band nodes there.
                hash.Add( FEATURENODE_FIXEDHEADERS_ACTIVE,                                  2 );
                // Indices 3 to 5 are the three auto fit style choices, each of which writes one
                // fixed AutoFitStyle value to both grids.
                hash.Add( FEATURENODE_AUTOFITSTYLE_NONE,                                    3 );
                hash.Add( FEATURENODE_AUTOFITSTYLE_RESIZEALLCOLUMNS,                        4 );
                hash.Add( FEATURENODE_AUTOFITSTYLE_EXTENDLASTCOLUMN,                        5 );
                // Indices 6 and 7 set ScrollBounds, and 8 and 9 set ScrollStyle. All four assign a
                // fixed value and ignore the node's check state.
                hash.Add( FEATURENODE_SCROLLBOUNDS_FULLVIEW,                                6 );
                hash.Add( FEATURENODE_SCROLLBOUNDS_LASTROW,                                 7 );
                hash.Add( FEATURENODE_SCROLLSTYLE_DEFERRED,                                 8 );
                hash.Add( FEATURENODE_SCROLLSTYLE_IMMEDIATE,                                9 );
                // Indices 10 and 11 are the splitter toggles. Unlike the other scroll entries,
                // their cases read the check state and either cap the scroll region count at 1 or
                // reset it.
                hash.Add( FEATURENODE_SCROLL_SHOW_ROW_REGION_SPLITTER,                      10 );
                hash.Add( FEATURENODE_SCROLL_SHOW_COL_REGION_SPLITTER,                      11 );
                // Indices 12 to 14 choose Override.TipStyleScroll: Default, Hide or Show.
                hash.Add( FEATURENODE_SCROLLTIPS_DEFAULT,                                   12 );
                hash.Add( FEATURENODE_SCROLLTIPS_HIDE,                                      13 );
                hash.Add( FEATURENODE_SCROLLTIPS_SHOW,                                      14 );
                // Indices 15 to 17 choose Override.HeaderClickAction: Default, SortSingle or
                // SortMulti.
                hash.Add( FEATURENODE_SORTING_DEFAULT,                                      15 );
                hash.Add( FEATURENODE_SORTING_SINGLE,                                       16 );
                hash.Add( FEATURENODE_SORTING_MULTI,                                        17 );
                // Indices 18 to 70 are the filtering entries, grouped by the Override property
                // they set: AllowRowFiltering, RowFilterAction, RowFilterMode, FilterUIType,
                // FilterOperandStyle, FilterOperatorLocation, FilterOperatorDefaultValue,
                // FilterClearButtonLocation and FilterEvaluationTrigger. The first three, 18 to
                // 20, map DEFAULT, YES and NO to the DefaultableBoolean values Default, True and
                // False.
                hash.Add( FEATURENODE_FILTERING_ALLOW_DEFAULT, 		                        18 );
                hash.Add( FEATURENODE_FILTERING_ALLOW_YES, 				                    19 );
                hash.Add( FEATURENODE_FILTERING_ALLOW_NO, 				                    20 );
                // Indices 21 to 24 choose RowFilterAction.
                hash.Add( FEATURENODE_FILTERING_ACTION_DEFAULT, 			                21 );
                hash.Add( FEATURENODE_FILTERING_ACTION_APPEARANCES, 		                22 );
                hash.Add( FEATURENODE_FILTERING_ACTION_HIDE, 				                23 );	
                hash.Add( FEATURENODE_FILTERING_ACTION_DISABLE, 			                24 );
                // Indices 25 to 27 choose RowFilterMode. The RANGE keys map to AllRowsInBand and
                // SiblingRowsOnly.
                hash.Add( FEATURENODE_FILTERING_RANGE_DEFAULT, 			                    25 );
                hash.Add( FEATURENODE_FILTERING_RANGE_ALLROWS, 			                    26 );
                hash.Add( FEATURENODE_FILTERING_RANGE_SIBLINGROWS, 		                    27 );
                // Indices 28 to 30 choose FilterUIType: Default, FilterRow or HeaderIcons.
                hash.Add( FEATURENODE_FILTERING_FILTERROW_DEFAULT, 		                    28 );
                hash.Add( FEATURENODE_FILTERING_FILTERROW_FILTERROW, 		                29 );
                hash.Add( FEATURENODE_FILTERING_FILTERROW_HEADERICONS, 	                    30 );
                // Indices 31 to 37 choose among seven FilterOperandStyle values.
                hash.Add( FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DEFAULT, 		        31 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERANDSTYLE_NONE, 					32 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DISABLED, 				33 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERANDSTYLE_EDIT, 					34 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERANDSTYLE_COMBO, 					35 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DROPDOWNLIST, 			36 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERANDSTYLE_USECOLUMNEDITOR, 		37 );
                // Indices 38 to 41 choose FilterOperatorLocation.
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORLOCATION_DEFAULT, 			38 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORLOCATION_HIDDEN, 				39 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORLOCATION_ABOVEOPERAND, 		40 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORLOCATION_WITHOPERAND, 		41 );
                // Indices 42 to 58 choose FilterOperatorDefaultValue. Contains is numbered before
                // Default here, which shows that the order inside a group only has to agree with
                // the case labels, not with the order of nodes in the tree.
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_CONTAINS, 		42 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DEFAULT, 		43 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTCONTAIN, 	44 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTENDWITH, 	45 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTMATCH, 	46 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTSTARTWITH,47 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_ENDSWITH, 		48 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_EQUALS, 			49 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_GREATERTHAN, 	50 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_GREATERTHANOREQUALTO,51 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LESSTHAN, 		52 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LESSTHANOREQUALTO, 	53 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LIKE, 			54 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_MATCH, 			55 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_NOTEQUALS, 		56 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_NOTLIKE, 		57 );
                hash.Add( FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_STARTSWITH, 		58 );
                // Indices 59 to 63 choose FilterClearButtonLocation.
                hash.Add( FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_DEFAULT, 			59 );
                hash.Add( FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_HIDDEN, 			60 );
                hash.Add( FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_CELL, 			61 );
                hash.Add( FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_ROW, 				62 );
                hash.Add( FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_ROWANDCELL, 		63 );
                // Indices 64 to 70 choose FilterEvaluationTrigger. Index 70 is the last filtering
                // entry.
                hash.Add( FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_DEFAULT, 			64 );				
                hash.Add( FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONCELLVALUECHANGE, 	65 );
                hash.Add( FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEY, 		66 );
                hash.Add( FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEYORLEAVECELL, 67 );
                hash.Add( FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEYORLEAVEROW, 68 );
                hash.Add( FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONLEAVECELL, 		69 );
                hash.Add( FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONLEAVEROW, 		70 );
                // Indices 71 to 74 choose MergedCellStyle, and 75 to 77 choose
                // MergedCellContentArea. These are two separate Override properties written by
                // separate cases.
                hash.Add( FEATURENODE_MERGEDCELLSTYLE_DEFAULT, 				                71 );
                hash.Add( FEATURENODE_MERGEDCELLSTYLE_ALWAYS, 				                72 );
                hash.Add( FEATURENODE_MERGEDCELLSTYLE_ONLYWHENSORTED, 		                73 );
                hash.Add( FEATURENODE_MERGEDCELLSTYLE_NEVER, 				                74 );
                hash.Add( FEATURENODE_MERGEDCELLCONTENTAREA_DEFAULT, 		                75 );
                hash.Add( FEATURENODE_MERGEDCELLCONTENTAREA_VIRTUALRECT, 	                76 );
                hash.Add( FEATURENODE_MERGEDCELLCONTENTAREA_VISIBLERECT, 	                77 );
                // Indices 78 to 82 choose Override.SupportDataErrorInfo.
                hash.Add( FEATURENODE_IDATAERRORINFOSUPPORT_DEFAULT, 		                78 );
                hash.Add( FEATURENODE_IDATAERRORINFOSUPPORT_NONE, 			                79 );
                hash.Add( FEATURENODE_IDATAERRORINFOSUPPORT_CELLSONLY, 		                80 );
                hash.Add( FEATURENODE_IDATAERRORINFOSUPPORT_ROWSONLY, 		                81 );
                hash.Add( FEATURENODE_IDATAERRORINFOSUPPORT_ROWSANDCELLS, 	                82 );				
                // Index 83 is a toggle that writes EmptyRowSettings.ShowEmptyRows from the check
                // state. Indices 84 to 88 pick EmptyRowSettings.Style and are written whether or
                // not empty rows are shown.
                hash.Add( FEATURENODE_EMPTYROWS_SHOWEMPTYROWS, 				                83 );
                hash.Add( FEATURENODE_EMPTYROWS_STYLE_ALIGNWITHDATAROWS, 	                84 );
                hash.Add( FEATURENODE_EMPTYROWS_STYLE_EXTENDFIRSTCELL, 		                85 );
                hash.Add( FEATURENODE_EMPTYROWS_STYLE_EXTENDROWSELECTOR, 	                86 );
                hash.Add( FEATURENODE_EMPTYROWS_STYLE_HIDEROWSELECTOR, 		                87 );
                hash.Add( FEATURENODE_EMPTYROWS_STYLE_PREFIXWITHEMPTYCELL, 	                88 );
                // Index 89 toggles AddNewBox.Hidden from the negated check state. Indices 90 to 98
                // choose among nine Override.AllowAddNew values.
                hash.Add( FEATURENODE_SHOWADDNEWBOX, 						                89 );
                hash.Add( FEATURENODE_ALLOWADDNEW_DEFAULT, 					                90 );
                hash.Add( FEATURENODE_ALLOWADDNEW_YES, 						                91 );
                hash.Add( FEATURENODE_ALLOWADDNEW_NO, 						                92 );
                hash.Add( FEATURENODE_ALLOWADDNEW_TABREPEAT, 				                93 );
                hash.Add( FEATURENODE_ALLOWADDNEW_TEMPLATETOP, 				                94 );
                hash.Add( FEATURENODE_ALLOWADDNEW_TEMPLATETOPREP, 			                95 );
                hash.Add( FEATURENODE_ALLOWADDNEW_TEMPLATEBOTTOM, 			                96 );
                hash.Add( FEATURENODE_ALLOWADDNEW_FIXEDADDROWONTOP, 		                97 );
                hash.Add( FEATURENODE_ALLOWADDNEW_FIXEDADDROWONBOTTOM, 		                98 );
                // Indices 99 to 101 set AllowDelete and 102 to 104 set AllowUpdate. Both map
                // DEFAULT, YES and NO onto DefaultableBoolean Default, True and False.
                hash.Add( FEATURENODE_ALLOWDELETE_DEFAULT, 					                99 );
                hash.Add( FEATURENODE_ALLOWDELETE_YES, 						                100 );
                hash.Add( FEATURENODE_ALLOWDELETE_NO, 						                101 );
                hash.Add( FEATURENODE_ALLOWUPDATE_DEFAULT, 					                102 );
                hash.Add( FEATURENODE_ALLOWUPDATE_YES, 						                103 );
                hash.Add( FEATURENODE_ALLOWUPDATE_NO, 						                104 );
                // Indices 105 to 110 set SelectTypeRow, 111 to 116 SelectTypeCol and 117 to 122
                // SelectTypeCell. All three groups list the six SelectType values in the same
                // order, so the offset from each group's first index picks the same value; for
                // example 108, 114 and 120 all assign SelectType.None.
                hash.Add( FEATURENODE_SELECTROWS_DEFAULT, 					                105 );
                hash.Add( FEATURENODE_SELECTROWS_EXTENDED, 					                106 );
                hash.Add( FEATURENODE_SELECTROWS_EXTENDEDAUTODRAG, 			                107 );
                hash.Add( FEATURENODE_SELECTROWS_NONE, 						                108 );				
                hash.Add( FEATURENODE_SELECTROWS_SINGLE, 					                109 );
                hash.Add( FEATURENODE_SELECTROWS_SINGLEAUTODRAG, 			                110 );
                hash.Add( FEATURENODE_SELECTCOLUMNS_DEFAULT, 				                111 );
                hash.Add( FEATURENODE_SELECTCOLUMNS_EXTENDED, 				                112 );
                hash.Add( FEATURENODE_SELECTCOLUMNS_EXTENDEDAUTODRAG, 		                113 );
                hash.Add( FEATURENODE_SELECTCOLUMNS_NONE, 					                114 );
                hash.Add( FEATURENODE_SELECTCOLUMNS_SINGLE, 				                115 );
                hash.Add( FEATURENODE_SELECTCOLUMNS_SINGLEAUTODRAG, 		                116 );
                hash.Add( FEATURENODE_SELECTCELLS_DEFAULT, 					                117 );
                hash.Add( FEATURENODE_SELECTCELLS_EXTENDED, 				                118 );
                hash.Add( FEATURENODE_SELECTCELLS_EXTENDEDAUTODRAG, 		                119 );
                hash.Add( FEATURENODE_SELECTCELLS_NONE, 					                120 );
                hash.Add( FEATURENODE_SELECTCELLS_SINGLE, 					                121 );
                hash.Add( FEATURENODE_SELECTCELLS_SINGLEAUTODRAG, 			                122 );
                // Indices 123 to 126 set AllowColMoving and 127 to 130 set AllowColSwapping. Both
                // use the same four-value pattern: Default, NotAllowed, WithinBand, WithinGroup.
                hash.Add( FEATURENODE_COLUMNMOVING_DEFAULT, 				                123 );
                hash.Add( FEATURENODE_COLUMNMOVING_NOTALLOWED, 				                124 );
                hash.Add( FEATURENODE_COLUMNMOVING_WITHINBAND, 				                125 );
                hash.Add( FEATURENODE_COLUMNMOVING_WITHINGROUP, 			                126 );
                hash.Add( FEATURENODE_COLUMNSWAPPING_DEFAULT, 				                127 );
                hash.Add( FEATURENODE_COLUMNSWAPPING_NOTALLOWED, 			                128 );
                hash.Add( FEATURENODE_COLUMNSWAPPING_WITHINBAND, 			                129 );
                hash.Add( FEATURENODE_COLUMNSWAPPING_WITHINGROUP, 			                130 );
                // Indices 131 to 134 set AllowColSizing and 135 to 138 set ColumnSizingArea.
                hash.Add( FEATURENODE_COLUMNSIZING_DEFAULT, 				                131 );
                hash.Add( FEATURENODE_COLUMNSIZING_FREE, 					                132 );
                hash.Add( FEATURENODE_COLUMNSIZING_NONE, 					                133 );
                hash.Add( FEATURENODE_COLUMNSIZING_SYNCHRONIZED, 			                134 );				
                hash.Add( FEATURENODE_COLUMNSIZINGAREA_DEFAULT, 			                135 );
                hash.Add( FEATURENODE_COLUMNSIZINGAREA_HEADERSONLY, 		                136 );
                hash.Add( FEATURENODE_COLUMNSIZINGAREA_CELLSONLY, 			                137 );
                hash.Add( FEATURENODE_COLUMNSIZINGAREA_ENTIRECOLUMN, 		                138 );
                // Indices 139 to 141 set RowSelectors as a DefaultableBoolean, and 142 to 146 set
                // RowSelectorHeaderStyle.
                hash.Add( FEATURENODE_SHOWROWSELECTORS_DEFAULT, 			                139 );
                hash.Add( FEATURENODE_SHOWROWSELECTORS_YES, 				                140 );
                hash.Add( FEATURENODE_SHOWROWSELECTORS_NO, 					                141 );
                hash.Add( FEATURENODE_ROWSELECTORHEADERSTYLE_DEFAULT, 		                142 );
                hash.Add( FEATURENODE_ROWSELECTORHEADERSTYLE_COLUMNCHOOSERBUTTON, 	        143 );
                hash.Add( FEATURENODE_ROWSELECTORHEADERSTYLE_EXTENDFIRSTCOLUMN, 	            144 );
                hash.Add( FEATURENODE_ROWSELECTORHEADERSTYLE_NONE, 					        145 );
                hash.Add( FEATURENODE_ROWSELECTORHEADERSTYLE_SEPARATEELEMENT, 		        146 );
                // Indices 147 to 152 set RowSizing and 153 to 156 set RowSizingArea.
                hash.Add( FEATURENODE_ROWSIZING_DEFAULT, 					                147 );
                hash.Add( FEATURENODE_ROWSIZING_AUTOFIXED, 					                148 );
                hash.Add( FEATURENODE_ROWSIZING_AUTOFREE, 					                149 );
                hash.Add( FEATURENODE_ROWSIZING_FIXED, 						                150 );
                hash.Add( FEATURENODE_ROWSIZING_FREE, 						                151 );				
                hash.Add( FEATURENODE_ROWSIZING_SYNCHRONIZED, 				                152 );
                hash.Add( FEATURENODE_ROWSIZINGAREA_DEFAULT, 				                153 );
                hash.Add( FEATURENODE_ROWSIZINGAREA_ROWSELECTORSONLY, 		                154 );
                hash.Add( FEATURENODE_ROWSIZINGAREA_ROWBORDERSONLY, 		                155 );
                hash.Add( FEATURENODE_ROWSIZINGAREA_ENTIREROW, 				                156 );
                // Indices 157 to 165 are the fixed row settings in three groups of three:
                // FixedRowIndicator, FixedRowSortOrder and FixedRowStyle, each led by its DEFAULT
                // key.
                hash.Add( FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_DEFAULT, 	                157 );
                hash.Add( FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_BUTTON, 	                158 );
                hash.Add( FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_NONE, 	                159 );
                hash.Add( FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_DEFAULT, 	                160 );
                hash.Add( FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_FIXORDER, 	            161 );
                hash.Add( FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_SORTED, 	                162 );
                hash.Add( FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_DEFAULT, 		                163 );
                hash.Add( FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_BOTTOM, 		                164 );				
                hash.Add( FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_TOP, 			                165 );
                // Indices 166 to 171 set AllowRowSummaries and 172 to 175 set
                // GroupBySummaryDisplayStyle.
                hash.Add( FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_DEFAULT, 	                166 );
                hash.Add( FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_TRUE, 	                167 );
                hash.Add( FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_FALSE, 	                168 );
                hash.Add( FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_BASEDONDATATYPE,          169 );
                hash.Add( FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_SINGLESUMMARY,            170 );
                hash.Add( FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_SINGLESUMMARYBASEDONDATATYPE,171 );
                hash.Add( FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_DEFAULT,         172 );
                hash.Add( FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_SUMMARYCELLS,        173 );
                hash.Add( FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_SUMMARYCELLSALWAYSBELOWDESCRIPTION,174 );
                hash.Add( FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_TEXT,                175 );
                // Indices 176 to 185 are the summary display area nodes. Unlike every other group,
                // they share one case body and are combined into a flags value instead of being
                // chosen one at a time. None comes before Default in the numbering.
                hash.Add( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_NONE,                    176 );
                hash.Add( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_DEFAULT,                 177 );
                hash.Add( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_BOTTOM,                  178 );
                hash.Add( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_BOTTOMFIXED,             179 );
                hash.Add( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_GROUPBYROWSFOOTER,       180 );
                hash.Add( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_INGROUPBYROWS,           181 );
                hash.Add( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_TOP,                     182 );
                hash.Add( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_TOPFIXED,                183 );
                hash.Add( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_HIDEDATAROWFOOTERS,      184 );
                // This is the last index. A new feature needs a key added here with the next free
                // number, 186, and a case label with the same number. A key added here without a
                // case matches no label, so it only reaches the container checks.
                hash.Add( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_ROOTROWSFOOTERSONLY,     185 );

                // The static field is assigned only after every entry has been added, so a
                // half-built table is never stored. A throw during building leaves the field null,
                // and the next event tries again.
                s_hashTreeNodes = hash;
			}

            // A null node returns before the dirty notification, so it leaves the settings
            // unchanged.
            if (null == e.TreeNode)
                return;

            // The try covers the switch and all three container checks, so the suppression flag is
            // cleared even if one of them throws. The exception still leaves the method, and the
            // dirty notification after the finally block is then skipped.
            try
            {
                // This flag stays set while both grids are being assigned. The preview grid's
                // property-changed handling can test it and skip changes that come from this
                // method. The finally block always clears it.
                this.ignorePreviewGridPropertyChangedEvent = true;

                // Only the key chooses the case. The node's Tag is read later, and only by the
                // container checks.
                String strNodeKey = e.TreeNode.Key;

                // A null key, or a key missing from the table, maps to -1. No case matches -1, so
                // only the container checks after the switch run.
                switch ( null != strNodeKey && null != s_hashTreeNodes[ strNodeKey ] ?
                         (int)s_hashTreeNodes[ strNodeKey ] :
                         -1 )
                {
                    // The show-group-by-box node is usable only while the outlook group-by node is
                    // checked.
                    case 0: // FEATURENODE_OUTLOOKGROUPBY_ACTIVE
                    {
                        // update the tree
                        Infragistics.Win.UltraWinTree.UltraTreeNode node = 
                            this.treeFeatures.GetNodeByKey(FEATURENODE_OUTLOOKGROUPBY_SHOWGROUPBYBOX);
                        // The node lookup returns null when the tree has no such key. The null
                        // check skips the enable step in that case.
                        if ( null != node )
                            node.Enabled = Utility.BoolFromCheckState(e.TreeNode.CheckedState);

                        // update the designtime grid
                        this.gridTemp.DisplayLayout.ViewStyleBand =
                            this.gridPreviewFeatures.DisplayLayout.ViewStyleBand = 
                            e.TreeNode.CheckedState == System.Windows.Forms.CheckState.Checked ?
                                    ViewStyleBand.OutlookGroupBy : 
                                    ViewStyleBand.Vertical;
                    }
                    // Only CheckState.Checked selects OutlookGroupBy; any other state gives
                    // Vertical. The group-by box node's Enabled flag comes from BoolFromCheckState
                    // instead of this comparison.
                    break;

                    // Hidden receives the negated check state, so a checked node shows the
                    // group-by box. This case does not read ViewStyleBand, so the box setting is
                    // written even while outlook group-by is off.
                    case 1: // FEATURENODE_OUTLOOKGROUPBY_SHOWGROUPBYBOX
                    {
                        // update the designtime grid
                        this.gridTemp.DisplayLayout.GroupByBox.Hidden =
                        this.gridPreviewFeatures.DisplayLayout.GroupByBox.Hidden =            
                            !Utility.BoolFromCheckState(e.TreeNode.CheckedState);                        
                    }
                    break;

                    // Turning fixed headers on or off also enables or disables each band node
                    // under container "C".
                    case 2: // FEATURENODE_FIXEDHEADERS_ACTIVE
                    {
                        // UseFixedHeaders is written before the loop below because the loop reads
                        // it back from gridTemp to set each band node's Enabled flag.
                        this.gridTemp.DisplayLayout.UseFixedHeaders =
                        this.gridPreviewFeatures.DisplayLayout.UseFixedHeaders =
                            Utility.BoolFromCheckState(e.TreeNode.CheckedState);

                        // enable the fixed headers band nodes
                        Infragistics.Win.UltraWinTree.UltraTreeNode  nodeFixedHeadersContainer = 
                            this.treeFeatures.GetNodeByKey("C");
                        // Container "C" holds the fixed header band nodes. When the container is
                        // missing, only the layout property changes.
                        if (nodeFixedHeadersContainer != null)
                        {
                            // for each band node
                            foreach ( Infragistics.Win.UltraWinTree.UltraTreeNode node in 
                                nodeFixedHeadersContainer.Nodes )
                            {
                                // Every child of "C" must carry a NodeInfo in its Tag, or this
                                // cast throws. Column children are left as they are; only band
                                // nodes follow the setting.
                                FeaturePickerPageControl.NodeInfo nodeInfo = 
                                    (FeaturePickerPageControl.NodeInfo)node.Tag;
                                // For example, if "C" holds three band nodes and two column nodes,
                                // unchecking fixed headers disables the three band nodes and
                                // leaves the two column nodes as they were.
                                if (nodeInfo.NodeData is FeaturePickerPageControl.BandInfo)
                                {
                                    // This reads gridTemp, which was just given the same value as
                                    // the preview grid.
                                    node.Enabled = this.gridTemp.DisplayLayout.UseFixedHeaders;
                                }
                            }
                        }
                    }
                    break;

                    // Each AutoFitStyle case ignores CheckedState and assigns its value on any
                    // check change of its node, including an uncheck. The same holds for every
                    // case below that assigns a fixed enum value.
                    case 3: // FEATURENODE_AUTOFITSTYLE_NONE
                    {
                        // update the designtime grid
                        this.gridTemp.DisplayLayout.AutoFitStyle =
                        this.gridPreviewFeatures.DisplayLayout.AutoFitStyle =
                            AutoFitStyle.None;
                    }
                    break;

                    // In these chained assignments the preview grid's property is set first.
                    // gridTemp then receives the same value, not one read back from the preview
                    // grid. Without apply mode, gridTemp is the designed grid itself, so the
                    // change lands on it at once.
                    case 4: // FEATURENODE_AUTOFITSTYLE_RESIZEALLCOLUMNS
                    {
                        // update the designtime grid
                        this.gridTemp.DisplayLayout.AutoFitStyle =
                        this.gridPreviewFeatures.DisplayLayout.AutoFitStyle =
                            AutoFitStyle.ResizeAllColumns;
                    }
                    break;

                    case 5: // FEATURENODE_AUTOFITSTYLE_EXTENDLASTCOLUMN
                    {
                        // update the designtime grid
                        this.gridTemp.DisplayLayout.AutoFitStyle =
                        this.gridPreviewFeatures.DisplayLayout.AutoFitStyle =
                            AutoFitStyle.ExtendLastColumn;
                    }
                    break;

                    // The full view key maps to ScrollBounds.ScrollToFill, and the last row key in
                    // the next case maps to ScrollToLastItem.
                    case 6: // FEATURENODE_SCROLLBOUNDS_FULLVIEW
                    {
                        // update the designtime grid
                        this.gridTemp.DisplayLayout.ScrollBounds =
                        this.gridPreviewFeatures.DisplayLayout.ScrollBounds =
                            ScrollBounds.ScrollToFill;
                    }
                    break;

                    case 7: // FEATURENODE_SCROLLBOUNDS_LASTROW
                    {
                        // update the designtime grid
                        this.gridTemp.DisplayLayout.ScrollBounds =
                        this.gridPreviewFeatures.DisplayLayout.ScrollBounds =
                            ScrollBounds.ScrollToLastItem;
                    }
                    break;

                    // Cases 8 and 9 write ScrollStyle directly on DisplayLayout, unlike the tip
                    // style cases further down, which go through Override.
                    case 8: // FEATURENODE_SCROLLSTYLE_DEFERRED
                    {
                        // update the designtime grid
                        this.gridTemp.DisplayLayout.ScrollStyle =
                        this.gridPreviewFeatures.DisplayLayout.ScrollStyle =
                            ScrollStyle.Deferred;
                    }
                    break;

                    case 9: // FEATURENODE_SCROLLSTYLE_IMMEDIATE
                    {
                        // update the designtime grid
                        this.gridTemp.DisplayLayout.ScrollStyle =
                        this.gridPreviewFeatures.DisplayLayout.ScrollStyle =
                            ScrollStyle.Immediate;
                    }
                    break;

                    // Worked cases: an unchecked node sets 1 on both grids. A checked node while
                    // gridTemp holds 1 resets both grids. A checked node while gridTemp holds 3
                    // changes nothing, so a limit above 1 is kept. Only gridTemp is read, which
                    // relies on both grids holding the same value.
                    case 10: // FEATURENODE_SCROLL_SHOW_ROW_REGION_SPLITTER
                    {
                        // Unchecking the node limits the grid to one row scroll region, which
                        // hides the splitter.
                        if (!Utility.BoolFromCheckState(e.TreeNode.CheckedState))
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.MaxRowScrollRegions =
                            this.gridPreviewFeatures.DisplayLayout.MaxRowScrollRegions =
                                1;
                            

                        }
                        else if (1 == this.gridTemp.DisplayLayout.MaxRowScrollRegions)
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.ResetMaxRowScrollRegions();
                            // Each layout is reset by its own call, because the reset methods
                            // return no value that could be chained like the assignments.
                            this.gridPreviewFeatures.DisplayLayout.ResetMaxRowScrollRegions();
                        }
                    }
                    break;

                    // This is the column counterpart of case 10. It caps MaxColScrollRegions at 1
                    // on uncheck and resets it on check only when gridTemp holds exactly 1.
                    case 11: // FEATURENODE_SCROLL_SHOW_COL_REGION_SPLITTER
                    {
                        // This follows the same rule as the row splitter, applied to column scroll
                        // regions.
                        if (!Utility.BoolFromCheckState(e.TreeNode.CheckedState))
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.MaxColScrollRegions =
                            this.gridPreviewFeatures.DisplayLayout.MaxColScrollRegions =
                                1;

                        }
                        else if (1 == this.gridTemp.DisplayLayout.MaxColScrollRegions)
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.ResetMaxColScrollRegions();
                            // As in case 10, the preview grid is reset by a separate call after
                            // gridTemp.
                            this.gridPreviewFeatures.DisplayLayout.ResetMaxColScrollRegions();
                        }
                    }
                    break;

                    // TipStyleScroll belongs to Override, so each of cases 12 to 14 reaches it
                    // through DisplayLayout.Override on both grids.
                    case 12: // FEATURENODE_SCROLLTIPS_DEFAULT
                    {
                        // update the designtime grid
                        this.gridTemp.DisplayLayout.Override.TipStyleScroll =
                        this.gridPreviewFeatures.DisplayLayout.Override.TipStyleScroll =
                            TipStyle.Default;
                    }
                    break;

                    case 13: // FEATURENODE_SCROLLTIPS_HIDE
                    {
                        // update the designtime grid
                        this.gridTemp.DisplayLayout.Override.TipStyleScroll =
                        this.gridPreviewFeatures.DisplayLayout.Override.TipStyleScroll =
                            TipStyle.Hide;
                    }
                    break;

                    case 14: // FEATURENODE_SCROLLTIPS_SHOW
                    {
                        // update the designtime grid
                        this.gridTemp.DisplayLayout.Override.TipStyleScroll =
                        this.gridPreviewFeatures.DisplayLayout.Override.TipStyleScroll =
                            TipStyle.Show;
                    }
                    break;

                    // Cases 15 to 17 set HeaderClickAction. The DEFAULT choice assigns the Default
                    // enum value rather than calling a reset method, unlike the splitter cases
                    // above.
                    case 15: // FEATURENODE_SORTING_DEFAULT
                    {
                        // update the designtime grid
                        this.gridTemp.DisplayLayout.Override.HeaderClickAction =
                        this.gridPreviewFeatures.DisplayLayout.Override.HeaderClickAction =
                            HeaderClickAction.Default;
                    }
                    break;

                    case 16: // FEATURENODE_SORTING_SINGLE
                    {
                        // update the designtime grid
                        this.gridTemp.DisplayLayout.Override.HeaderClickAction =
                        this.gridPreviewFeatures.DisplayLayout.Override.HeaderClickAction =
                            HeaderClickAction.SortSingle;
                    }
                    break;

                    case 17: // FEATURENODE_SORTING_MULTI
                    {
                        // update the designtime grid
                        this.gridTemp.DisplayLayout.Override.HeaderClickAction =
                        this.gridPreviewFeatures.DisplayLayout.Override.HeaderClickAction =
                            HeaderClickAction.SortMulti;
                    }
                    break;
                                            
                    #region FEATURENODE_FILTERING

                    // The filtering cases from here to 70 each write one fixed value of one
                    // Override property. The region is only for reading; the switch matches by
                    // number alone.
                    case 18: // FEATURENODE_FILTERING_ALLOW_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowRowFiltering =
                                this.gridPreviewFeatures.DisplayLayout.Override.AllowRowFiltering =
                                DefaultableBoolean.Default;
                        }
                        break;

                    case 19: // FEATURENODE_FILTERING_ALLOW_YES
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowRowFiltering =
                                this.gridPreviewFeatures.DisplayLayout.Override.AllowRowFiltering =
                                DefaultableBoolean.True;
                        }
                        break;

                    case 20: // FEATURENODE_FILTERING_ALLOW_NO
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowRowFiltering =
                                this.gridPreviewFeatures.DisplayLayout.Override.AllowRowFiltering =
                                DefaultableBoolean.False;
                        }
                        break;

                    // Cases 21 to 24 write only RowFilterAction and leave AllowRowFiltering as it
                    // was, so picking an action does not turn filtering on.
                    case 21: // FEATURENODE_FILTERING_ACTION_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowFilterAction =
                                this.gridPreviewFeatures.DisplayLayout.Override.RowFilterAction =
                                RowFilterAction.Default;
                        }
                        break;

                    case 22: // FEATURENODE_FILTERING_ACTION_APPEARANCES
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowFilterAction =
                                this.gridPreviewFeatures.DisplayLayout.Override.RowFilterAction =
                                RowFilterAction.AppearancesOnly;
                        }
                        break;

                    case 23: // FEATURENODE_FILTERING_ACTION_HIDE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowFilterAction =
                                this.gridPreviewFeatures.DisplayLayout.Override.RowFilterAction =
                                RowFilterAction.HideFilteredOutRows;
                        }
                        break;

                    case 24: // FEATURENODE_FILTERING_ACTION_DISABLE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowFilterAction =
                                this.gridPreviewFeatures.DisplayLayout.Override.RowFilterAction =
                                RowFilterAction.DisableFilteredOutRows;
                        }
                        break;

                    // The RANGE cases write only RowFilterMode; AllowRowFiltering and
                    // RowFilterAction stay as they were.
                    case 25: // FEATURENODE_FILTERING_RANGE_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowFilterMode =
                                this.gridPreviewFeatures.DisplayLayout.Override.RowFilterMode =
                                RowFilterMode.Default;
                        }
                        break;

                    case 26: // FEATURENODE_FILTERING_RANGE_ALLROWS
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowFilterMode =
                                this.gridPreviewFeatures.DisplayLayout.Override.RowFilterMode =
                                RowFilterMode.AllRowsInBand;
                        }
                        break;

                    case 27: // FEATURENODE_FILTERING_RANGE_SIBLINGROWS
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowFilterMode =
                                this.gridPreviewFeatures.DisplayLayout.Override.RowFilterMode =
                                RowFilterMode.SiblingRowsOnly;
                        }
                        break;

                    // Case 29 selects FilterUIType.FilterRow and case 30 selects HeaderIcons.
                    // Neither case touches the operand or operator settings that follow.
                    case 28: // FEATURENODE_FILTERING_FILTERROW_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterUIType =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterUIType =
                                FilterUIType.Default;
                        }
                        break;

                    case 29: // FEATURENODE_FILTERING_FILTERROW_FILTERROW
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterUIType =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterUIType =
                                FilterUIType.FilterRow;
                        }
                        break;

                    case 30: // FEATURENODE_FILTERING_FILTERROW_HEADERICONS
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterUIType =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterUIType =
                                FilterUIType.HeaderIcons;
                        }
                        break;

                    // Cases 31 to 37 cover seven FilterOperandStyle values. NONE and DISABLED are
                    // distinct values, written by separate cases.
                    case 31: // FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperandStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperandStyle =
                                FilterOperandStyle.Default;
                        }
                        break;

                    case 32: // FEATURENODE_FILTERING_FILTEROPERANDSTYLE_NONE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperandStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperandStyle =
                                FilterOperandStyle.None;
                        }
                        break;

                    case 33: // FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DISABLED
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperandStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperandStyle =
                                FilterOperandStyle.Disabled;
                        }
                        break;

                    case 34: // FEATURENODE_FILTERING_FILTEROPERANDSTYLE_EDIT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperandStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperandStyle =
                                FilterOperandStyle.Edit;
                        }
                        break;

                    case 35: // FEATURENODE_FILTERING_FILTEROPERANDSTYLE_COMBO
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperandStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperandStyle =
                                FilterOperandStyle.Combo;
                        }
                        break;

                    case 36: // FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DROPDOWNLIST
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperandStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperandStyle =
                                FilterOperandStyle.DropDownList;
                        }
                        break;

                    case 37: // FEATURENODE_FILTERING_FILTEROPERANDSTYLE_USECOLUMNEDITOR
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperandStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperandStyle =
                                FilterOperandStyle.UseColumnEditor;
                        }
                        break;


                    // Cases 38 to 41 set FilterOperatorLocation. HIDDEN is a value of the
                    // property, not a toggle, so it is assigned like the others.
                    case 38: // FEATURENODE_FILTERING_FILTEROPERATORLOCATION_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorLocation =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorLocation =
                                FilterOperatorLocation.Default;
                        }
                        break;

                    case 39: // FEATURENODE_FILTERING_FILTEROPERATORLOCATION_HIDDEN
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorLocation =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorLocation =
                                FilterOperatorLocation.Hidden;
                        }
                        break;

                    case 40: // FEATURENODE_FILTERING_FILTEROPERATORLOCATION_ABOVEOPERAND
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorLocation =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorLocation =
                                FilterOperatorLocation.AboveOperand;
                        }
                        break;

                    case 41: // FEATURENODE_FILTERING_FILTEROPERATORLOCATION_WITHOPERAND
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorLocation =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorLocation =
                                FilterOperatorLocation.WithOperand;
                        }
                        break;

                    // Cases 42 to 58 form the largest group, with seventeen
                    // FilterOperatorDefaultValue choices. Contains is case 42 and Default is case
                    // 43, matching the numbers given in the table.
                    case 42: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_CONTAINS
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.Contains;
                        }
                        break;

                    case 43: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.Default;
                        }
                        break;

                    case 44: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTCONTAIN
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.DoesNotContain;
                        }
                        break;

                    case 45: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTENDWITH
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.DoesNotEndWith;
                        }
                        break;

                    case 46: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTMATCH
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.DoesNotMatch;
                        }
                        break;

                    case 47: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTSTARTWITH
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.DoesNotStartWith;
                        }
                        break;

                    case 48: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_ENDSWITH
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.EndsWith;
                        }
                        break;

                    case 49: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_EQUALS
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.Equals;
                        }
                        break;

                    case 50: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_GREATERTHAN
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.GreaterThan;
                        }
                        break;

                    case 51: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_GREATERTHANOREQUALTO
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.GreaterThanOrEqualTo;
                        }
                        break;

                    case 52: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LESSTHAN
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.LessThan;
                        }
                        break;

                    case 53: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LESSTHANOREQUALTO
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.LessThanOrEqualTo;
                        }
                        break;

                    case 54: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LIKE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.Like;
                        }
                        break;

                    case 55: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_MATCH
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.Match;
                        }
                        break;

                    case 56: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_NOTEQUALS
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.NotEquals;
                        }
                        break;

                    case 57: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_NOTLIKE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.NotLike;
                        }
                        break;

                    case 58: // FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_STARTSWITH
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterOperatorDefaultValue =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterOperatorDefaultValue =
                                FilterOperatorDefaultValue.StartsWith;
                        }
                        break;

                    // Cases 59 to 63 set FilterClearButtonLocation. ROWANDCELL is a value of its
                    // own, not Row and Cell combined by this code.
                    case 59: // FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterClearButtonLocation =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterClearButtonLocation =
                                FilterClearButtonLocation.Default;
                        }
                        break;

                    case 60: // FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_HIDDEN
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterClearButtonLocation =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterClearButtonLocation =
                                FilterClearButtonLocation.Hidden;
                        }
                        break;

                    case 61: // FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_CELL
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterClearButtonLocation =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterClearButtonLocation =
                                FilterClearButtonLocation.Cell;
                        }
                        break;

                    case 62: // FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_ROW
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterClearButtonLocation =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterClearButtonLocation =
                                FilterClearButtonLocation.Row;
                        }
                        break;

                    case 63: // FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_ROWANDCELL
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterClearButtonLocation =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterClearButtonLocation =
                                FilterClearButtonLocation.RowAndCell;
                        }
                        break;

                    // Cases 64 to 70 set FilterEvaluationTrigger. Case 70 is the last of the
                    // filtering region.
                    case 64: // FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterEvaluationTrigger =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterEvaluationTrigger =
                                FilterEvaluationTrigger.Default;
                        }
                        break;

                    case 65: // FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONCELLVALUECHANGE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterEvaluationTrigger =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterEvaluationTrigger =
                                FilterEvaluationTrigger.OnCellValueChange;
                        }
                        break;

                    case 66: // FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEY
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterEvaluationTrigger =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterEvaluationTrigger =
                                FilterEvaluationTrigger.OnEnterKey;
                        }
                        break;

                    case 67: // FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEYORLEAVECELL
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterEvaluationTrigger =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterEvaluationTrigger =
                                FilterEvaluationTrigger.OnEnterKeyOrLeaveCell;
                        }
                        break;

                    case 68: // FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEYORLEAVEROW
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterEvaluationTrigger =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterEvaluationTrigger =
                                FilterEvaluationTrigger.OnEnterKeyOrLeaveRow;
                        }
                        break;

                    case 69: // FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONLEAVECELL
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterEvaluationTrigger =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterEvaluationTrigger =
                                FilterEvaluationTrigger.OnLeaveCell;
                        }
                        break;

                    case 70: // FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONLEAVEROW
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FilterEvaluationTrigger =
                                this.gridPreviewFeatures.DisplayLayout.Override.FilterEvaluationTrigger =
                                FilterEvaluationTrigger.OnLeaveRow;
                        }
                        break;
                    #endregion FEATURENODE_FILTERING

                    #region FEATURENODE_MERGEDCELLS

                    // Cases 71 to 74 set MergedCellStyle. The content area cases that follow write
                    // a separate property, so choosing a style leaves the content area unchanged.
                    case 71: // FEATURENODE_MERGEDCELLSTYLE_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.MergedCellStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.MergedCellStyle =
                                MergedCellStyle.Default;
                        }
                        break;

                    case 72: // FEATURENODE_MERGEDCELLSTYLE_ALWAYS
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.MergedCellStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.MergedCellStyle =
                                MergedCellStyle.Always;
                        }
                        break;

                    case 73: // FEATURENODE_MERGEDCELLSTYLE_ONLYWHENSORTED
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.MergedCellStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.MergedCellStyle =
                                MergedCellStyle.OnlyWhenSorted;
                        }
                        break;

                    case 74: // FEATURENODE_MERGEDCELLSTYLE_NEVER
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.MergedCellStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.MergedCellStyle =
                                MergedCellStyle.Never;
                        }
                        break;

                    // Cases 75 to 77 set MergedCellContentArea: Default, VirtualRect or
                    // VisibleRect.
                    case 75: // FEATURENODE_MERGEDCELLCONTENTAREA_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.MergedCellContentArea =
                                this.gridPreviewFeatures.DisplayLayout.Override.MergedCellContentArea =
                                MergedCellContentArea.Default;
                        }
                        break;

                    case 76: // FEATURENODE_MERGEDCELLCONTENTAREA_VIRTUALRECT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.MergedCellContentArea =
                                this.gridPreviewFeatures.DisplayLayout.Override.MergedCellContentArea =
                                MergedCellContentArea.VirtualRect;
                        }
                        break;

                    case 77: // FEATURENODE_MERGEDCELLCONTENTAREA_VISIBLERECT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.MergedCellContentArea =
                                this.gridPreviewFeatures.DisplayLayout.Override.MergedCellContentArea =
                                MergedCellContentArea.VisibleRect;
                        }
                        break;

                    #endregion FEATURENODE_MERGEDCELLS

                    #region FEATURENODE_DATAERRORINFOSUPPORT

                    // Cases 78 to 82 set SupportDataErrorInfo. ROWSANDCELLS is assigned as its own
                    // enum value.
                    case 78: // FEATURENODE_IDATAERRORINFOSUPPORT_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SupportDataErrorInfo =
                                this.gridPreviewFeatures.DisplayLayout.Override.SupportDataErrorInfo =
                                SupportDataErrorInfo.Default;
                        }
                        break;

                    case 79: // FEATURENODE_IDATAERRORINFOSUPPORT_NONE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SupportDataErrorInfo =
                                this.gridPreviewFeatures.DisplayLayout.Override.SupportDataErrorInfo =
                                SupportDataErrorInfo.None;
                        }
                        break;

                    case 80: // FEATURENODE_IDATAERRORINFOSUPPORT_CELLSONLY
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SupportDataErrorInfo =
                                this.gridPreviewFeatures.DisplayLayout.Override.SupportDataErrorInfo =
                                SupportDataErrorInfo.CellsOnly;
                        }
                        break;

                    case 81: // FEATURENODE_IDATAERRORINFOSUPPORT_ROWSONLY
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SupportDataErrorInfo =
                                this.gridPreviewFeatures.DisplayLayout.Override.SupportDataErrorInfo =
                                SupportDataErrorInfo.RowsOnly;
                        }
                        break;

                    case 82: // FEATURENODE_IDATAERRORINFOSUPPORT_ROWSANDCELLS
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SupportDataErrorInfo =
                                this.gridPreviewFeatures.DisplayLayout.Override.SupportDataErrorInfo =
                                SupportDataErrorInfo.RowsAndCells;
                        }
                        break;

                    #endregion FEATURENODE_DATAERRORINFOSUPPORT

                    #region FEATURENODE_EMPTYROWS

                    // Checking shows empty rows and unchecking hides them. The style chosen in
                    // cases 84 to 88 is written separately and stays set while ShowEmptyRows is
                    // false.
                    case 83: // FEATURENODE_EMPTYROWS_SHOWEMPTYROWS
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.EmptyRowSettings.ShowEmptyRows =
                            this.gridPreviewFeatures.DisplayLayout.EmptyRowSettings.ShowEmptyRows =
                                Utility.BoolFromCheckState(e.TreeNode.CheckedState);
                        }
                        break;
                                                                                                                         
                    // Cases 84 to 88 write EmptyRowSettings.Style on both grids and do not touch
                    // ShowEmptyRows.
                    case 84: // FEATURENODE_EMPTYROWS_STYLE_ALIGNWITHDATAROWS
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.EmptyRowSettings.Style =
                            this.gridPreviewFeatures.DisplayLayout.EmptyRowSettings.Style =
                                EmptyRowStyle.AlignWithDataRows;
                        }
                        break;

                    case 85: // FEATURENODE_EMPTYROWS_STYLE_EXTENDFIRSTCELL
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.EmptyRowSettings.Style =
                            this.gridPreviewFeatures.DisplayLayout.EmptyRowSettings.Style =
                                EmptyRowStyle.ExtendFirstCell;
                        }
                        break;

                    case 86: // FEATURENODE_EMPTYROWS_STYLE_EXTENDROWSELECTOR
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.EmptyRowSettings.Style =
                            this.gridPreviewFeatures.DisplayLayout.EmptyRowSettings.Style =
                                EmptyRowStyle.ExtendRowSelector;
                        }
                        break;

                    case 87: // FEATURENODE_EMPTYROWS_STYLE_HIDEROWSELECTOR
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.EmptyRowSettings.Style =
                            this.gridPreviewFeatures.DisplayLayout.EmptyRowSettings.Style =
                                EmptyRowStyle.HideRowSelector;
                        }
                        break;

                    case 88: // FEATURENODE_EMPTYROWS_STYLE_PREFIXWITHEMPTYCELL
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.EmptyRowSettings.Style =
                            this.gridPreviewFeatures.DisplayLayout.EmptyRowSettings.Style =
                                EmptyRowStyle.PrefixWithEmptyCell;
                        }
                        break;

                    #endregion FEATURENODE_EMPTYROWS

                    #region FEATURENODE_ADDNEW

                    // Hidden takes the negated check state, so a checked node gives Hidden false
                    // and shows the add-new box. The AllowAddNew cases below are independent of
                    // it.
                    case 89: // FEATURENODE_SHOWADDNEWBOX
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.AddNewBox.Hidden =
                            this.gridPreviewFeatures.DisplayLayout.AddNewBox.Hidden =
                                !Utility.BoolFromCheckState(e.TreeNode.CheckedState);
                        }
                        break;

                    // Cases 90 to 98 choose among nine AllowAddNew values. The key names are
                    // shorter than the enum names in some cases, for example TEMPLATETOP maps to
                    // TemplateOnTop.
                    case 90: // FEATURENODE_ALLOWADDNEW_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowAddNew =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowAddNew =
                                AllowAddNew.Default;
                        }
                        break;

                    case 91: // FEATURENODE_ALLOWADDNEW_YES
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowAddNew =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowAddNew =
                                AllowAddNew.Yes;
                        }
                        break;

                    case 92: // FEATURENODE_ALLOWADDNEW_NO
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowAddNew =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowAddNew =
                                AllowAddNew.No;
                        }
                        break;

                    case 93: // FEATURENODE_ALLOWADDNEW_TABREPEAT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowAddNew =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowAddNew =
                                AllowAddNew.TabRepeat;
                        }
                        break;

                    case 94: // FEATURENODE_ALLOWADDNEW_TEMPLATETOP
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowAddNew =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowAddNew =
                                AllowAddNew.TemplateOnTop;
                        }
                        break;

                    // The TEMPLATETOPREP key maps to AllowAddNew.TemplateOnTopWithTabRepeat.
                    case 95: // FEATURENODE_ALLOWADDNEW_TEMPLATETOPREP
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowAddNew =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowAddNew =
                                AllowAddNew.TemplateOnTopWithTabRepeat;
                        }
                        break;

                    case 96: // FEATURENODE_ALLOWADDNEW_TEMPLATEBOTTOM
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowAddNew =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowAddNew =
                                AllowAddNew.TemplateOnBottom;
                        }
                        break;

                    case 97: // FEATURENODE_ALLOWADDNEW_FIXEDADDROWONTOP
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowAddNew =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowAddNew =
                                AllowAddNew.FixedAddRowOnTop;
                        }
                        break;

                    case 98: // FEATURENODE_ALLOWADDNEW_FIXEDADDROWONBOTTOM
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowAddNew =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowAddNew =
                                AllowAddNew.FixedAddRowOnBottom;
                        }
                        break;

                    #endregion FEATURENODE_ADDNEW

                    #region FEATURENODE_ALLOWDELETE

                    // Cases 99 to 101 set AllowDelete with the DEFAULT, YES, NO to Default, True,
                    // False mapping used for other DefaultableBoolean settings.
                    case 99: // FEATURENODE_ALLOWDELETE_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowDelete =
                                this.gridPreviewFeatures.DisplayLayout.Override.AllowDelete =
                                DefaultableBoolean.Default;
                        }
                        break;

                    case 100: // FEATURENODE_ALLOWDELETE_YES
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowDelete =
                                this.gridPreviewFeatures.DisplayLayout.Override.AllowDelete =
                                DefaultableBoolean.True;
                        }
                        break;

                    case 101: // FEATURENODE_ALLOWDELETE_NO
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowDelete =
                                this.gridPreviewFeatures.DisplayLayout.Override.AllowDelete =
                                DefaultableBoolean.False;
                        }
                        break;
                        

                    #endregion FEATURENODE_ALLOWDELETE

                    #region FEATURENODE_ALLOWUPDATE

                    // Cases 102 to 104 set AllowUpdate with the same DefaultableBoolean mapping as
                    // AllowDelete.
                    case 102: // FEATURENODE_ALLOWUPDATE_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowUpdate =
                                this.gridPreviewFeatures.DisplayLayout.Override.AllowUpdate =
                                DefaultableBoolean.Default;
                        }
                        break;

                    case 103: // FEATURENODE_ALLOWUPDATE_YES
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowUpdate =
                                this.gridPreviewFeatures.DisplayLayout.Override.AllowUpdate =
                                DefaultableBoolean.True;
                        }
                        break;

                    case 104: // FEATURENODE_ALLOWUPDATE_NO
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowUpdate =
                                this.gridPreviewFeatures.DisplayLayout.Override.AllowUpdate =
                                DefaultableBoolean.False;
                        }
                        break;

                    #endregion FEATURENODE_ALLOWUPDATE

                    #region FEATURENODE_SELECTROWS

                    // Cases 105 to 110 set SelectTypeRow. The column and cell groups below repeat
                    // the same six values in the same order.
                    case 105: // FEATURENODE_SELECTROWS_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeRow =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeRow =
                                SelectType.Default;
                        }
                        break;

                    case 106: // FEATURENODE_SELECTROWS_EXTENDED
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeRow =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeRow =
                                SelectType.Extended;
                        }
                        break;

                    case 107: // FEATURENODE_SELECTROWS_EXTENDEDAUTODRAG
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeRow =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeRow =
                                SelectType.ExtendedAutoDrag;
                        }
                        break;

                    case 108: // FEATURENODE_SELECTROWS_NONE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeRow =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeRow =
                                SelectType.None;
                        }
                        break;

                    case 109: // FEATURENODE_SELECTROWS_SINGLE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeRow =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeRow =
                                SelectType.Single;
                        }
                        break;

                    case 110: // FEATURENODE_SELECTROWS_SINGLEAUTODRAG
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeRow =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeRow =
                                SelectType.SingleAutoDrag;
                        }
                        break;

                    #endregion FEATURENODE_SELECTROWS

                    #region FEATURENODE_SELECTCOLUMNS

                    // Cases 111 to 116 set SelectTypeCol. They are case 105 to 110 shifted by six.
                    case 111: // FEATURENODE_SELECTCOLUMNS_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeCol =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeCol =
                                SelectType.Default;
                        }
                        break;

                    case 112: // FEATURENODE_SELECTCOLUMNS_EXTENDED
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeCol =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeCol =
                                SelectType.Extended;
                        }
                        break;

                    case 113: // FEATURENODE_SELECTCOLUMNS_EXTENDEDAUTODRAG
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeCol =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeCol =
                                SelectType.ExtendedAutoDrag;
                        }
                        break;

                    case 114: // FEATURENODE_SELECTCOLUMNS_NONE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeCol =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeCol =
                                SelectType.None;
                        }
                        break;

                    case 115: // FEATURENODE_SELECTCOLUMNS_SINGLE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeCol =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeCol =
                                SelectType.Single;
                        }
                        break;

                    case 116: // FEATURENODE_SELECTCOLUMNS_SINGLEAUTODRAG
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeCol =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeCol =
                                SelectType.SingleAutoDrag;
                        }
                        break;

                    #endregion FEATURENODE_SELECTCOLUMNS

                    #region FEATURENODE_SELECTCELLS

                    // Cases 117 to 122 set SelectTypeCell. They are case 105 to 110 shifted by
                    // twelve.
                    case 117: // FEATURENODE_SELECTCELLS_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeCell =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeCell =
                                SelectType.Default;
                        }
                        break;

                    case 118: // FEATURENODE_SELECTCELLS_EXTENDED
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeCell =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeCell =
                                SelectType.Extended;
                        }
                        break;

                    case 119: // FEATURENODE_SELECTCELLS_EXTENDEDAUTODRAG
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeCell =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeCell =
                                SelectType.ExtendedAutoDrag;
                        }
                        break;

                    case 120: // FEATURENODE_SELECTCELLS_NONE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeCell =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeCell =
                                SelectType.None;
                        }
                        break;

                    case 121: // FEATURENODE_SELECTCELLS_SINGLE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeCell =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeCell =
                                SelectType.Single;
                        }
                        break;

                    case 122: // FEATURENODE_SELECTCELLS_SINGLEAUTODRAG
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.SelectTypeCell =
                            this.gridPreviewFeatures.DisplayLayout.Override.SelectTypeCell =
                                SelectType.SingleAutoDrag;
                        }
                        break;

                    #endregion FEATURENODE_SELECTCELLS

                    #region FEATURENODE_COLUMNMOVING

                    // Cases 123 to 126 set AllowColMoving. Column swapping is a separate property,
                    // written by cases 127 to 130.
                    case 123: // FEATURENODE_COLUMNMOVING_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowColMoving =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowColMoving =
                                AllowColMoving.Default;
                        }
                        break;

                    case 124: // FEATURENODE_COLUMNMOVING_NOTALLOWED
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowColMoving =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowColMoving =
                                AllowColMoving.NotAllowed;
                        }
                        break;

                    case 125: // FEATURENODE_COLUMNMOVING_WITHINBAND
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowColMoving =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowColMoving =
                                AllowColMoving.WithinBand;
                        }
                        break;

                    case 126: // FEATURENODE_COLUMNMOVING_WITHINGROUP
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowColMoving =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowColMoving =
                                AllowColMoving.WithinGroup;
                        }
                        break;

                    #endregion FEATURENODE_COLUMNMOVING

                    #region FEATURENODE_COLUMNSWAPPING

                    // Cases 127 to 130 set AllowColSwapping with the same four values as column
                    // moving.
                    case 127: // FEATURENODE_COLUMNSWAPPING_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowColSwapping =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowColSwapping =
                                AllowColSwapping.Default;
                        }
                        break;

                    case 128: // FEATURENODE_COLUMNSWAPPING_NOTALLOWED
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowColSwapping =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowColSwapping =
                                AllowColSwapping.NotAllowed;
                        }
                        break;

                    case 129: // FEATURENODE_COLUMNSWAPPING_WITHINBAND
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowColSwapping =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowColSwapping =
                                AllowColSwapping.WithinBand;
                        }
                        break;

                    case 130: // FEATURENODE_COLUMNSWAPPING_WITHINGROUP
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowColSwapping =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowColSwapping =
                                AllowColSwapping.WithinGroup;
                        }
                        break;

                    #endregion FEATURENODE_COLUMNSWAPPING

                    #region FEATURENODE_COLUMNSIZING

                    // Cases 131 to 134 set AllowColSizing. Where the sizing can be done from is
                    // the separate ColumnSizingArea property, set by cases 135 to 138.
                    case 131: // FEATURENODE_COLUMNSIZING_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowColSizing =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowColSizing =
                                AllowColSizing.Default;
                        }
                        break;

                    case 132: // FEATURENODE_COLUMNSIZING_FREE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowColSizing =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowColSizing =
                                AllowColSizing.Free;
                        }
                        break;

                    case 133: // FEATURENODE_COLUMNSIZING_NONE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowColSizing =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowColSizing =
                                AllowColSizing.None;
                        }
                        break;

                    case 134: // FEATURENODE_COLUMNSIZING_SYNCHRONIZED
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowColSizing =
                            this.gridPreviewFeatures.DisplayLayout.Override.AllowColSizing =
                                AllowColSizing.Synchronized;
                        }
                        break;

                    #endregion FEATURENODE_COLUMNSIZING

                    #region FEATURENODE_COLUMNSIZINGAREA

                    // Cases 135 to 138 set ColumnSizingArea without changing AllowColSizing.
                    case 135: // FEATURENODE_COLUMNSIZINGAREA_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.ColumnSizingArea =
                            this.gridPreviewFeatures.DisplayLayout.Override.ColumnSizingArea =
                                ColumnSizingArea.Default;
                        }
                        break;

                    case 136: // FEATURENODE_COLUMNSIZINGAREA_HEADERSONLY
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.ColumnSizingArea =
                            this.gridPreviewFeatures.DisplayLayout.Override.ColumnSizingArea =
                                ColumnSizingArea.HeadersOnly;
                        }
                        break;

                    case 137: // FEATURENODE_COLUMNSIZINGAREA_CELLSONLY
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.ColumnSizingArea =
                            this.gridPreviewFeatures.DisplayLayout.Override.ColumnSizingArea =
                                ColumnSizingArea.CellsOnly;
                        }
                        break;

                    case 138: // FEATURENODE_COLUMNSIZINGAREA_ENTIRECOLUMN
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.ColumnSizingArea =
                            this.gridPreviewFeatures.DisplayLayout.Override.ColumnSizingArea =
                                ColumnSizingArea.EntireColumn;
                        }
                        break;

                    #endregion FEATURENODE_COLUMNSIZINGAREA

                    #region FEATURENODE_SHOWROWSELECTORS

                    // Cases 139 to 141 set RowSelectors as a DefaultableBoolean. The row selector
                    // header style cases that follow write a separate property.
                    case 139: // FEATURENODE_SHOWROWSELECTORS_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSelectors =
                                this.gridPreviewFeatures.DisplayLayout.Override.RowSelectors =
                                DefaultableBoolean.Default;
                        }
                        break;

                    case 140: // FEATURENODE_SHOWROWSELECTORS_YES
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSelectors =
                                this.gridPreviewFeatures.DisplayLayout.Override.RowSelectors =
                                DefaultableBoolean.True;
                        }
                        break;

                    case 141: // FEATURENODE_SHOWROWSELECTORS_NO
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSelectors =
                                this.gridPreviewFeatures.DisplayLayout.Override.RowSelectors =
                                DefaultableBoolean.False;
                        }
                        break;

                    #endregion FEATURENODE_SHOWROWSELECTORS

                    #region FEATURENODE_ROWSELECTORHEADERSTYLE

                    // Cases 142 to 146 set RowSelectorHeaderStyle independently of whether row
                    // selectors are shown.
                    case 142: // FEATURENODE_ROWSELECTORHEADERSTYLE_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSelectorHeaderStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.RowSelectorHeaderStyle =
                                RowSelectorHeaderStyle.Default;
                        }
                        break;

                    case 143: // FEATURENODE_ROWSELECTORHEADERSTYLE_COLUMNCHOOSERBUTTON
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSelectorHeaderStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.RowSelectorHeaderStyle =
                                RowSelectorHeaderStyle.ColumnChooserButton;
                        }
                        break;

                    case 144: // FEATURENODE_ROWSELECTORHEADERSTYLE_EXTENDFIRSTCOLUMN
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSelectorHeaderStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.RowSelectorHeaderStyle =
                                RowSelectorHeaderStyle.ExtendFirstColumn;
                        }
                        break;

                    case 145: // FEATURENODE_ROWSELECTORHEADERSTYLE_NONE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSelectorHeaderStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.RowSelectorHeaderStyle =
                                RowSelectorHeaderStyle.None;
                        }
                        break;

                    case 146: // FEATURENODE_ROWSELECTORHEADERSTYLE_SEPARATEELEMENT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSelectorHeaderStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.RowSelectorHeaderStyle =
                                RowSelectorHeaderStyle.SeparateElement;
                        }
                        break;

                    #endregion FEATURENODE_ROWSELECTORHEADERSTYLE

                    #region FEATURENODE_ROWSIZING

                    // Cases 147 to 152 set RowSizing among six values.
                    case 147: // FEATURENODE_ROWSIZING_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSizing =
                            this.gridPreviewFeatures.DisplayLayout.Override.RowSizing =
                                RowSizing.Default;
                        }
                        break;

                    case 148: // FEATURENODE_ROWSIZING_AUTOFIXED
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSizing =
                            this.gridPreviewFeatures.DisplayLayout.Override.RowSizing =
                                RowSizing.AutoFixed;
                        }
                        break;

                    case 149: // FEATURENODE_ROWSIZING_AUTOFREE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSizing =
                            this.gridPreviewFeatures.DisplayLayout.Override.RowSizing =
                                RowSizing.AutoFree;
                        }
                        break;

                    case 150: // FEATURENODE_ROWSIZING_FIXED
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSizing =
                            this.gridPreviewFeatures.DisplayLayout.Override.RowSizing =
                                RowSizing.Fixed;
                        }
                        break;

                    case 151: // FEATURENODE_ROWSIZING_FREE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSizing =
                            this.gridPreviewFeatures.DisplayLayout.Override.RowSizing =
                                RowSizing.Free;
                        }
                        break;

                    case 152: // FEATURENODE_ROWSIZING_SYNCHRONIZED
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSizing =
                            this.gridPreviewFeatures.DisplayLayout.Override.RowSizing =
                                RowSizing.Synchronized;
                        }
                        break;

                    #endregion FEATURENODE_ROWSIZING

                    #region FEATURENODE_ROWSIZINGAREA

                    // Cases 153 to 156 set RowSizingArea without changing RowSizing.
                    case 153: // FEATURENODE_ROWSIZINGAREA_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSizingArea =
                            this.gridPreviewFeatures.DisplayLayout.Override.RowSizingArea =
                                RowSizingArea.Default;
                        }
                        break;

                    case 154: // FEATURENODE_ROWSIZINGAREA_ROWSELECTORSONLY
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSizingArea =
                            this.gridPreviewFeatures.DisplayLayout.Override.RowSizingArea =
                                RowSizingArea.RowSelectorsOnly;
                        }
                        break;

                    case 155: // FEATURENODE_ROWSIZINGAREA_ROWBORDERSONLY
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSizingArea =
                            this.gridPreviewFeatures.DisplayLayout.Override.RowSizingArea =
                                RowSizingArea.RowBordersOnly;
                        }
                        break;

                    case 156: // FEATURENODE_ROWSIZINGAREA_ENTIREROW
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.RowSizingArea =
                            this.gridPreviewFeatures.DisplayLayout.Override.RowSizingArea =
                                RowSizingArea.EntireRow;
                        }
                        break;

                    #endregion FEATURENODE_ROWSIZINGAREA

                    #region FEATURENODE_FIXEDROWS

                    // Cases 157 to 159 set FixedRowIndicator.
                    case 157: // FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FixedRowIndicator =
                            this.gridPreviewFeatures.DisplayLayout.Override.FixedRowIndicator =
                                FixedRowIndicator.Default;
                        }
                        break;

                    case 158: // FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_BUTTON
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FixedRowIndicator =
                            this.gridPreviewFeatures.DisplayLayout.Override.FixedRowIndicator =
                                FixedRowIndicator.Button;
                        }
                        break;

                    case 159: // FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_NONE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FixedRowIndicator =
                            this.gridPreviewFeatures.DisplayLayout.Override.FixedRowIndicator =
                                FixedRowIndicator.None;
                        }
                        break;

                    // Cases 160 to 162 set FixedRowSortOrder.
                    case 160: // FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FixedRowSortOrder =
                            this.gridPreviewFeatures.DisplayLayout.Override.FixedRowSortOrder =
                                FixedRowSortOrder.Default;
                        }
                        break;

                    case 161: // FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_FIXORDER
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FixedRowSortOrder =
                            this.gridPreviewFeatures.DisplayLayout.Override.FixedRowSortOrder =
                                FixedRowSortOrder.FixOrder;
                        }
                        break;

                    case 162: // FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_SORTED
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FixedRowSortOrder =
                            this.gridPreviewFeatures.DisplayLayout.Override.FixedRowSortOrder =
                                FixedRowSortOrder.Sorted;
                        }
                        break;

                    // Cases 163 to 165 set FixedRowStyle. This is the last fixed-value group
                    // before the summary settings.
                    case 163: // FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FixedRowStyle =
                            this.gridPreviewFeatures.DisplayLayout.Override.FixedRowStyle =
                                FixedRowStyle.Default;
                        }
                        break;

                    case 164: // FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_BOTTOM
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FixedRowStyle =
                            this.gridPreviewFeatures.DisplayLayout.Override.FixedRowStyle =
                                FixedRowStyle.Bottom;
                        }
                        break;

                    case 165: // FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_TOP
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.FixedRowStyle =
                            this.gridPreviewFeatures.DisplayLayout.Override.FixedRowStyle =
                                FixedRowStyle.Top;
                        }
                        break;

                    #endregion FEATURENODE_FIXEDROWS

                    #region FEATURENODE_SUMMARIES

                    // Cases 166 to 171 set AllowRowSummaries among six values, including the
                    // single-summary variants.
                    case 166: // FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowRowSummaries =
                                this.gridPreviewFeatures.DisplayLayout.Override.AllowRowSummaries =
                                AllowRowSummaries.Default;
                        }
                        break;

                    case 167: // FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_TRUE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowRowSummaries =
                                this.gridPreviewFeatures.DisplayLayout.Override.AllowRowSummaries =
                                AllowRowSummaries.True;
                        }
                        break;

                    case 168: // FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_FALSE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowRowSummaries =
                                this.gridPreviewFeatures.DisplayLayout.Override.AllowRowSummaries =
                                AllowRowSummaries.False;
                        }
                        break;

                    case 169: // FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_BASEDONDATATYPE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowRowSummaries =
                                this.gridPreviewFeatures.DisplayLayout.Override.AllowRowSummaries =
                                AllowRowSummaries.BasedOnDataType;
                        }
                        break;

                    case 170: // FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_SINGLESUMMARY
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowRowSummaries =
                                this.gridPreviewFeatures.DisplayLayout.Override.AllowRowSummaries =
                                AllowRowSummaries.SingleSummary;
                        }
                        break;

                    case 171: // FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_SINGLESUMMARYBASEDONDATATYPE
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.AllowRowSummaries =
                                this.gridPreviewFeatures.DisplayLayout.Override.AllowRowSummaries =
                                AllowRowSummaries.SingleSummaryBasedOnDataType;
                        }
                        break;

                    // Cases 172 to 175 set GroupBySummaryDisplayStyle. This is the last group
                    // handled one value at a time; the summary display area nodes after it are
                    // combined.
                    case 172: // FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_DEFAULT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.GroupBySummaryDisplayStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.GroupBySummaryDisplayStyle =
                                GroupBySummaryDisplayStyle.Default;
                        }
                        break;

                    case 173: // FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_SUMMARYCELLS
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.GroupBySummaryDisplayStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.GroupBySummaryDisplayStyle =
                                GroupBySummaryDisplayStyle.SummaryCells;
                        }
                        break;

                    case 174: // FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_SUMMARYCELLSALWAYSBELOWDESCRIPTION
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.GroupBySummaryDisplayStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.GroupBySummaryDisplayStyle =
                                GroupBySummaryDisplayStyle.SummaryCellsAlwaysBelowDescription;
                        }
                        break;

                    case 175: // FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_TEXT
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Override.GroupBySummaryDisplayStyle =
                                this.gridPreviewFeatures.DisplayLayout.Override.GroupBySummaryDisplayStyle =
                                GroupBySummaryDisplayStyle.Text;
                        }
                        break;                  

                    // All the summary display area nodes share one handler. The flags enum value
                    // is rebuilt from the check state of every node in the group, not only from
                    // the node that changed.
                    case 176: // FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_NONE
                    // All ten labels reach the same body, so the case number is not used inside.
                    // The body tells the nodes apart by node.Key and then reads every node in the
                    // group.
                    case 177: // FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_DEFAULT
                    case 178: // FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_BOTTOM
                    case 179: // FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_BOTTOMFIXED
                    case 180: // FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_GROUPBYROWSFOOTER
                    case 181: // FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_INGROUPBYROWS
                    case 182: // FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_TOP
                    case 183: // FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_TOPFIXED
                    case 184: // FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_HIDEDATAROWFOOTERS
                    case 185: // FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_ROOTROWSFOOTERSONLY
                    {
                        // this condition is to avoid infinite recursion
                        if (!this.isInSummaryDisplayAreaProcessing)
                        {
                            // The guard is set before any sibling is checked or unchecked. If
                            // SetNodeCheckedState raises AfterCheck for those nodes, the nested
                            // calls find the guard set and skip this body.
                            this.isInSummaryDisplayAreaProcessing = true;

                            // The finally block clears the guard even when a lookup below throws.
                            // Otherwise the whole group would stop responding.
                            try
                            {
                                // get the node that the user actually checked, which could be
                                // another node in the SummaryDisplayArea collection
                                //
                                Infragistics.Win.UltraWinTree.UltraTreeNode node = e.TreeNode;

                                // None and Default act like a radio choice within the group. Any
                                // other node clears both of them but can be combined with its
                                // siblings.
                                if (node != null)
                                {
                                    // if the user checked the none or default nodes, then all siblings must be unchecked
                                    if (node.Key == FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_NONE || node.Key == FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_DEFAULT)
                                    {
                                        // Unchecking None or Default leaves the other nodes as
                                        // they are. Only checking one of them clears its siblings.
                                        if ( node.CheckedState == System.Windows.Forms.CheckState.Checked )
                                            this.SetSiblingNodesCheckedState( node.Key, false );
                                    }
                                    else
                                    {
                                        // if the user checked any other node, then the none or default nodes need to be unchecked
                                        this.SetNodeCheckedState( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_NONE, false );
                                        // After these two calls, None and Default are unchecked,
                                        // so the value below is built from the individual flag
                                        // nodes.
                                        this.SetNodeCheckedState( FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_DEFAULT, false );
                                    }

                                    // The value starts at zero and gathers one flag for each
                                    // checked node. For example, Bottom and TopFixed checked gives
                                    // Bottom | TopFixed.
                                    SummaryDisplayAreas summaryDisplayArea = 0;
									
                                    // These lookups are used without a null check, so every
                                    // summary display area key must exist in the tree. None wins
                                    // over Default, and both win over the individual flags.
                                    if (this.treeFeatures.GetNodeByKey(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_NONE).CheckedState == System.Windows.Forms.CheckState.Checked)
                                    {
                                        // if the user checked none then just set the summary area to none
                                        summaryDisplayArea = SummaryDisplayAreas.None;
                                    }
                                    else if (this.treeFeatures.GetNodeByKey(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_DEFAULT).CheckedState == System.Windows.Forms.CheckState.Checked)
                                    {
                                        // if the user checked default then just set the summary area to default
                                        summaryDisplayArea = SummaryDisplayAreas.Default;
                                    }
                                    else
                                    {
                                        // Each of the eight flag nodes is tested on its own and
                                        // OR-ed in. For example, Top and HideDataRowFooters
                                        // checked gives Top | HideDataRowFooters, whichever of
                                        // them changed.
                                        if (this.treeFeatures.GetNodeByKey(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_BOTTOM).CheckedState == System.Windows.Forms.CheckState.Checked)
                                        {
                                            summaryDisplayArea |= SummaryDisplayAreas.Bottom;
                                        }

                                        // BottomFixed is a separate flag from Bottom, so both can
                                        // be set together.
                                        if (this.treeFeatures.GetNodeByKey(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_BOTTOMFIXED).CheckedState == System.Windows.Forms.CheckState.Checked)
                                        {
                                            summaryDisplayArea |= SummaryDisplayAreas.BottomFixed;
                                        }

                                        // The group-by footer flag is combined with the others
                                        // like any other node.
                                        if (this.treeFeatures.GetNodeByKey(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_GROUPBYROWSFOOTER).CheckedState == System.Windows.Forms.CheckState.Checked)
                                        {
                                            summaryDisplayArea |= SummaryDisplayAreas.GroupByRowsFooter;
                                        }

                                        // InGroupByRows adds its own flag alongside
                                        // GroupByRowsFooter when both are checked.
                                        if (this.treeFeatures.GetNodeByKey(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_INGROUPBYROWS).CheckedState == System.Windows.Forms.CheckState.Checked)
                                        {
                                            summaryDisplayArea |= SummaryDisplayAreas.InGroupByRows;
                                        }

                                        // Top and TopFixed are separate flags, tested
                                        // independently like Bottom and BottomFixed.
                                        if (this.treeFeatures.GetNodeByKey(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_TOP).CheckedState == System.Windows.Forms.CheckState.Checked)
                                        {
                                            summaryDisplayArea |= SummaryDisplayAreas.Top;
                                        }

                                        // TopFixed is OR-ed in when its node is checked.
                                        if (this.treeFeatures.GetNodeByKey(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_TOPFIXED).CheckedState == System.Windows.Forms.CheckState.Checked)
                                        {
                                            summaryDisplayArea |= SummaryDisplayAreas.TopFixed;
                                        }

                                        // HideDataRowFooters is combined with the area flags
                                        // rather than replacing them.
                                        if (this.treeFeatures.GetNodeByKey(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_HIDEDATAROWFOOTERS).CheckedState == System.Windows.Forms.CheckState.Checked)
                                        {
                                            summaryDisplayArea |= SummaryDisplayAreas.HideDataRowFooters;
                                        }

                                        // RootRowsFootersOnly is the last flag tested.
                                        // Indeterminate states count as unchecked here, since only
                                        // Checked is compared.
                                        if (this.treeFeatures.GetNodeByKey(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_ROOTROWSFOOTERSONLY).CheckedState == System.Windows.Forms.CheckState.Checked)
                                        {
                                            summaryDisplayArea |= SummaryDisplayAreas.RootRowsFootersOnly;
                                        }
                                    }

                                    // Both grids receive the same value, including zero.
                                    this.gridTemp.DisplayLayout.Override.SummaryDisplayArea = summaryDisplayArea;
                                    // This is a plain assignment, not chained, so gridTemp is
                                    // written first here. Both grids still end with the same flags
                                    // value.
                                    this.gridPreviewFeatures.DisplayLayout.Override.SummaryDisplayArea = summaryDisplayArea;

                                    // if the result of the previous logic results in none being checked, then check none
                                    // the user presumably just unchecked bottom which results in no checked summary display area node
                                    if (summaryDisplayArea == 0)
                                    {
                                        // Worked case: with only Bottom checked, unchecking it
                                        // leaves the value at zero, so None is checked. If that
                                        // raises AfterCheck, the nested call finds the guard set,
                                        // and the zero already written to both grids stays.
                                        this.SetNodeCheckedState(FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_NONE, true);
                                    }
                                }
                            }
                            finally
                            {
                                // The guard is cleared only after every sibling change made above,
                                // so nested AfterCheck events raised by those changes never
                                // re-enter the group logic.
                                this.isInSummaryDisplayAreaProcessing = false;
                            }
                        }
                    }
                    break;
                    #endregion FEATURENODE_SUMMARIES

                }


                //
                // Check the band nodes and grouping nodes
                //
                Infragistics.Win.UltraWinTree.UltraTreeNode bandContainerNode = this.treeFeatures.GetNodeByKey( "A" );
                // Nodes under container "A" turn card view on or off per band. While a band node
                // is checked, its child nodes are disabled.
                if ( bandContainerNode != null && bandContainerNode.IsAncestorOf( e.TreeNode ) )
                {
                    // Worked case: checking a band node disables each of its direct children, and
                    // unchecking it enables them again. Only direct children are changed; deeper
                    // nodes keep their state.
                    foreach ( Infragistics.Win.UltraWinTree.UltraTreeNode node in e.TreeNode.Nodes )
                        node.Enabled = !Utility.BoolFromCheckState(e.TreeNode.CheckedState);

                    
                    // This requires the node's Tag to be a NodeInfo, or the cast throws. NodeData
                    // that is not a BandInfo is skipped.
                    FeaturePickerPageControl.BandInfo bandInfo = 
                        ((FeaturePickerPageControl.NodeInfo)e.TreeNode.Tag).NodeData as FeaturePickerPageControl.BandInfo;
                    // A node under "A" whose NodeData is not a BandInfo still has its children
                    // enabled or disabled above, but no band property is written.
                    if (null != bandInfo)
                    {
                        // Any exception from the band update is swallowed, for example a band
                        // index that is out of range for the grid. The rest of the handler still
                        // runs.
                        try
                        {
                            // The band is looked up in gridTemp first, so an index that gridTemp
                            // lacks throws before either grid changes. The catch then also skips
                            // the fixed header node update.
                            this.gridTemp.DisplayLayout.Bands[bandInfo.BandIndex].CardView =
                            this.gridPreviewFeatures.DisplayLayout.Bands[bandInfo.BandIndex].CardView =
                                Utility.BoolFromCheckState(e.TreeNode.CheckedState);

                            // get the corresponding fixed header node
                            Infragistics.Win.UltraWinTree.UltraTreeNode  fixedHeaderNode =
                                this.treeFeatures.GetNodeByKey(GetFixedHeaderBandTreeNodeKey(this.gridTemp.DisplayLayout.Bands[bandInfo.BandIndex]));
                            // A band shown in card view cannot have fixed headers, so its fixed
                            // header node follows card view. For the root band, the node also
                            // needs UseFixedHeaders to be on; child bands follow card view alone.
                            if ( null != fixedHeaderNode )
                            {
                                // when card view of a band is true, then the fixed headers container node
                                // needs to be disabled as well as any fixed header band nodes
                                if (null == this.gridTemp.DisplayLayout.Bands[bandInfo.BandIndex].ParentBand)
                                    fixedHeaderNode.Enabled = this.gridTemp.DisplayLayout.UseFixedHeaders &&
                                                              !this.gridTemp.DisplayLayout.Bands[bandInfo.BandIndex].CardView;
                                else
                                    fixedHeaderNode.Enabled = !this.gridTemp.DisplayLayout.Bands[bandInfo.BandIndex].CardView;
                            }
                        }
                        catch ( Exception ) { }
                    }
                }

                //
                // Check the Fixed Header container node and it's children nodes
                //
                Infragistics.Win.UltraWinTree.UltraTreeNode fixedHeaderContainerNode = this.treeFeatures.GetNodeByKey( "C" );
                // Nodes under container "C" fix the header of a band or of a single column,
                // depending on what NodeData holds.
                if ( fixedHeaderContainerNode != null && fixedHeaderContainerNode.IsAncestorOf( e.TreeNode ) )
                {
                    // This reads the same NodeInfo cast as the card view check. A node under "C"
                    // whose Tag is not a NodeInfo throws here, outside the inner try.
                    FeaturePickerPageControl.BandInfo bandInfo = 
                        ((FeaturePickerPageControl.NodeInfo)e.TreeNode.Tag).NodeData as FeaturePickerPageControl.BandInfo;
                    // Worked case: a band node for band 2 sets Bands[2].Header.Fixed on both grids
                    // to the node's check state.
                    if (null != bandInfo)
                    {
                        // A band index that is out of range throws inside this try and is
                        // swallowed, leaving both grids unchanged.
                        try
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Bands[bandInfo.BandIndex].Header.Fixed =
                            this.gridPreviewFeatures.DisplayLayout.Bands[bandInfo.BandIndex].Header.Fixed =
                                Utility.BoolFromCheckState(e.TreeNode.CheckedState);
                        }
                        catch ( Exception )
                        {
                        }
                    }

                    // The same node is tested again for ColumnInfo. A node carries either a band
                    // or a column, and each path swallows its own exceptions.
                    FeaturePickerPageControl.ColumnInfo columnInfo = 
                        ((FeaturePickerPageControl.NodeInfo)e.TreeNode.Tag).NodeData as FeaturePickerPageControl.ColumnInfo;
                    // Worked case: a column node for band 0, column 3 sets the fixed flag of that
                    // column's header on both grids.
                    if (null != columnInfo)
                    {
                        // Both indexes are checked by the grid collections on gridTemp first. An
                        // out-of-range band or column throws here, is caught, and changes nothing.
                        try
                        {
                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Bands[columnInfo.BandIndex].Columns[columnInfo.ColumnIndex].Header.Fixed =
                            this.gridPreviewFeatures.DisplayLayout.Bands[columnInfo.BandIndex].Columns[columnInfo.ColumnIndex].Header.Fixed =
                                Utility.BoolFromCheckState(e.TreeNode.CheckedState);
                        }
                        catch ( Exception )
                        {
                        }
                    }
                }

                //
                // Check the scroll tips container node and the nodes below it
                //
                Infragistics.Win.UltraWinTree.UltraTreeNode scrollTipsNode = this.treeFeatures.GetNodeByKey(FEATURENODE_SCROLLTIPS);
                // Nodes under the scroll tips node choose the band's scroll tip field.
                if ( scrollTipsNode != null && scrollTipsNode.IsAncestorOf( e.TreeNode ) )
                {
                    // Only ColumnInfo nodes are handled under the scroll tips node. Other NodeData
                    // leaves the scroll tip field as it was.
                    FeaturePickerPageControl.ColumnInfo columnInfo = 
                        ((FeaturePickerPageControl.NodeInfo)e.TreeNode.Tag).NodeData as FeaturePickerPageControl.ColumnInfo;
                    // This path does not read CheckedState, so checking or unchecking a column
                    // node writes the same field name.
                    if (null != columnInfo)
                    {
                        // Worked cases: BandIndex 0 with ColumnIndex 2 writes the key of
                        // Bands[0].Columns[2] from gridTemp to both grids. ColumnIndex -1 writes
                        // an empty string. A bad index throws, is caught, and writes nothing.
                        try
                        {
                            // get the scrolltip field name ( blank when no scroll tip field has been specified)
                            String fieldName = String.Empty;
                            // A ColumnIndex of -1 or less means no column. The field name then
                            // stays empty, which clears the scroll tip field.
                            if ( columnInfo.ColumnIndex > -1 )
                                fieldName = this.gridTemp.DisplayLayout.Bands[columnInfo.BandIndex].Columns[columnInfo.ColumnIndex].Key;

                            // update the designtime grid
                            this.gridTemp.DisplayLayout.Bands[columnInfo.BandIndex].ScrollTipField =
                            this.gridPreviewFeatures.DisplayLayout.Bands[columnInfo.BandIndex].ScrollTipField =
                                fieldName;
                        }
                        catch ( Exception )
                        {
                        }
                    }
                }
            }
            finally
            {        
                // The flag is cleared before the dirty notification, so any work that notification
                // triggers is not suppressed.
                this.ignorePreviewGridPropertyChangedEvent = false;
            }

            // The dirty notification fires even when no case matched, as long as this suppression
            // flag is off.
            if (!this.dontSetDirtyOnTreeCheck)
            {
                // This runs after the finally block, so it is reached only when the try finished
                // without an exception.
                this.OnSettingsDirty(System.EventArgs.Empty);
            }
        }
    }
}
