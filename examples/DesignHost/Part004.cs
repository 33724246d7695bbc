using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Data;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Box = Infragistics.UltraChart.Core.Primitives.Box;
using Primitive = Infragistics.UltraChart.Core.Primitives.Primitive;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.Win.UltraWinChart;

namespace DesignHost
{
	// Part 004 (the chart's run-time pieces): an UltraChart showing a NumericSeries bound to a small table,
	// on a form (drawing, HitTest, SaveTo) and on a design surface (its designer's verbs).
	// Pass "hold" to leave the windows open a few seconds (for a screenshot).
	internal static partial class Program
	{
		private static DataTable SalesTable004()
		{
			DataTable t = new DataTable("Sales");
			t.Columns.Add("Month", typeof(string));
			t.Columns.Add("Amount", typeof(double));
			t.Rows.Add("Jan", 12.0);
			t.Rows.Add("Feb", 30.5);
			t.Rows.Add("Mar", DBNull.Value);
			t.Rows.Add("Apr", 22.0);
			t.Rows.Add("May", 41.0);
			return t;
		}

		private static UltraChart SalesChart004()
		{
			UltraChart chart = new UltraChart();
			chart.Dock = DockStyle.Fill;
			NumericSeries series = new NumericSeries();
			series.Label = "Sales";
			series.DataBind(SalesTable004(), "Amount", "Month");
			chart.Series.Add(series);
			chart.Axis.Y.TickmarkStyle = AxisTickStyle.Smart;
			return chart;
		}

		private static void HoldOrClose004(Form form, bool hold)
		{
			Timer t = new Timer { Interval = hold ? 6000 : 300 };
			t.Tick += (s, e) => { t.Stop(); form.Close(); };
			t.Start();
		}

		/// <summary>The chart on a form: it draws, HitTest finds a point for row 0 / column 3, SaveTo writes a BMP and an SVG of the given size.</summary>
		[Job("chart")]
		private static void Chart004(string[] args)
		{
			bool hold = args.Contains("hold");
			Size size = new Size(320, 200);
			UltraChart chart = SalesChart004();
			Form form = new Form { Text = "Part 004: UltraChart", ClientSize = new Size(480, 340) };
			form.Controls.Add(chart);
			form.Shown += (s, e) =>
			{
				Application.DoEvents();
				foreach (Type kind in new[] { typeof(Box), typeof(Primitive) })
				{
					ReverseHitTest hit = chart.HitTest(0, 3, kind);
					Primitive back = chart.ChartCore.GetChartPrimitiveFromPoint(hit.ExclusivePoint);
					Console.WriteLine("HitTest(0, 3, {0}): {1} value {2} at {3}, hit-tests back: {4}",
						kind.Name, hit.Primitive.GetType().Name, hit.Primitive.Value, hit.ExclusivePoint, back == hit.Primitive);
				}
				Console.WriteLine("HitTest(0, 2): {0} (Mar is empty)", chart.HitTest(0, 2, typeof(Primitive)) == null ? "none" : "found");

				string bmp = Path.Combine(Path.GetTempPath(), "part004-chart.bmp");
				using (FileStream f = File.Create(bmp)) chart.SaveTo(f, ImageFormat.Bmp, size, new SizeF(96, 96));
				using (Bitmap b = new Bitmap(bmp)) Console.WriteLine("BMP {0}: {1}x{2}", bmp, b.Width, b.Height);

				string svg = Path.Combine(Path.GetTempPath(), "part004-chart.svg");
				chart.Dock = DockStyle.None;
				chart.Size = size;
				using (FileStream f = File.Create(svg)) chart.SaveTo(f, RenderingType.Svg);
				string text = File.ReadAllText(svg);
				Console.WriteLine("SVG {0}: {1}, {2} rects, {3} texts", svg,
					text.Substring(text.IndexOf("<svg"), text.IndexOf('>', text.IndexOf("<svg")) - text.IndexOf("<svg") + 1),
					text.Split(new[] { "<rect" }, StringSplitOptions.None).Length - 1, text.Split(new[] { "<text" }, StringSplitOptions.None).Length - 1);
				MemoryStream swf = new MemoryStream();
				chart.SaveTo(swf, RenderingType.Flash);
				byte[] head = swf.ToArray();
				File.WriteAllBytes(Path.Combine(Path.GetTempPath(), "part004-chart.swf"), head);
				Console.WriteLine("Flash: {0}{1}{2} version {3}, {4} bytes", (char)head[0], (char)head[1], (char)head[2], head[3], BitConverter.ToInt32(head, 4));
				chart.Dock = DockStyle.Fill;
				Console.WriteLine("Y axis scale: {0} .. {1} step {2}", chart.ChartCore.GetAxis(AxisNumber.Y_Axis).Minimum, chart.ChartCore.GetAxis(AxisNumber.Y_Axis).Maximum, chart.Axis.Y.TickmarkInterval);
				HoldOrClose004(form, hold);
			};
			Application.Run(form);
		}

		/// <summary>The chart on a design surface: its designer comes from [Designer]; first-drop defaults, the hidden properties and each verb (dialogs are closed as they open).</summary>
		[Job("chart-designer")]
		private static void ChartDesigner004(string[] args)
		{
			bool hold = args.Contains("hold");
			// Type names in the chart's strings name strong-named assemblies; the host resolves them by simple name.
			AppDomain.CurrentDomain.AssemblyResolve += (s, e) =>
			{
				string path = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, new AssemblyName(e.Name).Name + ".dll");
				return File.Exists(path) ? Assembly.LoadFrom(path) : null;
			};
			DesignSurface surface = new DesignSurface(typeof(Form));
			IDesignerHost host = (IDesignerHost)surface.GetService(typeof(IDesignerHost));
			UltraChart chart = (UltraChart)host.CreateComponent(typeof(UltraChart), "ultraChart1");
			chart.Series.Add(SalesChart004().Series[0]);
			IDesigner designer = host.GetDesigner(chart);
			Form window = new Form { Text = "Part 004: UltraChart designer", ClientSize = new Size(480, 340) };
			// The user's part in each dialog: look at it and close it.
			Timer closer = new Timer { Interval = hold ? 3000 : 400 };
			closer.Tick += (s, e) =>
			{
				foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f != window && f.Visible && f.Modal).ToArray())
				{
					Console.WriteLine("  dialog: {0} \"{1}\"", f.GetType().FullName, f.Text);
					f.DialogResult = DialogResult.Cancel;
				}
			};
			closer.Start();

			Console.WriteLine("designer: " + designer.GetType().FullName);
			// The toolbox's part on a drop: the designer sets the new control's defaults (default preset, wizard
			// on first paint). Mono's ControlDesigner has no InitializeNewComponent, so the host calls the older entry.
#pragma warning disable 618
			((ComponentDesigner)designer).OnSetComponentDefaults();
#pragma warning restore 618
			((Form)host.RootComponent).Controls.Add(chart);
			Console.WriteLine("property Text shown on the design surface: " + (TypeDescriptor.GetProperties(chart)["Text"] != null));

			Control view = (Control)surface.View;
			view.Dock = DockStyle.Fill;
			window.Controls.Add(view);

			window.Shown += (s, e) =>
			{
				Application.DoEvents();
				foreach (DesignerVerb verb in designer.Verbs)
				{
					Console.WriteLine("verb: " + verb.Text);
					verb.Invoke();
				}
				HoldOrClose004(window, hold);
			};
			Application.Run(window);
			closer.Stop();
		}
	}
}
