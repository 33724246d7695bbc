/*
 * Checks the chart design-time editors by setting their private controls through reflection,
 * calling their event handlers directly and then reading the chart they were given. The wizard
 * tests pick a chart type, title, legend location and data-value option, then call ApplySettings
 * and read the chart. The composite tests change CompositeChart through the pane's add and remove
 * handlers. Further tests parse preset files written to a temporary folder, type into the presets
 * selector while it is shown modally, and press the default button of the axis-label behavior
 * editor form. The rest set every alignment on the alignment grid and drag the shadow editor's
 * handle.
 */
using System;
using System.Data;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Infragistics.UltraChart.Design;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Resources.Editor;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.Win.UltraWinChart;
using Xunit;

namespace Parts.Tests
{
	public class Part008Tests
	{
		/// <summary>
		/// Static members are included along with instance members of any visibility, so Field and
		/// Call also find static fields and methods by name.
		/// </summary>
		private const BindingFlags Any = BindingFlags.Instance | BindingFlags.Static | BindingFlags.Public | BindingFlags.NonPublic;

		private static T Field<T>(object o, string name)
		{
			return (T)o.GetType().GetField(name, Any).GetValue(o);
		}

		private static object Call(object o, string name, params object[] args)
		{
			// args go straight to Invoke, so the caller supplies a handler's sender and EventArgs;
			// an exception thrown inside the method arrives wrapped in TargetInvocationException.
			return o.GetType().GetMethod(name, Any).Invoke(o, args);
		}

		/// <summary>The wizard job: the pane edits a chart's preview and Finish writes it back.</summary>
		[Fact]
		public void Part008_Wizard_ApplySettings_WritesTypeTitleAndLegendToTheChart()
		{
			UltraChart chart = new UltraChart();
			ChartWizardPane pane = new ChartWizardPane();
			pane.Component = chart;
			// listBox1 holds chart-type names as display text; selecting "Pie Chart 3D" by text is
			// expected to give ChartType.PieChart3D after ApplySettings.
			RoundBorderListBox types = Field<RoundBorderListBox>(pane, "listBox1");
			types.L.SelectedIndex = types.L.Items.IndexOf("Pie Chart 3D");
			// The title goes through the first TextBox inside the TitleWithFont control, whose
			// text is expected in TitleTop.Text.
			Field<TitleWithFont>(pane, "titleWithFont1").Controls.OfType<TextBox>().First().Text = "Sales";

			// Each radio button is checked and applied in turn, so every pass proves that the
			// legend follows the latest choice and not an earlier one.
			foreach (var legend in new[] { Tuple.Create("radioButton1", LegendLocation.Left), Tuple.Create("radioButton3", LegendLocation.Top), Tuple.Create("radioButton2", LegendLocation.Right) })
			{
				Field<RadioButton>(pane, legend.Item1).Checked = true;
				pane.ApplySettings();
				Assert.Equal(legend.Item2, chart.Legend.Location);
			}
			Assert.Equal(ChartType.PieChart3D, chart.ChartType);
			Assert.Equal("Sales", chart.TitleTop.Text);
		}

