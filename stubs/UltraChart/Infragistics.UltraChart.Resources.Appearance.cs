// Stand-in for the chart core's appearance base classes and the appearances the parts use
// (Infragistics.UltraChart.Resources.Appearance; not to be had here). Plain property bags.
namespace Infragistics.UltraChart.Resources.Appearance
{
	using System;
	using System.Collections;
	using System.ComponentModel;
	using System.Drawing;
	using Infragistics.UltraChart.Resources;
	using Infragistics.UltraChart.Shared.Styles;

	/// <summary>The appearance groups GetChartAppearance hands out.</summary>
	public enum ChartAppearanceTypes { None, Composite, CompositeChart = Composite }

	/// <summary>Base of every appearance: knows its chart and its parent, validates values, asks the chart to redraw.</summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class ChartAppearance : IProvideChartComponent
	{
		protected IChartComponent component;
		private ChartAppearance _ParentAppearance;
		private string _ParentProperty;
		private bool _NoUpdate;

		public ChartAppearance() { }
		public ChartAppearance(IChartComponent component) { this.component = component; }

		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public IChartComponent ChartComponent { get { return component; } set { SetComponent(value); } }

		public virtual void SetComponent(IChartComponent component) { this.component = component; }

		public void SetParentAppearance(ChartAppearance parent) { _ParentAppearance = parent; }
		public void SetParentProperty(string name) { _ParentProperty = name; }
		protected ChartAppearance GetParentAppearance() { return _ParentAppearance; }
		protected string GetParentProperty() { return _ParentProperty; }

		public void SetNoUpdate(bool noUpdate) { _NoUpdate = noUpdate; }
		public bool GetNoUpdate() { return _NoUpdate; }
		public void SetDirty() { UpdateAll(false, true); }
		public void SetDirty(bool dirty) { if (dirty) SetDirty(); }

		/// <summary>Tells the chart to redraw: with new data (rebuild) or new looks only.</summary>
		public void UpdateAll(bool dataChanged, bool appearanceChanged)
		{
			if (_NoUpdate || component == null) return;
			component.Invalidate(dataChanged ? CacheLevel.Data : CacheLevel.LayerLevelCache);
		}

		protected void ValidatePropertyInt(string name, int value, int min, int max)
		{
			if (value < min || value > max)
				throw new ArgumentOutOfRangeException(name, value, String.Format("{0} must be between {1} and {2}.", name, min, max));
		}

		protected void ValidatePropertyDouble(string name, double value, double min, double max)
		{
			if (double.IsNaN(value) || value < min || value > max)
				throw new ArgumentOutOfRangeException(name, value, String.Format("{0} must be between {1} and {2}.", name, min, max));
		}

		/// <summary>Range check; the fifth argument is the precision the range is shown with.</summary>
		protected void ValidatePropertyDouble(string name, double value, double min, double max, double decimals)
		{
			if (double.IsNaN(value) || value < min || value > max)
				throw new ArgumentOutOfRangeException(name, value, String.Format("{0} must be between {1} and {2}.", name, Math.Round(min, (int)decimals), Math.Round(max, (int)decimals)));
		}

		/// <summary>Range check; forLogAxis says the range must be positive because the axis is logarithmic.</summary>
		protected void ValidatePropertyDouble2(string name, double value, double min, double max, bool forLogAxis)
		{
			if (double.IsNaN(value) || value < min || value > max)
				throw new ArgumentOutOfRangeException(name, value, forLogAxis
					? String.Format("{0} must be greater than zero on a logarithmic axis.", name)
					: String.Format("{0} must be between {1} and {2}.", name, min, max));
		}
	}

	/// <summary>Base of the appearances that belong to one chart type.</summary>
	public class ChartTypeAppearance : ChartAppearance
	{
		public ChartTypeAppearance() { }
		public ChartTypeAppearance(IChartComponent component) : base(component) { }
		public virtual bool ShouldSerialize() { return false; }
		public virtual void Reset() { }
	}

	/// <summary>How a shape is filled and stroked.</summary>
	public class PaintElement : ChartAppearance
	{
		private Color _Fill = Color.Empty, _FillStopColor = Color.Empty, _Stroke = Color.Black;
		private byte _FillOpacity = 255, _FillStopOpacity = 255, _StrokeOpacity = 255;
		private int _StrokeWidth = 1;
		private PaintElementType _ElementType = PaintElementType.SolidFill;
		private GradientStyle _FillGradientStyle = GradientStyle.None;
		private FillHatchStyle _Hatch = FillHatchStyle.None;

		public PaintElement() { }
		public PaintElement(Color fill) { _Fill = fill; }
		public PaintElement(ChartAppearance parent, string propertyName) { SetParentAppearance(parent); SetParentProperty(propertyName); if (parent != null) component = parent.ChartComponent; }

		public Color Fill { get { return _Fill; } set { _Fill = value; SetDirty(); } }
		public Color FillStopColor { get { return _FillStopColor; } set { _FillStopColor = value; SetDirty(); } }
		public byte FillOpacity { get { return _FillOpacity; } set { _FillOpacity = value; SetDirty(); } }
		public byte FillStopOpacity { get { return _FillStopOpacity; } set { _FillStopOpacity = value; SetDirty(); } }
		public GradientStyle FillGradientStyle { get { return _FillGradientStyle; } set { _FillGradientStyle = value; SetDirty(); } }
		public PaintElementType ElementType { get { return _ElementType; } set { _ElementType = value; SetDirty(); } }
		public Color Stroke { get { return _Stroke; } set { _Stroke = value; SetDirty(); } }
		public int StrokeWidth { get { return _StrokeWidth; } set { _StrokeWidth = value; SetDirty(); } }
		public byte StrokeOpacity { get { return _StrokeOpacity; } set { _StrokeOpacity = value; SetDirty(); } }
		public FillHatchStyle Hatch { get { return _Hatch; } set { _Hatch = value; SetDirty(); } }

