// Stand-in for the chart core's series model (Infragistics.UltraChart.Data.Series and the data points;
// not to be had here): series bases, their collection and the point collections.
namespace Infragistics.UltraChart.Data.Series
{
	using System;
	using System.Collections;
	using System.ComponentModel;
	using Infragistics.UltraChart.Resources;
	using Infragistics.UltraChart.Resources.Appearance;

	/// <summary>A series of data points.</summary>
	public interface ISeries
	{
		string Key { get; set; }
		string Label { get; set; }
		bool Visible { get; set; }
		IProvideDataPoints ProvidePoints();
		ISeries Clone();
		PaintElementCollection PEs { get; }
		/// <summary>The series' points (as a list a grid can show).</summary>
		IProvideDataPoints GetPoints();
	}

	/// <summary>The points of a series.</summary>
	public interface IProvideDataPoints : IEnumerable
	{
		int Count { get; }
		SeriesDataPoint GetDataPoint(int index);
		/// <summary>Drops the points an earlier DataBind made.</summary>
		void ClearDataBound();
	}

	/// <summary>Base of the series: key, label, paint elements; DataBind reads the data source again.</summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public abstract class SeriesBase : ISeries, IProvideChartComponent
	{
		private IChartComponent _ChartComponent;
		private string _Key = "", _Label = "";
		private bool _Visible = true;
		private PaintElementCollection _PEs = new PaintElementCollection();

		protected SeriesBase(IChartComponent chartComponent) { _ChartComponent = chartComponent; }

		public string Key { get { return _Key; } set { _Key = value; } }
		public string Label { get { return _Label; } set { _Label = value; } }
		public bool Visible { get { return _Visible; } set { _Visible = value; if (_ChartComponent != null) _ChartComponent.Invalidate(Infragistics.UltraChart.Shared.Styles.CacheLevel.LayerLevelCache); } }
		public PaintElementCollection PEs { get { return _PEs; } }
		public void SetPEs(PaintElementCollection pes) { _PEs = pes; }

		[Browsable(false)]
		public IChartComponent ChartComponent { get { return _ChartComponent; } set { _ChartComponent = value; } }

		/// <summary>Turns the data source's rows into points again.</summary>
		public void DataBind()
		{
			InitializeData();
			if (_ChartComponent != null) _ChartComponent.Invalidate(Infragistics.UltraChart.Shared.Styles.CacheLevel.Data);
		}

		/// <summary>Drops the points the last DataBind made; the series' own InitializeData then adds the new ones.</summary>
		protected virtual void InitializeData()
		{
			IProvideDataPoints points = ProvidePoints();
			if (points != null) points.ClearDataBound();
		}

		public abstract IProvideDataPoints ProvidePoints();
		public IProvideDataPoints GetPoints() { return ProvidePoints(); }
		protected abstract SeriesDataAppearance GetDataAppearance();
		protected abstract ISeries OnClone();
		ISeries ISeries.Clone() { return OnClone(); }
		public override string ToString() { return _Label != "" ? _Label : (_Key != "" ? _Key : GetType().Name); }
	}

	/// <summary>Base of a series' data settings: the source and its label column.</summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class SeriesDataAppearance : IProvideChartComponent
	{
		private IChartComponent _ChartComponent;
		private object _DataSource;
		private string _LabelColumn;
		public SeriesDataAppearance() { }
		public SeriesDataAppearance(IChartComponent chartComponent) { _ChartComponent = chartComponent; }
		[Browsable(false)]
		public IChartComponent ChartComponent { get { return _ChartComponent; } set { _ChartComponent = value; } }
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public object DataSource { get { return _DataSource; } set { _DataSource = value; } }
		[DefaultValue(null)]
		public string LabelColumn { get { return _LabelColumn; } set { _LabelColumn = value; } }
	}

