// Stand-in for the chart core's drawing engine (Infragistics.UltraChart.Core.ChartCore; not to be had here).
// Builds a plain scene graph from the chart's data: background, axes and their labels (scaled by the axes'
// SmartAxisTickmarks and laid out by the label layout behaviours in order), and one primitive per data item
// (boxes for columns, paths for lines, areas and pies, ellipses for scatter and bubble charts), with the
// data value texts of the chart type's ChartText over the items they match; a composite chart's areas, layers
// and legends.
namespace Infragistics.UltraChart.Core
{
	using System;
	using System.Collections;
	using System.Data;
	using System.Drawing;
	using System.Drawing.Drawing2D;
	using Infragistics.UltraChart.Core.Layers;
	using Infragistics.UltraChart.Core.Primitives;
	using Infragistics.UltraChart.Data.Series;
	using Infragistics.UltraChart.Resources.Appearance;
	using Infragistics.UltraChart.Shared.Styles;
	using Infragistics.Win.UltraWinChart;

	public class ChartCore
	{
		public static readonly Random RANDOM = new Random();
		private static readonly Color[] palette = { Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.Teal, Color.Chocolate, Color.SlateGray };

		private readonly UltraChart chart;
		private SceneGraph scene;
		private int width = 400, height = 300;
		private bool dirty = true;
		private readonly Hashtable axes = new Hashtable();

		public ChartCore(UltraChart chart) { this.chart = chart; }

		public bool Dirty { get { return dirty; } set { dirty = value; } }
		public SceneGraph SceneGraph { get { if (scene == null || dirty) DrawChart(); return scene; } }
		public Size Size { get { return new Size(width, height); } }
		public void SetSize(int width, int height) { if (width != this.width || height != this.height) dirty = true; this.width = width; this.height = height; }

		/// <summary>The axis layer of the last drawing (null when the chart type shows no such axis).</summary>
		public IAdvanceAxis GetAxis(AxisNumber axisNumber) { return (IAdvanceAxis)axes[axisNumber]; }

		/// <summary>The data primitive on top at the point (null: none).</summary>
		public Primitive GetChartPrimitiveFromPoint(Point p)
		{
			SceneGraph s = SceneGraph;
			for (int i = s.Count - 1; i >= 0; i--)
			{
				Primitive prim = s[i];
				if ((prim.Row >= 0 || prim.Column >= 0) && prim.HitTest(p)) return prim;
			}
			return null;
		}

		private class Row { public string Label; public ArrayList Values = new ArrayList(); public ArrayList Labels = new ArrayList(); public ArrayList Times = new ArrayList(); public ArrayList Empty = new ArrayList(); }

		/// <summary>Rows of the chart's data: the composite chart's series if any, else the bound table (one row a series, numeric columns its items).</summary>
		private ArrayList ReadData()
		{
			ArrayList rows = new ArrayList();
			if (chart.CompositeChart.Series.Count > 0) return SeriesRows(chart.CompositeChart.Series);
			DataTable table = chart.Data.DataSource as DataTable;
			if (chart.Data.DataSource is DataView) table = ((DataView)chart.Data.DataSource).ToTable();
			if (chart.Data.DataSource is DataSet)
			{
				DataSet ds = (DataSet)chart.Data.DataSource;
				table = chart.Data.DataMember != null && ds.Tables.Contains(chart.Data.DataMember) ? ds.Tables[chart.Data.DataMember] : (ds.Tables.Count > 0 ? ds.Tables[0] : null);
			}
			if (table == null) return rows;
			foreach (DataRow dr in table.Rows)
			{
				if (dr.RowState == DataRowState.Deleted) continue;
				Row r = new Row();
				foreach (DataColumn c in table.Columns)
				{
					bool numeric = c.DataType == typeof(double) || c.DataType == typeof(int) || c.DataType == typeof(float) || c.DataType == typeof(decimal) || c.DataType == typeof(long) || c.DataType == typeof(short);
					if (!numeric) { if (r.Label == null) r.Label = dr[c].ToString(); continue; }
					bool empty = dr[c] is DBNull;
					r.Values.Add(empty ? 0.0 : Convert.ToDouble(dr[c])); r.Labels.Add(c.ColumnName); r.Empty.Add(empty);
				}
				rows.Add(r);
			}
			return rows;
		}

