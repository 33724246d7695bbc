/*
 * Sets up the chart wizard control. The constructor fills a lookup table of sample values keyed by
 * column type name, styles three rounded boxes whose paint elements draw list items and tabs, sets
 * localized texts, and builds the chart-type list and a per-position table of axis choices. It
 * then binds the preview chart to demo data and fills the color lists. CreateSurrogateDataSource
 * later reads the sample table to build a preview DataTable with the same schema as a bound table.
 * The paint element properties hand out or replace the boxes' objects, and TextPropBarPE rebinds
 * the title bars and grid.
 */
namespace Infragistics.UltraChart.Design {
	using System;
	using System.Drawing;
	using System.Collections;
	using System.ComponentModel;
	using System.Drawing.Design;
	using System.Windows.Forms;
	using System.Data;
	using System.Data.OleDb;
	using System.Data.SqlClient;

	using Infragistics.Shared;
	using Infragistics.Win.Misc;
	using Infragistics.Win.UltraWinTabControl;
	using Infragistics.Win.UltraWinEditors;
	using Infragistics.Docking;

	using Infragistics.UltraChart.Resources;
	using Infragistics.UltraChart.Resources.Appearance;
	using Infragistics.UltraChart.Resources.Editor;
	using Infragistics.UltraChart.Data.Series;
	using Infragistics.UltraChart.Core.Layout;
	using Infragistics.UltraChart.Core.Grid;
	using Infragistics.UltraChart.Core.Annotations;
	using Infragistics.UltraChart.Core.Graphics;
	using Infragistics.UltraChart.Core.Primitives;
	using Infragistics.UltraChart.Core.Style;
	using Infragistics.UltraChart.Layout;
	using Infragistics.UltraChart.Layout.Core;
	using Infragistics.UltraChart.Layout.JS;
	using Infragistics.UltraChart.Shared.Events;
	using Infragistics.UltraChart.Shared.Styles;
	using Infragistics.UltraChart.Data;
	using Infragistics.UltraChart.Designers;
	using Infragistics.UltraChart.Util;
	using IG = Infragistics.UltraChart.Resources.Appearance;
	using SM = Infragistics.UltraChart;
	using Infragistics.UltraChart.Render;
	using Infragistics.Win.UltraWinChart;



	public partial class ChartWizardPane : System.Windows.Forms.UserControl {

