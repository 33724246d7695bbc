/*
 * Exercises the chart library's data binding, axis scaling, axis-label layout and output. The
 * series tests bind DataTables whose rows were committed with AcceptChanges before one row was
 * deleted, so the deleted row stays in the table and binding must skip it, while DBNull cells give
 * empty points. The axis tests call SmartAxisTickmarks directly on an Axis and read back the
 * adjusted range and interval. They also run the label layout behaviors on their own or by drawing
 * a chart. The chart tests share the Chart helper, a four-point series in one row, and check
 * HitTest, SaveTo, a Cone3D default and the designer.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Data;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using Infragistics.UltraChart.Core.Layers;
using Infragistics.UltraChart.Core.Primitives;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.Win.UltraWinChart;
using Xunit;
using Path = Infragistics.UltraChart.Core.Primitives.Path;

namespace Parts.Tests
{
	/// <summary>Part 004: series data binding.</summary>
	public class Part004SeriesTests
	{
		[Fact]
		public void NumericSeries_DataBind_MarksEmptyCells_SkipsDeletedRows()
		{
			DataTable t = new DataTable();
			t.Columns.Add("Label", typeof(string));
			t.Columns.Add("Value", typeof(double));
			t.Rows.Add("a", 1.5);
			t.Rows.Add("b", DBNull.Value);
			t.Rows.Add("gone", 9.0);
			t.Rows.Add("d", 2.0);
			// Deleting after AcceptChanges marks the row Deleted instead of removing it. Deleting
			// a row still in the Added state would drop it from the table, and the skip would go
			// untested.
			t.AcceptChanges();
			t.Rows[2].Delete();
			DataSet ds = new DataSet();
			ds.Tables.Add(t);

			NumericSeries s = new NumericSeries();
			// Binds the first table of the DataSet, taking values from Value and labels from
			// Label.
			s.DataBind(ds, 0, "Value", "Label");

			Assert.Equal(new[] { "a", "b", "d" }, s.Points.Cast<NumericDataPoint>().Select(p => p.Label));
			// The DBNull value of b gives an empty point, which still keeps its label and its
			// position.
			Assert.Equal(new[] { false, true, false }, s.Points.Cast<NumericDataPoint>().Select(p => p.Empty));
			// With gone skipped, index 2 is d, so its value is 2.0 rather than 9.0.
			Assert.Equal(2.0, s.Points[2].Value);
		}

		[Fact]
		public void NumericTimeSeries_DataBind_ParsesTimes_AndSkipsDeletedRows()
		{
			DataTable t = new DataTable();
			t.Columns.Add("When", typeof(string));
			t.Columns.Add("Value", typeof(double));
			t.Rows.Add("2024-03-01 08:30", 4.0);
			t.Rows.Add("not a time", 5.0);
			t.Rows.Add("2024-03-02", DBNull.Value);
			t.Rows.Add(DBNull.Value, 6.0);
			t.AcceptChanges();
			// The row with the unparsable time is deleted, so it is never read, and the remaining
			// rows give three points.
			t.Rows[1].Delete();

			NumericTimeSeries s = new NumericTimeSeries();
			s.DataBind(t, "When", "Value");

			Assert.Equal(3, s.Points.Count);
			Assert.Equal(new DateTime(2024, 3, 1, 8, 30, 0), s.Points[0].TimeValue);
			Assert.Equal(4.0, s.Points[0].NumericValue);
			Assert.True(s.Points[1].Empty);
			// An empty point from a null value still keeps its parsed time. The last row, with a
			// null time, is empty as well.
			Assert.Equal(new DateTime(2024, 3, 2), s.Points[1].TimeValue);
			Assert.True(s.Points[2].Empty);
		}

		[Fact]
		public void FourDimensionalNumericSeries_DataBind_WithoutW_ReadsXYZ()
		{
			DataTable t = new DataTable();
			t.Columns.Add("X", typeof(double));
			t.Columns.Add("Y", typeof(double));
			t.Columns.Add("Z", typeof(double));
			t.Rows.Add(1.0, 2.0, 3.0);
			t.Rows.Add(DBNull.Value, 5.0, 6.0);
			t.Rows.Add(7.0, 8.0, 9.0);
			t.AcceptChanges();
			t.Rows[2].Delete();

			FourDimensionalNumericSeries s = new FourDimensionalNumericSeries();
			// No W column is given, so each point's W stays 0.0 and X, Y and Z come from the named
			// columns.
			s.DataBind(t, "X", "Y", "Z");

			Assert.Equal(2, s.Points.Count);
			FourDimensionalNumericDataPoint p = s.Points[0];
			Assert.Equal(new[] { 0.0, 1.0, 2.0, 3.0 }, new[] { p.ValueW, p.ValueX, p.ValueY, p.ValueZ });
			Assert.False(p.Empty);
			// Row two has a null X and is empty. Row three was deleted, which leaves two points.
			Assert.True(s.Points[1].Empty);
		}
	}

	/// <summary>Part 004: axis scales and axis-label layout.</summary>
	public class Part004AxisTests
	{
		[Fact]
		public void SmartAxisTickmarks_GivesNiceNumericScale_AndCustomRange()
		{
			AxisAppearance app = new AxisAppearance(null, AxisNumber.Y_Axis);
			app.TickmarkStyle = AxisTickStyle.Smart;
			Axis axis = new Axis(AxisNumber.Y_Axis, true) { Minimum = 3.0, Maximum = 97.0, MapMinimum = 300, MapMaximum = 0 };

			// With Smart style the data range 3 to 97 is widened outward to multiples of the
			// chosen interval of 10, giving 0 to 100.
			app.SmartAxisTickmarks(axis);

			Assert.Equal(0.0, axis.Minimum);
			Assert.Equal(100.0, axis.Maximum);
			Assert.Equal(10.0, app.TickmarkInterval);

			app.RangeType = AxisRangeType.Custom;
			app.RangeMin = -4;
			app.RangeMax = 4;
			// A custom range replaces the data range, so -4 to 4 is kept as given, with an
			// interval of 1.
			app.SmartAxisTickmarks(axis);
			Assert.Equal(-4.0, axis.Minimum);
			Assert.Equal(4.0, axis.Maximum);
			Assert.Equal(1.0, app.TickmarkInterval);

			// a custom range below zero cannot be logarithmic: the axis stays linear
			Assert.Throws<ArgumentOutOfRangeException>(() => app.NumericAxisType = NumericAxisType.Logarithmic);
			Assert.Equal(NumericAxisType.Linear, app.NumericAxisType);
		}

		[Fact]
		public void SmartAxisTickmarks_GivesDateScale_AndLeavesOtherStylesAlone()
		{
			AxisAppearance app = new AxisAppearance(null, AxisNumber.X_Axis);
			Axis axis = new Axis(AxisNumber.X_Axis, false) { Minimum = new DateTime(2024, 1, 1, 9, 0, 0), Maximum = new DateTime(2024, 1, 20), MapMinimum = 0, MapMaximum = 400 };

			// The default tickmark style is not Smart, so this call leaves the axis minimum
			// untouched.
			app.SmartAxisTickmarks(axis);
			Assert.Equal(new DateTime(2024, 1, 1, 9, 0, 0), axis.Minimum);

			app.TickmarkStyle = AxisTickStyle.Smart;
			app.SmartAxisTickmarks(axis);
			Assert.Equal(AxisIntervalType.Days, app.TickmarkIntervalType);
			Assert.Equal(2.0, app.TickmarkInterval);
			// With Smart style the span of about nineteen days gets a two-day interval. The
			// minimum drops to midnight on January 1 and the maximum rises to January 21, ten
			// intervals later and past January 20.
			Assert.Equal(new DateTime(2024, 1, 1), axis.Minimum);
			Assert.Equal(new DateTime(2024, 1, 21), axis.Maximum);
		}

		[Fact]
		public void DefaultCollection_HasTheDefaultOrder_AndClipsUnlessCustomAngle()
		{
			AxisLabelLayoutBehaviorCollection c = AxisLabelLayoutBehaviorCollection.GetDefaultCollection();
			// Nine behaviors: font scaling, wrapping, staggering and rotation are tried twice in
			// that order, and clipping comes last.
			Assert.Equal(new[] { typeof(FontScalingAxisLabelLayoutBehavior), typeof(WrapTextAxisLabelLayoutBehavior), typeof(StaggerAxisLabelLayoutBehavior), typeof(RotateAxisLabelLayoutBehavior),
				typeof(FontScalingAxisLabelLayoutBehavior), typeof(WrapTextAxisLabelLayoutBehavior), typeof(StaggerAxisLabelLayoutBehavior), typeof(RotateAxisLabelLayoutBehavior), typeof(ClipTextAxisLabelLayoutBehavior) },
				c.Cast<object>().Select(b => b.GetType()));
			Assert.False(c[0].EnableRollback);
			Assert.Equal(FontScalingAxisLabelLayoutBehavior.MINIMUM_SIZE_DEFAULT, ((FontScalingAxisLabelLayoutBehavior)c[0]).MinimumSize);
			// The second pass allows a smaller minimum font size, 5.9, than the default used by
			// the first pass.
			Assert.Equal(5.9f, ((FontScalingAxisLabelLayoutBehavior)c[4]).MinimumSize);
			Assert.True(((ClipTextAxisLabelLayoutBehavior)c[8]).ClipText);

			AxisLabelAppearance labels = new AxisLabelAppearance();
			labels.Orientation = TextOrientation.Custom;
			labels.OrientationAngle = 45;
			// A custom orientation at 45 degrees turns clipping off, while a custom angle of 90
			// keeps it on.
			Assert.False(((ClipTextAxisLabelLayoutBehavior)AxisLabelLayoutBehaviorCollection.GetDefaultCollection(labels)[8]).ClipText);
			labels.OrientationAngle = 90;
			Assert.True(((ClipTextAxisLabelLayoutBehavior)AxisLabelLayoutBehaviorCollection.GetDefaultCollection(labels)[8]).ClipText);
		}

		[Fact]
		public void ClipText_CopiesClipping_AndBlanksLabelsTooTallForTheirBox()
		{
			AxisLabelInfoCollection labels = new AxisLabelInfoCollection();
			labels.Add(new AxisLabelInfo(new Text(new Rectangle(0, 0, 60, 40), "fits", null), 0.5));
			// The second label's box is only 4 pixels tall, too short for its text.
			labels.Add(new AxisLabelInfo(new Text(new Rectangle(60, 0, 60, 4), "too tall", null), 1.5));
			ClipTextAxisLabelLayoutBehavior clip = new ClipTextAxisLabelLayoutBehavior { ClipText = false, Trimming = StringTrimming.Word };

			Rectangle used;
			Assert.True(clip.Apply(new Rectangle(0, 0, 120, 40), new SetLabelAxis(AxisNumber.X_Axis, false), new AxisAppearance(), labels, out used));

			Assert.Equal("fits", labels[0].TextPrimitive.GetTextString());
			// A label too tall for its box is blanked to an empty string rather than drawn
			// clipped.
			Assert.Equal("", labels[1].TextPrimitive.GetTextString());
			Assert.False(labels[0].TextPrimitive.labelStyle.ClipText);
			// The behavior's ClipText and Trimming settings are copied onto each label's style.
			Assert.Equal(StringTrimming.Word, labels[0].TextPrimitive.labelStyle.Trimming);
		}

		[Fact]
		public void DrawingTheChart_RunsTheLayoutBehaviors_FontScalingShrinksCrowdedLabels()
		{
			DataTable t = new DataTable();
			t.Columns.Add("Value", typeof(double));
			t.Columns.Add("Label", typeof(string));
			for (int i = 0; i < 8; i++) t.Rows.Add(i + 1.0, "A rather long label " + i);
			NumericSeries s = new NumericSeries();
			s.DataBind(t, "Value", "Label");
			UltraChart chart = new UltraChart { Size = new Size(300, 200) };
			chart.Series.Add(s);
			// UseCollection makes the axis run the behaviors in BehaviorCollection, which here
			// holds only the added font scaling.
			chart.Axis.X.Labels.Layout.Behavior = AxisLabelLayoutBehaviors.UseCollection;
			// Scaling applies even without collisions, goes down to 3 points and is never rolled
			// back.
			FontScalingAxisLabelLayoutBehavior scaling = new FontScalingAxisLabelLayoutBehavior { MinimumSize = 3f, UseOnlyToPreventCollisions = false, EnableRollback = false };
			chart.Axis.X.Labels.Layout.BehaviorCollection.Add(scaling);

			// Reading Scene renders the chart, so the behaviors have run before the Text
			// primitives of the long labels are collected.
			float[] sizes = chart.Scene.Cast<Primitive>().OfType<Text>().Where(x => x.GetTextString().StartsWith("A rather")).Select(x => x.labelStyle.Font.SizeInPoints).Distinct().ToArray();

			Assert.Single(sizes);
			// All eight labels share one size, below the axis font size and no smaller than the
			// 3-point minimum.
			Assert.True(sizes[0] < chart.Axis.X.Labels.Font.SizeInPoints && sizes[0] >= 3f);
		}
	}

	/// <summary>Part 004: HitTest, SaveTo, appearances and the designer.</summary>
	public class Part004ChartTests
	{
		private static UltraChart Chart(ChartType type)
		{
			DataTable t = new DataTable();
			t.Columns.Add("Value", typeof(double));
			t.Columns.Add("Label", typeof(string));
			// Four points labelled v10, v25, v15 and v30.
			foreach (double v in new[] { 10.0, 25.0, 15.0, 30.0 }) t.Rows.Add(v, "v" + v);
			NumericSeries s = new NumericSeries();
			s.DataBind(t, "Value", "Label");
			UltraChart chart = new UltraChart { Size = new Size(400, 300), ChartType = type };
			chart.Series.Add(s);
			return chart;
		}

		[Theory]
		[InlineData(ChartType.ColumnChart, typeof(Box))]
		[InlineData(ChartType.AreaChart, typeof(Path))]
		[InlineData(ChartType.ScatterChart, typeof(Ellipse))]
		[InlineData(ChartType.LineChart, typeof(DataPoint))]
		public void HitTest_FindsAPointThatHitsTheItemsPrimitive(ChartType type, Type primitiveType)
		{
			UltraChart chart = Chart(type);

			// Row 0, column 2 is the third point, the value 15.
			ReverseHitTest hit = chart.HitTest(0, 2, primitiveType);

			Assert.IsType(primitiveType, hit.Primitive);
			Assert.Equal(new[] { 0, 2 }, new[] { hit.Primitive.Row, hit.Primitive.Column });
			// ExclusivePoint lies on the item's primitive, so looking it up in the chart core
			// returns that same primitive.
			Assert.Same(hit.Primitive, chart.ChartCore.GetChartPrimitiveFromPoint(hit.ExclusivePoint));
			// A four-point row has no column 9, so HitTest gives null.
			Assert.Null(chart.HitTest(0, 9, typeof(Primitive)));
			hit.Hull = new[] { new Point(0, 0), new Point(4, 2) };
			// The centre of the hull (0, 0), (4, 2) is its midpoint, (2, 1).
			Assert.Equal(new Point(2, 1), hit.Center);
		}

		[Fact]
		public void SaveTo_WritesBmpOfTheSize_AndSvg()
		{
			UltraChart chart = Chart(ChartType.ColumnChart);
			MemoryStream bmp = new MemoryStream();
			// The bitmap takes the requested 200 by 120 size instead of the control's 400 by 300,
			// at 96 dpi on both axes.
			chart.SaveTo(bmp, ImageFormat.Bmp, new Size(200, 120), new SizeF(96, 96));
			bmp.Position = 0;
			using (Bitmap b = new Bitmap(bmp)) Assert.Equal(new Size(200, 120), b.Size);

			MemoryStream svg = new MemoryStream();
			chart.SaveTo(svg, RenderingType.Svg);
			string text = System.Text.Encoding.UTF8.GetString(svg.ToArray());
			// The SVG output uses the control's own 400 by 300 size.
			Assert.Contains("width=\"400\" height=\"300\"", text);
			// Saving as SVG leaves the chart's own rendering type at Image.
			Assert.Equal(RenderingType.Image, ((Infragistics.UltraChart.Resources.IChartComponent)chart).RenderingType);
		}

		[Fact]
		public void Cone3DAxis_PersistsHeightAndRadius_AndResetsToItsDefault()
		{
			Cone3DAppearance cone = new Cone3DAppearance();
			PropertyDescriptor axis = TypeDescriptor.GetProperties(cone)["Axis"];
			cone.Axis = HierarchicalChartAxis.HeightAndRadius;
			// HeightAndRadius differs from the default, so it is persisted, and ResetValue returns
			// it to HeightWithSlopeConstant.
			Assert.True(axis.ShouldSerializeValue(cone));
			axis.ResetValue(cone);
			Assert.Equal(HierarchicalChartAxis.HeightWithSlopeConstant, cone.Axis);
		}

		[Fact]
		public void Designer_HidesUnusedProperties_AndOffersItsVerbs()
		{
			DesignSurface surface = new DesignSurface(typeof(System.Windows.Forms.Form));
			IDesignerHost host = (IDesignerHost)surface.GetService(typeof(IDesignerHost));
			UltraChart chart = (UltraChart)host.CreateComponent(typeof(UltraChart), "ultraChart1");
			IDesigner designer = host.GetDesigner(chart);

			// The designer offers exactly these three verbs, in this order.
			Assert.Equal(new[] { "About", "Chart Wizard...", "Presets..." }, designer.Verbs.Cast<DesignerVerb>().Select(v => v.Text).ToArray());
			IDictionary props = new Hashtable();
			foreach (PropertyDescriptor pd in TypeDescriptor.GetProperties(chart)) props[pd.Name] = pd;
			((IDesignerFilter)designer).PostFilterProperties(props);
			// Filtering through the designer keeps ChartType among the properties.
			Assert.True(props.Contains("ChartType"));
			surface.Dispose();
		}
	}
}