		public bool Match(PaintElement pe)
		{
			return pe != null && pe._Fill == _Fill && pe._FillStopColor == _FillStopColor && pe._FillOpacity == _FillOpacity
				&& pe._FillStopOpacity == _FillStopOpacity && pe._Stroke == _Stroke && pe._StrokeWidth == _StrokeWidth
				&& pe._StrokeOpacity == _StrokeOpacity && pe._ElementType == _ElementType && pe._FillGradientStyle == _FillGradientStyle && pe._Hatch == _Hatch;
		}
		public PaintElement Clone() { return (PaintElement)MemberwiseClone(); }
		public bool ShouldSerialize() { return !Match(new PaintElement()); }
		public void ResetAll() { PaintElement d = new PaintElement(); _Fill = d._Fill; _FillStopColor = d._FillStopColor; _FillOpacity = d._FillOpacity; _FillStopOpacity = d._FillStopOpacity; _Stroke = d._Stroke; _StrokeWidth = d._StrokeWidth; _StrokeOpacity = d._StrokeOpacity; _ElementType = d._ElementType; _FillGradientStyle = d._FillGradientStyle; _Hatch = d._Hatch; SetDirty(); }
		public override string ToString() { return "PaintElement"; }
	}

	/// <summary>A list of PaintElements.</summary>
	public class PaintElementCollection : CollectionBase
	{
		public PaintElement this[int index] { get { return (PaintElement)List[index]; } set { List[index] = value; } }
		public int Add(PaintElement pe) { return List.Add(pe); }
		public void AddRange(PaintElement[] pes) { foreach (PaintElement pe in pes) List.Add(pe); }
		public void Remove(PaintElement pe) { List.Remove(pe); }
		public PaintElement[] ToArray() { PaintElement[] a = new PaintElement[Count]; List.CopyTo(a, 0); return a; }
		public PaintElementCollection Clone() { PaintElementCollection c = new PaintElementCollection(); foreach (PaintElement pe in List) c.Add(pe.Clone()); return c; }
	}

	/// <summary>An appearance collection that knows its chart.</summary>
	public interface IChartCollection : IList
	{
		IChartComponent ChartComponent { get; set; }
	}

	/// <summary>Base of the chart's collections: holds items, tells each its chart.</summary>
	public class ChartCollectionBase : CollectionBase, IChartCollection, ICloneable
	{
		private IChartComponent _ChartComponent;
		public ChartCollectionBase() { }
		public ChartCollectionBase(IChartComponent chartComponent) { _ChartComponent = chartComponent; }

		[Browsable(false)]
		public IChartComponent ChartComponent { get { return _ChartComponent; } set { SetComponent(value); } }

		public virtual void SetComponent(IChartComponent component)
		{
			_ChartComponent = component;
			foreach (object o in List)
			{
				if (o is ChartAppearance) ((ChartAppearance)o).SetComponent(component);
				else if (o is IProvideChartComponent) ((IProvideChartComponent)o).ChartComponent = component;
			}
		}

		protected int AddItem(object item) { Bind(item); return List.Add(item); }
		protected void AddItems(object[] items) { foreach (object o in items) AddItem(o); }
		protected object GetItem(int index) { return List[index]; }
		protected void SetItem(int index, object item) { Bind(item); List[index] = item; }
		// IList is implemented again here (IChartCollection), so List maps back to these members: go through InnerList.
		public bool Contains(object item) { return InnerList.Contains(item); }
		public int IndexOf(object item) { return InnerList.IndexOf(item); }
		public void Remove(object item) { int i = InnerList.IndexOf(item); if (i >= 0) RemoveAt(i); }

		private void Bind(object item)
		{
			if (_ChartComponent == null) return;
			if (item is ChartAppearance) ((ChartAppearance)item).SetComponent(_ChartComponent);
			else if (item is IProvideChartComponent && ((IProvideChartComponent)item).ChartComponent == null) ((IProvideChartComponent)item).ChartComponent = _ChartComponent;
		}

		protected override void OnClearComplete() { if (_ChartComponent != null) _ChartComponent.Invalidate(CacheLevel.LayerLevelCache); }
		// an item added through IList (as the collection editors add) is told its chart too
		protected override void OnInsertComplete(int index, object value) { Bind(value); if (_ChartComponent != null) _ChartComponent.Invalidate(CacheLevel.LayerLevelCache); }
		protected override void OnRemoveComplete(int index, object value) { if (_ChartComponent != null) _ChartComponent.Invalidate(CacheLevel.LayerLevelCache); }

		/// <summary>The prefix and a number above that of each key of the items with the prefix.</summary>
		protected string NextKey(string prefix, Func<object, string> keyOf)
		{
			int n = 0, i;
			foreach (object o in InnerList) { string k = keyOf(o); if (k != null && k.StartsWith(prefix) && int.TryParse(k.Substring(prefix.Length), out i) && i > n) n = i; }
			return prefix + (n + 1);
		}

		/// <summary>A collection of the same kind holding clones of the items (items that are not ICloneable are shared).</summary>
		public virtual object Clone()
		{
			ChartCollectionBase c = (ChartCollectionBase)Activator.CreateInstance(GetType());
			c._ChartComponent = _ChartComponent;
			foreach (object o in List) c.List.Add(o is ICloneable ? ((ICloneable)o).Clone() : o);
			return c;
		}
	}

	/// <summary>Others category of the pie-like charts.</summary>
	public interface IOthersCategory
	{
		double OthersCategoryPercent { get; set; }
		string OthersCategoryText { get; set; }
	}

	/// <summary>A text shown at a row/column of the chart's data.</summary>
	public class ChartTextAppearance : ChartAppearance
	{
		private int _Row = -1, _Column = -1;
		private string _ItemFormatString = "<DATA_VALUE:00.##>";
		private bool _Visible = true;
		public ChartTextAppearance() { }
		public ChartTextAppearance(IChartComponent component) : base(component) { }
		public int Row { get { return _Row; } set { _Row = value; SetDirty(); } }
		public int Column { get { return _Column; } set { _Column = value; SetDirty(); } }
		public string ItemFormatString { get { return _ItemFormatString; } set { _ItemFormatString = value; SetDirty(); } }
		public bool Visible { get { return _Visible; } set { _Visible = value; SetDirty(); } }
		public bool Match(int row, int column) { return (_Row == row || _Row == -2) && (_Column == column || _Column == -2); }
	}