	/// <summary>The series of a composite chart.</summary>
	public class SeriesCollection : ChartCollectionBase
	{
		public SeriesCollection() { }
		public SeriesCollection(IChartComponent component) : base(component) { }
		public ISeries this[int index] { get { return (ISeries)GetItem(index); } set { SetItem(index, value); } }
		public ISeries this[string key] { get { foreach (ISeries s in this) if (s.Key == key) return s; return null; } }
		public ISeries FromKey(string key) { return this[key]; }
		public int Add(ISeries series) { return AddItem(series); }
		public void AddRange(ISeries[] series) { AddItems(series); }
		public bool Contains(ISeries series) { return base.Contains(series); }
		public void Remove(ISeries series) { base.Remove(series); }
		public override object Clone()
		{
			SeriesCollection c = new SeriesCollection(ChartComponent);
			foreach (ISeries s in this) c.Add(s.Clone());
			return c;
		}
	}
}

namespace Infragistics.UltraChart.Resources.Appearance
{
	using System;
	using System.Collections;
	using Infragistics.UltraChart.Resources;
	using Infragistics.UltraChart.Data.Series;

	/// <summary>Base of a data point: label, empty flag, whether a DataBind made it.</summary>
	public abstract class SeriesDataPoint
	{
		private string _Label = "";
		private bool _Empty, _DataBound;
		private PaintElement _PE;
		public string Label { get { return _Label; } set { _Label = value; } }
		public bool Empty { get { return _Empty; } set { _Empty = value; } }
		public bool DataBound { get { return _DataBound; } set { _DataBound = value; } }
		public PaintElement PE { get { return _PE; } set { _PE = value; } }
		/// <summary>The value plotted on the value axis.</summary>
		public abstract double GetNumericValue();
	}

	public class NumericDataPoint : SeriesDataPoint
	{
		private double _Value;
		public NumericDataPoint() { }
		public NumericDataPoint(double value, string label, bool empty) { _Value = value; Label = label; Empty = empty; }
		public double Value { get { return _Value; } set { _Value = value; } }
		public override double GetNumericValue() { return _Value; }
		public NumericDataPoint Clone() { return (NumericDataPoint)MemberwiseClone(); }
	}

	public class NumericTimeDataPoint : SeriesDataPoint
	{
		private double _NumericValue;
		private DateTime _TimeValue;
		public NumericTimeDataPoint() { }
		public NumericTimeDataPoint(DateTime timeValue, double numericValue, string label, bool empty) { _TimeValue = timeValue; _NumericValue = numericValue; Label = label; Empty = empty; }
		public double NumericValue { get { return _NumericValue; } set { _NumericValue = value; } }
		public DateTime TimeValue { get { return _TimeValue; } set { _TimeValue = value; } }
		public override double GetNumericValue() { return _NumericValue; }
		public NumericTimeDataPoint Clone() { return (NumericTimeDataPoint)MemberwiseClone(); }
	}

	public class FourDimensionalNumericDataPoint : SeriesDataPoint
	{
		private double _ValueW, _ValueX, _ValueY, _ValueZ;
		public double ValueW { get { return _ValueW; } set { _ValueW = value; } }
		public double ValueX { get { return _ValueX; } set { _ValueX = value; } }
		public double ValueY { get { return _ValueY; } set { _ValueY = value; } }
		public double ValueZ { get { return _ValueZ; } set { _ValueZ = value; } }
		public override double GetNumericValue() { return _ValueY; }
		public FourDimensionalNumericDataPoint Clone() { return (FourDimensionalNumericDataPoint)MemberwiseClone(); }
	}

	/// <summary>Base of the point collections.</summary>
	public class DataPointCollectionBase : ChartCollectionBase, IProvideDataPoints
	{
		public DataPointCollectionBase() { }
		public DataPointCollectionBase(IChartComponent component) : base(component) { }
		public SeriesDataPoint GetDataPoint(int index) { return (SeriesDataPoint)GetItem(index); }
		public void ClearDataBound() { for (int i = Count - 1; i >= 0; i--) if (((SeriesDataPoint)GetItem(i)).DataBound) RemoveAt(i); }
	}