		/// <summary>The composite wizard job: its Add and Remove buttons change the chart's areas, layers and series; a layer keeps its area and axes, the legend and area their bounds.</summary>
		[Fact]
		public void Part008_CompositeWizard_AddAndRemoveChangeTheChart()
		{
			UltraChart chart = new UltraChart();
			using (CompositeChartWizardPane pane = new CompositeChartWizardPane())
			{
				// SetComponent is private and called by name; the pane then edits
				// chart.CompositeChart, so the counts below are read from it with no Finish step.
				Call(pane, "SetComponent", chart);
				// click passes the named button as sender, which is how one shared add or remove
				// handler serves several buttons.
				Action<string, string> click = (handler, button) => Call(pane, handler, Field<Control>(pane, button), EventArgs.Empty);
				click("addButtons_Click", "addChartAreaButton");
				click("addButtons_Click", "addChartAreaButton");
				click("addButtons_Click", "addChartLayerButton");
				var manager = Field<Infragistics.Win.UltraWinToolbars.UltraToolbarsManager>(pane, "ultraToolbarsManager1");
				// Series are added through a toolbar tool rather than a button, by calling the
				// pane's ToolClick handler with the manager as sender.
				Call(pane, "ultraToolbarsManager1_ToolClick", manager, new Infragistics.Win.UltraWinToolbars.ToolClickEventArgs(manager.Tools["addNumericSeriesButtonTool"], null));
				CompositeChartAppearance composite = chart.CompositeChart;
				// Two area adds, one layer add and one series tool give counts of 2, 1 and 1.
				Assert.Equal(new[] { 2, 1, 1 }, new[] { composite.ChartAreas.Count, composite.ChartLayers.Count, composite.Series.Count });

				// One remove of each kind leaves a single area and no layers or series.
				click("removeButtons_Click", "removeChartAreaButton");
				click("removeButtons_Click", "removeChartLayerButton");
				click("removeButtons_Click", "removeSeriesButton");
				Assert.Equal(new[] { 1, 0, 0 }, new[] { composite.ChartAreas.Count, composite.ChartLayers.Count, composite.Series.Count });

				// a layer on the area's X and Y axes: after its chart type changes the pickers still show its own area and axes
				Call(pane, "CompositeChartWizardPane_Load", pane, EventArgs.Empty);
				Field<RoundBorderListBox>(pane, "chartAreasListBox").L.SelectedIndex = 0;
				// With area 0 selected, the axis tools add an X axis and then a Y axis, expected
				// at Axes[0] and Axes[1].
				foreach (string axis in new[] { "addXAxisButtonTool", "addYAxisButtonTool" })
					Call(pane, "ultraToolbarsManager1_ToolClick", manager, new Infragistics.Win.UltraWinToolbars.ToolClickEventArgs(manager.Tools[axis], null));
				click("addButtons_Click", "addChartLayerButton");
				Func<string, Infragistics.Win.UltraWinEditors.UltraComboEditor> editor = name => Field<Infragistics.Win.UltraWinEditors.UltraComboEditor>(pane, name);
				// The chart type is set only after the area and axes are picked, so the assertion
				// sees whether the type change keeps them; the Y2 picker is never set and reads as
				// null.
				editor("chartLayerChartAreaEditor").SelectedIndex = 0;
				editor("chartLayerAxisXEditor").SelectedIndex = 0;
				editor("chartLayerAxisYEditor").SelectedIndex = 1;
				editor("chartLayerChartTypeEditor").SelectedIndex = editor("chartLayerChartTypeEditor").FindStringExact("LineChart");
				ChartArea area = composite.ChartAreas[0];
				// shown gives the DataValue of the selected item, or null when nothing is
				// selected.
				Func<string, object> shown = name => editor(name).SelectedItem == null ? null : editor(name).SelectedItem.DataValue;
				Assert.Equal(new object[] { area, area.Axes[0], area.Axes[1], null },
					new[] { shown("chartLayerChartAreaEditor"), shown("chartLayerAxisXEditor"), shown("chartLayerAxisYEditor"), shown("chartLayerAxisY2Editor") });

				// Finish keeps the layer's area and axes, and the legend's and area's bounds
				click("addButtons_Click", "addLegendButton");
				// Bounds are set once the legend exists, so a later ApplySettings must carry these
				// exact rectangles over.
				composite.Legends[0].Bounds = new Rectangle(75, 2, 22, 10);
				area.Bounds = new Rectangle(0, 0, 75, 100);
				// A plain wizard pane is applied to the composite chart; the area is read from the
				// chart again afterwards, and the layer's area and axes are compared with that
				// fresh area.
				ChartWizardPane wizard = new ChartWizardPane();
				wizard.Component = chart;
				wizard.ApplySettings();
				ChartLayerAppearance layer = chart.CompositeChart.ChartLayers[0];
				area = chart.CompositeChart.ChartAreas[0];
				Assert.Equal(new object[] { ChartType.LineChart, area, area.Axes[0], area.Axes[1], null }, new object[] { layer.ChartType, layer.ChartArea, layer.AxisX, layer.AxisY, layer.AxisY2 });
				Assert.Equal(new[] { new Rectangle(75, 2, 22, 10), new Rectangle(0, 0, 75, 100) }, new[] { chart.CompositeChart.Legends[0].Bounds, area.Bounds });
			}
		}

		/// <summary>Finish keeps the chart's series and shows data values when "Show data values" is ticked.</summary>
		[Fact]
		public void Part008_Wizard_Finish_KeepsSeriesAndDataValues()
		{
			UltraChart chart = new UltraChart();
			NumericSeries sales = new NumericSeries();
			sales.Key = "sales";
			// A single point with value 12 and label Q1; false is the constructor's third
			// argument.
			sales.Points.Add(new NumericDataPoint(12, "Q1", false));
			chart.Series.Add(sales);
			ChartWizardPane pane = new ChartWizardPane();
			pane.Component = chart;
			// checkBox9 is ticked before ApplySettings so that the chart text entry checked below
			// can appear.
			Field<CheckBox>(pane, "checkBox9").Checked = true;

			pane.ApplySettings();

			NumericSeries kept = (NumericSeries)chart.Series.FromKey("sales");
			Assert.Equal(12, kept.Points[0].Value);
			// Looks for a visible ChartText entry whose Row and Column are both -2 on the column
			// chart's appearance.
			Assert.Contains(chart.ColumnChart.ChartText.Cast<ChartTextAppearance>(), t => t.Row == -2 && t.Column == -2 && t.Visible);
		}

