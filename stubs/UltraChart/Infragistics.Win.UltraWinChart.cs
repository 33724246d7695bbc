// Stand-in for the other half of the UltraChart control and its helpers (Infragistics.Win.UltraWinChart,
// WinChartHelper; the chart core, not to be had here). The control keeps its appearances, draws through the
// core stand-in and answers the IChartComponent calls of its appearances and series.
namespace Infragistics.Win.UltraWinChart
{
	using System;
	using System.Collections;
	using System.ComponentModel;
	using System.Drawing;
	using System.Drawing.Drawing2D;
	using System.IO;
	using System.Windows.Forms;
	using Infragistics.UltraChart.Core;
	using Infragistics.UltraChart.Core.Layers;
	using Infragistics.UltraChart.Core.Primitives;
	using Infragistics.UltraChart.Data.Series;
	using Infragistics.UltraChart.Render;
	using Infragistics.UltraChart.Resources;
	using Infragistics.UltraChart.Resources.Appearance;
	using Infragistics.UltraChart.Shared.Styles;
	using Infragistics.Win.UltraWinChart.WinChartHelper;

	[Designer("Infragistics.Win.UltraWinChart.UltraWinChartDesigner, Infragistics.Win.UltraChart.v6.3")]
	[ToolboxItem(true)]
	public partial class UltraChart
	{
		private readonly ChartTypeAppearance[] chartTypeAppearance = new ChartTypeAppearance[64];
		private CompositeChartAppearance _CompositeChart;
		private readonly ChartRender renderCS;
		private readonly ChartCore chartCore;
		private readonly AdornmentLayer adornmentLayer = new AdornmentLayer();
		private Control tooltip;
		private SmoothingMode _SmoothingMode = SmoothingMode.AntiAlias;
		private ChartType _ChartType = ChartType.ColumnChart;
		private readonly ChartGridAppearance _Axis;
		private readonly DataAppearance _Data;
		private EventHandler chartTypeChanged;
		private int initializing;

		public UltraChart()
		{
			renderCS = new ChartRender(this);
			chartCore = new ChartCore(this);
			_CompositeChart = new CompositeChartAppearance(this);
			_Axis = new ChartGridAppearance(this);
			_Data = new DataAppearance(this);
			chartTypeAppearance[(int)ChartType.ColumnChart] = new ColumnChartAppearance(this);
			chartTypeAppearance[(int)ChartType.LineChart] = new LineChartAppearance(this);
			chartTypeAppearance[(int)ChartType.ColumnLineChart] = new ColumnLineChartAppearance(this);
			chartTypeAppearance[42] = new PointChart3DAppearance(this);
			chartTypeAppearance[44] = new FunnelChartAppearance(this);
			chartTypeAppearance[45] = new Funnel3DAppearance(this);
			chartTypeAppearance[46] = new PyramidChartAppearance(this);
			chartTypeAppearance[47] = new Pyramid3DAppearance(this);
			chartTypeAppearance[48] = new Cone3DAppearance(this);
			SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
			BackColor = Color.White;
			Size = new Size(400, 300);
		}