	public class ChartTextCollection : ChartCollectionBase
	{
		public ChartTextCollection() { }
		public ChartTextCollection(IChartComponent component) : base(component) { }
		public ChartTextAppearance this[int index] { get { return (ChartTextAppearance)GetItem(index); } set { SetItem(index, value); } }
		public int Add(ChartTextAppearance item) { return AddItem(item); }
	}

	/// <summary>Font, format and orientation of an axis's labels.</summary>
	public class AxisLabelAppearanceBase : ChartAppearance, ITextOrientation, ITextAlignment
	{
		private Font _Font = DefaultConstants.D_TextFont;
		private Color _FontColor = DefaultConstants.D_TextColor;
		private TextOrientation _Orientation = TextOrientation.Horizontal;
		private int _OrientationAngle = 0;
		private bool _Visible = true, _Flip = false;
		private string _ItemFormatString = "";
		private StringAlignment _HorizontalAlign = StringAlignment.Near, _VerticalAlign = StringAlignment.Center;
		private AxisLabelLayoutAppearance _Layout;
		public AxisLabelAppearanceBase() { _Layout = new AxisLabelLayoutAppearance(); }
		public AxisLabelAppearanceBase(IChartComponent component) : base(component) { _Layout = new AxisLabelLayoutAppearance(component); }
		public Font Font { get { return _Font; } set { _Font = value; SetDirty(); } }
		public Color FontColor { get { return _FontColor; } set { _FontColor = value; SetDirty(); } }
		public TextOrientation Orientation { get { return _Orientation; } set { _Orientation = value; SetDirty(); } }
		public int OrientationAngle { get { return _OrientationAngle; } set { _OrientationAngle = value; SetDirty(); } }
		public bool Flip { get { return _Flip; } set { _Flip = value; SetDirty(); } }
		public bool Visible { get { return _Visible; } set { _Visible = value; SetDirty(); } }
		public string ItemFormatString { get { return _ItemFormatString; } set { _ItemFormatString = value; SetDirty(); } }
		public StringAlignment HorizontalAlign { get { return _HorizontalAlign; } set { _HorizontalAlign = value; SetDirty(); } }
		public StringAlignment VerticalAlign { get { return _VerticalAlign; } set { _VerticalAlign = value; SetDirty(); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public AxisLabelLayoutAppearance Layout { get { return _Layout; } }
		public override void SetComponent(IChartComponent component) { base.SetComponent(component); _Layout.SetComponent(component); }
		public bool ShouldSerialize() { return _Font != DefaultConstants.D_TextFont || _Orientation != TextOrientation.Horizontal || _ItemFormatString != "" || !_Visible || _Layout.ShouldSerialize(); }
		public void Reset() { _Font = DefaultConstants.D_TextFont; _FontColor = DefaultConstants.D_TextColor; _Orientation = TextOrientation.Horizontal; _OrientationAngle = 0; _Visible = true; _ItemFormatString = ""; _Layout.Reset(); SetDirty(); }
	}

	/// <summary>Text orientation of a label set.</summary>
	/// <summary>How a text is aligned in its box.</summary>
	public interface ITextAlignment
	{
		StringAlignment HorizontalAlign { get; set; }
		StringAlignment VerticalAlign { get; set; }
	}

	public interface ITextOrientation
	{
		int OrientationAngle { get; set; }
		bool Flip { get; set; }
		StringAlignment HorizontalAlign { get; set; }
		StringAlignment VerticalAlign { get; set; }
	}

	/// <summary>Series labels of an axis.</summary>
	public class AxisSeriesLabelAppearance : AxisLabelAppearanceBase
	{
		private AxisSeriesLabelFormat _Format = AxisSeriesLabelFormat.SeriesLabel;
		public AxisSeriesLabelAppearance() { }
		public AxisSeriesLabelAppearance(IChartComponent component) : base(component) { }
		public AxisSeriesLabelFormat Format { get { return _Format; } set { _Format = value; SetDirty(); } }
	}

	/// <summary>The item labels of an axis (and its series labels).</summary>
	public class AxisLabelAppearance : AxisLabelAppearanceBase
	{
		private AxisNumber _AxisNumber;
		private AxisSeriesLabelAppearance _SeriesLabels;
		public AxisLabelAppearance() : this(null, null, AxisNumber.X_Axis, null) { }
		public AxisLabelAppearance(ChartAppearance parent, string propertyName, AxisNumber axisNumber) : this(parent, propertyName, axisNumber, null) { }
		public AxisLabelAppearance(ChartAppearance parent, string propertyName, AxisNumber axisNumber, IChartComponent component) : base(component)
		{
			SetParentAppearance(parent); SetParentProperty(propertyName); _AxisNumber = axisNumber;
			_SeriesLabels = new AxisSeriesLabelAppearance(component);
			ItemFormatString = "<ITEM_LABEL>";
		}
		public AxisSeriesLabelAppearance SeriesLabels { get { return _SeriesLabels; } }
		public void SetAxisNumber(AxisNumber axisNumber) { _AxisNumber = axisNumber; }
		public AxisNumber GetAxisNumber() { return _AxisNumber; }
		public override void SetComponent(IChartComponent component) { base.SetComponent(component); _SeriesLabels.SetComponent(component); }
	}

	/// <summary>Gridlines of an axis.</summary>
	public class GridlinesAppearance : ChartAppearance
	{
		public enum GridlinesType { Major, Minor }
		private GridlinesType _Type;
		private bool _Visible;
		private Color _Color = Color.Gainsboro;
		private int _Thickness = 1;
		public GridlinesAppearance() { }
		public GridlinesAppearance(ChartAppearance parent, string propertyName, GridlinesType type) { SetParentAppearance(parent); SetParentProperty(propertyName); SetGridType(type); if (parent != null) component = parent.ChartComponent; }
		public void SetGridType(GridlinesType type) { _Type = type; _Visible = type == GridlinesType.Major; }
		public bool Visible { get { return _Visible; } set { _Visible = value; SetDirty(); } }
		public Color Color { get { return _Color; } set { _Color = value; SetDirty(); } }
		public int Thickness { get { return _Thickness; } set { _Thickness = value; SetDirty(); } }
		public bool ShouldSerialize() { return _Visible != (_Type == GridlinesType.Major) || _Color != Color.Gainsboro || _Thickness != 1; }
		public void Reset() { SetGridType(_Type); _Color = Color.Gainsboro; _Thickness = 1; SetDirty(); }
	}

	public class StripLineAppearance : ChartAppearance
	{
		private bool _Visible;
		private int _Interval = 2;
		public StripLineAppearance() { }
		public StripLineAppearance(ChartAppearance parent, string propertyName) { SetParentAppearance(parent); SetParentProperty(propertyName); }
		public bool Visible { get { return _Visible; } set { _Visible = value; SetDirty(); } }
		public int Interval { get { return _Interval; } set { _Interval = value; SetDirty(); } }
		public bool ShouldSerialize() { return _Visible || _Interval != 2; }
		public void Reset() { _Visible = false; _Interval = 2; SetDirty(); }
	}

	public class ScrollScaleAppearance : ChartAppearance
	{
		private bool _Visible;
		private double _Scale = 1, _Scroll = 0;
		public ScrollScaleAppearance() { }
		public ScrollScaleAppearance(ChartAppearance parent, string propertyName) { SetParentAppearance(parent); SetParentProperty(propertyName); }
		public bool Visible { get { return _Visible; } set { _Visible = value; SetDirty(); } }
		public double Scale { get { return _Scale; } set { _Scale = value; SetDirty(); } }
		public double Scroll { get { return _Scroll; } set { _Scroll = value; SetDirty(); } }
		public bool ShouldSerialize() { return _Visible || _Scale != 1 || _Scroll != 0; }
		public void Reset() { _Visible = false; _Scale = 1; _Scroll = 0; SetDirty(); }
	}

	/// <summary>The margins around an axis (near and far, in pixels or percent).</summary>
	public class AxisMarginAppearance : ChartAppearance
	{
		private int _Near, _Far;
		private MeasureType _MarginType = MeasureType.Percentage;
		public AxisMarginAppearance() { }
		public AxisMarginAppearance(ChartAppearance parent, string propertyName, IChartComponent component) : base(component) { SetParentAppearance(parent); SetParentProperty(propertyName); }
		public int Near { get { return _Near; } set { _Near = value; SetDirty(); } }
		public int Far { get { return _Far; } set { _Far = value; SetDirty(); } }
		public MeasureType MarginType { get { return _MarginType; } set { _MarginType = value; SetDirty(); } }
		public bool ShouldSerialize() { return _Near != 0 || _Far != 0 || _MarginType != MeasureType.Percentage; }
		public void Reset() { _Near = 0; _Far = 0; _MarginType = MeasureType.Percentage; SetDirty(); }
	}

	/// <summary>How a time axis is laid out.</summary>
	public class TimeAxisAppearance : ChartAppearance
	{
		private bool _TimeAxisStyle;
		public TimeAxisAppearance() { }
		public TimeAxisAppearance(IChartComponent component) : base(component) { }
		public bool Continuous { get { return _TimeAxisStyle; } set { _TimeAxisStyle = value; SetDirty(); } }
		public bool ShouldSerialize() { return _TimeAxisStyle; }
		public void ResetTimeAxisStyle() { _TimeAxisStyle = false; SetDirty(); }
	}

	/// <summary>Icon or character drawn at a point.</summary>
	public class PointStyle : ChartAppearance
	{
		private SymbolIcon _Icon = SymbolIcon.Random;
		private SymbolIconSize _IconSize = SymbolIconSize.Auto;
		private char _Character = 'A';
		private Font _CharacterFont = DefaultConstants.D_TextFont;
		public PointStyle() { }
		public PointStyle(ChartAppearance parent, string propertyName, IChartComponent component) : base(component) { SetParentAppearance(parent); SetParentProperty(propertyName); }
		public SymbolIcon Icon { get { return _Icon; } set { _Icon = value; SetDirty(); } }
		public SymbolIconSize IconSize { get { return _IconSize; } set { _IconSize = value; SetDirty(); } }
		public char Character { get { return _Character; } set { _Character = value; SetDirty(); } }
		public Font CharacterFont { get { return _CharacterFont; } set { _CharacterFont = value; SetDirty(); } }
		public bool ShouldSerialize() { return _Icon != SymbolIcon.Random || _IconSize != SymbolIconSize.Auto || _Character != 'A'; }
		public void Reset() { _Icon = SymbolIcon.Random; _IconSize = SymbolIconSize.Auto; _Character = 'A'; _CharacterFont = DefaultConstants.D_TextFont; SetDirty(); }
	}

	/// <summary>The chart's data source settings.</summary>
	public class DataAppearance : ChartAppearance
	{
		private object _DataSource;
		private string _DataMember = "";
		private bool _SwapRowsAndColumns, _UseRowLabelsColumn, _ZeroAligned;
		private int _RowLabelsColumn = -1;
		public DataAppearance() { }
		public DataAppearance(IChartComponent component) : base(component) { }
		public object DataSource { get { return _DataSource; } set { _DataSource = value; } }
		public string DataMember { get { return _DataMember; } set { _DataMember = value; } }
		public bool SwapRowsAndColumns { get { return _SwapRowsAndColumns; } set { _SwapRowsAndColumns = value; UpdateAll(true, true); } }
		public bool UseRowLabelsColumn { get { return _UseRowLabelsColumn; } set { _UseRowLabelsColumn = value; UpdateAll(true, true); } }
		public int RowLabelsColumn { get { return _RowLabelsColumn; } set { _RowLabelsColumn = value; UpdateAll(true, true); } }
		public bool ZeroAligned { get { return _ZeroAligned; } set { _ZeroAligned = value; UpdateAll(true, true); } }
		/// <summary>Reads the data source again and redraws.</summary>
		public void DataBind() { if (component != null) component.Invalidate(CacheLevel.Data); }
		public bool ShouldSerialize() { return _SwapRowsAndColumns || _UseRowLabelsColumn || _ZeroAligned || _RowLabelsColumn != -1; }
		public void Reset() { _SwapRowsAndColumns = _UseRowLabelsColumn = _ZeroAligned = false; _RowLabelsColumn = -1; SetDirty(); }
	}

	/// <summary>Appearance of the column chart type.</summary>
	public class ColumnChartAppearance : ChartTypeAppearance
	{
		private int _SeriesSpacing = 1, _ColumnSpacing = 0;
		private NullHandling _NullHandling = NullHandling.Zero;
		private ChartTextCollection _ChartText;
		public ColumnChartAppearance() : this(null) { }
		public ColumnChartAppearance(IChartComponent component) : base(component) { _ChartText = new ChartTextCollection(component); }
		public int SeriesSpacing { get { return _SeriesSpacing; } set { ValidatePropertyInt("SeriesSpacing", value, 0, 10); _SeriesSpacing = value; SetDirty(); } }
		public int ColumnSpacing { get { return _ColumnSpacing; } set { ValidatePropertyInt("ColumnSpacing", value, 0, 10); _ColumnSpacing = value; SetDirty(); } }
		public NullHandling NullHandling { get { return _NullHandling; } set { _NullHandling = value; SetDirty(); } }
		public ChartTextCollection ChartText { get { return _ChartText; } }
		public void ResetSeriesSpacing() { SeriesSpacing = 1; }
		public void ResetColumnSpacing() { ColumnSpacing = 0; }
		public void ResetNullHandling() { NullHandling = NullHandling.Zero; }
		public override void SetComponent(IChartComponent component) { base.SetComponent(component); _ChartText.SetComponent(component); }
		public override bool ShouldSerialize() { return _SeriesSpacing != 1 || _ColumnSpacing != 0 || _NullHandling != NullHandling.Zero || _ChartText.Count > 0; }
		public override void Reset() { ResetSeriesSpacing(); ResetColumnSpacing(); ResetNullHandling(); _ChartText.Clear(); }
	}

	/// <summary>Appearance of the line chart type.</summary>
	public class LineChartAppearance : ChartTypeAppearance
	{
		private int _Thickness = 2;
		private bool _MidPointAnchors;
		private LineDrawStyle _DrawStyle = LineDrawStyle.Solid;
		private LineCapStyle _StartStyle = LineCapStyle.NoAnchor, _EndStyle = LineCapStyle.NoAnchor;
		private NullHandling _NullHandling = NullHandling.Zero;
		private ChartTextCollection _ChartText;
		public LineChartAppearance() : this(null) { }
		public LineChartAppearance(IChartComponent component) : base(component) { _ChartText = new ChartTextCollection(component); }
		public int Thickness { get { return _Thickness; } set { ValidatePropertyInt("Thickness", value, 0, 100); _Thickness = value; SetDirty(); } }
		public bool MidPointAnchors { get { return _MidPointAnchors; } set { _MidPointAnchors = value; SetDirty(); } }
		public LineDrawStyle DrawStyle { get { return _DrawStyle; } set { _DrawStyle = value; SetDirty(); } }
		public LineCapStyle StartStyle { get { return _StartStyle; } set { _StartStyle = value; SetDirty(); } }
		public LineCapStyle EndStyle { get { return _EndStyle; } set { _EndStyle = value; SetDirty(); } }
		public NullHandling NullHandling { get { return _NullHandling; } set { _NullHandling = value; SetDirty(); } }
		public ChartTextCollection ChartText { get { return _ChartText; } }
		public void ResetThickness() { Thickness = 2; }
		public void ResetMidPointAnchors() { MidPointAnchors = false; }
		public void ResetDrawStyle() { DrawStyle = LineDrawStyle.Solid; }
		public void ResetStartStyle() { StartStyle = LineCapStyle.NoAnchor; }
		public void ResetEndStyle() { EndStyle = LineCapStyle.NoAnchor; }
		public void ResetNullHandling() { NullHandling = NullHandling.Zero; }
		public override void SetComponent(IChartComponent component) { base.SetComponent(component); _ChartText.SetComponent(component); }
		public override bool ShouldSerialize() { return _Thickness != 2 || _MidPointAnchors || _DrawStyle != LineDrawStyle.Solid || _StartStyle != LineCapStyle.NoAnchor || _EndStyle != LineCapStyle.NoAnchor || _NullHandling != NullHandling.Zero || _ChartText.Count > 0; }
		public override void Reset() { ResetThickness(); ResetMidPointAnchors(); ResetDrawStyle(); ResetStartStyle(); ResetEndStyle(); ResetNullHandling(); _ChartText.Clear(); }
	}

	/// <summary>Appearance of the 3D point chart type.</summary>
	public class PointChart3DAppearance : ChartTypeAppearance
	{
		private SymbolIcon _Icon = SymbolIcon.Circle;
		public PointChart3DAppearance() : this(null) { }
		public PointChart3DAppearance(IChartComponent component) : base(component) { }
		public SymbolIcon Icon { get { return _Icon; } set { _Icon = value; SetDirty(); } }
		public override bool ShouldSerialize() { return _Icon != SymbolIcon.Circle; }
		public override void Reset() { _Icon = SymbolIcon.Circle; SetDirty(); }
	}

	/// <summary>A chart layer of a composite chart (a chart type drawn in a chart area from its series).</summary>
	public class ChartLayerAppearance : ChartAppearance
	{
		private string _Key = "";
		private ChartType _ChartType = ChartType.ColumnChart;
		private Infragistics.UltraChart.Data.Series.SeriesCollection _Series;
		public ChartLayerAppearance() : this(null) { }
		public ChartLayerAppearance(IChartComponent component) : base(component) { _Series = new Infragistics.UltraChart.Data.Series.SeriesCollection(component); }
		public string Key { get { return _Key; } set { _Key = value; } }
		[Editor("Infragistics.UltraChart.Design.ChartTypeEditor, Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		public ChartType ChartType { get { return _ChartType; } set { _ChartType = value; SetDirty(); } }
		public Infragistics.UltraChart.Data.Series.SeriesCollection Series { get { return _Series; } }
		public override string ToString() { return _Key == "" ? "ChartLayer" : _Key; }

		private ChartArea _ChartArea;
		private AxisItem _AxisX, _AxisY, _AxisY2;
		private ChartTypeAppearance _ChartTypeAppearance;
		private ChartType _AppearanceType;
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Editor("Infragistics.UltraChart.Resources.Editor.ChartAreaPickerEditor, Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		public ChartArea ChartArea { get { return _ChartArea; } set { _ChartArea = value; SetDirty(); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Editor("Infragistics.UltraChart.Resources.Editor.AxisPickerEditor, Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		public AxisItem AxisX { get { return _AxisX; } set { _AxisX = value; SetDirty(); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Editor("Infragistics.UltraChart.Resources.Editor.AxisPickerEditor, Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		public AxisItem AxisY { get { return _AxisY; } set { _AxisY = value; SetDirty(); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Editor("Infragistics.UltraChart.Resources.Editor.AxisPickerEditor, Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		public AxisItem AxisY2 { get { return _AxisY2; } set { _AxisY2 = value; SetDirty(); } }
		// the keys of the layer's axes (null for an axis not set), by which the composite wizard finds them in its pickers
		public string AxisXKey { get { return _AxisX == null ? null : _AxisX.Key; } }
		public string AxisYKey { get { return _AxisY == null ? null : _AxisY.Key; } }
		public string AxisY2Key { get { return _AxisY2 == null ? null : _AxisY2.Key; } }
		/// <summary>The appearance of the layer's chart type (made again when the type changes).</summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public ChartTypeAppearance ChartTypeAppearance
		{
			get
			{
				if (_ChartTypeAppearance == null || _AppearanceType != _ChartType)
				{
					_AppearanceType = _ChartType;
					// For any chart type other than column or line, this stub builds a plain
					// TextChartAppearance. In Infragistics, a layer gets the appearance class of
					// its own chart type, for example a PieChartAppearance for a pie layer. Code
					// that casts the result to that class therefore throws an InvalidCastException
					// here.
					_ChartTypeAppearance = _ChartType == ChartType.ColumnChart ? new ColumnChartAppearance(component)
						: _ChartType == ChartType.LineChart ? (ChartTypeAppearance)new LineChartAppearance(component)
						: new TextChartAppearance(component);
				}
				return _ChartTypeAppearance;
			}
		}
		/// <summary>Whether the layer has a chart area and an X and Y axis of that area; info names what is missing.</summary>
		public bool AxesValidForLayer(ref string info)
		{
			if (_ChartArea == null) { info = "The layer has no chart area."; return false; }
			if (_AxisX == null || !_ChartArea.Axes.Contains(_AxisX)) { info = "The layer has no X axis of its chart area."; return false; }
			if (_AxisY == null || !_ChartArea.Axes.Contains(_AxisY)) { info = "The layer has no Y axis of its chart area."; return false; }
			info = "The layer's axes are set.";
			return true;
		}
	}

	public class ChartLayerCollection : ChartCollectionBase
	{
		public ChartLayerCollection() { }
		public ChartLayerCollection(IChartComponent component) : base(component) { }
		public ChartLayerAppearance this[int index] { get { return (ChartLayerAppearance)GetItem(index); } set { SetItem(index, value); } }
		public int Add(ChartLayerAppearance item) { return AddItem(item); }
	}

	/// <summary>An area of a composite chart.</summary>
	public class ChartArea : ChartAppearance
	{
		private string _Key = "";
		private Rectangle _Bounds = Rectangle.Empty;
		private MeasureType _BoundsMeasureType = MeasureType.Percentage;
		public ChartArea() : this(null) { }
		public ChartArea(IChartComponent component) : base(component) { _Axes = new AxisCollection(component); }
		private readonly AxisCollection _Axes;
		private readonly PaintElement _PE = new PaintElement();
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Editor("Infragistics.UltraChart.Resources.Editor.AxisCollectionEditor, Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		public AxisCollection Axes { get { return _Axes; } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public PaintElement PE { get { return _PE; } }
		public override void SetComponent(IChartComponent component) { base.SetComponent(component); _Axes.SetComponent(component); }
		public string Key { get { return _Key; } set { _Key = value; } }
		public Rectangle Bounds { get { return _Bounds; } set { _Bounds = value; SetDirty(); } }
		public MeasureType BoundsMeasureType { get { return _BoundsMeasureType; } set { _BoundsMeasureType = value; SetDirty(); } }
		public override string ToString() { return _Key == "" ? "ChartArea" : _Key; }
	}

	/// <summary>The areas of a composite chart (CompositeChart.ChartAreas takes its editor from here).</summary>
	[Editor("Infragistics.UltraChart.Resources.Editor.ChartAreaCollectionEditor, Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
	public class ChartAreaCollection : ChartCollectionBase
	{
		public ChartAreaCollection() { }
		public ChartAreaCollection(IChartComponent component) : base(component) { }
		public ChartArea this[int index] { get { return (ChartArea)GetItem(index); } set { SetItem(index, value); } }
		public int Add(ChartArea item) { return AddItem(item); }
		// an area added without a key gets one of its own: the composite wizard finds a layer's area by key
		protected override void OnInsert(int index, object value) { ChartArea a = value as ChartArea; if (a != null && string.IsNullOrEmpty(a.Key)) a.Key = NextKey("Chart Area ", o => ((ChartArea)o).Key); }
	}

	/// <summary>A legend of a composite chart.</summary>
	public class CompositeLegend : ChartAppearance
	{
		private Rectangle _Bounds = Rectangle.Empty;
		private MeasureType _BoundsMeasureType = MeasureType.Percentage;
		public CompositeLegend() : this(null) { }
		public CompositeLegend(IChartComponent component) : base(component) { _ChartLayers = new ChartLayerCollection(component); }
		private readonly ChartLayerCollection _ChartLayers;
		private readonly PaintElement _PE = new PaintElement();
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)] public ChartLayerCollection ChartLayers { get { return _ChartLayers; } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public PaintElement PE { get { return _PE; } }
		public Rectangle Bounds { get { return _Bounds; } set { _Bounds = value; SetDirty(); } }
		public MeasureType BoundsMeasureType { get { return _BoundsMeasureType; } set { _BoundsMeasureType = value; SetDirty(); } }
		public override string ToString() { return "CompositeLegend"; }
	}

	public class CompositeLegendCollection : ChartCollectionBase
	{
		public CompositeLegendCollection() { }
		public CompositeLegendCollection(IChartComponent component) : base(component) { }
		public CompositeLegend this[int index] { get { return (CompositeLegend)GetItem(index); } set { SetItem(index, value); } }
		public int Add(CompositeLegend item) { return AddItem(item); }
	}
}

// The chart's titles, legend, colour model, tooltips, border, the other chart types' appearances and the
// composite chart's axes and annotations (what the design assembly's wizards and editors use).
namespace Infragistics.UltraChart.Resources.Appearance
{
	using System;
	using System.ComponentModel;
	using System.Drawing;
	using Infragistics.UltraChart.Resources;
	using Infragistics.UltraChart.Shared.Styles;

	/// <summary>A title at one side of the chart.</summary>
	public class TitleAppearance : ChartAppearance
	{
		private string _Text = "";
		private Font _Font = DefaultConstants.D_TextFont;
		private Color _FontColor = DefaultConstants.D_TextColor;
		private bool _Visible = true;
		private StringAlignment _HorizontalAlign = StringAlignment.Near;
		public TitleAppearance() { }
		public TitleAppearance(IChartComponent component) : base(component) { }
		[DefaultValue("")] public string Text { get { return _Text; } set { _Text = value ?? ""; SetDirty(); } }
		public Font Font { get { return _Font; } set { _Font = value; SetDirty(); } }
		public Color FontColor { get { return _FontColor; } set { _FontColor = value; SetDirty(); } }
		[DefaultValue(true)] public bool Visible { get { return _Visible; } set { _Visible = value; SetDirty(); } }
		[DefaultValue(StringAlignment.Near)] public StringAlignment HorizontalAlign { get { return _HorizontalAlign; } set { _HorizontalAlign = value; SetDirty(); } }
		public bool ShouldSerializeFont() { return !_Font.Equals(DefaultConstants.D_TextFont); }
		public bool ShouldSerializeFontColor() { return _FontColor != DefaultConstants.D_TextColor; }
		public override string ToString() { return _Text; }
	}

	/// <summary>The chart's legend.</summary>
	public class LegendAppearance : ChartAppearance
	{
		private bool _Visible;
		private LegendLocation _Location = LegendLocation.Right;
		public LegendAppearance() { }
		public LegendAppearance(IChartComponent component) : base(component) { }
		[DefaultValue(false)] public bool Visible { get { return _Visible; } set { _Visible = value; SetDirty(); } }
		[DefaultValue(LegendLocation.Right)] public LegendLocation Location { get { return _Location; } set { _Location = value; SetDirty(); } }
	}

	/// <summary>How the chart colours its data.</summary>
	public class ColorAppearance : ChartAppearance
	{
		private ColorModels _ModelStyle = ColorModels.CustomLinear;
		private ColorScaling _Scaling = ColorScaling.None;
		private Color _ColorBegin = Color.DarkGoldenrod, _ColorEnd = Color.Navy;
		public ColorAppearance() { }
		public ColorAppearance(IChartComponent component) : base(component) { }
		[DefaultValue(ColorModels.CustomLinear)] public ColorModels ModelStyle { get { return _ModelStyle; } set { _ModelStyle = value; SetDirty(); } }
		[DefaultValue(ColorScaling.None)] public ColorScaling Scaling { get { return _Scaling; } set { _Scaling = value; SetDirty(); } }
		public Color ColorBegin { get { return _ColorBegin; } set { _ColorBegin = value; SetDirty(); } }
		public Color ColorEnd { get { return _ColorEnd; } set { _ColorEnd = value; SetDirty(); } }
		public bool ShouldSerializeColorBegin() { return _ColorBegin != Color.DarkGoldenrod; }
		public bool ShouldSerializeColorEnd() { return _ColorEnd != Color.Navy; }
	}

	/// <summary>When the chart shows tooltips.</summary>
	public class TooltipsAppearance : ChartAppearance
	{
		private TooltipDisplay _Display = TooltipDisplay.MouseMove;
		public TooltipsAppearance() { }
		public TooltipsAppearance(IChartComponent component) : base(component) { }
		[DefaultValue(TooltipDisplay.MouseMove)] public TooltipDisplay Display { get { return _Display; } set { _Display = value; } }
	}

	/// <summary>The border around the chart.</summary>
	public class BorderAppearance : ChartAppearance
	{
		private int _CornerRadius, _Thickness = 1;
		private Color _Color = Color.Black;
		public BorderAppearance() { }
		public BorderAppearance(IChartComponent component) : base(component) { }
		[DefaultValue(0)] public int CornerRadius { get { return _CornerRadius; } set { _CornerRadius = value; SetDirty(); } }
		[DefaultValue(1)] public int Thickness { get { return _Thickness; } set { _Thickness = value; SetDirty(); } }
		public Color Color { get { return _Color; } set { _Color = value; SetDirty(); } }
		public bool ShouldSerializeColor() { return _Color != Color.Black; }
	}

	/// <summary>A chart type's appearance that holds only its data texts.</summary>
	public class TextChartAppearance : ChartTypeAppearance
	{
		private readonly ChartTextCollection _ChartText;
		public TextChartAppearance() : this(null) { }
		public TextChartAppearance(IChartComponent component) : base(component) { _ChartText = new ChartTextCollection(component); }
		public ChartTextCollection ChartText { get { return _ChartText; } }
		public override void SetComponent(IChartComponent component) { base.SetComponent(component); _ChartText.SetComponent(component); }
		public override bool ShouldSerialize() { return _ChartText.Count > 0; }
		public override void Reset() { _ChartText.Clear(); }
	}

	public class AreaChartAppearance : TextChartAppearance { public AreaChartAppearance() { } public AreaChartAppearance(IChartComponent component) : base(component) { } }
	public class BarChartAppearance : TextChartAppearance { public BarChartAppearance() { } public BarChartAppearance(IChartComponent component) : base(component) { } }
	public class BubbleChartAppearance : TextChartAppearance { public BubbleChartAppearance() { } public BubbleChartAppearance(IChartComponent component) : base(component) { } }
	public class HeatMapChartAppearance : TextChartAppearance { public HeatMapChartAppearance() { } public HeatMapChartAppearance(IChartComponent component) : base(component) { } }
	public class ScatterChartAppearance : TextChartAppearance { public ScatterChartAppearance() { } public ScatterChartAppearance(IChartComponent component) : base(component) { } }

	/// <summary>The labels of a pie or doughnut chart.</summary>
	public class PieLabelAppearance : ChartAppearance
	{
		private string _FormatString = "<ITEM_LABEL>";
		private bool _Visible = true;
		public PieLabelAppearance() { }
		public PieLabelAppearance(IChartComponent component) : base(component) { }
		[DefaultValue("<ITEM_LABEL>")] public string FormatString { get { return _FormatString; } set { _FormatString = value; SetDirty(); } }
		[DefaultValue(true)] public bool Visible { get { return _Visible; } set { _Visible = value; SetDirty(); } }
	}

	/// <summary>A pie-like chart type: data texts and labels.</summary>
	public class PieChartAppearance : TextChartAppearance
	{
		private readonly PieLabelAppearance _Labels;
		public PieChartAppearance() : this(null) { }
		public PieChartAppearance(IChartComponent component) : base(component) { _Labels = new PieLabelAppearance(component); }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public PieLabelAppearance Labels { get { return _Labels; } }
		public override void SetComponent(IChartComponent component) { base.SetComponent(component); _Labels.SetComponent(component); }
	}

	public class PieChart3DAppearance : PieChartAppearance { public PieChart3DAppearance() { } public PieChart3DAppearance(IChartComponent component) : base(component) { } }
	public class DoughnutChartAppearance : PieChartAppearance { public DoughnutChartAppearance() { } public DoughnutChartAppearance(IChartComponent component) : base(component) { } }

	/// <summary>The 3D view: scale of a 3D chart.</summary>
	public class View3DAppearance : ChartAppearance
	{
		private float _Scale = 75;
		public View3DAppearance() { }
		public View3DAppearance(IChartComponent component) : base(component) { }
		public float Scale { get { return _Scale; } set { _Scale = value; SetDirty(); } }
	}

	/// <summary>An axis of a composite chart's area.</summary>
	public class AxisItem : AxisAppearance
	{
		private string _Key = "";
		private AxisDataType _DataType = AxisDataType.Numeric;
		private SetLabelAxisType _SetLabelAxisType = SetLabelAxisType.GroupBySeries;
		private AxisNumber _OrientationType;
		public AxisItem() : this(null, AxisNumber.X_Axis) { }
		public AxisItem(IChartComponent component, AxisNumber axisNumber) : base(component, axisNumber) { _OrientationType = axisNumber; }
		[DefaultValue("")] public string Key { get { return _Key; } set { _Key = value ?? ""; } }
		[DefaultValue(AxisDataType.Numeric)] public AxisDataType DataType { get { return _DataType; } set { _DataType = value; SetDirty(); } }
		[DefaultValue(SetLabelAxisType.GroupBySeries)] public SetLabelAxisType SetLabelAxisType { get { return _SetLabelAxisType; } set { _SetLabelAxisType = value; SetDirty(); } }
		public AxisNumber OrientationType { get { return _OrientationType; } set { _OrientationType = value; SetDirty(); } }
		public override string ToString() { return _Key.Length > 0 ? _Key : _OrientationType.ToString().Replace("_Axis", " Axis"); }
	}

	/// <summary>The axes of a chart area.</summary>
	public class AxisCollection : ChartCollectionBase
	{
		public AxisCollection() { }
		public AxisCollection(IChartComponent component) : base(component) { }
		public AxisItem this[int index] { get { return (AxisItem)GetItem(index); } set { SetItem(index, value); } }
		public AxisItem FromKey(string key) { foreach (AxisItem a in this) if (a.Key == key) return a; return null; }
		public int Add(AxisItem item) { return AddItem(item); }
		// an axis added without a key gets one of its own: the composite wizard finds a layer's axes by key
		protected override void OnInsert(int index, object value) { AxisItem a = value as AxisItem; if (a != null && a.Key == "") a.Key = NextKey(a.OrientationType.ToString().Replace("_Axis", " Axis "), o => ((AxisItem)o).Key); }
	}

	/// <summary>Base of the annotations drawn over a chart.</summary>
	public class Annotation : ChartAppearance
	{
		private string _Text = "";
		private PaintElement _PE = new PaintElement();
		private Point _Location = Point.Empty;
		public Annotation() { }
		[DefaultValue("")] public string Text { get { return _Text; } set { _Text = value ?? ""; SetDirty(); } }
		public Point Location { get { return _Location; } set { _Location = value; SetDirty(); } }
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)] public PaintElement PE { get { return _PE; } }
		public override string ToString() { return GetType().Name; }
	}

	public class LineAnnotation : Annotation { }
	public class EllipseAnnotation : Annotation { }
	public class CalloutAnnotation : Annotation { }
	public class BoxAnnotation : Annotation { }
	public class LineImageAnnotation : Annotation { }
}

namespace Infragistics.UltraChart.Resources.Editor
{
	using System;

	/// <summary>Whether a member of an enum (a chart type, an axis) is listed for a composite chart.</summary>
	[AttributeUsage(AttributeTargets.Field)]
	public class CompositeChartBrowsableAttribute : Attribute
	{
		private readonly bool browsable;
		public CompositeChartBrowsableAttribute(bool browsable) { this.browsable = browsable; }
		public bool Browsable { get { return browsable; } }
	}
}
