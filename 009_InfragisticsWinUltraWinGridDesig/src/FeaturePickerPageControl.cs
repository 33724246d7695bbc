/*
 * Defines the fields, the node key constants, and the construction and teardown of a design-time
 * UserControl that pairs a tree control with a preview grid, and it is hidden from the toolbox.
 * The constructor builds the child controls, forces the preview grid into design mode, and hooks a
 * static theme event and the tree's mouse enter and leave events. OnCreateControl then sets two
 * flags and queues OnPropertyChangedDeferred on the message loop. Dispose releases the component
 * container and removes the theme handler that the constructor added. The private bool fields
 * carry state that members declared elsewhere in this partial class read and write.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinGrid.Design;
using Infragistics.Win.UltraWinTree;

namespace Infragistics.Win.UltraWinGrid.Design
{
	#region Base Class Attribute

	[ToolboxItem(false)]
	partial class FeaturePickerPageControl : System.Windows.Forms.UserControl, IToolTipItem
	{
		#region Private Constants

		/// <summary>
		/// Each key is a short string: one capital letter for a top-level entry, a digit after it
		/// for a child such as "A1", and underscore-joined segments for deeper entries such as
		/// "E1_1" under "E1". No two constants here share a value, and a new constant must keep it
		/// that way, because two equal strings can't be told apart by any comparison.
		/// </summary>
		private const string FEATURENODE_CARDVIEW                                              = "A";
		private const string FEATURENODE_CARDVIEW_BAND                                         = "A1";

		/// <summary>
		/// "B1" and "B2" sit directly under "B" and have no underscore segment, so both are the
		/// same depth as "A1".
		/// </summary>
		private const string FEATURENODE_OUTLOOKGROUPBY                                        = "B";
		private const string FEATURENODE_OUTLOOKGROUPBY_ACTIVE                                 = "B1";
		private const string FEATURENODE_OUTLOOKGROUPBY_SHOWGROUPBYBOX                         = "B2";

		/// <summary>
		/// The "C" keys follow the same pattern: two digit-only children under one letter, with no
		/// further levels.
		/// </summary>
		private const string FEATURENODE_FIXEDHEADERS                                          = "C";
		private const string FEATURENODE_FIXEDHEADERS_ACTIVE                                   = "C1";
		private const string FEATURENODE_FIXEDHEADERS_BAND                                     = "C2";

		/// <summary>
		/// The three "D" keys are sibling choices numbered in order from "D1", with the
		/// default-named key first.
		/// </summary>
		private const string FEATURENODE_AUTOFITSTYLE                                          = "D";
		private const string FEATURENODE_AUTOFITSTYLE_NONE                                     = "D1";
		private const string FEATURENODE_AUTOFITSTYLE_RESIZEALLCOLUMNS                         = "D2";
		private const string FEATURENODE_AUTOFITSTYLE_EXTENDLASTCOLUMN                         = "D3";

		/// <summary>
		/// Scrolling nests more deeply than the groups above it: "E1" and "E2" each have underscore
		/// children, while "E3" and "E4" have none.
		/// </summary>
		private const string FEATURENODE_SCROLLING                                             = "E";
		private const string FEATURENODE_SCROLLBOUNDS                                          = "E1";
		private const string FEATURENODE_SCROLLBOUNDS_LASTROW                                  = "E1_1";
		private const string FEATURENODE_SCROLLBOUNDS_FULLVIEW                                 = "E1_2";
		private const string FEATURENODE_SCROLLSTYLE                                           = "E2";
		private const string FEATURENODE_SCROLLSTYLE_DEFERRED                                  = "E2_1";
		private const string FEATURENODE_SCROLLSTYLE_IMMEDIATE                                 = "E2_2";
		private const string FEATURENODE_SCROLL_SHOW_ROW_REGION_SPLITTER                       = "E3";
		private const string FEATURENODE_SCROLL_SHOW_COL_REGION_SPLITTER                       = "E4";
		private const string FEATURENODE_SCROLLTIPS                                            = "E5";
		/// <summary>
		/// Under "E5" these choice keys carry two extra segments ("E5_1_1" to "E5_1_3"), while the
		/// band key "E5_2" carries one.
		/// </summary>
		private const string FEATURENODE_SCROLLTIPS_DEFAULT                                    = "E5_1_1";
		private const string FEATURENODE_SCROLLTIPS_HIDE                                       = "E5_1_2";
		private const string FEATURENODE_SCROLLTIPS_SHOW                                       = "E5_1_3";
		private const string FEATURENODE_SCROLLTIPS_BAND                                       = "E5_2";

		/// <summary>
		/// Sorting has three flat choices, "F1" to "F3", with no deeper levels.
		/// </summary>
		private const string FEATURENODE_SORTING                                               = "F";
		private const string FEATURENODE_SORTING_DEFAULT                                       = "F1";
		private const string FEATURENODE_SORTING_SINGLE                                        = "F2";
		private const string FEATURENODE_SORTING_MULTI                                         = "F3";

		/// <summary>
		/// Filtering is the largest group. It has five second-level keys, "G1" to "G5", and "G1" to
		/// "G4" each hold three or four choices, such as "G2_1" to "G2_4".
		/// </summary>
		private const string FEATURENODE_FILTERING                                             = "G";
		private const string FEATURENODE_FILTERING_ALLOW                                       = "G1";
		private const string FEATURENODE_FILTERING_ALLOW_DEFAULT                               = "G1_1";
		private const string FEATURENODE_FILTERING_ALLOW_YES                                   = "G1_2";
		private const string FEATURENODE_FILTERING_ALLOW_NO                                    = "G1_3";
		private const string FEATURENODE_FILTERING_ACTION                                      = "G2";
		private const string FEATURENODE_FILTERING_ACTION_DEFAULT                              = "G2_1";
		private const string FEATURENODE_FILTERING_ACTION_APPEARANCES                          = "G2_2";
		private const string FEATURENODE_FILTERING_ACTION_HIDE                                 = "G2_3";
		private const string FEATURENODE_FILTERING_ACTION_DISABLE                              = "G2_4";
		private const string FEATURENODE_FILTERING_RANGE                                       = "G3";
		private const string FEATURENODE_FILTERING_RANGE_DEFAULT                               = "G3_1";
		private const string FEATURENODE_FILTERING_RANGE_ALLROWS                               = "G3_2";
		private const string FEATURENODE_FILTERING_RANGE_SIBLINGROWS                           = "G3_3";
		private const string FEATURENODE_FILTERING_FILTERUITYPE                                = "G4";
		private const string FEATURENODE_FILTERING_FILTERROW_DEFAULT                           = "G4_1";
		private const string FEATURENODE_FILTERING_FILTERROW_FILTERROW                         = "G4_2";
		private const string FEATURENODE_FILTERING_FILTERROW_HEADERICONS                       = "G4_3";
		/// <summary>
		/// "G5" has five third-level keys, "G5_1" to "G5_5", and each of their choices adds a
		/// fourth segment, e.g. "G5_1_1" to "G5_1_7".
		/// </summary>
		private const string FEATURENODE_FILTERING_FILTERROW                                   = "G5";
		private const string FEATURENODE_FILTERING_FILTEROPERANDSTYLE                          = "G5_1";
		private const string FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DEFAULT                  = "G5_1_1";
		private const string FEATURENODE_FILTERING_FILTEROPERANDSTYLE_NONE                     = "G5_1_2";
		private const string FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DISABLED                 = "G5_1_3";
		private const string FEATURENODE_FILTERING_FILTEROPERANDSTYLE_EDIT                     = "G5_1_4";
		private const string FEATURENODE_FILTERING_FILTEROPERANDSTYLE_COMBO                    = "G5_1_5";
		private const string FEATURENODE_FILTERING_FILTEROPERANDSTYLE_DROPDOWNLIST             = "G5_1_6";
		private const string FEATURENODE_FILTERING_FILTEROPERANDSTYLE_USECOLUMNEDITOR          = "G5_1_7";
		private const string FEATURENODE_FILTERING_FILTEROPERATORLOCATION                      = "G5_2";
		private const string FEATURENODE_FILTERING_FILTEROPERATORLOCATION_DEFAULT              = "G5_2_1";
		private const string FEATURENODE_FILTERING_FILTEROPERATORLOCATION_HIDDEN               = "G5_2_2";
		private const string FEATURENODE_FILTERING_FILTEROPERATORLOCATION_ABOVEOPERAND         = "G5_2_3";
		private const string FEATURENODE_FILTERING_FILTEROPERATORLOCATION_WITHOPERAND          = "G5_2_4";
		/// <summary>
		/// This list runs to seventeen choices, the longest in the class, from "G5_3_1" to
		/// "G5_3_17".
		/// </summary>
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE                  = "G5_3";
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DEFAULT          = "G5_3_1";
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_EQUALS           = "G5_3_2";
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_NOTEQUALS        = "G5_3_3";
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LESSTHAN         = "G5_3_4";
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LESSTHANOREQUALTO   = "G5_3_5";
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_GREATERTHAN     = "G5_3_6";
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_GREATERTHANOREQUALTO   = "G5_3_7";
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_LIKE            = "G5_3_8";
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_MATCH           = "G5_3_9";
		/// <summary>
		/// From here on the last segment has two digits, so a plain text comparison puts "G5_3_10"
		/// before "G5_3_2" and doesn't follow the numeric order.
		/// </summary>
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_NOTLIKE         = "G5_3_10";
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTMATCH    = "G5_3_11";
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_STARTSWITH      = "G5_3_12";
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTSTARTWITH   = "G5_3_13";
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_ENDSWITH       = "G5_3_14";
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTENDWITH   = "G5_3_15";
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_CONTAINS        = "G5_3_16";
		private const string FEATURENODE_FILTERING_FILTEROPERATORDEFAULTVALUE_DOESNOTCONTAIN  = "G5_3_17";
		/// <summary>
		/// Five choices, "G5_4_1" to "G5_4_5", with the default-named key first as in the other
		/// "G5" lists.
		/// </summary>
		private const string FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION                   = "G5_4";
		private const string FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_DEFAULT           = "G5_4_1";
		private const string FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_HIDDEN            = "G5_4_2";
		private const string FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_ROW               = "G5_4_3";
		private const string FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_CELL              = "G5_4_4";
		private const string FEATURENODE_FILTERING_FILTERCLEARBUTTONLOCATION_ROWANDCELL        = "G5_4_5";
		/// <summary>
		/// Seven choices; the last two names combine earlier triggers, but each still has a key of
		/// its own ("G5_5_6", "G5_5_7").
		/// </summary>
		private const string FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER                     = "G5_5";
		private const string FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_DEFAULT             = "G5_5_1";
		private const string FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONCELLVALUECHANGE   = "G5_5_2";
		private const string FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONLEAVECELL         = "G5_5_3";
		private const string FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONLEAVEROW          = "G5_5_4";
		private const string FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEY          = "G5_5_5";
		private const string FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEYORLEAVECELL   = "G5_5_6";
		private const string FEATURENODE_FILTERING_FILTEREVALUATIONTRIGGER_ONENTERKEYORLEAVEROW     = "G5_5_7";
		

		/// <summary>
		/// "I1" has no children, while "I2", "I3" and "I4" each begin their choices with the
		/// default-named "_1" key, e.g. "I3_1", then "I3_2" and "I3_3".
		/// </summary>
		private const string FEATURENODE_UPDATING                                              = "I";
		/// <summary>
		/// A digit-only key with no underscore children, unlike its siblings "I2" to "I4".
		/// </summary>
		private const string FEATURENODE_SHOWADDNEWBOX                                         = "I1";
		/// <summary>
		/// The nine add-new choices run from "I2_1" to "I2_9", all one segment below "I2".
		/// </summary>
		private const string FEATURENODE_ALLOWADDNEW                                           = "I2";
		private const string FEATURENODE_ALLOWADDNEW_DEFAULT                                   = "I2_1";
		private const string FEATURENODE_ALLOWADDNEW_YES                                       = "I2_2";
		private const string FEATURENODE_ALLOWADDNEW_NO                                        = "I2_3";
		private const string FEATURENODE_ALLOWADDNEW_TABREPEAT                                 = "I2_4";
		private const string FEATURENODE_ALLOWADDNEW_TEMPLATETOP                               = "I2_5";
		private const string FEATURENODE_ALLOWADDNEW_TEMPLATETOPREP                            = "I2_6";
		private const string FEATURENODE_ALLOWADDNEW_TEMPLATEBOTTOM                            = "I2_7";
		private const string FEATURENODE_ALLOWADDNEW_FIXEDADDROWONTOP                          = "I2_8";
		private const string FEATURENODE_ALLOWADDNEW_FIXEDADDROWONBOTTOM                       = "I2_9";
		private const string FEATURENODE_ALLOWDELETE                                           = "I3";
		private const string FEATURENODE_ALLOWDELETE_DEFAULT                                   = "I3_1";
		private const string FEATURENODE_ALLOWDELETE_YES                                       = "I3_2";
		private const string FEATURENODE_ALLOWDELETE_NO                                        = "I3_3";
		private const string FEATURENODE_ALLOWUPDATE                                           = "I4";
		private const string FEATURENODE_ALLOWUPDATE_DEFAULT                                   = "I4_1";
		private const string FEATURENODE_ALLOWUPDATE_YES                                       = "I4_2";
		private const string FEATURENODE_ALLOWUPDATE_NO                                        = "I4_3";

		/// <summary>
		/// The three selection subgroups are parallel: each has six choices numbered the same way,
		/// so "J1_4", "J2_4" and "J3_4" all name the extended mode.
		/// </summary>
		private const string FEATURENODE_SELECTION                                             = "J";
		private const string FEATURENODE_SELECTROWS                                            = "J1";
		private const string FEATURENODE_SELECTROWS_DEFAULT                                    = "J1_1";
		private const string FEATURENODE_SELECTROWS_NONE                                       = "J1_2";
		private const string FEATURENODE_SELECTROWS_SINGLE                                     = "J1_3";
		private const string FEATURENODE_SELECTROWS_EXTENDED                                   = "J1_4";
		private const string FEATURENODE_SELECTROWS_EXTENDEDAUTODRAG                           = "J1_5";
		private const string FEATURENODE_SELECTROWS_SINGLEAUTODRAG                             = "J1_6";
		private const string FEATURENODE_SELECTCOLUMNS                                         = "J2";
		private const string FEATURENODE_SELECTCOLUMNS_DEFAULT                                 = "J2_1";
		private const string FEATURENODE_SELECTCOLUMNS_NONE                                    = "J2_2";
		private const string FEATURENODE_SELECTCOLUMNS_SINGLE                                  = "J2_3";
		private const string FEATURENODE_SELECTCOLUMNS_EXTENDED                                = "J2_4";
		private const string FEATURENODE_SELECTCOLUMNS_EXTENDEDAUTODRAG                        = "J2_5";
		private const string FEATURENODE_SELECTCOLUMNS_SINGLEAUTODRAG                          = "J2_6";
		private const string FEATURENODE_SELECTCELLS                                           = "J3";
		private const string FEATURENODE_SELECTCELLS_DEFAULT                                   = "J3_1";
		private const string FEATURENODE_SELECTCELLS_NONE                                      = "J3_2";
		private const string FEATURENODE_SELECTCELLS_SINGLE                                    = "J3_3";
		private const string FEATURENODE_SELECTCELLS_EXTENDED                                  = "J3_4";
		private const string FEATURENODE_SELECTCELLS_EXTENDEDAUTODRAG                          = "J3_5";
		private const string FEATURENODE_SELECTCELLS_SINGLEAUTODRAG                            = "J3_6";

		/// <summary>
		/// The four moving choices are direct children "M1" to "M4"; "N" below uses the same
		/// suffixes for the same names.
		/// </summary>
		private const string FEATURENODE_COLUMNMOVING                                          = "M";
		private const string FEATURENODE_COLUMNMOVING_DEFAULT                                  = "M1";
		private const string FEATURENODE_COLUMNMOVING_NOTALLOWED                               = "M2";
		private const string FEATURENODE_COLUMNMOVING_WITHINGROUP                              = "M3";
		private const string FEATURENODE_COLUMNMOVING_WITHINBAND                               = "M4";

		/// <summary>
		/// "N1" to "N4" match "M1" to "M4" by suffix, which keeps the two groups aligned.
		/// </summary>
		private const string FEATURENODE_COLUMNSWAPPING                                        = "N";
		private const string FEATURENODE_COLUMNSWAPPING_DEFAULT                                = "N1";
		private const string FEATURENODE_COLUMNSWAPPING_NOTALLOWED                             = "N2";
		private const string FEATURENODE_COLUMNSWAPPING_WITHINGROUP                            = "N3";
		private const string FEATURENODE_COLUMNSWAPPING_WITHINBAND                             = "N4";

		/// <summary>
		/// Column sizing splits into two subgroups, "O1" for the mode and "O2" for the area, and
		/// each has four choices.
		/// </summary>
		private const string FEATURENODE_COLUMNSIZING                                          = "O";
		private const string FEATURENODE_COLUMNSIZING_ALLOW                                    = "O1";
		private const string FEATURENODE_COLUMNSIZING_DEFAULT                                  = "O1_1";
		private const string FEATURENODE_COLUMNSIZING_NONE                                     = "O1_2";
		private const string FEATURENODE_COLUMNSIZING_SYNCHRONIZED                             = "O1_3";
		private const string FEATURENODE_COLUMNSIZING_FREE                                     = "O1_4";
		private const string FEATURENODE_COLUMNSIZINGAREA                                      = "O2";
		private const string FEATURENODE_COLUMNSIZINGAREA_DEFAULT                              = "O2_1";
		private const string FEATURENODE_COLUMNSIZINGAREA_HEADERSONLY                          = "O2_2";
		private const string FEATURENODE_COLUMNSIZINGAREA_CELLSONLY                            = "O2_3";
		private const string FEATURENODE_COLUMNSIZINGAREA_ENTIRECOLUMN                         = "O2_4";

		/// <summary>
		/// "P" mixes direct leaf keys "P1" to "P3" with a subgroup "P4" that has its own "_n"
		/// children, so a digit-only key under a letter isn't always a leaf.
		/// </summary>
		private const string FEATURENODE_SHOWROWSELECTORS                                      = "P";
		private const string FEATURENODE_SHOWROWSELECTORS_DEFAULT                              = "P1";
		private const string FEATURENODE_SHOWROWSELECTORS_YES                                  = "P2";
		private const string FEATURENODE_SHOWROWSELECTORS_NO                                   = "P3";
		/// <summary>
		/// Five header style choices, "P4_1" to "P4_5".
		/// </summary>
		private const string FEATURENODE_ROWSELECTORHEADERSTYLE                                = "P4";
		private const string FEATURENODE_ROWSELECTORHEADERSTYLE_DEFAULT                        = "P4_1";
		private const string FEATURENODE_ROWSELECTORHEADERSTYLE_NONE                           = "P4_2";
		private const string FEATURENODE_ROWSELECTORHEADERSTYLE_EXTENDFIRSTCOLUMN              = "P4_3";
		private const string FEATURENODE_ROWSELECTORHEADERSTYLE_SEPARATEELEMENT                = "P4_4";
		private const string FEATURENODE_ROWSELECTORHEADERSTYLE_COLUMNCHOOSERBUTTON            = "P4_5";

		/// <summary>
		/// "Q1" holds six sizing choices, "Q1_1" to "Q1_6".
		/// </summary>
		private const string FEATURENODE_ROWSIZING                                             = "Q";
		private const string FEATURENODE_ROWSIZING_ALLOW                                       = "Q1";
		private const string FEATURENODE_ROWSIZING_DEFAULT                                     = "Q1_1";
		private const string FEATURENODE_ROWSIZING_FIXED                                       = "Q1_2";
		private const string FEATURENODE_ROWSIZING_FREE                                        = "Q1_3";
		private const string FEATURENODE_ROWSIZING_SYNCHRONIZED                                = "Q1_4";
		private const string FEATURENODE_ROWSIZING_AUTOFIXED                                   = "Q1_5";
		private const string FEATURENODE_ROWSIZING_AUTOFREE                                    = "Q1_6";
		/// <summary>
		/// The area subgroup uses "Q7" as its key, and its four choices extend that key, e.g.
		/// "Q7_1".
		/// </summary>
		private const string FEATURENODE_ROWSIZINGAREA                                         = "Q7";
		private const string FEATURENODE_ROWSIZINGAREA_DEFAULT                                 = "Q7_1";
		private const string FEATURENODE_ROWSIZINGAREA_ROWSELECTORSONLY                        = "Q7_2";
		private const string FEATURENODE_ROWSIZINGAREA_ROWBORDERSONLY                          = "Q7_3";
		private const string FEATURENODE_ROWSIZINGAREA_ENTIREROW                               = "Q7_4";
		
		/// <summary>
		/// Merged cell keys form two subgroups, "R1" with four choices and "R2" with three.
		/// </summary>
		private const string FEATURENODE_MERGEDCELL                                            = "R";
		private const string FEATURENODE_MERGEDCELLSTYLE                                       = "R1";
		private const string FEATURENODE_MERGEDCELLSTYLE_DEFAULT                               = "R1_1";
		private const string FEATURENODE_MERGEDCELLSTYLE_ALWAYS                                = "R1_2";
		private const string FEATURENODE_MERGEDCELLSTYLE_ONLYWHENSORTED                        = "R1_3";
		private const string FEATURENODE_MERGEDCELLSTYLE_NEVER                                 = "R1_4";
		private const string FEATURENODE_MERGEDCELLCONTENTAREA                                 = "R2";
		private const string FEATURENODE_MERGEDCELLCONTENTAREA_DEFAULT                         = "R2_1";
		private const string FEATURENODE_MERGEDCELLCONTENTAREA_VIRTUALRECT                     = "R2_2";
		private const string FEATURENODE_MERGEDCELLCONTENTAREA_VISIBLERECT                     = "R2_3";

		/// <summary>
		/// Five flat choices, "S1" to "S5", directly under "S".
		/// </summary>
		private const string FEATURENODE_IDATAERRORINFOSUPPORT                                 = "S";
		private const string FEATURENODE_IDATAERRORINFOSUPPORT_DEFAULT                         = "S1";
		private const string FEATURENODE_IDATAERRORINFOSUPPORT_NONE                            = "S2";
		private const string FEATURENODE_IDATAERRORINFOSUPPORT_CELLSONLY                       = "S3";
		private const string FEATURENODE_IDATAERRORINFOSUPPORT_ROWSONLY                        = "S4";
		private const string FEATURENODE_IDATAERRORINFOSUPPORT_ROWSANDCELLS                    = "S5";

		/// <summary>
		/// Fixed rows hold three subgroups, "T1" to "T3", and each has three choices with the
		/// default-named key as "_1".
		/// </summary>
		private const string FEATURENODE_FIXEDROWS                                             = "T";
		private const string FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR                           = "T1";
		private const string FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_DEFAULT                   = "T1_1";
		private const string FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_BUTTON                    = "T1_2";
		private const string FEATURENODE_FIXEDROWS_FIXEDROWINDICATOR_NONE                      = "T1_3";
		private const string FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER                           = "T2";
		private const string FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_DEFAULT                   = "T2_1";
		private const string FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_FIXORDER                  = "T2_2";
		private const string FEATURENODE_FIXEDROWS_FIXEDROWSORTORDER_SORTED                    = "T2_3";
		private const string FEATURENODE_FIXEDROWS_FIXEDROWSTYLE                               = "T3";
		private const string FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_DEFAULT                       = "T3_1";
		private const string FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_BOTTOM                        = "T3_2";
		private const string FEATURENODE_FIXEDROWS_FIXEDROWSTYLE_TOP                           = "T3_3";

		/// <summary>
		/// Summaries hold four subgroups, "U1" to "U4", with six, four, ten and three choices
		/// respectively.
		/// </summary>
		private const string FEATURENODE_SUMMARIES                                             = "U";
		private const string FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES                           = "U1";
		private const string FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_DEFAULT                   = "U1_1";
		private const string FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_TRUE                      = "U1_2";
		private const string FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_FALSE                     = "U1_3";
		private const string FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_BASEDONDATATYPE           = "U1_4";
		private const string FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_SINGLESUMMARY             = "U1_5";
		private const string FEATURENODE_SUMMARIES_ALLOWROWSUMMARIES_SINGLESUMMARYBASEDONDATATYPE = "U1_6";
		private const string FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE                  = "U2";
		private const string FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_DEFAULT          = "U2_1";
		private const string FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_SUMMARYCELLS     = "U2_2";
		private const string FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_SUMMARYCELLSALWAYSBELOWDESCRIPTION = "U2_3";
		private const string FEATURENODE_SUMMARIES_GROUPBYSUMMARYDISPLAYSTYLE_TEXT             = "U2_4";
		/// <summary>
		/// Here "U3_1" is the none-named key and "U3_2" the default-named key, so code can't assume
		/// that a "_1" suffix always names the default.
		/// </summary>
		private const string FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA                          = "U3";
		private const string FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_NONE                     = "U3_1";
		private const string FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_DEFAULT                  = "U3_2";
		private const string FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_BOTTOM                   = "U3_3";
		private const string FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_BOTTOMFIXED                  = "U3_4";
		private const string FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_GROUPBYROWSFOOTER        = "U3_5";
		private const string FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_INGROUPBYROWS            = "U3_6";
		private const string FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_TOP                      = "U3_7";
		private const string FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_TOPFIXED                     = "U3_8";
		private const string FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_HIDEDATAROWFOOTERS       = "U3_9";
		/// <summary>
		/// A two-digit final segment again, so "U3_10" sorts before "U3_2" as text.
		/// </summary>
		private const string FEATURENODE_SUMMARIES_SUMMARYDISPLAYAREA_ROOTROWSFOOTERSONLY      = "U3_10";
		private const string FEATURENODE_SUMMARIES_SUMMARYFOOTERCAPTIONVISIBLE                 = "U4";
		private const string FEATURENODE_SUMMARIES_SUMMARYFOOTERCAPTIONVISIBLE_DEFAULT         = "U4_1";
		private const string FEATURENODE_SUMMARIES_SUMMARYFOOTERCAPTIONVISIBLE_TRUE            = "U4_2";
		private const string FEATURENODE_SUMMARIES_SUMMARYFOOTERCAPTIONVISIBLE_FALSE           = "U4_3";

		/// <summary>
		/// "V1" has no children, and "V2" holds five style choices, "V2_1" to "V2_5".
		/// </summary>
		private const string FEATURENODE_EMPTYROWS = "V";
		private const string FEATURENODE_EMPTYROWS_SHOWEMPTYROWS = "V1";
		private const string FEATURENODE_EMPTYROWS_STYLE = "V2";
		private const string FEATURENODE_EMPTYROWS_STYLE_ALIGNWITHDATAROWS = "V2_1";
		private const string FEATURENODE_EMPTYROWS_STYLE_EXTENDFIRSTCELL = "V2_2";
		private const string FEATURENODE_EMPTYROWS_STYLE_EXTENDROWSELECTOR = "V2_3";
		private const string FEATURENODE_EMPTYROWS_STYLE_HIDEROWSELECTOR = "V2_4";
		private const string FEATURENODE_EMPTYROWS_STYLE_PREFIXWITHEMPTYCELL = "V2_5";

		#endregion //Private Constants

		#region Controls

		/// <summary>
		/// The constructor dereferences gridPreviewFeatures, lblFeatureDescription and treeFeatures
		/// right after InitializeComponent returns, so that call must assign these control fields
		/// first.
		/// </summary>
		private Panel pnlHeader;
		private PictureBox pictureBox19;
		private Panel pnlLeft;
		private Panel pnlRight;
		/// <summary>
		/// This preview grid is switched into design mode in the constructor through the
		/// IGridDesignInfo interface.
		/// </summary>
		private Infragistics.Win.UltraWinGrid.UltraGrid gridPreviewFeatures;
		/// <summary>
		/// The tree whose MouseEnterElement and MouseLeaveElement events the constructor hooks.
		/// </summary>
		private Infragistics.Win.UltraWinTree.UltraTree treeFeatures;
		private Infragistics.Win.Misc.UltraButton cmdApplyFeatures;
		/// <summary>
		/// The component container that Dispose(bool) releases when disposing is true; Dispose
		/// checks it for null first, since this field has no initializer.
		/// </summary>
		private IContainer components;
		private ImageList imageList1;
		private Infragistics.Win.UltraLabelEx lblPreviewDescription;
		private Panel pnlBottom;
		private Panel pnlMain;
		private Infragistics.Win.UltraLabelEx lblFeatureDescriptionTitle;
		/// <summary>
		/// The constructor sets this label's background color once.
		/// </summary>
		private Infragistics.Win.UltraLabelEx lblFeatureDescription;
		private Splitter splitterVert;
		private Infragistics.Win.Misc.UltraLabel lblHeading1;
		private EventHandler onHeading1PaintHandler;

		#endregion //Controls

		#region Private Vars

		/// <summary>
		/// Both grid references start null, and code that reads them must handle that case until
		/// they are assigned.
		/// </summary>
		private UltraGridBase gridBeingDesigned    = null;
		private UltraGridBase gridTemp             = null;
		/// <summary>
		/// Holds a System.Type rather than an instance, and defaults to the UltraGrid type.
		/// </summary>
		private Type typeOfGridBeingDesigned       = typeof( UltraGrid );
		/// <summary>
		/// Of the bool flags that follow, only useApplyMode and
		/// fireDirtyStateChangedInOnPropertyChangedDeferred start true; the rest start false.
		/// </summary>
		private bool tempGridCreated               = false;
		private bool useApplyMode                  = true;
		private bool featuresAddedToTree           = false;
		private bool dontSetDirtyOnTreeCheck       = false;
		private bool ignorePreviewGridPropertyChangedEvent = false;
		private bool inHostInitialize              = false;
		/// <summary>
		/// Starts false; OnCreateControl sets it true just before queuing
		/// OnPropertyChangedDeferred.
		/// </summary>
		private bool deferredOnPropertyChangedPending = false;
		/// <summary>
		/// Defaults to true; OnCreateControl clears it before the creation-time deferred call is
		/// queued.
		/// </summary>
		private bool fireDirtyStateChangedInOnPropertyChangedDeferred = true;

		// Added a flag to track if the code is already within the summary
		// display area processing code.
		//
		private bool isInSummaryDisplayAreaProcessing = false;

		#endregion //Private Vars

		#region Constructor

		/// <summary>
		/// Order matters here: each step after InitializeComponent dereferences a control that the
		/// call must already have created, and the theme subscription made here has to be matched
		/// by the removal in Dispose.
		/// </summary>
		public FeaturePickerPageControl()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			// Since this is for the designer, always put the grid into
			// designmode so it doesn't act like a grid at run time
			//
			((IGridDesignInfo)gridPreviewFeatures).DesignMode = true;

			
			// ThemeChanged is accessed through the type name, so it is a static event, and its
			// invocation list keeps a reference to this control until Dispose removes the handler.
			// Without that removal, the control would stay reachable after it is disposed.
			Infragistics.Win.XPThemes.ThemeChanged += new EventHandler( this.OnThemeChanged );

			// The color is read from Office2003Colors once, at construction, and assigned as a
			// fixed value to the label's appearance.
			this.lblFeatureDescription.Appearance.BackColor		= Office2003Colors.OutlookNavPaneGroupHeaderGradientLight;


			// Hook into the treeview's mouse enter and leave element methods so we can show the 
			// description box when the user is over the description
			this.treeFeatures.MouseEnterElement += new Infragistics.Win.UIElementEventHandler( this.treeFeatures_MouseEnterElement );
			// Unlike the theme handler, these are instance events of a child control, so no static
			// list holds a reference to this control through them.
			this.treeFeatures.MouseLeaveElement += new Infragistics.Win.UIElementEventHandler( this.treeFeatures_MouseLeaveElement );
		}
		#endregion //Constructor

		#region OnCreateControl

		/// <summary>
		/// Runs after the window handle exists, which BeginInvoke requires; queuing the call defers
		/// OnPropertyChangedDeferred until the message loop next processes messages, after the
		/// current creation sequence finishes.
		/// </summary>
		protected override void OnCreateControl()
		{
			// For a UserControl the base call raises Load, so Load handlers have already run by
			// the time anything is queued.
			base.OnCreateControl();

			// Set before posting, so the flag is true from the moment the call is queued until the
			// queued call runs.
			this.deferredOnPropertyChangedPending = true;
			// Cleared so that the queued creation-time run starts with this flag false instead of
			// its default of true.
			this.fireDirtyStateChangedInOnPropertyChangedDeferred = false;
			// BeginInvoke returns immediately and throws if no handle has been created yet, which
			// is why this call is placed here and not in the constructor.
			this.BeginInvoke( new System.Windows.Forms.MethodInvoker( this.OnPropertyChangedDeferred ) );
		}
		#endregion //OnCreateControl

		#region Dispose

		/// <summary>
		/// Follows the standard dispose pattern: managed cleanup happens only when disposing is
		/// true, and the base class is called last.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if( components != null )
					components.Dispose();

				// A new delegate instance works here because delegate removal matches on target
				// and method, so this removes the handler added in the constructor.
				Infragistics.Win.XPThemes.ThemeChanged -= new EventHandler( this.OnThemeChanged );
			}
			// Called on both paths, so the base control releases its own resources even when
			// disposing is false.
			base.Dispose( disposing );
		}
		#endregion //Dispose
	}
	#endregion //Base Class Attribute
}