		/// <summary>One row a visible series, its points the items.</summary>
		private static ArrayList SeriesRows(IEnumerable series)
		{
			ArrayList rows = new ArrayList();
			foreach (ISeries s in series)
			{
				if (!s.Visible) continue;
				Row r = new Row(); r.Label = s.Label;
				IProvideDataPoints pts = s.ProvidePoints();
				for (int i = 0; i < pts.Count; i++)
				{
					SeriesDataPoint p = pts.GetDataPoint(i);
					r.Values.Add(p.GetNumericValue()); r.Labels.Add(p.Label); r.Empty.Add(p.Empty);
					if (p is NumericTimeDataPoint) r.Times.Add(((NumericTimeDataPoint)p).TimeValue);
				}
				rows.Add(r);
			}
			return rows;
		}

		private static PaintElement Fill(Color c) { PaintElement pe = new PaintElement(c); pe.Stroke = Color.Black; return pe; }

		/// <summary>Builds the scene graph at the current size.</summary>
		public void DrawChart()
		{
			SceneGraph s = new SceneGraph();
			axes.Clear();
			Box background = new Box(new Rectangle(0, 0, width - 1, height - 1));
			background.PE = Fill(chart.BackColor); background.PE.Stroke = Color.Gray;
			s.Add(background);

			ArrayList rows = ReadData();
			int items = 0;
			foreach (Row r in rows) items = Math.Max(items, r.Values.Count);
			ChartType type = chart.ChartType;
			Rectangle plot = new Rectangle(60, 10, Math.Max(10, width - 75), Math.Max(10, height - 50));
			chart.AdornmentLayer.SetBounds(plot, new Rectangle(0, 0, width, height));

			if (type == ChartType.Composite && chart.CompositeChart.ChartAreas.Count > 0)
			{
				DrawComposite(s, chart.CompositeChart);
			}
			else if (type == ChartType.PieChart || type == ChartType.PieChart3D || type == ChartType.DoughnutChart || type == ChartType.DoughnutChart3D)
			{
				// PieChart3D and DoughnutChart3D are drawn here as the same flat pie as PieChart,
				// and doughnuts get no hole in this stub, unlike UltraChart, which gives 3D pies
				// depth and draws doughnuts as rings.
				DrawPie(s, rows, plot);
			}
			else if (items > 0)
			{
				DrawAxesAndData(s, rows, items, type, plot);
			}
			scene = s;
			dirty = false;
		}

		/// <summary>Bounds in pixels of the chart, or in percent of its size; empty bounds are the whole chart.</summary>
		private Rectangle Place(Rectangle bounds, MeasureType measure)
		{
			if (bounds.Width <= 0 || bounds.Height <= 0) return new Rectangle(0, 0, width - 1, height - 1);
			if (measure == MeasureType.Pixels) return bounds;
			return new Rectangle(bounds.X * width / 100, bounds.Y * height / 100, bounds.Width * width / 100, bounds.Height * height / 100);
		}