		/// <summary>Bind previews the table that the chart's DataMember names, not the DataSet's first table.</summary>
		[Fact]
		public void Part008_Wizard_Bind_PreviewsTheDataMembersTable()
		{
			DataSet data = new DataSet();
			// The DataSet's first table holds only an "Other" column, so a preview built from
			// Tables[0] would fail the column assertion.
			data.Tables.Add("first").Columns.Add("Other", typeof(string));
			DataTable sales = data.Tables.Add("sales");
			sales.Columns.Add("Region", typeof(string));
			sales.Columns.Add("Amount", typeof(int));
			UltraChart chart = new UltraChart { DataSource = data, DataMember = "sales" };
			ChartWizardPane pane = new ChartWizardPane();
			pane.Component = chart;

			// The handler is called with a null sender; the preview chart's DataSource is then
			// cast to DataTable, so the test fails if the preview is bound to anything else.
			Call(pane, "cmdUnbindFromDataSource2_Click", null, EventArgs.Empty);

			DataTable preview = (DataTable)Field<UltraChart>(pane, "ultraChart1").DataSource;
			Assert.Equal(new[] { "Region", "Amount" }, preview.Columns.Cast<DataColumn>().Select(c => c.ColumnName));
		}

		[Fact]
		public void Part008_PresetFile_NameAndKindComeFromItsFirstComment()
		{
			WinChartPresetsSelector selector = new WinChartPresetsSelector();
			// The private _Component field is set directly because the selector is never shown in
			// this test.
			selector.GetType().GetField("_Component", Any).SetValue(selector, new UltraChart());
			// A fresh temporary folder per run, deleted with its contents in finally even when an
			// assertion fails.
			string dir = Path.Combine(Path.GetTempPath(), "p008-" + Guid.NewGuid().ToString("N"));
			Directory.CreateDirectory(dir);
			try
			{
				// parse writes one file, passes it to the selector, deletes it and renders the
				// returned pair as "First|Second", or gives null when the method returns null.
				Func<string, string, object> parse = (name, body) =>
				{
					string path = Path.Combine(dir, name);
					File.WriteAllText(path, body);
					object pair = Call(selector, "GetPresetInfoFromFileInfo", new FileInfo(path));
					File.Delete(path);
					return pair == null ? null : pair.GetType().GetField("First").GetValue(pair) + "|" + pair.GetType().GetField("Second").GetValue(pair);
				};
				// The second value follows PresetDescription: with both "Look" and "Behavior" it
				// is 2, with only "behavior" in lower case it is 1, and with neither it is 0.
				Assert.Equal("Both|2", parse("a.xml", "<!-- <Preset PresetName=\"Both\" PresetDescription=\"Look and Behavior\"/> --><Chart/>"));
				Assert.Equal("Act|1", parse("b.xml", "<!-- <Preset PresetName=\"Act\" PresetDescription=\"behavior only\"/> --><Chart/>"));
				Assert.Equal("Plain|0", parse("c.xml", "<!-- <Preset PresetName=\"Plain\" PresetDescription=\"colours\"/> --><Chart/>"));
				// A file with no leading Preset comment, or a Preset comment with no
				// PresetDescription, gives null.
				Assert.Null(parse("d.xml", "<Chart/>"));
				Assert.Null(parse("e.xml", "<!-- <Preset PresetName=\"NoDescription\"/> --><Chart/>"));
			}
			finally
			{
				Directory.Delete(dir, true);
			}
		}

		[Fact]
		public void Part008_PresetsSelector_TextTypedIntoItsBoxLoadsNothing()
		{
			UltraChart chart = new UltraChart();
			ChartType typed = ChartType.ColumnChart;
			Exception failure = null;
			WinChartPresetsSelector selector = new WinChartPresetsSelector();
			// Shown fires once the modal dialog is up, so this work runs inside ShowDialog's
			// message loop; any exception is stored in failure and asserted after ShowDialog
			// returns.
			selector.Shown += delegate
			{
				try
				{
					// The type is changed to PieChart after the dialog opens, so a preset loaded
					// from the typed text would change it again; typed records the type right
					// after the text is entered.
					chart.ChartType = ChartType.PieChart;
					Field<Infragistics.Win.UltraWinEditors.UltraComboEditor>(selector, "ultraComboEditor1").Text = "my own";
					typed = chart.ChartType;
				}
				catch (Exception e) { failure = e; }
				selector.Close();
			};
			selector.ShowDialog(chart);

			Assert.Null(failure);
			Assert.Equal(ChartType.PieChart, typed);
		}

