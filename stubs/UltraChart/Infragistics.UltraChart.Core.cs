// Stand-in for the chart core's axis contracts, scales and scene graph (Infragistics.UltraChart.Core and
// Core.Layers; not to be had here).
namespace Infragistics.UltraChart.Core
{
	using System;
	using System.Collections;
	using Infragistics.UltraChart.Core.Primitives;
	using Infragistics.UltraChart.Shared.Styles;

	public interface IOperate { }

	public interface IScrollScaleWindow
	{
		double Scroll { get; set; }
		double Scale { get; set; }
	}

	/// <summary>The data range of an axis (double or DateTime values).</summary>
	public interface IRangeType
	{
		object Minimum { get; set; }
		object Maximum { get; set; }
	}

	/// <summary>A scale: from Minimum to Maximum in steps of TickInterval.</summary>
	public abstract class Interval
	{
		public double TickInterval;
		public abstract object Minimum { get; }
		public abstract object Maximum { get; }
	}

	/// <summary>A numeric scale with round steps (1, 2 or 5 times a power of ten).</summary>
	public class AnInterval : Interval
	{
		public double NumericMinimum;
		public double NumericMaximum;
		public override object Minimum { get { return NumericMinimum; } }
		public override object Maximum { get { return NumericMaximum; } }

		public static AnInterval GetScale(double min, double max, int maxTicks)
		{
			AnInterval i = new AnInterval();
			if (min > max) { double t = min; min = max; max = t; }
			if (max == min) { double pad = min == 0 ? 1 : Math.Abs(min) * 0.1; min -= pad; max += pad; }
			double rough = (max - min) / Math.Max(1, maxTicks);
			double mag = Math.Pow(10, Math.Floor(Math.Log10(rough)));
			double norm = rough / mag;
			double nice = norm <= 1 ? 1 : norm <= 2 ? 2 : norm <= 5 ? 5 : 10;
			double tick = nice * mag;
			i.TickInterval = tick;
			i.NumericMinimum = Math.Floor(min / tick) * tick;
			i.NumericMaximum = Math.Ceiling(max / tick) * tick;
			return i;
		}
	}

	/// <summary>A time scale: TickInterval counts IntervalType units.</summary>
	public class DateTimeInterval : Interval
	{
		public DateTime DateMinimum;
		public DateTime DateMaximum;
		public AxisIntervalType IntervalType;
		public override object Minimum { get { return DateMinimum; } }
		public override object Maximum { get { return DateMaximum; } }

		private static readonly object[][] steps = new object[][] {
			new object[] { AxisIntervalType.Seconds, new int[] { 1, 2, 5, 10, 15, 30 }, TimeSpan.TicksPerSecond },
			new object[] { AxisIntervalType.Minutes, new int[] { 1, 2, 5, 10, 15, 30 }, TimeSpan.TicksPerMinute },
			new object[] { AxisIntervalType.Hours, new int[] { 1, 2, 3, 6, 12 }, TimeSpan.TicksPerHour },
			new object[] { AxisIntervalType.Days, new int[] { 1, 2 }, TimeSpan.TicksPerDay },
			new object[] { AxisIntervalType.Weeks, new int[] { 1, 2 }, TimeSpan.TicksPerDay * 7 },
			new object[] { AxisIntervalType.Months, new int[] { 1, 2, 3, 6 }, TimeSpan.TicksPerDay * 30 },
			new object[] { AxisIntervalType.Years, new int[] { 1, 2, 5, 10, 20, 50, 100 }, TimeSpan.TicksPerDay * 365 },
		};

		public static DateTimeInterval GetScale(DateTime min, DateTime max, int maxTicks)
		{
			if (min > max) { DateTime t = min; min = max; max = t; }
			long span = Math.Max(1, (max - min).Ticks);
			DateTimeInterval i = new DateTimeInterval();
			foreach (object[] unit in steps)
			{
				foreach (int n in (int[])unit[1])
				{
					i.IntervalType = (AxisIntervalType)unit[0];
					i.TickInterval = n;
					if (span / ((long)unit[2] * n) < Math.Max(1, maxTicks)) { Fill(i, min, max); return i; }
				}
			}
			Fill(i, min, max);
			return i;
		}