		/// <summary>A composite chart: each chart area at its bounds with its PE, and in it the series of its layers drawn as
		/// the layer's chart type; then each legend at its bounds, listing the series of its layers.</summary>
		private void DrawComposite(SceneGraph s, CompositeChartAppearance composite)
		{
			foreach (ChartArea area in composite.ChartAreas)
			{
				Rectangle r = Place(area.Bounds, area.BoundsMeasureType);
				Box box = new Box(r); box.PE = area.PE; s.Add(box);
				Rectangle plot = new Rectangle(r.Left + 50, r.Top + 10, Math.Max(10, r.Width - 60), Math.Max(10, r.Height - 45));
				foreach (ChartLayerAppearance layer in composite.ChartLayers)
				{
					if (layer.ChartArea != area) continue;
					ArrayList rows = SeriesRows(layer.Series);
					int items = 0;
					foreach (Row row in rows) items = Math.Max(items, row.Values.Count);
					if (layer.ChartType == ChartType.PieChart || layer.ChartType == ChartType.DoughnutChart) DrawPie(s, rows, plot);
					else if (items > 0) DrawAxesAndData(s, rows, items, layer.ChartType, plot);
				}
			}
			foreach (CompositeLegend legend in composite.Legends)
			{
				Rectangle r = Place(legend.Bounds, legend.BoundsMeasureType);
				Box box = new Box(r); box.PE = legend.PE; s.Add(box);
				int y = r.Top + 4, i = 0;
				foreach (ChartLayerAppearance layer in legend.ChartLayers)
					foreach (ISeries series in layer.Series)
					{
						Box swatch = new Box(new Rectangle(r.Left + 4, y + 2, 10, 10)); swatch.PE = Fill(palette[i++ % palette.Length]); s.Add(swatch);
						s.Add(new Text(new Rectangle(r.Left + 18, y, Math.Max(10, r.Width - 22), 14), series.Label, new LabelStyle()));
						y += 16;
					}
			}
		}

		private void DrawPie(SceneGraph s, ArrayList rows, Rectangle plot)
		{
			if (rows.Count == 0) return;
			Row r = (Row)rows[0];
			double total = 0;
			for (int c = 0; c < r.Values.Count; c++) if (!(bool)r.Empty[c]) total += Math.Abs((double)r.Values[c]);
			if (total <= 0) return;
			int d = Math.Min(plot.Width, plot.Height);
			Rectangle circle = new Rectangle(plot.Left + (plot.Width - d) / 2, plot.Top + (plot.Height - d) / 2, d, d);
			float start = 0;
			for (int c = 0; c < r.Values.Count; c++)
			{
				if ((bool)r.Empty[c]) continue;
				float sweep = (float)(Math.Abs((double)r.Values[c]) / total * 360);
				GraphicsPath gp = new GraphicsPath();
				gp.AddPie(circle, start, sweep);
				Path wedge = new Path(gp, true); wedge.Row = 0; wedge.Column = c; wedge.Value = r.Values[c]; wedge.PE = Fill(palette[c % palette.Length]);
				s.Add(wedge);
				start += sweep;
			}
		}

