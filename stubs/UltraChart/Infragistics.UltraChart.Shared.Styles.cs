// Stand-in for the chart core's style enums and style objects (Infragistics.UltraChart.Shared.Styles; not to be had here).
namespace Infragistics.UltraChart.Shared.Styles
{
	using System;
	using System.ComponentModel;
	using System.Drawing;

	/// <summary>Chart types. The numbers index the chart's appearance slots and the design tables.</summary>
	public enum ChartType
	{
		AreaChart = 0, BarChart = 1, ColumnChart = 2, LineChart = 3, PieChart = 4, ScatterChart = 5, BubbleChart = 6, HeatMapChart = 7,
		AreaChart3D = 8, ColumnChart3D = 9, LineChart3D = 10, HeatMapChart3D = 11, BarChart3D = 12, PieChart3D = 13,
		StackAreaChart = 14, StackBarChart = 15, StackColumnChart = 16, Stack3DBarChart = 17, Stack3DColumnChart = 18,
		HistogramChart = 19, DoughnutChart = 20, CandleChart = 21, StackLineChart = 22, ColumnLineChart = 23, ParetoChart = 24,
		BoxChart = 25, ProbabilityChart = 26, GanttChart = 27, RadarChart = 28, SplineChart = 29, SplineAreaChart = 30,
		StepLineChart = 31, StepAreaChart = 32, StackSplineChart = 33, Composite = 34, DoughnutChart3D = 35,
		CylinderStackBarChart3D = 36, CylinderStackColumnChart3D = 37, CylinderBarChart3D = 38, CylinderColumnChart3D = 39,
		PolarChart = 40, ScatterLineChart = 41, PointChart3D = 42, StackSplineAreaChart = 43, FunnelChart = 44, FunnelChart3D = 45,
		PyramidChart = 46, PyramidChart3D = 47, ConeChart3D = 48, SplineChart3D = 49, SplineAreaChart3D = 50,
		HiLoChart = 51, OHLCChart = 52, TreeMapChart = 53, MeterChart = 54, RadialGauge = 55,
		/// <summary>The composite chart under its other name.</summary>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		CompositeChart = Composite,
	}

	public enum SortStyle { None, Ascending, Descending }
	public enum HierarchicalChartAxis { HeightWithSlopeConstant, HeightAndRadius }
	/// <summary>The chart's axes; a composite chart's area has no Z axes, so its editors do not list them.</summary>
	public enum AxisNumber
	{
		X_Axis, Y_Axis, [Infragistics.UltraChart.Resources.Editor.CompositeChartBrowsable(false)] Z_Axis, X2_Axis, Y2_Axis,
		[Infragistics.UltraChart.Resources.Editor.CompositeChartBrowsable(false)] Z2_Axis,
	}
	public enum AxisRangeType { Automatic, Custom }
	public enum NumericAxisType { Linear, Logarithmic }
	public enum AxisTickStyle { Percentage, DataInterval, Smart }
	public enum AxisIntervalType { NotSet, Milliseconds, Seconds, Minutes, Hours, Days, Weeks, Months, Years }
	public enum LineDrawStyle { Solid, Dash, Dot, DashDot, DashDotDot }
	public enum LineCapStyle { NoAnchor, Flat, Square, Round, Triangle, SquareAnchor, RoundAnchor, DiamondAnchor, ArrowAnchor }
	public enum CacheLevel { None, AppearanceUpdated, Update, LayerLevelCache, Data }
	public enum TextOrientation { Horizontal, VerticalLeftFacing, VerticalRightFacing, Custom }
	public enum LegendLocation { Left, Right, Top, Bottom }
	public enum ColorModels { LinearRandom, PureRandom, Grayscale, CustomSkin, CustomLinear, CustomRandom, CustomSeries, Office2007Style }
	public enum ColorScaling { None, Increasing, Decreasing, Oscillating }
	public enum RenderingType { Image, Svg, Flash }
	public enum TooltipDisplay { Never, MouseMove, MouseClick }
	public enum SymbolIcon { None, Random, Circle, Square, Diamond, Triangle, Cross, Character }
	public enum SymbolIconSize { Auto, Small, Medium, Large }
	public enum LegendEmptyDisplayType { PE, Hide }
	public enum FunnelLabelLocation { Left, Right }
	public enum SetLabelAxisType { ContinuousData, GroupBySeries, DateData }
	public enum AxisLabelLayoutBehaviors { None, Auto, UseCollection }
	public enum AxisDataType { Numeric, String, Time }
	public enum PaintElementType { None, SolidFill, Gradient, Hatch, Texture, Image }
	public enum GradientStyle { None, Vertical, Horizontal, ForwardDiagonal, BackwardDiagonal, Circular, Elliptical }
	public enum FillHatchStyle { None, BackwardDiagonal, ForwardDiagonal, Cross, DiagonalCross, Horizontal, Vertical }
	public enum MeasureType { Percentage, Pixels }
	public enum AxisSeriesLabelFormat { None, SeriesLabel, Custom }
	public enum AxisOrientationType { Horizontal, Vertical }
	public enum EmptyMarkerStyle { Continue, Skip }
	public enum NullHandling { Zero, DontPlot, InterpolateSimple }