		[DefaultValue(ChartType.ColumnChart)]
		[Editor("Infragistics.UltraChart.Design.ChartTypeEditor, Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		public ChartType ChartType
		{
			get { return _ChartType; }
			set { _ChartType = value; if (chartTypeChanged != null) chartTypeChanged(this, EventArgs.Empty); InvalidateLayers(); }
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public ChartGridAppearance Axis { get { return _Axis; } }

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public DataAppearance Data { get { return _Data; } }

		[DefaultValue(null)]
		public object DataSource { get { return _Data.DataSource; } set { _Data.DataSource = value; InvalidateLayers(); } }

		[DefaultValue("")]
		public string DataMember { get { return _Data.DataMember; } set { _Data.DataMember = value; InvalidateLayers(); } }

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public ColumnChartAppearance ColumnChart { get { return (ColumnChartAppearance)chartTypeAppearance[(int)ChartType.ColumnChart]; } }

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public LineChartAppearance LineChart { get { return (LineChartAppearance)chartTypeAppearance[(int)ChartType.LineChart]; } }

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public ColumnLineChartAppearance ColumnLineChart { get { return (ColumnLineChartAppearance)chartTypeAppearance[(int)ChartType.ColumnLineChart]; } }

		/// <summary>The core that builds the scene graph.</summary>
		[Browsable(false)]
		public ChartCore ChartCore { get { return chartCore; } }

		internal AdornmentLayer AdornmentLayer { get { return adornmentLayer; } }

		/// <summary>The scene graph at the control's size, drawn again if the chart changed.</summary>
		[Browsable(false)]
		public SceneGraph Scene { get { chartCore.SetSize(Width, Height); return chartCore.SceneGraph; } }

		/// <summary>Reads the data source again and redraws.</summary>
		public void DataBind() { InvalidateLayers(); }

		/// <summary>Marks the drawing stale and repaints.</summary>
		public void InvalidateLayers() { chartCore.Dirty = true; Invalidate(); }

		/// <summary>The paths that show the same data item as the given one.</summary>
		private ArrayList FindHighlightedPrimitives(Infragistics.UltraChart.Core.Primitives.Path path)
		{
			ArrayList list = new ArrayList();
			foreach (Primitive p in Scene)
				if (p is Infragistics.UltraChart.Core.Primitives.Path && p.Row == path.Row && p.Column == path.Column) list.Add(p);
			return list;
		}

		/// <summary>Finds the first primitive of the scene graph showing the row/column (of the type, and value if given) and a point that hit-tests back to it.</summary>
		private ReverseHitTest HitTest(int row1, int column1, Primitive prim, object val, Type primitiveType)
		{
			foreach (Primitive p in Scene)
			{
				if (p.Row != row1 || p.Column != column1) continue;
				if (!primitiveType.IsInstanceOfType(p)) continue;
				if (prim != null && !prim.GetType().IsInstanceOfType(p)) continue;
				if (val != null && !val.Equals(p.Value)) continue;
				ReverseHitTest hit = new ReverseHitTest(p.GetHull(), p);
				ResolveExclusivePoint(hit);
				return hit;
			}
			return null;
		}

		/// <summary>Saves the chart as an image of the control's size.</summary>
		public virtual void SaveTo(Stream stream, System.Drawing.Imaging.ImageFormat format)
		{
			SaveTo(stream, format, Size, new SizeF(96, 96));
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			renderCS.SmoothingMode = _SmoothingMode;
			renderCS.RenderChart(Scene, Width, Height);
			if (renderCS.GetImage() != null) e.Graphics.DrawImageUnscaled(renderCS.GetImage(), 0, 0);
		}

		#region IChartComponent


		void IChartComponent.Invalidate(CacheLevel level) { if (initializing == 0) InvalidateLayers(); else chartCore.Dirty = true; }

		void IChartComponent.Subscribe(string eventName, EventHandler handler)
		{
			if (eventName == "+ChartTypeChanged") chartTypeChanged += handler;
			else if (eventName == "-ChartTypeChanged") chartTypeChanged -= handler;
		}

		bool IChartComponent.IsDesignMode() { return DesignMode; }

		void IChartComponent.ResetDemoData() { InvalidateLayers(); }

		/// <summary>The names of the control's own properties the chart does not use; its designer hides them.</summary>
		object IChartComponent.GetComponentInfo() { return new ArrayList(new string[] { "Text", "AutoScroll", "AutoScrollMargin", "AutoScrollMinSize" }); }

		public object GetProperty(string path) { return DVS.DigAndGetProperty(path, this); }
		public object SetProperty(string path, object value) { DVS.DigAndSetProperty(path, this, value); InvalidateLayers(); return value; }

		private bool dataBindMe;
		private string[] userLayerIndex;
		bool IChartComponent.DataBindMe { get { return dataBindMe; } set { dataBindMe = value; } }
		string[] IChartComponent.UserLayerIndex { get { return userLayerIndex; } set { userLayerIndex = value; } }

		/// <summary>The chart's appearance of the given kind (the composite chart's for Composite).</summary>
		public ChartAppearance GetChartAppearance(ChartAppearanceTypes appearanceType)
		{
			// Only the composite appearance is returned in this stub, and every other kind gives
			// null, whereas the real control returns its appearance of that kind.
			return appearanceType == ChartAppearanceTypes.Composite ? _CompositeChart : null;
		}

		/// <summary>The data item drawn at the point, or null.</summary>
		public Infragistics.UltraChart.Shared.Events.ChartDataEventArgs GetChartInfoFromPoint(Point point)
		{
			Primitive p = chartCore.GetChartPrimitiveFromPoint(point);
			return p == null ? null : new Infragistics.UltraChart.Shared.Events.ChartDataEventArgs(p, p.Row, p.Column, p.Value);
		}

		void IChartComponent.OnAppearanceChanged() { InvalidateLayers(); }
		void IChartComponent.OnUpdated() { InvalidateLayers(); }
		/// <summary>
		/// This is empty in this stub, whereas the real control raises its InterpolateValues event
		/// here so handlers can supply the missing values.
		/// </summary>
		void IChartComponent.OnInterpolateValues(Infragistics.UltraChart.Shared.Events.InterpolateValuesEventArgs e) { }
		/// <summary>
		/// Both overloads do nothing in this stub, whereas the real control raises its
		/// ChartDataInvalid event here to report invalid data.
		/// </summary>
		void IChartComponent.DataValidity(bool validity, string info) { }
		void IChartComponent.DataValidity(bool validity, Infragistics.UltraChart.Shared.Events.ChartDataInvalidEventArgs e) { }

		#endregion

		void ISupportInitialize.BeginInit() { initializing++; }
		void ISupportInitialize.EndInit() { if (--initializing <= 0) { initializing = 0; InvalidateLayers(); } }

		#region ISupportPresetSerialization

		/// <summary>Writes the chart's settings (simple-valued properties, recursively) as a preset.</summary>
		public void SavePreset(TextWriter writer, string presetName, string presetDescription, PresetType presetType)
		{
			// presetType is ignored in this stub, so every preset holds all settings, whereas the
			// real control saves only the appearance part or the behaviour part when asked.
			PresetSerializer.Save(this, writer, presetName, presetDescription);
		}

		/// <summary>Reads a preset written by SavePreset into the chart.</summary>
		public void LoadPreset(TextReader reader, bool resetCurrentProperties)
		{
			if (resetCurrentProperties) PresetSerializer.Reset(this, 0);
			PresetSerializer.Load(this, reader);
			InvalidateLayers();
		}

		public void LoadPreset(Stream stream, bool resetCurrentProperties) { LoadPreset(new StreamReader(stream), resetCurrentProperties); }

		public void LoadPreset(string fileName, bool resetCurrentProperties) { using (StreamReader r = new StreamReader(fileName)) LoadPreset(r, resetCurrentProperties); }

		#endregion
	}
}

namespace Infragistics.UltraChart.Resources
{
	using System.IO;
	using Infragistics.UltraChart.Shared.Styles;

	/// <summary>A chart that saves and loads presets.</summary>
	public interface ISupportPresetSerialization
	{
		void SavePreset(TextWriter writer, string presetName, string presetDescription, Infragistics.Win.UltraWinChart.WinChartHelper.PresetType presetType);
		void LoadPreset(TextReader reader, bool resetCurrentProperties);
	}
}

namespace Infragistics.UltraChart.Resources.Appearance
{
	using System.ComponentModel;
	using Infragistics.UltraChart.Resources;
	using Infragistics.UltraChart.Shared.Styles;

	/// <summary>The chart's six axes.</summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class ChartGridAppearance : ChartAppearance
	{
		private AxisAppearance _X, _Y, _Z, _X2, _Y2, _Z2;
		public ChartGridAppearance(IChartComponent component) : base(component)
		{
			_X = new AxisAppearance(component, AxisNumber.X_Axis); _Y = new AxisAppearance(component, AxisNumber.Y_Axis); _Z = new AxisAppearance(component, AxisNumber.Z_Axis);
			_X2 = new AxisAppearance(component, AxisNumber.X2_Axis); _Y2 = new AxisAppearance(component, AxisNumber.Y2_Axis); _Z2 = new AxisAppearance(component, AxisNumber.Z2_Axis);
			_X2.Visible = false; _Y2.Visible = false;
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public AxisAppearance X { get { return _X; } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public AxisAppearance Y { get { return _Y; } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public AxisAppearance Z { get { return _Z; } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public AxisAppearance X2 { get { return _X2; } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public AxisAppearance Y2 { get { return _Y2; } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public AxisAppearance Z2 { get { return _Z2; } }
	}
}

// The chart's titles, legend, colours, tooltips, border and the other chart types' appearances (what the
// design assembly's chart wizard edits and copies).
namespace Infragistics.Win.UltraWinChart
{
	using System.ComponentModel;
	using Infragistics.UltraChart.Resources.Appearance;
	using Infragistics.UltraChart.Shared.Styles;

	public partial class UltraChart
	{
		private TitleAppearance _TitleTop, _TitleBottom, _TitleLeft, _TitleRight;
		private LegendAppearance _Legend;
		private ColorAppearance _ColorModel;
		private TooltipsAppearance _Tooltips;
		private BorderAppearance _Border;
		private bool _EnableCrossHair;

		/// <summary>The appearance of a chart type's slot, made on first use.</summary>
		private T Slot<T>(ChartType type) where T : ChartTypeAppearance
		{
			if (chartTypeAppearance[(int)type] == null)
				chartTypeAppearance[(int)type] = (ChartTypeAppearance)System.Activator.CreateInstance(typeof(T), (Infragistics.UltraChart.Resources.IChartComponent)this);
			return (T)chartTypeAppearance[(int)type];
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public TitleAppearance TitleTop { get { return _TitleTop ?? (_TitleTop = new TitleAppearance(this)); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public TitleAppearance TitleBottom { get { return _TitleBottom ?? (_TitleBottom = new TitleAppearance(this)); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public TitleAppearance TitleLeft { get { return _TitleLeft ?? (_TitleLeft = new TitleAppearance(this)); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public TitleAppearance TitleRight { get { return _TitleRight ?? (_TitleRight = new TitleAppearance(this)); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public LegendAppearance Legend { get { return _Legend ?? (_Legend = new LegendAppearance(this)); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public ColorAppearance ColorModel { get { return _ColorModel ?? (_ColorModel = new ColorAppearance(this)); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public TooltipsAppearance Tooltips { get { return _Tooltips ?? (_Tooltips = new TooltipsAppearance(this)); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public BorderAppearance Border { get { return _Border ?? (_Border = new BorderAppearance(this)); } }
		/// <summary>
		/// This is only stored in this stub, which draws no crosshair, whereas the real control
		/// draws one that follows the mouse over the chart.
		/// </summary>
		[DefaultValue(false)] public bool EnableCrossHair { get { return _EnableCrossHair; } set { _EnableCrossHair = value; } }

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public AreaChartAppearance AreaChart { get { return Slot<AreaChartAppearance>(ChartType.AreaChart); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public BarChartAppearance BarChart { get { return Slot<BarChartAppearance>(ChartType.BarChart); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public BubbleChartAppearance BubbleChart { get { return Slot<BubbleChartAppearance>(ChartType.BubbleChart); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public HeatMapChartAppearance HeatMapChart { get { return Slot<HeatMapChartAppearance>(ChartType.HeatMapChart); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public ScatterChartAppearance ScatterChart { get { return Slot<ScatterChartAppearance>(ChartType.ScatterChart); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public ScatterChartAppearance ProbabilityChart { get { return Slot<ScatterChartAppearance>(ChartType.ProbabilityChart); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public PieChartAppearance PieChart { get { return Slot<PieChartAppearance>(ChartType.PieChart); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public PieChart3DAppearance PieChart3D { get { return Slot<PieChart3DAppearance>(ChartType.PieChart3D); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public DoughnutChartAppearance DoughnutChart { get { return Slot<DoughnutChartAppearance>(ChartType.DoughnutChart); } }
	}

	/// <summary>The chart's strings for the design assembly (its verbs).</summary>
	public sealed class SRProvider
	{
		private SRProvider() { }
		public static string GetString(string name) { return Infragistics.Shared.SR.GetString(name); }
	}
}