		private void DrawAxesAndData(SceneGraph s, ArrayList rows, int items, ChartType type, Rectangle plot)
		{
			bool time = ((Row)rows[0]).Times.Count > 0;
			double min = double.MaxValue, max = double.MinValue;
			DateTime tmin = DateTime.MaxValue, tmax = DateTime.MinValue;
			foreach (Row r in rows)
				for (int c = 0; c < r.Values.Count; c++)
				{
					if ((bool)r.Empty[c]) continue;
					min = Math.Min(min, (double)r.Values[c]); max = Math.Max(max, (double)r.Values[c]);
					if (time) { tmin = r.Times[c] is DateTime && (DateTime)r.Times[c] < tmin ? (DateTime)r.Times[c] : tmin; tmax = r.Times[c] is DateTime && (DateTime)r.Times[c] > tmax ? (DateTime)r.Times[c] : tmax; }
				}
			if (min > max) { min = 0; max = 1; }
			if (min > 0 && chart.Axis.Y.NumericAxisType != NumericAxisType.Logarithmic) min = 0;
			if (max == min) max = min + 1;

			AxisAppearance yApp = chart.Axis.Y, xApp = chart.Axis.X;
			Axis y = new Axis(AxisNumber.Y_Axis, true);
			y.Minimum = yApp.RangeType == AxisRangeType.Custom ? yApp.RangeMin : min;
			y.Maximum = yApp.RangeType == AxisRangeType.Custom ? yApp.RangeMax : max;
			y.RulerType = yApp.NumericAxisType; y.LogBase = yApp.LogBase;
			y.MapMinimum = plot.Bottom; y.MapMaximum = plot.Top;
			Axis x;
			if (time && tmin <= tmax) { x = new Axis(AxisNumber.X_Axis, false); x.Minimum = tmin; x.Maximum = tmax > tmin ? tmax : tmin.AddDays(1); }
			else { time = false; x = new SetLabelAxis(AxisNumber.X_Axis, false); x.Minimum = 0.0; x.Maximum = (double)items; }
			x.MapMinimum = plot.Left; x.MapMaximum = plot.Right;
			yApp.SmartAxisTickmarks(y);
			xApp.SmartAxisTickmarks(x);
			axes[AxisNumber.X_Axis] = x; axes[AxisNumber.Y_Axis] = y;

			// axis lines
			if (yApp.Visible) s.Add(Line(new Point(plot.Left, plot.Top), new Point(plot.Left, plot.Bottom), yApp.LineColor, yApp.LineThickness));
			if (xApp.Visible) s.Add(Line(new Point(plot.Left, plot.Bottom), new Point(plot.Right, plot.Bottom), xApp.LineColor, xApp.LineThickness));

			DrawData(s, rows, items, type, plot, x, y, time);

			// value labels
			if (yApp.Visible && yApp.Labels.Visible)
			{
				AxisLabelInfoCollection labels = new AxisLabelInfoCollection();
				double lo = Convert.ToDouble(y.Minimum), hi = Convert.ToDouble(y.Maximum);
				double step = yApp.TickmarkStyle == AxisTickStyle.Percentage ? (hi - lo) * yApp.TickmarkPercentage / 100 : yApp.TickmarkInterval;
				if (!(step > 0)) step = (hi - lo) / 5;
				for (int i = 0; i <= 100 && lo + i * step <= hi + step * 1e-9; i++)
					labels.Add(new AxisLabelInfo(NewLabel((lo + i * step).ToString("0.##"), yApp), lo + i * step));
				LayOut(new Rectangle(0, plot.Top - 8, plot.Left - 4, plot.Height + 16), y, yApp, labels, s);
			}
			// item or time labels
			if (xApp.Visible && xApp.Labels.Visible)
			{
				AxisLabelInfoCollection labels = new AxisLabelInfoCollection();
				if (time)
				{
					DateTime lo = (DateTime)x.Minimum, hi = (DateTime)x.Maximum;
					AxisIntervalType unit = xApp.TickmarkIntervalType == AxisIntervalType.NotSet ? AxisIntervalType.Days : xApp.TickmarkIntervalType;
					int n = Math.Max(1, (int)xApp.TickmarkInterval);
					for (DateTime d = lo; d <= hi && labels.Count <= 100; d = DateTimeInterval.Add(d, unit, n))
						labels.Add(new AxisLabelInfo(NewLabel(unit <= AxisIntervalType.Hours ? d.ToString("t") : d.ToString("d"), xApp), d));
				}
				else
				{
					Row first = (Row)rows[0];
					for (int c = 0; c < items; c++)
						labels.Add(new AxisLabelInfo(NewLabel(c < first.Labels.Count ? (string)first.Labels[c] : c.ToString(), xApp), c + 0.5));
				}
				LayOut(new Rectangle(plot.Left, plot.Bottom + 3, plot.Width, Math.Max(10, height - plot.Bottom - 5)), x, xApp, labels, s);
			}
		}

		private static Path Line(Point a, Point b, Color color, int thickness)
		{
			GraphicsPath gp = new GraphicsPath(); gp.AddLine(a, b);
			Path p = new Path(gp, false); p.PE = new PaintElement(); p.PE.Stroke = color; p.LineWidth = Math.Max(1, thickness);
			return p;
		}