	/// <summary>A line's look: draw style, end style, thickness.</summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class LineStyle
	{
		private LineDrawStyle _DrawStyle = LineDrawStyle.Solid;
		private LineCapStyle _StartStyle = LineCapStyle.NoAnchor;
		private LineCapStyle _EndStyle = LineCapStyle.NoAnchor;
		private bool _MidPointAnchors = false;
		private Infragistics.UltraChart.Resources.IChartComponent _Component;
		public LineStyle() { }
		public LineStyle(LineCapStyle startStyle, LineCapStyle endStyle, LineDrawStyle drawStyle) { _StartStyle = startStyle; _EndStyle = endStyle; _DrawStyle = drawStyle; }
		[DefaultValue(LineDrawStyle.Solid)] public LineDrawStyle DrawStyle { get { return _DrawStyle; } set { _DrawStyle = value; } }
		[DefaultValue(LineCapStyle.NoAnchor)] public LineCapStyle StartStyle { get { return _StartStyle; } set { _StartStyle = value; } }
		[DefaultValue(LineCapStyle.NoAnchor)] public LineCapStyle EndStyle { get { return _EndStyle; } set { _EndStyle = value; } }
		[DefaultValue(false)] public bool MidPointAnchors { get { return _MidPointAnchors; } set { _MidPointAnchors = value; } }
		public void SetComponent(Infragistics.UltraChart.Resources.IChartComponent component) { _Component = component; }
		public bool ShouldSerialize() { return _DrawStyle != LineDrawStyle.Solid || _StartStyle != LineCapStyle.NoAnchor || _EndStyle != LineCapStyle.NoAnchor || _MidPointAnchors; }
		public void Reset() { _DrawStyle = LineDrawStyle.Solid; _StartStyle = LineCapStyle.NoAnchor; _EndStyle = LineCapStyle.NoAnchor; _MidPointAnchors = false; }
		public LineStyle Clone() { return (LineStyle)MemberwiseClone(); }
		public override string ToString() { return _DrawStyle.ToString(); }
	}

	/// <summary>How one text primitive is drawn: font, colour, alignment, orientation, clipping.</summary>
	public class LabelStyle
	{
		public Font Font = new Font("Microsoft Sans Serif", 7.8f);
		public Color FontColor = Color.Black;
		public StringAlignment HorizontalAlign = StringAlignment.Near;
		public StringAlignment VerticalAlign = StringAlignment.Near;
		public TextOrientation Orientation = TextOrientation.Horizontal;
		public int RotationAngle = 0;
		public bool ClipText = true;
		public bool WrapText = false;
		public bool Flip = false;
		public StringTrimming Trimming = StringTrimming.EllipsisCharacter;
		public LabelStyle() { }
		public LabelStyle(Font font, Color fontColor) { Font = font; FontColor = fontColor; }
		public LabelStyle Clone() { return (LabelStyle)MemberwiseClone(); }
		public void SetComponent(Infragistics.UltraChart.Resources.IChartComponent component) { }
		public bool ShouldSerialize() { LabelStyle d = new LabelStyle(); return !Font.Equals(d.Font) || FontColor != d.FontColor || HorizontalAlign != d.HorizontalAlign || VerticalAlign != d.VerticalAlign || Orientation != d.Orientation || RotationAngle != 0 || !ClipText || WrapText || Flip || Trimming != d.Trimming; }
		public void Reset() { LabelStyle d = new LabelStyle(); Font = d.Font; FontColor = d.FontColor; HorizontalAlign = d.HorizontalAlign; VerticalAlign = d.VerticalAlign; Orientation = d.Orientation; RotationAngle = 0; ClipText = true; WrapText = false; Flip = false; Trimming = d.Trimming; }
	}
}

namespace Infragistics.UltraChart.Resources.Appearance
{
	using System.Drawing;
	using Infragistics.UltraChart.Shared.Styles;

	/// <summary>Default colours, fonts and line looks of the chart's parts.</summary>
	public class DefaultConstants
	{
		public static readonly Color D_TextColor = Color.Black;
		public static readonly Font D_TextFont = new Font("Microsoft Sans Serif", 7.8f);
		public static readonly LineStyle D_AxisLineStyle = new LineStyle(LineCapStyle.NoAnchor, LineCapStyle.NoAnchor, LineDrawStyle.Solid);
	}
}
