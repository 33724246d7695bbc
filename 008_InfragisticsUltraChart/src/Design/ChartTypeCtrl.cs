/*
 * Builds a chart-type picker for a chart editor: a tab control filled with 48-pixel icon boxes,
 * one per chart type, cut from a single embedded tile image. A static table maps each chart type
 * to its tile index and its category tabs. ResetTabs walks the enum values and places a PictureBox
 * for each table entry on the All tab, on each of its category tabs, and on the Composite tab
 * unless the enum field hides it there. Each box's name carries its chart type, so the mouse
 * handlers parse it back to swap normal, hover and selected tiles and, on a click, store the
 * choice and finish. Call SetValue before ResetTabs, and ResetTabs before SetComposite.
 */
#region Using directives

using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;

using Infragistics.Win;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Editor;

#endregion

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// Summary description for ChartTypeCtrl.
	/// </summary>
	public class ChartTypeCtrl : ChartEditorControlBase
	{
		#region Fields

		/// <summary>
		/// Upper bound on the height that ResetTabs may grow the control to; larger grids scroll
		/// inside the All tab instead.
		/// </summary>
		internal const int CONTROL_MAXHEIGHT = 290; // pixels
		internal const int ICON_HEIGHT       = 48; // pixels

		private const int ICON_WIDTH        = 48; // pixels
		private const int INTERICON_SPACING = 4;  // pixels
		private const int PADDING_TOPLEFT   = 2;  // pixels
		private const int PICTUREBOX_WIDTH  = 48; // pixels
		private const int PICTUREBOX_HEIGHT = 48; // pixels
		/// <summary>
		/// Allowance for the tab strip, added when ResetTabs sizes the control to fit the icon
		/// rows.
		/// </summary>
		private const int HEIGHT_OF_TAB_AREA = 28;  // pixels
		private const int SKINIMAGE_ROWS     = 13; // images
		private const int SKINIMAGE_COLS     = 12; // images
		/// <summary>
		/// The skin holds three tile sets: normal at SkinIndex, hover at SkinIndex + 52 (13 * 4)
		/// and selected at SkinIndex + 104 (13 * 8), out of 12 * 13 = 156 tiles.
		/// </summary>
		internal const int HOVER_IMAGE_OFFSET    = SKINIMAGE_ROWS * 4;
		internal const int SELECTED_IMAGE_OFFSET = SKINIMAGE_ROWS * 8;
		/// <summary>
		/// Starts as four icons plus spacing, (48 + 4) * 4 + 2 = 210; the static constructor then
		/// adds the vertical scrollbar width, which is why this is readonly rather than const.
		/// </summary>
		internal static readonly int CONTROL_WIDTH     = ((ICON_WIDTH + INTERICON_SPACING) * 4) + PADDING_TOPLEFT;

		private ChartType ctype;
		/// <summary>
		/// A fixed display order of chart types, exposed through OrderedChartTypes; ResetTabs does
		/// not use it and places icons in enum value order.
		/// </summary>
		private static readonly ChartType[] _OrderedChartTypes = new ChartType[]
		{
			ChartType.ColumnChart,
			ChartType.ColumnChart3D,
			ChartType.StackColumnChart,
			ChartType.Stack3DColumnChart,
			ChartType.LineChart,
			ChartType.StackLineChart,
			ChartType.AreaChart,
			ChartType.StackAreaChart,
			ChartType.BarChart,
			ChartType.BarChart3D,
			ChartType.StackBarChart,
			ChartType.Stack3DBarChart,
			ChartType.AreaChart3D,
			ChartType.ScatterChart,
			ChartType.HeatMapChart,
			ChartType.HeatMapChart3D,
			ChartType.DoughnutChart,
			ChartType.BubbleChart,
			ChartType.ColumnLineChart,
			ChartType.Composite,
			ChartType.PieChart3D,
			ChartType.CandleChart,
			ChartType.LineChart3D,
			ChartType.DoughnutChart3D,
			ChartType.PieChart,
			ChartType.RadarChart,
			ChartType.SplineChart,
			ChartType.SplineAreaChart,
			ChartType.HistogramChart,
			ChartType.ScatterLineChart,
			ChartType.ParetoChart,
			ChartType.StepLineChart,
			ChartType.StackSplineAreaChart,
			ChartType.StepAreaChart,
			ChartType.StackSplineChart,
			ChartType.BoxChart,
			ChartType.CylinderStackColumnChart3D,
			ChartType.CylinderColumnChart3D,
			ChartType.CylinderStackBarChart3D,
			ChartType.CylinderBarChart3D,
			ChartType.PolarChart,
			ChartType.ProbabilityChart,
			ChartType.PointChart3D,
			ChartType.FunnelChart,
			ChartType.FunnelChart3D,
			ChartType.PyramidChart,
			ChartType.PyramidChart3D,
			ChartType.ConeChart3D,
			ChartType.SplineChart3D,
			ChartType.SplineAreaChart3D,
			ChartType.GanttChart
		};
		/// <summary>
		/// Docked to fill the control; its tabs are rebuilt from scratch by each ResetTabs call.
		/// </summary>
		private UltraTabControl _MainTabControl = new UltraTabControl();
		/// <summary>
		/// Shared by every picture box; each box's tip text is its chart type's enum name.
		/// </summary>
		private System.Windows.Forms.ToolTip _MainTooltip = new System.Windows.Forms.ToolTip();

		/// <summary>
		/// Value type, so the Hashtable stores boxed copies and every cast out of the table yields
		/// a fresh copy; edits to that copy do not reach the table.
		/// </summary>
		internal struct ChartIconInfo
		{
			public int SkinIndex;
			public bool Visible;
			public string[] Categories;

			public ChartIconInfo(int skinIndex, bool visible, string[] categories)
			{
				this.SkinIndex = skinIndex;
				this.Visible = visible;
				this.Categories = categories;
			}
		}

		/// <summary>
		/// Keys of the category tabs; each string in a ChartIconInfo's Categories must match one of
		/// these for ResetTabs to find its tab.
		/// </summary>
		private static readonly string[] _Categories= new string[]{
			"Bar",
			"Line",
			"XY",
			"Other"
		};

		/// <summary>
		/// Loaded once per type from the embedded PNG and cut into a 12 by 13 grid of 48-pixel
		/// tiles with 4-pixel gaps and a 2-pixel margin; the resource must exist under this exact
		/// name for the type to initialize.
		/// </summary>
		private static readonly TileSkin _ChartImagesSkin = new TileSkin(
			(Bitmap)Bitmap.FromStream(
			typeof(ChartTypeCtrl).Assembly.GetManifestResourceStream(
			"Infragistics.UltraChart.Design.chartComposite.png")),
			new Size(ICON_WIDTH, ICON_HEIGHT), new Size(SKINIMAGE_COLS, SKINIMAGE_ROWS), 
			new Size(INTERICON_SPACING, INTERICON_SPACING),new Size(PADDING_TOPLEFT, PADDING_TOPLEFT));

		/// <summary>
		/// Keyed by ChartType, valued by boxed ChartIconInfo; filled once by the static constructor
		/// and only read afterwards.
		/// </summary>
		private static readonly Hashtable _ChartIconInfoTable = new Hashtable();

		#endregion Fields

		#region Initialization

		/// <summary>
		/// Field initializers run before this body, so the Hashtable and skin already exist when
		/// the table is filled.
		/// </summary>
		static ChartTypeCtrl() 
		{
			InitializeChartIconInfoTable();
			CONTROL_WIDTH += SystemInformation.VerticalScrollBarWidth;
		}

		/// <summary>
		/// Tile indices are handed out in call order, so each line's position must match where that
		/// chart's icon sits in the skin image. Hashtable.Add throws on a repeated key, so adding a
		/// chart type twice fails type initialization.
		/// </summary>
		static private void InitializeChartIconInfoTable() 
		{
            // this way for maintainability and/or to allow for future changes to the image skin
			int index = 0;
			ChartIconInfoTable.Add(ChartType.ColumnChart, new ChartIconInfo(index++, true,  new string[] { "Bar" })); 
			ChartIconInfoTable.Add(ChartType.LineChart, new ChartIconInfo(index++, true, new string[] { "Line" }));
	        ChartIconInfoTable.Add(ChartType.BarChart, new ChartIconInfo(index++, true,  new string[] { "Bar" })); 
			ChartIconInfoTable.Add(ChartType.AreaChart3D, new ChartIconInfo(index++, true, new string[] { "Line" }));
			ChartIconInfoTable.Add(ChartType.DoughnutChart, new ChartIconInfo(index++, true, new string[] { "Other" }));    
			ChartIconInfoTable.Add(ChartType.CandleChart, new ChartIconInfo(index++, true, new string[] { "Other" }));     
			ChartIconInfoTable.Add(ChartType.RadarChart, new ChartIconInfo(index++, true, new string[] { "Other" }));    
			ChartIconInfoTable.Add(ChartType.ScatterLineChart, new ChartIconInfo(index++, true, new string[] { "XY" }));     
			ChartIconInfoTable.Add(ChartType.ParetoChart, new ChartIconInfo(index++, true, new string[] { "Bar" }));    
			ChartIconInfoTable.Add(ChartType.CylinderBarChart3D, new ChartIconInfo(index++, true, new string[] { "Bar" }));   
			ChartIconInfoTable.Add(ChartType.StackSplineChart, new ChartIconInfo(index++, true, new string[] { "Line" }));    
			ChartIconInfoTable.Add(ChartType.PyramidChart, new ChartIconInfo(index++, true, new string[] { "Other" }));     
			ChartIconInfoTable.Add(ChartType.ProbabilityChart, new ChartIconInfo(index++, true, new string[] { "XY" }));    
			ChartIconInfoTable.Add(ChartType.ColumnChart3D, new ChartIconInfo(index++, true, new string[] { "Bar" }));     
			ChartIconInfoTable.Add(ChartType.StackLineChart, new ChartIconInfo(index++, true, new string[] { "Line" }));    
			ChartIconInfoTable.Add(ChartType.BarChart3D, new ChartIconInfo(index++, true, new string[] { "Bar" }));  
			ChartIconInfoTable.Add(ChartType.ScatterChart, new ChartIconInfo(index++, true, new string[] { "XY" }));  
			ChartIconInfoTable.Add(ChartType.BubbleChart, new ChartIconInfo(index++, true, new string[] { "Other" }));   
			ChartIconInfoTable.Add(ChartType.LineChart3D, new ChartIconInfo(index++, true, new string[] { "Line" }));   
			ChartIconInfoTable.Add(ChartType.SplineChart, new ChartIconInfo(index++, true, new string[] { "Line" }));    
			ChartIconInfoTable.Add(ChartType.StepLineChart, new ChartIconInfo(index++, true, new string[] { "Line" })); 
			ChartIconInfoTable.Add(ChartType.CylinderStackColumnChart3D, new ChartIconInfo(index++, true, new string[] { "Bar" })); 
			ChartIconInfoTable.Add(ChartType.BoxChart, new ChartIconInfo(index++, true, new string[] { "Other" }));  
			ChartIconInfoTable.Add(ChartType.PolarChart, new ChartIconInfo(index++, true, new string[] { "XY" })); 
			ChartIconInfoTable.Add(ChartType.PyramidChart3D, new ChartIconInfo(index++, true, new string[] { "Other" })); 
			ChartIconInfoTable.Add(ChartType.SplineAreaChart3D, new ChartIconInfo(index++, true, new string[] { "Line" }));
			ChartIconInfoTable.Add(ChartType.StackColumnChart, new ChartIconInfo(index++, true, new string[] { "Bar" }));
			ChartIconInfoTable.Add(ChartType.AreaChart, new ChartIconInfo(index++, true, new string[] { "Line" }));
			ChartIconInfoTable.Add(ChartType.StackBarChart, new ChartIconInfo(index++, true, new string[] { "Bar" })); 
			ChartIconInfoTable.Add(ChartType.HeatMapChart, new ChartIconInfo(index++, true, new string[] { "XY" }));   
			ChartIconInfoTable.Add(ChartType.ColumnLineChart, new ChartIconInfo(index++, true, new string[] { "Other" })); 
			ChartIconInfoTable.Add(ChartType.DoughnutChart3D, new ChartIconInfo(index++, true, new string[] { "Other" }));  
			ChartIconInfoTable.Add(ChartType.SplineAreaChart, new ChartIconInfo(index++, true, new string[] { "Line" }));  
			ChartIconInfoTable.Add(ChartType.StackSplineAreaChart, new ChartIconInfo(index++, true, new string[] { "Line" }));
			ChartIconInfoTable.Add(ChartType.CylinderColumnChart3D, new ChartIconInfo(index++, true, new string[] { "Bar" })); 			
			ChartIconInfoTable.Add(ChartType.GanttChart, new ChartIconInfo(index++, true, new string[] { "Other" })); 
			ChartIconInfoTable.Add(ChartType.FunnelChart, new ChartIconInfo(index++, true, new string[] { "Other" })); 
			ChartIconInfoTable.Add(ChartType.ConeChart3D, new ChartIconInfo(index++, true, new string[] { "Other" })); 
			ChartIconInfoTable.Add(ChartType.SplineChart3D, new ChartIconInfo(index++, true, new string[] { "Line" }));
			ChartIconInfoTable.Add(ChartType.Stack3DColumnChart, new ChartIconInfo(index++, true, new string[] { "Bar" }));   
			ChartIconInfoTable.Add(ChartType.StackAreaChart, new ChartIconInfo(index++, true, new string[] { "Line" }));
			ChartIconInfoTable.Add(ChartType.Stack3DBarChart, new ChartIconInfo(index++, true, new string[] { "Bar" }));
			ChartIconInfoTable.Add(ChartType.HeatMapChart3D, new ChartIconInfo(index++, true, new string[] { "Other" }));
			ChartIconInfoTable.Add(ChartType.PieChart3D, new ChartIconInfo(index++, true, new string[] { "Other" }));
			ChartIconInfoTable.Add(ChartType.PieChart, new ChartIconInfo(index++, true, new string[] { "Other" }));
			ChartIconInfoTable.Add(ChartType.HistogramChart, new ChartIconInfo(index++, true, new string[] { "Bar" }));
			ChartIconInfoTable.Add(ChartType.StepAreaChart, new ChartIconInfo(index++, true, new string[] { "Line" }));
			ChartIconInfoTable.Add(ChartType.CylinderStackBarChart3D, new ChartIconInfo(index++, true, new string[] { "Bar" }));
			ChartIconInfoTable.Add(ChartType.Composite, new ChartIconInfo(index++, true, new string[] { "Other" }));
			ChartIconInfoTable.Add(ChartType.FunnelChart3D, new ChartIconInfo(index++, true, new string[] { "Other" }));
			// The final entry takes index without incrementing, giving 51 entries with indices 0
			// through 50.
			ChartIconInfoTable.Add(ChartType.PointChart3D, new ChartIconInfo(index, true, new string[] { "XY" }));   
		}

		#endregion Initialization

		#region Public Methods

		/// <summary>
		/// Width is set to CONTROL_WIDTH here and ResetTabs reads it to decide where each icon row
		/// wraps.
		/// </summary>
		public ChartTypeCtrl(ChartUIEditorBase ed) : base(ed)
		{
			this.Controls.Add(_MainTabControl);
			_MainTabControl.Dock = DockStyle.Fill;

			// A 10 ms delay makes tooltips appear almost at once while hovering over icons.
			_MainTooltip.InitialDelay = 10;

			this.Width = CONTROL_WIDTH;
		}
		#endregion Public Methods

		#region Event Handlers
		/// <summary>
		/// Records the clicked chart type so GetValue returns it, then ends the edit through done.
		/// </summary>
		private void pictureBoxes_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			PictureBox pb = sender as PictureBox;

			ctype = GetChartType(pb.Name);
			done();
			
		}

		/// <summary>
		/// Swaps in the hover tile by adding HOVER_IMAGE_OFFSET to the type's skin index.
		/// </summary>
		private void pictureBoxes_MouseEnter(object sender, System.EventArgs e)
		{
			PictureBox pb = sender as PictureBox;
			ChartType ct = GetChartType(pb.Name);
			int index = ((ChartIconInfo)ChartIconInfoTable[ct]).SkinIndex;
			pb.Image = ChartImagesSkin.Elements[index + HOVER_IMAGE_OFFSET].Image;
		}

		private void pictureBoxes_MouseLeave(object sender, System.EventArgs e)
		{
			PictureBox pb = sender as PictureBox;
			ChartType ct = GetChartType(pb.Name);
			int index = ((ChartIconInfo)ChartIconInfoTable[ct]).SkinIndex;
			// On leaving, the box returns to the selected tile if it shows the current value,
			// otherwise to its normal tile, undoing the hover image.
			if (ctype == ct)
				pb.Image = ChartImagesSkin.Elements[index + SELECTED_IMAGE_OFFSET].Image;
			else
				pb.Image = ChartImagesSkin.Elements[index].Image;
		}

		#endregion Event Handlers

		#region Private Methods & Event Handlers

		/// <summary>
		/// Box names have the form "&lt;tab key in lower case&gt;_&lt;ChartType name&gt;", so
		/// "bar_ColumnChart3D" yields "ColumnChart3D". A null name, or any name that does not split
		/// into exactly two parts, falls back to "ColumnChart".
		/// </summary>
		private string GetChartTypeString(string controlName)
		{
			if (controlName != null)
			{
				string[] names = controlName.Split('_');
				if (names != null && names.Length == 2)
				{
					return names[1];
				}
			}
			return "ColumnChart";
		}

		private ChartType GetChartType(string controlName)
		{
			// Enum.Parse throws if the extracted text is not a ChartType member name.
			return (ChartType)Enum.Parse(typeof(ChartType), GetChartTypeString(controlName));
		}

		/// <summary>
		/// Creates one icon box for a chart type on the given tab; the caller sets its Location
		/// afterwards. The same chart type gets one box per tab it appears on, told apart by the
		/// lower-cased tab key in the name.
		/// </summary>
		private PictureBox AddPictureBoxToTab(ChartIconInfo iconInfo, UltraTab tab, ChartType currentChartType)
		{
			PictureBox pb = new PictureBox();
			pb.Name = tab.Key.ToLower() + "_" + currentChartType.ToString();
			// Both dimensions use ICON_WIDTH, giving a square box.
			pb.Size = new Size(ICON_WIDTH, ICON_WIDTH);
			pb.SizeMode = PictureBoxSizeMode.StretchImage;
			// The selected tile is chosen here, at creation, so ctype must already be set through
			// SetValue before ResetTabs builds the boxes.
			if (currentChartType == ctype)
				pb.Image = ChartImagesSkin.Elements[iconInfo.SkinIndex + SELECTED_IMAGE_OFFSET].Image;
			else
				pb.Image = ChartImagesSkin.Elements[iconInfo.SkinIndex].Image;
			pb.MouseDown += new MouseEventHandler(this.pictureBoxes_MouseDown);
			pb.MouseEnter += new EventHandler(this.pictureBoxes_MouseEnter);
			pb.MouseLeave += new EventHandler(this.pictureBoxes_MouseLeave);
			_MainTooltip.SetToolTip(pb, currentChartType.ToString());
                        
			tab.TabPage.Controls.Add(pb);
			return pb;
		}

		/// <summary>
		/// Returns the shared array itself, so a caller that changes an element changes the tabs
		/// every later ResetTabs builds.
		/// </summary>
		private static string[] Categories 
		{
			get 
			{
				return _Categories;
			}
		}

		#endregion Private Methods

		#region Public Methods

		/// <summary>
		/// Calls the base Ok before raising Click, so Click handlers run after Ok.
		/// </summary>
		private void done()
		{
			Ok();
			OnClick(new EventArgs());
		}

		/// <summary>
		/// Rebuilds every tab and icon box from the static table. The tabs Hashtable holds, for
		/// each tab, the point where its next icon goes.
		/// </summary>
		public void ResetTabs()
		{
			_MainTabControl.Tabs.Clear();

			UltraTab allTab = _MainTabControl.Tabs.Add("All", "All");
			allTab.TabPage.AutoScroll = true;

			_MainTabControl.Tabs.Add("Composite", "Composite");

			Hashtable tabs = new Hashtable();
			tabs.Add(_MainTabControl.Tabs["All"], new Point(0,0));
			tabs.Add(_MainTabControl.Tabs["Composite"], new Point(0,0));
			foreach (string category in Categories)
			{
				UltraTab ut = _MainTabControl.Tabs.Add(category, category);
				tabs.Add(ut, new Point(0,0));
			}

			// Enum.GetValues returns members sorted by underlying value, which sets the icon order
			// on every tab.
			foreach (ChartType currentChartType in (ChartType[])Enum.GetValues(typeof(ChartType)))
			{
				// The is test skips enum members with no table entry, since the indexer returns
				// null for a missing key.
				if (ChartIconInfoTable[currentChartType] is ChartIconInfo)  
				{
					ChartIconInfo iconInfo = (ChartIconInfo)ChartIconInfoTable[currentChartType];

					if (iconInfo.Visible)
					{
						UltraTab primaryTab = _MainTabControl.Tabs["All"];
						PictureBox pb = AddPictureBoxToTab(iconInfo, primaryTab, currentChartType);
						// The box goes at the saved point; the point then moves right one icon, or
						// wraps. Assuming a 17-pixel scrollbar, Width is 227: X 0, 48 and 96
						// advance (96 + 96 = 192 < 227), but at X 144, 144 + 96 = 240 >= 227, so
						// the next icon starts a new row. That gives four icons per row.
						Point p = pb.Location = (Point)tabs[primaryTab];

						//Determine if we need to wrap below to behind
						if (p.X + PICTUREBOX_WIDTH * 2 >= Width)
						{
							p.X = 0;
							p.Y += PICTUREBOX_HEIGHT;
						}
						else
							p.X += PICTUREBOX_WIDTH;
						tabs[primaryTab] = p;

						//Adjust control height
						this.Height = Math.Max(Size.Height, p.Y + PICTUREBOX_HEIGHT + HEIGHT_OF_TAB_AREA);
						// The control grows to the next placement row plus the tab strip, never
						// shrinks below its current height and never exceeds CONTROL_MAXHEIGHT.
						// Only the All tab drives this, since it holds every icon.
						this.Height = Math.Min(CONTROL_MAXHEIGHT, this.Height);

						//Add to categories
						foreach (string strCategory in iconInfo.Categories)
						{
							// Each category tab keeps its own placement point, using the same wrap
							// rule as the All tab.
							UltraTab ut = _MainTabControl.Tabs[strCategory];
							pb = AddPictureBoxToTab(iconInfo, ut, currentChartType);
							p = pb.Location = (Point)tabs[ut];
							if (p.X + PICTUREBOX_WIDTH * 2 >= Width)
							{
								p.X = 0;
								p.Y += PICTUREBOX_HEIGHT;
							}
							else
								p.X += PICTUREBOX_WIDTH;
							tabs[ut] = p;
						}

						// only displaying charts that have not been hidden from composite view
						object[] objAttributes = typeof(ChartType).GetField(currentChartType.ToString()).GetCustomAttributes(typeof(CompositeChartBrowsableAttribute), true);
						// A chart type with no CompositeChartBrowsableAttribute on its enum field
						// is shown on the Composite tab; one with the attribute is shown only if
						// Browsable is true.
						if ((objAttributes.Length == 0) || (objAttributes[0] is CompositeChartBrowsableAttribute && ((CompositeChartBrowsableAttribute)objAttributes[0]).Browsable))
						{
							UltraTab secondaryTab = _MainTabControl.Tabs["Composite"];
							pb = AddPictureBoxToTab(iconInfo, secondaryTab, currentChartType);
							p = pb.Location = (Point)tabs[secondaryTab];
							if (p.X + PICTUREBOX_WIDTH * 2 >= Width)
							{
								p.X = 0;
								p.Y += PICTUREBOX_HEIGHT;
							}
							else
								p.X += PICTUREBOX_WIDTH;
							tabs[secondaryTab] = p;
						}
					}
				}
			}
		}

		/// <summary>
		/// With composite true only the Composite tab remains; with it false every tab except
		/// Composite remains. Tabs must already exist through ResetTabs, since Tabs[0] is selected
		/// at the end.
		/// </summary>
		public void SetComposite(bool composite)
		{
			for (int i = 0; i < _MainTabControl.Tabs.Count; i++)
			{
				UltraTab ut = _MainTabControl.Tabs[i];
				if (composite != (ut.Key == "Composite"))
				{
					_MainTabControl.Tabs.RemoveAt(i);
					// Stepping back keeps the loop from skipping the tab that RemoveAt shifted
					// into this index.
					i--;
				}
			}
			_MainTabControl.SelectedTab = _MainTabControl.Tabs[0];
		}

        /// <summary>
        /// Returns the shared static array, not a copy.
        /// </summary>
        internal static ChartType[] OrderedChartTypes
        {
            get 
            {
                return _OrderedChartTypes; 
            }
        }

		#endregion Public Methods

		#region Overridden Methods

		/// <summary>
		/// The value must be a boxed ChartType or the cast throws. It decides which icon ResetTabs
		/// draws as selected.
		/// </summary>
		public override void SetValue(object val)
		{
			ctype = (ChartType)val;
		}

		/// <summary>
		/// Returns the value set by SetValue, or the type last clicked.
		/// </summary>
		public override object GetValue()
		{
			return ctype;
		}

		#endregion Overridden Methods

		#region Private Properties

		internal static TileSkin ChartImagesSkin 
		{ 
			get 
			{ 
				return _ChartImagesSkin; 
			} 
		}

		internal static Hashtable ChartIconInfoTable 
		{ 
			get 
			{ 
				return _ChartIconInfoTable; 
			} 
		}

		#endregion Private Properties
	}
}