		private void DrawData(SceneGraph s, ArrayList rows, int items, ChartType type, Rectangle plot, Axis x, Axis y, bool time)
		{
			double baseValue = Math.Max(Convert.ToDouble(y.Minimum), Math.Min(0, Convert.ToDouble(y.Maximum)));
			int y0 = (int)y.Map(baseValue);
			for (int r = 0; r < rows.Count; r++)
			{
				Row row = (Row)rows[r];
				Color color = palette[r % palette.Length];
				ArrayList linePoints = new ArrayList();
				for (int c = 0; c < row.Values.Count; c++)
				{
					if ((bool)row.Empty[c]) continue;
					double v = (double)row.Values[c];
					int px = (int)(time ? x.Map(row.Times[c]) : x.Map(c + 0.5));
					int py = (int)y.Map(v);
					switch (type)
					{
						// Spline, step line and scatter line series are all joined by straight
						// segments in this stub, unlike UltraChart, which draws splines as curves
						// and step lines as steps.
						case ChartType.LineChart: case ChartType.SplineChart: case ChartType.StepLineChart: case ChartType.ScatterLineChart:
							linePoints.Add(new Point(px, py));
							DataPoint dp = new DataPoint(new Point(px, py)); dp.Row = r; dp.Column = c; dp.Value = v; dp.PE = Fill(color);
							s.Add(dp);
							break;
						// Spline and step area charts are filled here as straight-edged trapezoids
						// between neighbouring items, unlike UltraChart, which curves the spline
						// area's edge and steps the step area's edge.
						case ChartType.AreaChart: case ChartType.SplineAreaChart: case ChartType.StepAreaChart:
							int next = c + 1;
							if (next >= row.Values.Count || (bool)row.Empty[next]) break;
							int nx = (int)(time ? x.Map(row.Times[next]) : x.Map(next + 0.5)), ny = (int)y.Map((double)row.Values[next]);
							GraphicsPath gp = new GraphicsPath();
							gp.AddPolygon(new Point[] { new Point(px, y0), new Point(px, py), new Point(nx, ny), new Point(nx, y0) });
							Path area = new Path(gp, true); area.Row = r; area.Column = c; area.Value = v; area.PE = Fill(color);
							s.Add(area);
							break;
						// Every bubble gets the same fixed radius, and PointChart3D points are
						// drawn as flat circles in this stub, unlike UltraChart, which sizes each
						// bubble from its data and draws 3D point charts in depth.
						case ChartType.ScatterChart: case ChartType.BubbleChart: case ChartType.PointChart3D:
							Ellipse e = new Ellipse(new Point(px, py), type == ChartType.BubbleChart ? 10 : 6); e.Row = r; e.Column = c; e.Value = v; e.PE = Fill(color);
							s.Add(e);
							break;
						// Every chart type not named above falls here and is drawn as side-by-side
						// vertical columns in this stub. This includes bar, stacked and 3D types.
						// UltraChart instead lays bar charts out horizontally and stacks the
						// series of stacked types.
						default:
							int slot = Math.Max(2, plot.Width / Math.Max(1, items));
							int bw = Math.Max(1, (int)(slot * 0.8) / rows.Count);
							int left = px - (int)(slot * 0.4) + r * bw;
							Box b = new Box(new Rectangle(left, Math.Min(py, y0), bw, Math.Max(1, Math.Abs(py - y0))), r, c, v); b.PE = Fill(color);
							s.Add(b);
							break;
					}
					ChartTextAppearance text = DataText(type, r, c);
					if (text != null) s.Add(new Text(new Rectangle(px - 40, Math.Max(0, py - 18), 80, 16), System.Text.RegularExpressions.Regex.Replace(text.ItemFormatString, "<DATA_VALUE(:([^>]*))?>", m => v.ToString(m.Groups[2].Value)), new LabelStyle(DefaultConstants.D_TextFont, DefaultConstants.D_TextColor)));
				}
				if (linePoints.Count > 1)
				{
					GraphicsPath gp = new GraphicsPath(); gp.AddLines((Point[])linePoints.ToArray(typeof(Point)));
					Path line = new Path(gp, false); line.Row = r; line.Value = row.Label; line.PE = new PaintElement(); line.PE.Stroke = color; line.LineWidth = 2;
					s.Insert(s.Count - (linePoints.Count), line);
				}
			}
		}

