// Stand-in for the chart core's component contracts (Infragistics.UltraChart.Resources; not to be had here).
namespace Infragistics.UltraChart.Resources
{
	using System;
	using System.Collections;
	using System.Reflection;
	using Infragistics.UltraChart.Shared.Styles;

	/// <summary>What the chart's appearances and series see of the chart control.</summary>
	public interface IChartComponent
	{
		ChartType ChartType { get; }
		RenderingType RenderingType { get; }
		void Invalidate(CacheLevel level);
		void Subscribe(string eventName, EventHandler handler);
		bool IsDesignMode();
		void ResetDemoData();
		object GetComponentInfo();
		object GetProperty(string path);
		object SetProperty(string path, object value);
		// the members the design assembly's SceneGraphControl implements
		Infragistics.UltraChart.Data.Series.SeriesCollection Series { get; }
		bool DataBindMe { get; set; }
		string[] UserLayerIndex { get; set; }
		Infragistics.UltraChart.Resources.Appearance.ChartAppearance GetChartAppearance(Infragistics.UltraChart.Resources.Appearance.ChartAppearanceTypes appearanceType);
		Infragistics.UltraChart.Shared.Events.ChartDataEventArgs GetChartInfoFromPoint(System.Drawing.Point point);
		void OnAppearanceChanged();
		void OnUpdated();
		void OnInterpolateValues(Infragistics.UltraChart.Shared.Events.InterpolateValuesEventArgs e);
		void DataValidity(bool validity, string info);
		void DataValidity(bool validity, Infragistics.UltraChart.Shared.Events.ChartDataInvalidEventArgs e);
	}

	/// <summary>An object that knows the chart it belongs to.</summary>
	public interface IProvideChartComponent
	{
		IChartComponent ChartComponent { get; set; }
	}

	/// <summary>Reads and writes dotted property paths ("Axis.X.Labels") by reflection.</summary>
	public class DVS
	{
		public static object DigAndGetProperty(string path, object root)
		{
			object o = root;
			foreach (string name in path.Split('.'))
			{
				if (o == null) return null;
				PropertyInfo pi = o.GetType().GetProperty(name);
				if (pi == null) return null;
				o = pi.GetValue(o, null);
			}
			return o;
		}

		public static void DigAndSetProperty(string path, object root, object value)
		{
			int dot = path.LastIndexOf('.');
			object owner = dot < 0 ? root : DigAndGetProperty(path.Substring(0, dot), root);
			if (owner == null) return;
			PropertyInfo pi = owner.GetType().GetProperty(path.Substring(dot + 1));
			if (pi != null) pi.SetValue(owner, value, null);
		}
	}
}

namespace Infragistics.UltraChart.Resources.Editor
{
	using System;
	using System.ComponentModel;
	using System.Globalization;

	/// <summary>Shows a chart collection item by its ToString in the property grid.</summary>
	public class ChartCollectionObjectConverter : ExpandableObjectConverter
	{
		public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType)
		{
			if (destinationType == typeof(string) && value != null)
				return value.ToString();
			return base.ConvertTo(context, culture, value, destinationType);
		}
	}
}

namespace Infragistics.UltraChart.Shared.Events
{
	using System;
	using System.Drawing;
	using Infragistics.UltraChart.Core.Primitives;

	/// <summary>Carries the primitive about to be drawn.</summary>
	public class ChartDrawItemEventArgs : EventArgs
	{
		private Primitive _Primitive;
		private Rectangle _UnscaledRectangle;
		public ChartDrawItemEventArgs(Primitive primitive, Rectangle unscaledRectangle) { _Primitive = primitive; _UnscaledRectangle = unscaledRectangle; }
		public Primitive Primitive { get { return _Primitive; } }
		public Rectangle UnscaledRectangle { get { return _UnscaledRectangle; } }
	}

	public delegate void ChartDrawItemEventHandler(object sender, ChartDrawItemEventArgs e);

	/// <summary>The data item at a point of the chart.</summary>
	public class ChartDataEventArgs : EventArgs
	{
		public ChartDataEventArgs(Primitive primitive, int row, int column, object value) { Primitive = primitive; DataRow = row; DataColumn = column; DataValue = value; }
		public Primitive Primitive { get; private set; }
		public int DataRow { get; private set; }
		public int DataColumn { get; private set; }
		public object DataValue { get; private set; }
	}

	/// <summary>Why the chart's data cannot be drawn.</summary>
	public class ChartDataInvalidEventArgs : EventArgs
	{
		public ChartDataInvalidEventArgs(string text) { Text = text; }
		public string Text { get; set; }
	}

	/// <summary>Asks for the values of empty data points.</summary>
	public class InterpolateValuesEventArgs : EventArgs
	{
	}
}