		private static void Fill(DateTimeInterval i, DateTime min, DateTime max)
		{
			DateTime start;
			switch (i.IntervalType)
			{
				case AxisIntervalType.Seconds: start = new DateTime(min.Year, min.Month, min.Day, min.Hour, min.Minute, min.Second); break;
				case AxisIntervalType.Minutes: start = new DateTime(min.Year, min.Month, min.Day, min.Hour, min.Minute, 0); break;
				case AxisIntervalType.Hours: start = new DateTime(min.Year, min.Month, min.Day, min.Hour, 0, 0); break;
				case AxisIntervalType.Days: case AxisIntervalType.Weeks: start = min.Date; break;
				case AxisIntervalType.Months: start = new DateTime(min.Year, min.Month, 1); break;
				default: start = new DateTime(min.Year, 1, 1); break;
			}
			DateTime end = start;
			while (end < max) end = Add(end, i.IntervalType, (int)i.TickInterval);
			i.DateMinimum = start;
			i.DateMaximum = end;
		}

		public static DateTime Add(DateTime d, AxisIntervalType type, int n)
		{
			switch (type)
			{
				case AxisIntervalType.Milliseconds: return d.AddMilliseconds(n);
				case AxisIntervalType.Seconds: return d.AddSeconds(n);
				case AxisIntervalType.Minutes: return d.AddMinutes(n);
				case AxisIntervalType.Hours: return d.AddHours(n);
				case AxisIntervalType.Days: return d.AddDays(n);
				case AxisIntervalType.Weeks: return d.AddDays(7 * n);
				case AxisIntervalType.Months: return d.AddMonths(n);
				default: return d.AddYears(n);
			}
		}
	}

	/// <summary>Which axes a chart type shows by default.</summary>
	public class ChartAxisFormatSource
	{
		public bool IsVisible(ChartType chartType, AxisNumber axisNumber)
		{
			switch (chartType)
			{
				case ChartType.PieChart: case ChartType.PieChart3D: case ChartType.DoughnutChart: case ChartType.DoughnutChart3D:
				case ChartType.FunnelChart: case ChartType.FunnelChart3D: case ChartType.PyramidChart: case ChartType.PyramidChart3D:
				case ChartType.ConeChart3D: case ChartType.Composite: case ChartType.TreeMapChart:
					return false;
			}
			if (axisNumber == AxisNumber.X_Axis || axisNumber == AxisNumber.Y_Axis) return true;
			if (axisNumber == AxisNumber.Z_Axis) return chartType.ToString().IndexOf("3D") >= 0;
			return false;
		}
	}

	/// <summary>The primitives of a drawn chart, back to front.</summary>
	public class SceneGraph : IEnumerable
	{
		private readonly ArrayList primitives = new ArrayList();
		public void Add(Primitive p) { primitives.Add(p); }
		public void Insert(int index, Primitive p) { primitives.Insert(index, p); }
		public int Count { get { return primitives.Count; } }
		public Primitive this[int index] { get { return (Primitive)primitives[index]; } }
		public IEnumerator GetEnumerator() { return primitives.GetEnumerator(); }
	}
}

namespace Infragistics.UltraChart.Core.Layers
{
	using System;
	using System.Collections;
	using System.Drawing;
	using Infragistics.UltraChart.Core;
	using Infragistics.UltraChart.Core.Primitives;
	using Infragistics.UltraChart.Shared.Styles;

	/// <summary>An axis as the chart is drawn: maps data values (double or DateTime) onto pixels.</summary>
	public class Axis : IAdvanceAxis
	{
		/// <summary>Drawing flags; 0x00010000 marks a vertical axis.</summary>
		public int drawingStyle;
		private AxisNumber _AxisNumber;
		private object _Minimum = 0.0, _Maximum = 1.0;
		private double _MapMinimum, _MapMaximum;
		private NumericAxisType _RulerType = NumericAxisType.Linear;
		private double _LogBase = 10, _Scroll = 0, _Scale = 1;

		public Axis(AxisNumber axisNumber, bool vertical) { _AxisNumber = axisNumber; if (vertical) drawingStyle |= 0x00010000; }