		[Fact]
		public void Part008_DefaultButton_RefillsTheBehaviorCollection()
		{
			// The collection is emptied first, so anything in it afterwards must come from the
			// default button.
			AxisLabelLayoutBehaviorCollection behaviors = new UltraChart().Axis.X.Labels.Layout.BehaviorCollection;
			behaviors.Clear();
			// The editor form is non-public, so it is looked up by full name in the chart design
			// assembly and created with the collection and a null second argument.
			Type formType = typeof(ChartWizardPane).Assembly.GetType("Infragistics.UltraChart.Resources.Editor.AxisLabelLayoutBehaviorCollectionEditorForm");
			using (Form form = (Form)Activator.CreateInstance(formType, behaviors, null))
			{
				Call(form, "defaultButton_Click", null, EventArgs.Empty);
				// Type names are compared in order instead of the behavior objects themselves, and
				// the form's list box must show the same number of entries.
				string[] expected = AxisLabelLayoutBehaviorCollection.GetDefaultCollection().Cast<object>().Select(b => b.GetType().Name).ToArray();
				Assert.Equal(expected, behaviors.Cast<object>().Select(b => b.GetType().Name).ToArray());
				Assert.Equal(expected.Length, Field<RoundBorderListBox>(form, "listBox").Items.Count);
			}
		}

		/// <summary>A text alignment the grid is set from.</summary>
		private sealed class Alignment : ITextAlignment
		{
			public StringAlignment HorizontalAlign { get; set; }
			public StringAlignment VerticalAlign { get; set; }
		}

		[Fact]
		public void Part008_AlignmentGrid_ButtonsMapToTheirRowAndColumn()
		{
			// All nine pairs of horizontal and vertical alignment are set in turn, and each must
			// read back unchanged.
			StringAlignment[] values = { StringAlignment.Near, StringAlignment.Center, StringAlignment.Far };
			using (StringAlignmentEditorControl grid = new StringAlignmentEditorControl())
			{
				foreach (StringAlignment h in values)
					foreach (StringAlignment v in values)
					{
						grid.SetValue(new Alignment { HorizontalAlign = h, VerticalAlign = v });
						Assert.Equal(h, grid.HorizontalAlign);
						Assert.Equal(v, grid.VerticalAlign);
					}
			}
		}

		[Fact]
		public void Part008_ShadowEditor_DragTurnsTheLabel()
		{
			AxisLabelAppearance labels = new UltraChart().Axis.X.Labels;
			using (ShadowEditorCtrl editor = new ShadowEditorCtrl())
			using (Bitmap bmp = new Bitmap(200, 200))
			using (Graphics g = Graphics.FromImage(bmp))
			{
				editor.Component = labels;
				Panel panel = Field<Panel>(editor, "panel1");
				// The panel is sized before any paint, since drag reads pts right after
				// panel1_Paint has run.
				panel.Size = new Size(112, 104);
				// drag paints to refresh pts, hovers over pts[2], presses there, moves to pts[1]
				// offset by dx and dy, releases, and returns the labels' OrientationAngle.
				Func<int, int, int> drag = (dx, dy) =>
				{
					Call(editor, "panel1_Paint", panel, new PaintEventArgs(g, panel.ClientRectangle));
					Point[] pts = Field<Point[]>(editor, "pts");
					Call(editor, "panel1_MouseMove", panel, new MouseEventArgs(MouseButtons.None, 0, pts[2].X, pts[2].Y, 0));
					Call(editor, "panel1_MouseDown", panel, new MouseEventArgs(MouseButtons.Left, 1, pts[2].X, pts[2].Y, 0));
					Call(editor, "panel1_MouseMove", panel, new MouseEventArgs(MouseButtons.Left, 0, pts[1].X + dx, pts[1].Y + dy, 0));
					Call(editor, "panel1_MouseUp", panel, new MouseEventArgs(MouseButtons.Left, 1, pts[1].X + dx, pts[1].Y + dy, 0));
					return labels.OrientationAngle;
				};
				labels.HorizontalAlign = StringAlignment.Near;
				Assert.Equal(90, drag(0, -30));   // straight up from the origin
				Assert.Equal(180, drag(-30, 0));  // to the left
				labels.HorizontalAlign = StringAlignment.Far;
				Assert.Equal(-90, drag(0, -30));  // the handle sits on the other side
			}
		}
	}
}