		/// <summary>The visible text of the chart type's appearance (its ChartText) that matches the data item, or null.</summary>
		private ChartTextAppearance DataText(ChartType type, int row, int column)
		{
			System.Reflection.PropertyInfo p = typeof(UltraChart).GetProperty(type.ToString());
			object app = p == null ? null : p.GetValue(chart, null);
			System.Reflection.PropertyInfo t = app == null ? null : app.GetType().GetProperty("ChartText");
			ChartTextCollection texts = t == null ? null : t.GetValue(app, null) as ChartTextCollection;
			if (texts != null) foreach (ChartTextAppearance a in texts) if (a.Visible && a.Match(row, column)) return a;
			return null;
		}

		private static Text NewLabel(string text, AxisAppearance app)
		{
			LabelStyle style = new LabelStyle(app.Labels.Font, app.Labels.FontColor);
			style.Orientation = app.Labels.Orientation;
			style.RotationAngle = app.Labels.OrientationAngle;
			style.HorizontalAlign = app.Labels.HorizontalAlign;
			style.VerticalAlign = app.Labels.VerticalAlign;
			return new Text(Rectangle.Empty, text, style);
		}

		/// <summary>Places an axis's labels: the default placement, then the label layout behaviours in order, then the default finish.</summary>
		private void LayOut(Rectangle area, Axis axis, AxisAppearance app, AxisLabelInfoCollection labels, SceneGraph s)
		{
			Rectangle used;
			new DefaultPreAxisLabelLayoutBehavior(chart).Apply(area, axis, app, labels, out used);
			AxisLabelLayoutBehaviorCollection behaviors = null;
			if (app.Labels.Layout.Behavior == AxisLabelLayoutBehaviors.Auto) behaviors = AxisLabelLayoutBehaviorCollection.GetDefaultCollection(app.Labels);
			else if (app.Labels.Layout.Behavior == AxisLabelLayoutBehaviors.UseCollection) behaviors = app.Labels.Layout.BehaviorCollection;
			if (behaviors != null)
			{
				foreach (AxisLabelLayoutBehavior b in behaviors)
				{
					if (!b.Enabled) continue;
					if (b.UseOnlyToPreventCollisions && !Collide(labels)) continue;
					object[] saved = Save(labels);
					bool ok = b.Apply(area, axis, app, labels, out used);
					if ((!ok || Collide(labels)) && b.EnableRollback) Restore(labels, saved);
				}
			}
			new DefaultPostAxisLabelLayoutBehavior(chart).Apply(area, axis, app, labels, out used);
			foreach (AxisLabelInfo l in labels) s.Add(l.TextPrimitive);
		}

		/// <summary>True when two labels' texts overlap or a text does not fit its box.</summary>
		internal static bool Collide(AxisLabelInfoCollection labels)
		{
			Rectangle prev = Rectangle.Empty;
			foreach (AxisLabelInfo l in labels)
			{
				if (l.TextPrimitive == null || l.TextPrimitive.GetTextString().Length == 0) continue;
				Rectangle r = l.TextPrimitive.GetActualBounds();
				if (!prev.IsEmpty && prev.IntersectsWith(r)) return true;
				if (r.Width > l.TextPrimitive.bounds.Width + 1 && r.Height > l.TextPrimitive.bounds.Height + 1) return true;
				prev = r;
			}
			return false;
		}

		private static object[] Save(AxisLabelInfoCollection labels)
		{
			object[] saved = new object[labels.Count];
			for (int i = 0; i < labels.Count; i++)
				if (labels[i].TextPrimitive != null) saved[i] = new object[] { labels[i].TextPrimitive.bounds, labels[i].TextPrimitive.labelStyle.Clone(), labels[i].TextPrimitive.GetTextString() };
			return saved;
		}

		private static void Restore(AxisLabelInfoCollection labels, object[] saved)
		{
			for (int i = 0; i < labels.Count; i++)
			{
				object[] st = (object[])saved[i];
				if (st == null) continue;
				labels[i].TextPrimitive.bounds = (Rectangle)st[0]; labels[i].TextPrimitive.labelStyle = (LabelStyle)st[1]; labels[i].TextPrimitive.SetTextString((string)st[2]);
			}
		}
	}
}