		public AxisNumber AxisNumber { get { return _AxisNumber; } }
		public object Minimum { get { return _Minimum; } set { _Minimum = value; } }
		public object Maximum { get { return _Maximum; } set { _Maximum = value; } }
		public double MapMinimum { get { return _MapMinimum; } set { _MapMinimum = value; } }
		public double MapMaximum { get { return _MapMaximum; } set { _MapMaximum = value; } }
		public double MapRange { get { return _MapMaximum - _MapMinimum; } }
		public NumericAxisType RulerType { get { return _RulerType; } set { _RulerType = value; } }
		public object Zero { get { return _Minimum is DateTime ? (object)DateTime.MinValue : 0.0; } }
		public double Scroll { get { return _Scroll; } set { _Scroll = value; } }
		public double Scale { get { return _Scale; } set { _Scale = value; } }
		public double LogBase { get { return _LogBase; } set { _LogBase = value; } }
		public double Exponent_min { get { return Math.Log(ToDouble(_Minimum), _LogBase); } }
		public double Exponent_max { get { return Math.Log(ToDouble(_Maximum), _LogBase); } }
		public double Exponent_Range { get { return Exponent_max - Exponent_min; } }
		public double ExponentWindowMin { get { return Exponent_min; } }
		public double ExponentWindowMax { get { return Exponent_max; } }
		public double ExponentWindowRange { get { return Exponent_Range; } }

		private static double ToDouble(object o) { return o is DateTime ? ((DateTime)o).Ticks : Convert.ToDouble(o); }

		public double Map(object value)
		{
			double min = ToDouble(_Minimum), max = ToDouble(_Maximum), v = ToDouble(value);
			if (_RulerType == NumericAxisType.Logarithmic && min > 0 && max > 0 && v > 0) { min = Math.Log(min, _LogBase); max = Math.Log(max, _LogBase); v = Math.Log(v, _LogBase); }
			if (max == min) return _MapMinimum;
			return _MapMinimum + (v - min) / (max - min) * (_MapMaximum - _MapMinimum);
		}

		public object MapInverse(double m)
		{
			double min = ToDouble(_Minimum), max = ToDouble(_Maximum);
			double v = _MapMaximum == _MapMinimum ? min : min + (m - _MapMinimum) / (_MapMaximum - _MapMinimum) * (max - min);
			return _Minimum is DateTime ? (object)new DateTime((long)v) : v;
		}

		public bool ItemVisible(object value) { double v = ToDouble(value); return v >= ToDouble(_Minimum) && v <= ToDouble(_Maximum); }
		public int Compare(object a, object b) { return ToDouble(a).CompareTo(ToDouble(b)); }
	}

	/// <summary>An axis of item labels (one slot per item).</summary>
	public class SetLabelAxis : Axis
	{
		public SetLabelAxisType axisType = SetLabelAxisType.GroupBySeries;
		public SetLabelAxis(AxisNumber axisNumber, bool vertical) : base(axisNumber, vertical) { }
	}

	/// <summary>One axis label: its text primitive and the value it sits at.</summary>
	public class AxisLabelInfo
	{
		public Text TextPrimitive;
		public object ValueToMap;
		public AxisLabelInfo(Text textPrimitive, object valueToMap) { TextPrimitive = textPrimitive; ValueToMap = valueToMap; }
	}

	/// <summary>The labels of one axis; ForSeries marks series labels.</summary>
	public class AxisLabelInfoCollection : CollectionBase
	{
		public bool ForSeries;
		public AxisLabelInfo this[int index] { get { return (AxisLabelInfo)List[index]; } }
		public int Add(AxisLabelInfo info) { return List.Add(info); }
	}

	/// <summary>The layer drawn over the data: knows the plot area that clips it.</summary>
	public class AdornmentLayer
	{
		private Rectangle _ClipBounds;
		private Rectangle _ChartBounds;
		public Rectangle ClipBounds { get { return _ClipBounds; } }
		public void SetBounds(Rectangle plotArea, Rectangle chartBounds) { _ClipBounds = plotArea; _ChartBounds = chartBounds; }
		/// <summary>A composite chart's layers clip to the whole chart.</summary>
		public void RefreshClipBoundsForCompositeChart(Primitive primitive) { _ClipBounds = _ChartBounds; }
	}
}