		#region Constructor
		public ChartWizardPane() {
			#region Static Initialization
			// The table is filled only when the field is still null, so an existing table is kept
			// as is and its sample dates stay those of the moment it was built.
			if ( null == surrogateTableData ) {
				surrogateTableData = new Hashtable();
				// Reading the clock once makes the six dates consecutive days from a single
				// moment, not values drifting between calls.
				DateTime date = DateTime.Now;				
				// Each short key holds six values, but CreateSurrogateDataSource reads only
				// indices 0 to 4.
				surrogateTableData[ "bool" ] = new object[] { true, false, true, false, true, false };
				surrogateTableData[ "numeric" ] = new object[] { 10, 20, 30, 40, 50, 60 };
				surrogateTableData[ "string" ] = new object[] { "abc", "efg", "hij", "klm", "nmo", "pqr" };
				surrogateTableData[ "char" ] = new object[] { 'a', 'b', 'c', 'd', 'e', 'f' };
				surrogateTableData[ "datetime" ] = new object[] { date, date.AddDays( 1 ), date.AddDays( 2 ), date.AddDays( 3 ), date.AddDays( 4 ), date.AddDays( 5 ) };;
				// The full type-name keys point at the same arrays as the short keys, because
				// lookups use DataColumn.DataType.FullName. A column whose type is not listed
				// here, such as System.Guid, finds no entry and gets no sample values.
				surrogateTableData[ "System.Boolean" ] = surrogateTableData["bool"];
				surrogateTableData[ "System.Byte" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.Char" ] = surrogateTableData["char"];
				surrogateTableData[ "System.Data.OracleClient.OracleBoolean" ] = surrogateTableData["bool"];
				surrogateTableData[ "System.Data.OracleClient.OracleDateTime" ] = surrogateTableData["datetime"];
				surrogateTableData[ "System.Data.OracleClient.OracleNumber" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.Data.OracleClient.OracleString" ] = surrogateTableData["string"];
				surrogateTableData[ "System.Data.SqlTypes.SqlBoolean" ] = surrogateTableData["bool"];
				surrogateTableData[ "System.Data.SqlTypes.SqlByte" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.Data.SqlTypes.SqlDateTime" ] = surrogateTableData["datetime"];
				surrogateTableData[ "System.Data.SqlTypes.SqlDecimal" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.Data.SqlTypes.SqlDouble" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.Data.SqlTypes.SqlInt16" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.Data.SqlTypes.SqlInt32" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.Data.SqlTypes.SqlInt64" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.Data.SqlTypes.SqlSingle" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.Data.SqlTypes.SqlString" ] = surrogateTableData["string"];
				surrogateTableData[ "System.DateTime" ] = surrogateTableData["datetime"];
				surrogateTableData[ "System.Decimal" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.Double" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.Int16" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.Int32" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.Int64" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.SByte" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.Single" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.UInt16" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.UInt32" ] = surrogateTableData["numeric"];
				surrogateTableData[ "System.UInt64" ] = surrogateTableData["numeric"];
			}
			#endregion // Static Initialization

			//
			// Required for Windows Form Designer support
			//			
			InitializeComponent();

			// load settings
			LoadSettings();

			// The boxes start with empty rectangles and only carry shape and paint settings here;
			// all three use the same corner roundness of 5.
			listItemBox = new Box( new Rectangle( 0, 0, 0, 0 ) );
			tabNormalBox = new Box( new Rectangle( 0, 0, 0, 0 ) );
			tabOverBox = new Box( new Rectangle( 0, 0, 0, 0 ) );
			listItemBox.Roundness = 5;
			tabNormalBox.Roundness = 5;
			tabOverBox.Roundness = 5;

			//setting the fill properties of the labels;
			listItemBox.PE.Fill = Color.FromArgb(10,62,152);
			listItemBox.PE.FillStopColor = Color.FromArgb(88,134,213);
			listItemBox.PE.FillOpacity = 255;
			listItemBox.PE.FillStopOpacity = 255;
			listItemBox.PE.FillGradientStyle = GradientStyle.Vertical;
			listItemBox.PE.ElementType = PaintElementType.Gradient;
			listItemBox.PE.Stroke = Color.White;
			//setting the tab normal color
			tabNormalBox.PE.StrokeWidth = 0;
			tabNormalBox.PE.FillStopColor = Color.White;
			// The chained assignment gives Stroke and Fill the same blue, so the vertical gradient
			// runs from that blue to white with no visible outline.
			tabNormalBox.PE.Stroke = tabNormalBox.PE.Fill = Color.FromArgb(12,64,153);
			tabNormalBox.PE.FillOpacity = 255;
			tabNormalBox.PE.FillStopOpacity = 255;
			tabNormalBox.PE.FillGradientStyle = GradientStyle.Vertical;
			tabNormalBox.PE.ElementType = PaintElementType.Gradient;
			// setting the tab mouse over appearance
			tabOverBox.PE.StrokeWidth = 0;
			// The hover look matches the normal tab except for this brighter stop color, so only
			// the bottom of the gradient changes on hover.
			tabOverBox.PE.FillStopColor = Color.FromArgb( 4, 101, 241 );
			tabOverBox.PE.Stroke = tabOverBox.PE.Fill = Color.FromArgb(12,64,153);
			tabOverBox.PE.FillOpacity = 255;
			tabOverBox.PE.FillStopOpacity = 255;
			tabOverBox.PE.FillGradientStyle = GradientStyle.Vertical;
			tabOverBox.PE.ElementType = PaintElementType.Gradient;

			// All four title bars share tabOverBox's paint element object, so later edits to TabOverPE
			// also show up on them unless TextPropBarPE replaces it.
			titleWithFont1.PE = titleWithFont2.PE = titleWithFont3.PE = titleWithFont4.PE = tabOverBox.PE;

			// Button Text set
			cmdUnbindFromDataSource2.Text = SR.GetString( "LD_Bind" );

			// Labels Text set
			label5.Text = SR.GetString( "DS_Task_Axes" );

			// Each page caption comes from the key "TabTitle_" plus the page's Name, so renaming a
			// page in the designer changes the resource key it needs.
			foreach(TabPage tabPage in tabControl1.TabPages) 
				tabPage.Text = SR.GetString( "TabTitle_" + tabPage.Name );


			// Composite is left out of this list; ListedChartTypes gives the type at each position.
			listBox1.L.Items.Clear();
			// Each entry's text comes from the key "SR_" plus the enum name. When the lookup
			// returns null or an empty string, the raw enum name is shown instead.
			foreach ( ChartType v in ListedChartTypes ){
				if ( ChartType.Composite == v )
					continue;
				string getString = SR.GetString( "SR_" + v.ToString() );
				if ( null == getString || 0 == getString.Length )
					getString = v.ToString();
				listBox1.L.Items.Add( getString );
			}


			label5.Text = SR.GetString("DS_CorrectFormatString");

			label4.Text = SR.GetString( "DS_DataLabels_Text" );
			label3.Text = SR.GetString("DS_Legend_Text1");
			label6.Text = SR.GetString("DS_Title_Text1");
			label1.Text = SR.GetString("DS_DataSource_Text1");
			checkBox2.Text = SR.GetString("DS_DataSource_Text2");
			checkBox1.Text = SR.GetString("DS_DataSource_Text3");
			checkBox4.Text = SR.GetString("DS_DataSource_Text4");
			label2.Text = SR.GetString("DS_DataSource_Text5");
			checkBox9.Text = SR.GetString("DS_Checkbox_DataLabels");
			newLabelControl12.Text2 = SR.GetString("DS_AxisSettings");
			newLabelControl6.Text1 = SR.GetString("DS_ColorModel_Text1");
			newLabelControl6.Text2 = SR.GetString("DS_ColorModel_Text2");


			// list box Bitmap
			System.Resources.ResourceManager rm = new System.Resources.ResourceManager( typeof(ChartWizardPane) );

			// Both picture boxes load the same resource, "pictureBox1.Image", from this control's
			// resources; the cast throws if that resource is not a Bitmap.
			pictureBox2.Image = (Bitmap)rm.GetObject ("pictureBox1.Image");
			pictureBox4.Image = (Bitmap)rm.GetObject ("pictureBox1.Image");

			checkBox5.Text = SR.GetString("CHK_Visible");
			checkBox6.Text = SR.GetString("CHK_CategoryVisible");
			checkBox7.Text = SR.GetString("CHK_MinorGridLines");
			checkBox8.Text = SR.GetString("CHK_MajorGridLines");
			newLabelControl8.Text1 = SR.GetString("DS_ColorModel_Text4");
			newLabelControl8.Text2 = SR.GetString("DS_ColorModel_Text4_1");
			newLabelControl9.Text1 = SR.GetString("DS_ColorModel_Text5");
			newLabelControl9.Text2 = SR.GetString("DS_ColorModel_Text5_1");
			showLegend.Text = SR.GetString("DS_ShowLegend");
			newLabelControl14.Text1 = SR.GetString("DS_ShowLegend_1");
			newLabelControl14.Text2 = SR.GetString("DS_ShowLegend_2");
			radioButton2.Text = SR.GetString("DS_LegendLocationRight");
			radioButton4.Text = SR.GetString("DS_LegendLocationBottom");
			radioButton1.Text = SR.GetString("DS_LegendLocationLeft");
			radioButton3.Text = SR.GetString("DS_LegendLocationTop");
			axisWizardTabControl.Tabs[0].Text = SR.GetString("DS_Axes_Primary");
			newLabelControl13.Text1 = SR.GetString("DS_Axes_Gridlines");
			newLabelControl3.Text1 = SR.GetString("DS_Title_Bottom");
			newLabelControl2.Text1 = SR.GetString("DS_Title_Top");
			newLabelControl4.Text1 = SR.GetString("DS_Title_Left");
			newLabelControl5.Text1 = SR.GetString("DS_Title_Right");

			// These arrays are shared between positions of mAxesName, so changing an AxisSettings
			// in one of them changes it for every position that uses that array.
			AxisSettings[] all2  = new AxisSettings[2] { 
				new AxisSettings(SR.GetString("X_Text"), "Axis.X"), new AxisSettings(SR.GetString("Y_Text"), "Axis.Y")
			};

			AxisSettings[] all3  = new AxisSettings[3] { 
				new AxisSettings(SR.GetString("X_Text"), "Axis.X"), new AxisSettings(SR.GetString("Y_Text"), "Axis.Y"), new AxisSettings(SR.GetString("Z_Text"), "Axis.Z")
			};

			AxisSettings[] all4  = new AxisSettings[4] { 
				new AxisSettings(SR.GetString("X_Text"), "Axis.X"), new AxisSettings(SR.GetString("Y_Text"), "Axis.Y"), new AxisSettings(SR.GetString("X2_Text"), "Axis.X2"), new AxisSettings(SR.GetString("Y2_Text"), "Axis.Y2")
			};

			AxisSettings[] yzAxes  = new AxisSettings[4] { 
				new AxisSettings(SR.GetString("Y_Text"), "Axis.Y"), new AxisSettings(SR.GetString("Z_Text"), "Axis.Z"), new AxisSettings(SR.GetString("Y2_Text"), "Axis.Y2"), new AxisSettings(SR.GetString("Z2_Text"), "Axis.Z2")
			};

			AxisSettings[] xzAxes  = new AxisSettings[4] { 
				new AxisSettings(SR.GetString("X_Text"), "Axis.X"), new AxisSettings(SR.GetString("Z_Text"), "Axis.Z"), new AxisSettings(SR.GetString("X2_Text"), "Axis.X2"), new AxisSettings(SR.GetString("Z2_Text"), "Axis.Z2")
			};

			AxisSettings[] radialAxes  = new AxisSettings[2] { 
				new AxisSettings(SR.GetString("Radial_Text"), "Axis.X"), new AxisSettings(SR.GetString("Y_Text"), "Axis.Y")
			};

			// Chart types that show only labels get a single entry whose second argument names a
			// labels path instead of an axis.
			AxisSettings[] pie3DLabels  = new AxisSettings[1] { 
				new AxisSettings(SR.GetString("Pie_Text"), "PieChart3D.Labels")
			};
			AxisSettings[] doughnutLabels  = new AxisSettings[1] { 
				new AxisSettings(SR.GetString("Pie_Text"), "DoughnutChart.Labels")
			};

			#region mAxesName
			// There are 51 entries, read by position, so inserting one shifts every later
			// position. Index 34 holds null rather than an array, so code reading an entry must
			// expect no axis list. Index 19 gets its own one-element array holding only the Y
			// axis.
			mAxesName = new AxisSettings[][] {
												 all2,
												 all2,
												 all2,
												 all2,
												 pie3DLabels,
												 all2,
												 all2,
												 all2,
												 all3,
												 all3,
												 all3,
												 all3,
												 all3,
												 pie3DLabels,
												 all2,
												 all2,
												 all2,
												 yzAxes,
												 xzAxes,
												 new AxisSettings[1] { new AxisSettings(SR.GetString("Y_Text"), "Axis.Y") },
												 doughnutLabels,
												 all2,
												 all2,
												 all4,
												 all4,
												 all2,
												 all2,
												 all2,
												 radialAxes,
												 all4,
												 all4,
												 all4,
												 all4,
												 all4,
												 null,
												 doughnutLabels,
												 yzAxes,
												 xzAxes,
												 all3,
												 all3,
												 all2,
												 all2,
												 all3,
												 all3,
												 new AxisSettings[1] { new AxisSettings(SR.GetString("Pie_Text"), "FunnelChart.Labels") },
												 new AxisSettings[1] { new AxisSettings(SR.GetString("Pie_Text"), "FunnelChart3D.Labels") },
												 new AxisSettings[1] { new AxisSettings(SR.GetString("Pie_Text"), "PyramidChart.Labels") },
												 new AxisSettings[1] { new AxisSettings(SR.GetString("Pie_Text"), "PyramidChart3D.Labels") },
												 new AxisSettings[1] { new AxisSettings(SR.GetString("Pie_Text"), "ConeChart3D.Labels") },
												 all3,
												 all3,
			};
			#endregion // mAxesName

			// The handler is attached to the inner TextBox of the rounded text box, because text
			// changes are raised there.
			roundRectTextBox1.TextBox.TextChanged += new EventHandler(roundRectTextBox1_TextChanged);

			// The preview chart gets its demo table and is bound during construction, so it has
			// data before any user choice.
			ultraChart1.Data.DataSource = DemoTable.AllPositive();
			ultraChart1.Data.DataBind();

			ultraChart1.Border.CornerRadius = 5;
			// Tooltips are switched off on the preview chart.
			ultraChart1.Tooltips.Display = TooltipDisplay.Never;

			// adding all the color scheme names to the appropriate QA		
			string[] strNames = Enum.GetNames(typeof(ColorModels));

			listBox2.L.Items.Clear();
			for(int i = 0; i < strNames.Length; i++)
				listBox2.L.Items.Add( strNames[i] );						

			listBox3.L.Items.Clear();
			listBox4.L.Items.Clear();
			string[] names = Enum.GetNames(typeof(ColorScaling));

			// listBox3 gets the ColorScaling names in the same value order.
			listBox3.L.Items.AddRange(names);
			// listBox4 starts with the axis entries at position 0 (X and Y) until another position
			// is chosen.
			listBox4.L.Items.AddRange(mAxesName[ 0 ]);

			// These three setup calls run last, after every list and text above has been filled.
			InitLabelsSection();
			InitWizardEvents();
			UpdateCheckboxes();
		}




		#endregion Constructor

		#region Initiation
		/// <summary>
		/// Builds a small DataTable with the same column names and types as the bound table, filled
		/// with sample values so the designer can preview without live data. Returns null when the
		/// source is neither a DataTable nor a DataSet, or when it has no columns. dataMember names
		/// the new table; columns come from the DataSet table it names, else from the first table. cm and
		/// relationName are not read here.
		/// </summary>
		private object CreateSurrogateDataSource( object datasource, string dataMember, 
			CurrencyManager cm, string relationName )
		{
			DataTable dtSurrogate = null;
			DataTable dtPropertyDescriptor = null;
			if ( datasource is DataTable ) {
				dtSurrogate = new DataTable( ((DataTable)datasource).TableName );
				dtPropertyDescriptor = (DataTable)datasource;
			}
			else if ( datasource is DataSet ) {
				// The table name follows dataMember even when the DataSet has no table by that
				// name. In that case the columns still come from the first table: dataMember
				// "Orders" on a set without it yields a table named "Orders" with the first
				// table's columns. A DataSet with no tables reaches Tables[0] on either path, and
				// the collection indexer raises an exception.
				if ( null != dataMember )
					dtSurrogate = new DataTable( dataMember );
				else
					dtSurrogate = new DataTable( ((DataSet)datasource).Tables[ 0 ].TableName );
				if ( null != dataMember && ((DataSet)datasource).Tables.Contains( dataMember ) )
					dtPropertyDescriptor = ((DataSet)datasource).Tables[ dataMember ];
				else
					dtPropertyDescriptor = ((DataSet)datasource).Tables[ 0 ];
			}

			if ( null != dtSurrogate && null != dtPropertyDescriptor ) {
				int cCol;
				// A source table with zero columns yields null instead of an empty table.
				if ( 0 < ( cCol = dtPropertyDescriptor.Columns.Count ) ) {
					foreach ( DataColumn c in dtPropertyDescriptor.Columns )
						dtSurrogate.Columns.Add( c.ColumnName, c.DataType );
					
					// Five rows are built, and i picks the sample at the same index from each
					// value array.
					for ( int i = 0; i < 5; i++ ) {
						object[] os = new object[ cCol ];
						for ( int j = 0; j < os.Length; j++ ) {
							DataColumn c = dtSurrogate.Columns[ j ];
							// The lookup uses the column's full type name. When no array matches,
							// the cell is left null in the row array.
							object[] values = (object[])surrogateTableData[ c.DataType.FullName ];
							if ( null != values ) {
								// Only int samples get rng.Next(30) added, so numeric columns vary
								// between previews. Chars, strings, booleans and dates are copied
								// unchanged, so every preview has the same text and date columns.
								if ( values[ i ] is int )
									os[ j ] = ( (int)values[ i ] ) + rng.Next( 30 );
								else
									os[ j ] = values[ i ];
							}
						}
						// Each row array has one slot per column, in the same order the columns
						// were added above.
						dtSurrogate.Rows.Add( os );
					}
				}
				else
					dtSurrogate = null;
			}
			return dtSurrogate;
		}

		#endregion Initiation

		#region Container Drawing

		#region ListBox
		/// <summary>
		/// The getter returns the box's own paint element, so editing its properties changes how
		/// list items paint. The setter replaces the object outright.
		/// </summary>
		public IG.PaintElement ListBoxPE {
			get { return listItemBox.PE;	}
			set { listItemBox.PE = value; }
		}
		#endregion ListBox

		#region TabPageNormal
		/// <summary>
		/// The getter returns the paint element the normal tab box uses, and the setter swaps in a
		/// new object for that box only.
		/// </summary>
		public IG.PaintElement TabNormalPE {
			get { return tabNormalBox.PE;	}
			set { tabNormalBox.PE = value; }
		}
		#endregion TabPageNormal		

		#region TabPageOver
		/// <summary>
		/// Replacing the object through this setter changes only tabOverBox. The title bars keep
		/// the object they were given in the constructor.
		/// </summary>
		public IG.PaintElement TabOverPE {
			get { return tabOverBox.PE;	}
			set { tabOverBox.PE = value; }
		}
		#endregion TabPageOver		

		#region TextPropBarPE
		/// <summary>
		/// The getter returns the last value set, not the object the title bars received in the
		/// constructor. The setter makes the grid and all four title bars share one object, so
		/// later edits to it show on all five.
		/// </summary>
		public IG.PaintElement TextPropBarPE {
			get { return _TextPropBarPE;	}
			set {
				_TextPropBarPE = value;
				this.gridControl1.PE = titleWithFont1.PE = titleWithFont2.PE = titleWithFont3.PE = titleWithFont4.PE = _TextPropBarPE;
 			}
		}
		#endregion TextPropBarPE
		#endregion Container Drawing

		#region IDispose
		/// <summary>
		/// components holds what the designer code created. It is disposed only on an explicit
		/// dispose, and the base class runs last to release the control itself.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		#endregion IDispose
	}
}