	public class NumericDataPointCollection : DataPointCollectionBase
	{
		public NumericDataPointCollection() { }
		public NumericDataPointCollection(IChartComponent component) : base(component) { }
		public NumericDataPoint this[int index] { get { return (NumericDataPoint)GetItem(index); } set { SetItem(index, value); } }
		public int Add(NumericDataPoint item) { return AddItem(item); }
	}

	public class NumericTimeDataPointCollection : DataPointCollectionBase
	{
		public NumericTimeDataPointCollection() { }
		public NumericTimeDataPointCollection(IChartComponent component) : base(component) { }
		public NumericTimeDataPoint this[int index] { get { return (NumericTimeDataPoint)GetItem(index); } set { SetItem(index, value); } }
		public int Add(NumericTimeDataPoint item) { return AddItem(item); }
	}

	public class FourDimensionalNumericDataPointCollection : DataPointCollectionBase
	{
		public FourDimensionalNumericDataPointCollection() { }
		public FourDimensionalNumericDataPointCollection(IChartComponent component) : base(component) { }
		public FourDimensionalNumericDataPoint this[int index] { get { return (FourDimensionalNumericDataPoint)GetItem(index); } set { SetItem(index, value); } }
		public int Add(FourDimensionalNumericDataPoint item) { return AddItem(item); }
	}
}

// The other series kinds the composite chart wizard adds: plain holders of their points.
namespace Infragistics.UltraChart.Resources.Appearance
{
	using Infragistics.UltraChart.Resources;
	using Infragistics.UltraChart.Data.Series;

	/// <summary>Base of the series kinds that only hold points (no data binding of their own here).</summary>
	public abstract class PointHolderSeries : SeriesBase
	{
		private readonly DataPointCollectionBase points;
		/// <summary>
		/// Every series kind below keeps its points in this single untyped DataPointCollectionBase.
		/// In UltraChart, each kind has its own typed collection with a typed Add: XYSeries.Points
		/// is an XYDataPointCollection of XYDataPoint items, and CandleSeries.Points is a
		/// CandleDataPointCollection of CandleDataPoint items.
		/// </summary>
		protected PointHolderSeries(IChartComponent component) : base(component) { points = new DataPointCollectionBase(component); }
		public DataPointCollectionBase Points { get { return points; } }
		public override IProvideDataPoints ProvidePoints() { return points; }
		protected override SeriesDataAppearance GetDataAppearance() { return new SeriesDataAppearance(ChartComponent); }
		protected override ISeries OnClone()
		{
			PointHolderSeries s = (PointHolderSeries)System.Activator.CreateInstance(GetType(), ChartComponent);
			s.Key = Key; s.Label = Label; s.Visible = Visible;
			foreach (PaintElement pe in PEs) s.PEs.Add(pe);
			foreach (object p in points) ((System.Collections.IList)s.points).Add(p);
			return s;
		}
	}

	public class XYSeries : PointHolderSeries { public XYSeries() : this(null) { } public XYSeries(IChartComponent component) : base(component) { } }
	public class XYZSeries : PointHolderSeries { public XYZSeries() : this(null) { } public XYZSeries(IChartComponent component) : base(component) { } }
	public class CandleSeries : PointHolderSeries { public CandleSeries() : this(null) { } public CandleSeries(IChartComponent component) : base(component) { } }
	public class BoxSetSeries : PointHolderSeries { public BoxSetSeries() : this(null) { } public BoxSetSeries(IChartComponent component) : base(component) { } }
}

namespace Infragistics.UltraChart.Data
{
	using Infragistics.UltraChart.Resources;

	public class GanttSeries : Infragistics.UltraChart.Resources.Appearance.PointHolderSeries { public GanttSeries() : this(null) { } public GanttSeries(IChartComponent component) : base(component) { } }
}
