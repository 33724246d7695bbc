/*
 * Hosts an UltraChart on a design surface and drives its design-time windows by finding their
 * controls and acting on them as a user would: the chart wizard, the composite wizard, the
 * chart-type drop-down, collection editors, label rotation, annotations, the step tree, the colour
 * range, label layout behaviours and the presets selector. Each job resets the shared hold008 flag
 * from its arguments, builds its chart through DesignedChart008 and prints the results to the
 * console. Wizards and editors open modally, so a job first arms WhenShown008 with its steps and
 * only then makes the blocking call (RunVerb008 or EditProperty008). The timer then fires inside
 * that dialog's own message loop. EditorService008 stands in for the property grid's editor
 * service, so UITypeEditors can run outside a grid.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing.Design;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.Win.UltraWinChart;
using Microsoft.Win32;

namespace DesignHost
{
	// Part 008 (the chart's design assembly): the Chart Wizard, the chart-type picker, the composite
	// wizard, the axis-label layout behaviour collection editor and the presets selector, used on an
	// UltraChart sited on a design surface. Pass "hold" to leave each window open a few seconds.
	internal static partial class Program
	{
		/// <summary>
		/// Shared by every job in this part: each job sets it first from its own arguments, and
		/// Hold008 reads it to decide whether to pause.
		/// </summary>
		private static bool hold008;

		/// <summary>Sites a new UltraChart on a design surface; its designer comes from [Designer].</summary>
		private static UltraChart DesignedChart008(out IDesigner designer)
		{
			// Type names in the chart's attributes name strong-named assemblies; the host resolves
			// them by simple name.
			AppDomain.CurrentDomain.AssemblyResolve += (s, e) =>
			{
				// Only the simple name is kept: the version, culture and public key token in the
				// requested name are dropped.
				string name = new AssemblyName(e.Name).Name;
				string path = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name + ".dll");
				// Returning null when the base directory has no such dll leaves the load failing
				// as it would without the handler.
				return File.Exists(path) ? Assembly.LoadFrom(path) : null;
			};
			// the user's wizard preference: no wizard on dropping a chart (the jobs open it themselves)
			Infragistics.UltraChart.Design.ChartWizard.Settings = new Infragistics.UltraChart.Design.DesignerSettings { LaunchOnce = false };
			// The Form type becomes the root component, so the chart below gets a parent form as
			// on a real designer.
			DesignSurface surface = new DesignSurface(typeof(Form));
			IDesignerHost host = (IDesignerHost)surface.GetService(typeof(IDesignerHost));
			// CreateComponent sites the chart in the host's container under the given name, and
			// that is what creates its designer.
			UltraChart chart = (UltraChart)host.CreateComponent(typeof(UltraChart), "ultraChart1");
			((Form)host.RootComponent).Controls.Add(chart);
			// Jobs call RunVerb008 on this designer to open the wizard and the presets selector.
			designer = host.GetDesigner(chart);
			Console.WriteLine("designer: " + designer.GetType().FullName);
			return chart;
		}

		private static void RunVerb008(IDesigner designer, string text)
		{
			// Removing "&" drops mnemonic markers, so "&Chart Wizard..." matches "Chart Wizard",
			// and StartsWith tolerates trailing text. First throws InvalidOperationException when
			// no verb matches.
			DesignerVerb verb = designer.Verbs.Cast<DesignerVerb>().First(v => v.Text.Replace("&", "").StartsWith(text));
			// For a verb that shows a modal window, Invoke returns only after that window closes.
			verb.Invoke();
		}

		/// <summary>Once a form of type T shows, acts on it as a user would.</summary>
		private static void WhenShown008<T>(string typeName, Action<T> act) where T : Form
		{
			// A Windows Forms timer ticks on the UI thread, including inside a modal dialog's
			// message loop, so polling goes on while the job is blocked in ShowDialog.
			Timer timer = new Timer { Interval = 200 };
			timer.Tick += (s, e) =>
			{
				// Forms are matched on their runtime type's simple name, because T is only Form.
				// Hidden forms are skipped until they become visible.
				T form = Application.OpenForms.OfType<T>().FirstOrDefault(f => f.Visible && f.GetType().Name == typeName);
				if (form == null) return;
				// The timer stops before act runs, so act runs at most once per call.
				timer.Stop();
				// Pumps pending messages so the form finishes loading and painting before act
				// touches its controls.
				Application.DoEvents();
				act(form);
			};
			timer.Start();
		}

		/// <summary>
		/// Without hold it returns at once. With hold it waits five seconds, pumping messages every
		/// 50 ms so the windows stay responsive and repaint.
		/// </summary>
		private static void Hold008()
		{
			if (!hold008) return;
			DateTime until = DateTime.Now.AddSeconds(5);
			while (DateTime.Now < until) { Application.DoEvents(); System.Threading.Thread.Sleep(50); }
		}

		/// <summary>
		/// Depth-first and pre-order, with the root itself left out. For a form holding a tab
		/// control with one page holding a box, it yields the tab control, then the page, then the
		/// box.
		/// </summary>
		private static System.Collections.Generic.IEnumerable<Control> All008(Control root)
		{
			foreach (Control c in root.Controls)
			{
				yield return c;
				foreach (Control d in All008(c)) yield return d;
			}
		}

		/// <summary>
		/// Adds a three-point series, arms the wizard steps, opens the wizard through the designer
		/// verb, then prints what Finish left on the chart.
		/// </summary>
		[Job("chart-wizard")]
		private static void ChartWizard008(string[] args)
		{
			hold008 = args.Contains("hold");
			IDesigner designer;
			UltraChart chart = DesignedChart008(out designer);
			// the user's own series
			NumericSeries sales = new NumericSeries { Key = "sales", Label = "Sales" };
			sales.Points.Add(new NumericDataPoint(12, "Q1", false));
			sales.Points.Add(new NumericDataPoint(30, "Q2", false));
			sales.Points.Add(new NumericDataPoint(21, "Q3", false));
			chart.Series.Add(sales);
			// Has to be registered before RunVerb008, because the verb does not return until the
			// wizard closes.
			WhenShown008<Form>("ChartWizard", form =>
			{
				// A snapshot taken once, including controls on tab pages not yet shown, so later
				// lookups need no tab switch.
				Control[] all = All008(form).ToArray();
				// chart type tab: pick the column chart
				ListBox types = all.OfType<ListBox>().First(l => l.Items.Contains("Column Chart"));
				// IndexOf yields the item's position; setting SelectedIndex raises the selection
				// change, as a click would.
				types.SelectedIndex = types.Items.IndexOf("Column Chart");
				Hold008();
				// The first TabControl in pre-order, which is the outermost one in the wizard.
				TabControl steps = all.OfType<TabControl>().First();
				// with hold, each page in turn
				if (hold008)
					foreach (TabPage page in steps.TabPages) { steps.SelectedTab = page; Hold008(); }
				// data labels tab: show data values
				steps.SelectedTab = steps.TabPages["datalabels"];
				all.OfType<CheckBox>().First(c => c.Text == "Show data values").Checked = true;
				// titles tab: type the top title
				steps.SelectedTab = steps.TabPages["charttitle"];
				// Several TitleWithFont controls exist; ordering by Top and taking the first picks
				// the one placed highest.
				Control topTitle = all.Where(c => c.GetType().Name == "TitleWithFont").OrderBy(c => c.Top).First();
				topTitle.Controls.OfType<TextBox>().First().Text = "Sales by quarter";
				// legend tab: show it, at the right
				steps.SelectedTab = steps.TabPages["legend"];
				all.OfType<CheckBox>().First(c => c.Text == "Show legend").Checked = true;
				all.OfType<RadioButton>().First(r => r.Text == "Right").Checked = true;
				Hold008();
				// Finish closes the wizard, so RunVerb008 below returns.
				all.OfType<Button>().First(b => b.Text == "Finish").PerformClick();
			});
			RunVerb008(designer, "Chart Wizard");
			Console.WriteLine("chart type: " + chart.ChartType);
			Console.WriteLine("title: " + chart.TitleTop.Text);
			Console.WriteLine("legend: " + chart.Legend.Visible + ", " + chart.Legend.Location);
			// Prints each series' Key with its point count, for example "sales (3 points)".
			Console.WriteLine("series: " + string.Join(", ", chart.Series.Cast<Infragistics.UltraChart.Data.Series.ISeries>().Select(x => x.Key + " (" + x.ProvidePoints().Count + " points)")));
			// Any gives False on an empty ChartText collection.
			Console.WriteLine("data values: " + chart.ColumnChart.ChartText.Cast<ChartTextAppearance>().Any(t => t.Row == -2 && t.Column == -2 && t.Visible));
			if (hold008)
			{
				// the chart as drawn after Finish
				Form shown = new Form { Text = "The chart after Finish", ClientSize = chart.Size };
				// Renders the chart into memory as PNG, so it can be shown in a plain window
				// without a designer.
				MemoryStream png = new MemoryStream();
				chart.SaveTo(png, System.Drawing.Imaging.ImageFormat.Png);
				shown.Controls.Add(new PictureBox { Dock = DockStyle.Fill, Image = System.Drawing.Image.FromStream(png) });
				// Closing after the hold ends Application.Run, so the job returns.
				shown.Shown += (s, e) => { Hold008(); shown.Close(); };
				Application.Run(shown);
			}
		}

		/// <summary>Shows a drop-down editor's control in a small window, as a property grid does.</summary>
		private sealed class EditorService008 : IWindowsFormsEditorService, IServiceProvider, ITypeDescriptorContext
		{
			/// <summary>
			/// The window currently showing a drop-down, or null when none is open; CloseDropDown
			/// acts only while it is set.
			/// </summary>
			private Form dropDown;
			private readonly object instance;
			private readonly PropertyDescriptor property;
			/// <summary>
			/// Called with the editor's control once its window is shown, so a job can act on the
			/// control while DropDownControl blocks.
			/// </summary>
			public Action<Control> OnDropDown;

			public EditorService008(object instance, PropertyDescriptor property) { this.instance = instance; this.property = property; }
			/// <summary>
			/// Answers only for the editor service, returning itself; every other service request
			/// gets null.
			/// </summary>
			public object GetService(Type t) { return t == typeof(IWindowsFormsEditorService) ? this : null; }
			public void CloseDropDown() { if (dropDown != null) dropDown.Close(); }
			/// <summary>
			/// Blocks in ShowDialog until the window closes, whether by CloseDropDown from the
			/// editor, by the user or by OnDropDown's actions.
			/// </summary>
			public void DropDownControl(Control control)
			{
				// The window is sized from the control before it is docked, so the control keeps
				// its own size.
				dropDown = new Form { FormBorderStyle = FormBorderStyle.FixedToolWindow, ClientSize = control.Size, Text = property.DisplayName };
				control.Dock = DockStyle.Fill;
				dropDown.Controls.Add(control);
				dropDown.Shown += (s, e) => { if (OnDropDown != null) OnDropDown(control); };
				dropDown.ShowDialog();
				// Detaching the control before Dispose keeps the window from disposing a control
				// that the editor owns.
				dropDown.Controls.Remove(control);
				dropDown.Dispose();
				// Cleared so that a later CloseDropDown finds no window.
				dropDown = null;
			}
			public DialogResult ShowDialog(Form form) { return form.ShowDialog(); }
			/// <summary>
			/// With no container and no-op change notifications, edits made through this context
			/// are never reported to a designer host.
			/// </summary>
			public IContainer Container { get { return null; } }
			public object Instance { get { return instance; } }
			public PropertyDescriptor PropertyDescriptor { get { return property; } }
			public void OnComponentChanged() { }
			/// <summary>
			/// Returning true lets every change go ahead.
			/// </summary>
			public bool OnComponentChanging() { return true; }
		}

		private static void EditProperty008(object owner, string name, Action<Control> onDropDown)
		{
			// The indexer returns null for an unknown name, which fails at the next line with a
			// NullReferenceException.
			PropertyDescriptor p = TypeDescriptor.GetProperties(owner)[name];
			// The property must declare a UITypeEditor; otherwise editor is null and the next line
			// throws.
			UITypeEditor editor = (UITypeEditor)p.GetEditor(typeof(UITypeEditor));
			Console.WriteLine("editor: " + editor.GetType().FullName);
			EditorService008 svc = new EditorService008(owner, p) { OnDropDown = onDropDown };
			// The same object serves as the context and as the service provider. EditValue returns
			// the value to keep, which for a collection may be the same instance, edited in place.
			object value = editor.EditValue(svc, svc, p.GetValue(owner));
			// Read-only properties, such as collections, are left as the editor changed them in
			// place.
			if (!p.IsReadOnly) p.SetValue(owner, value);
		}

		/// <summary>
		/// Opens the ChartType drop-down editor and clicks a chart-type icon inside it, printing
		/// the chart type before and after.
		/// </summary>
		[Job("chart-type")]
		private static void ChartType008(string[] args)
		{
			hold008 = args.Contains("hold");
			IDesigner designer;
			UltraChart chart = DesignedChart008(out designer);
			Console.WriteLine("chart type before: " + chart.ChartType);
			EditProperty008(chart, "ChartType", control =>
			{
				Hold008();
				// click the Pie Chart 3D icon of the All tab
				PictureBox icon = All008(control).OfType<PictureBox>().First(b => b.Name == "all_PieChart3D");
				// OnMouseDown is protected, so reflection raises the icon's MouseDown as a left
				// press at point (5, 5) within it.
				typeof(Control).GetMethod("OnMouseDown", BindingFlags.Instance | BindingFlags.NonPublic)
					.Invoke(icon, new object[] { new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0) });
			});
			Console.WriteLine("chart type after: " + chart.ChartType);
		}

		/// <summary>
		/// Drives the composite wizard through its areas, axes, series, layers and legends pages,
		/// then prints what Finish wrote to the chart.
		/// </summary>
		[Job("composite-wizard")]
		private static void CompositeWizard008(string[] args)
		{
			hold008 = args.Contains("hold");
			IDesigner designer;
			UltraChart chart = DesignedChart008(out designer);
			// Set before the verb runs, so the wizard opens the composite pane that the handler
			// searches for.
			chart.ChartType = ChartType.CompositeChart;
			WhenShown008<Form>("ChartWizard", form =>
			{
				// The pane is found by type name, and its controls are snapshotted once, so
				// lookups through all see only the controls that exist at this moment.
				Control pane = All008(form).First(c => c.GetType().Name == "CompositeChartWizardPane");
				Control[] all = All008(pane).ToArray();
				// Brings the button's tab forward, clicks it and pumps messages, so the pane
				// updates before the next step.
				Action<string> click = n => { Button b = (Button)all.First(c => c.Name == n); ShowTab008(b); b.PerformClick(); Application.DoEvents(); };
				Func<string, ListBox> list = n => ((Infragistics.UltraChart.Design.RoundBorderListBox)all.First(c => c.Name == n)).L;
				// Selects the first entry of the named combo after bringing its tab forward.
				Action<string> pick = n => { var e = (Infragistics.Win.UltraWinEditors.UltraComboEditor)all.First(c => c.Name == n); ShowTab008(e); e.SelectedIndex = 0; Application.DoEvents(); };
				// Counts during the wizard are read from the preview chart inside the pane; the
				// designed chart is read only after Finish.
				UltraChart preview = (UltraChart)All008(pane).First(c => c is UltraChart);
				CompositeChartAppearance composite = preview.CompositeChart;
				// Pumps messages, logs the step and pauses when hold is on.
				Action<string> page = text => { Application.DoEvents(); Console.WriteLine("page: " + text); Hold008(); };
				// the axis and series buttons drop down a menu of kinds; picking one raises the manager's tool click
				Type paneType = pane.GetType();
				// Reads a private field by reflection; a missing field makes GetValue throw on
				// null.
				object manager = paneType.GetField("ultraToolbarsManager1", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(pane);
				var tools = (Infragistics.Win.UltraWinToolbars.ToolsCollection)manager.GetType().GetProperty("Tools").GetValue(manager, null);
				// Calls the pane's private tool-click handler directly, with arguments built for
				// tools[key], as picking that menu entry would; no menu is actually shown.
				Action<string> tool = key => paneType.GetMethod("ultraToolbarsManager1_ToolClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(pane,
					new object[] { manager, new Infragistics.Win.UltraWinToolbars.ToolClickEventArgs(tools[key], null) });

				// chart areas: add two, remove the second
				click("addChartAreaButton"); click("addChartAreaButton");
				Console.WriteLine("chart areas after two adds: " + composite.ChartAreas.Count);
				click("removeChartAreaButton");
				// Selecting the first area makes the bounds editor below act on it.
				list("chartAreasListBox").SelectedIndex = 0;
				// the area at the left, in percent of the chart
				Control areaBounds = all.First(c => c.Name == "chartAreaBoundsEditor"); ShowTab008(areaBounds);
				NumericUpDown[] areaParts = All008(areaBounds).OfType<NumericUpDown>().ToArray();
				// Values outside a NumericUpDown's Minimum to Maximum range throw
				// ArgumentOutOfRangeException. Here 0, 0, 75, 100 puts the area at the top left,
				// three quarters wide and full height.
				areaParts[0].Value = 0; areaParts[1].Value = 0; areaParts[2].Value = 75; areaParts[3].Value = 100;
				page("chart areas " + composite.ChartAreas.Count);
				// axes of the area: an X, a Y and an X2 axis
				All008(form).OfType<Button>().First(b => b.Text == "Next >").PerformClick();
				// The axis button opens the menu; each tool call then adds an X, a Y and an X2
				// axis to the selected area.
				click("addAxisButton"); tool("addXAxisButtonTool"); tool("addYAxisButtonTool"); tool("addX2AxisButtonTool");
				page("axes " + composite.ChartAreas[0].Axes.Count);
				// series: two numeric series with points, remove the second
				All008(form).OfType<Button>().First(b => b.Text == "Next >").PerformClick();
				click("addSeriesButton"); tool("addNumericSeriesButtonTool"); tool("addNumericSeriesButtonTool");
				Console.WriteLine("series after two adds: " + composite.Series.Count);
				click("removeSeriesButton");
				// The cast throws InvalidCastException if the remaining series is not numeric.
				NumericSeries series = (NumericSeries)composite.Series[0];
				series.Label = "Sales";
				series.Points.Add(new Infragistics.UltraChart.Resources.Appearance.NumericDataPoint(3, "Q1", false));
				series.Points.Add(new Infragistics.UltraChart.Resources.Appearance.NumericDataPoint(5, "Q2", false));
				series.Points.Add(new Infragistics.UltraChart.Resources.Appearance.NumericDataPoint(4, "Q3", false));
				// Going through -1 forces a selection change even though index 0 was already
				// selected, so the pane shows the series again with its new points.
				list("seriesListBox").SelectedIndex = -1; list("seriesListBox").SelectedIndex = 0;
				page("series " + composite.Series.Count);
				// chart layers: add one, put it in the area on its axes, draw the series
				All008(form).OfType<Button>().First(b => b.Text == "Next >").PerformClick();
				click("addChartLayerButton");
				pick("chartLayerChartAreaEditor");
				// Both axis combos are set by position among their items, X to the first entry and
				// Y to the second.
				var ax = (Infragistics.Win.UltraWinEditors.UltraComboEditor)all.First(c => c.Name == "chartLayerAxisXEditor"); ax.SelectedIndex = 0;
				var ay = (Infragistics.Win.UltraWinEditors.UltraComboEditor)all.First(c => c.Name == "chartLayerAxisYEditor"); ay.SelectedIndex = 1;
				page("chart layer axes");
				// the layer as a line chart: it keeps its area and axes
				var type = (Infragistics.Win.UltraWinEditors.UltraComboEditor)all.First(c => c.Name == "chartLayerChartTypeEditor"); ShowTab008(type);
				// FindStringExact returns -1 when no item has that text, which clears the
				// selection. The Y axis tab is then brought back for the log line.
				type.SelectedIndex = type.FindStringExact("LineChart"); ShowTab008(ay);
				page("chart layer type " + composite.ChartLayers[0].ChartType + ", on " + ax.Text + " and " + ay.Text);
				// SetSelected adds the first series to the layer, as ticking it in the list would.
				ListBox layerSeries = list("chartLayerSeriesListBox"); ShowTab008(layerSeries); layerSeries.SetSelected(0, true);
				page("chart layers " + composite.ChartLayers.Count + ", series of the layer " + composite.ChartLayers[0].Series.Count);
				// legends: add one showing the layer
				All008(form).OfType<Button>().First(b => b.Text == "Next >").PerformClick();
				click("addLegendButton");
				ListBox legendLayers = list("legendChartLayersListBox"); ShowTab008(legendLayers); legendLayers.SetSelected(0, true);
				// the legend at the top right, in percent of the chart
				Control bounds = all.First(c => c.Name == "legendBoundsEditor"); ShowTab008(bounds);
				NumericUpDown[] parts = All008(bounds).OfType<NumericUpDown>().ToArray();
				// 75, 2, 22, 10 puts the legend 75 percent across and 2 down, 22 wide and 10 high,
				// so its right edge sits at 97 percent.
				parts[0].Value = 75; parts[1].Value = 2; parts[2].Value = 22; parts[3].Value = 10;
				page("legends " + composite.Legends.Count + ", layers of the legend " + composite.Legends[0].ChartLayers.Count);
				// Finish closes the wizard and lets RunVerb008 return.
				All008(form).OfType<Button>().First(b => b.Text == "Finish").PerformClick();
			});
			RunVerb008(designer, "Chart Wizard");
			// Read from the designed chart, to check that Finish copied the preview's settings
			// back.
			CompositeChartAppearance result = chart.CompositeChart;
			Console.WriteLine("chart after Finish: " + result.ChartAreas.Count + " chart areas, " + result.ChartLayers.Count + " layers, "
				+ result.Series.Count + " series, " + result.Legends.Count + " legends");
			Console.WriteLine("layer: " + result.ChartLayers[0].ChartType + " in " + result.ChartLayers[0].ChartArea + " on " + result.ChartLayers[0].AxisX + " and " + result.ChartLayers[0].AxisY
				+ "; legend bounds " + result.Legends[0].Bounds + ", area bounds " + result.ChartAreas[0].Bounds);
		}

		/// <summary>Picks an entry of a collection editor's Add menu, as a user does after clicking Add.</summary>
		private static void AddFromMenu008(Form form, string typeName)
		{
			// The private addMenu field is declared on the base form, so reading it through the
			// base type works for every derived editor form.
			ContextMenuStrip menu = (ContextMenuStrip)typeof(Infragistics.UltraChart.Resources.Editor.ChartCollectionEditorBaseForm)
				.GetField("addMenu", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(form);
			// First throws if no menu entry has that text; PerformClick raises the entry's Click
			// as a user pick would.
			menu.Items.Cast<ToolStripItem>().First(i => i.Text == typeName).PerformClick();
			// Lets the form add and show the new item before the next pick.
			Application.DoEvents();
		}

		/// <summary>Edits a collection in its editor window: adds items of the named kinds, then OK.</summary>
		private static void EditCollection008(object owner, string property, string formName, params string[] typeNames)
		{
			// Armed before EditProperty008, which blocks while the collection editor is open. OK
			// is found by its DialogResult, not by its text.
			WhenShown008<Form>(formName, form =>
			{
				foreach (string t in typeNames) AddFromMenu008(form, t);
				Console.WriteLine("page: " + formName);
				Hold008();
				All008(form).OfType<Button>().First(b => b.DialogResult == DialogResult.OK).PerformClick();
			});
			// Collection editors open a dialog rather than a drop-down, so no drop-down action is
			// passed.
			EditProperty008(owner, property, null);
		}

		/// <summary>
		/// Order matters: an area must exist before its axes are edited, and the area, axes and
		/// layer must exist before the layer's drop-downs can pick them.
		/// </summary>
		[Job("composite-editors")]
		private static void CompositeEditors008(string[] args)
		{
			hold008 = args.Contains("hold");
			IDesigner designer;
			UltraChart chart = DesignedChart008(out designer);
			chart.ChartType = ChartType.CompositeChart;
			CompositeChartAppearance composite = chart.CompositeChart;
			// the composite chart's areas, an area's axes and the layers, each in its collection editor
			EditCollection008(composite, "ChartAreas", "ChartAreaCollectionEditorForm", "Chart Area");
			// Index 0 exists only if the editor above added an area.
			ChartArea area = composite.ChartAreas[0];
			EditCollection008(area, "Axes", "AxisCollectionEditorForm", "Horizontal Axis", "Vertical Axis");
			EditCollection008(composite, "ChartLayers", "ChartLayerCollectionEditorForm", "Chart Layer");
			ChartLayerAppearance layer = composite.ChartLayers[0];
			// the layer's area, axes and chart type, each in its drop-down
			Action<string, int> pick = (property, index) => EditProperty008(layer, property, c =>
			{
				Console.WriteLine("page: " + property);
				Hold008();
				((ListBox)c).SelectedIndex = index;
			});
			// Picks the first chart area for the layer.
			pick("ChartArea", 0);
			pick("AxisX", 0);
			// AxisX takes the first axis listed and AxisY the second.
			pick("AxisY", 1);
			EditProperty008(layer, "ChartType", control =>
			{
				Console.WriteLine("page: ChartType");
				Hold008();
				// Clicks the line-chart icon the same way ChartType008 does.
				PictureBox icon = All008(control).OfType<PictureBox>().First(b => b.Name == "composite_LineChart");
				typeof(Control).GetMethod("OnMouseDown", BindingFlags.Instance | BindingFlags.NonPublic)
					.Invoke(icon, new object[] { new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0) });
			});
			// Lists each axis's OrientationType, to check the horizontal and vertical axes added
			// above.
			Console.WriteLine("chart areas: " + composite.ChartAreas.Count + ", axes of the area: " + string.Join(", ", area.Axes.Cast<AxisItem>().Select(a => a.OrientationType)));
			Console.WriteLine("layer: area " + layer.ChartArea + ", X " + layer.AxisX + ", Y " + layer.AxisY + ", type " + layer.ChartType);
		}

		[Job("label-rotation")]
		private static void LabelRotation008(string[] args)
		{
			// ShadowEditorCtrl (in RotateLabel) turns a text's OrientationAngle and Flip (ITextOrientation); its alignment box
			// shows the StringAlignmentEditorControl for the same text's HorizontalAlign and VerticalAlign (ITextAlignment).
			hold008 = args.Contains("hold");
			IDesigner designer;
			UltraChart chart = DesignedChart008(out designer);
			AxisLabelAppearance labels = chart.Axis.X.Labels;
			Console.WriteLine("before: angle " + labels.OrientationAngle + ", " + labels.HorizontalAlign + "/" + labels.VerticalAlign);
			// RotateLabel is hosted on a plain form here rather than in a property grid, with the
			// X axis labels as its object.
			Infragistics.UltraChart.Design.RotateLabel rotate = new Infragistics.UltraChart.Design.RotateLabel { Dock = DockStyle.Fill };
			rotate.SelectedObject = labels;
			Form form = new Form { Text = "X axis labels", ClientSize = new System.Drawing.Size(400, 300) };
			form.Controls.Add(rotate);
			form.Shown += (s, e) =>
			{
				Application.DoEvents();
				// The editor control is taken as RotateLabel's first child.
				Control editor = rotate.Controls[0];
				Panel panel = (Panel)editor.GetType().GetField("panel1", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(editor);
				// Refresh repaints the panel at once, before pts is read.
				panel.Refresh();
				// drag the text's handle straight up from its origin: the label turns to 90 degrees
				System.Drawing.Point[] pts = (System.Drawing.Point[])editor.GetType().GetField("pts", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(editor);
				Action<string, MouseButtons, int, int> mouse = (name, b, x, y) => typeof(Control).GetMethod(name, BindingFlags.Instance | BindingFlags.NonPublic)
					.Invoke(panel, new object[] { new MouseEventArgs(b, 1, x, y, 0) });
				// Hover, press, drag and release, in the order a real drag sends them. If pts[1]
				// is (100, 120), the drag ends at (100, 90), straight above it.
				mouse("OnMouseMove", MouseButtons.None, pts[2].X, pts[2].Y);
				mouse("OnMouseDown", MouseButtons.Left, pts[2].X, pts[2].Y);
				mouse("OnMouseMove", MouseButtons.Left, pts[1].X, pts[1].Y - 30);
				mouse("OnMouseUp", MouseButtons.Left, pts[1].X, pts[1].Y - 30);
				// show the alignment grid and pick its bottom right
				All008(editor).OfType<Infragistics.Win.UltraWinEditors.UltraCheckEditor>().First(c => c.Name == "editAlignment").Checked = true;
				Application.DoEvents();
				Control grid = All008(editor).First(c => c is Infragistics.UltraChart.Resources.Editor.StringAlignmentEditorControl);
				((Infragistics.Win.UltraWinEditors.UltraCheckEditor)All008(grid).First(c => c.Name == "bottomRight")).Checked = true;
				Application.DoEvents();
				Console.WriteLine("page: rotated and aligned");
				Hold008();
				// Closing the form ends Application.Run, so the values printed next are the ones
				// after the edits.
				form.Close();
			};
			Application.Run(form);
			Console.WriteLine("after: angle " + labels.OrientationAngle + ", " + labels.HorizontalAlign + "/" + labels.VerticalAlign);
		}

		[Job("annotations")]
		private static void Annotations008(string[] args)
		{
			// AnnotationCollectionEditorForm edits a chart's annotations; the chart here has no such collection,
			// so the job hands the form a chart collection of annotations bound to the chart.
			hold008 = args.Contains("hold");
			IDesigner designer;
			UltraChart chart = DesignedChart008(out designer);
			ChartCollectionBase annotations = new ChartCollectionBase(chart);
			// Assembly.GetType returns null when no type has that name, and CreateInstance then
			// throws.
			Type formType = typeof(Infragistics.UltraChart.Resources.Editor.ChartCollectionEditorBaseForm).Assembly.GetType("Infragistics.UltraChart.Resources.Editor.AnnotationCollectionEditorForm");
			// The form takes the collection and null as its constructor arguments; using disposes
			// it after ShowDialog returns.
			using (Form form = (Form)Activator.CreateInstance(formType, annotations, null))
			{
				form.Shown += (s, e) =>
				{
					AddFromMenu008(form, "Box Annotation");
					AddFromMenu008(form, "Callout Annotation");
					// the callout's text, as typed in the property grid
					PropertyGrid grid = All008(form).OfType<PropertyGrid>().First();
					// Sets Text through the property's descriptor, as typing in the grid would;
					// Refresh redraws the grid to show the new value.
					TypeDescriptor.GetProperties(grid.SelectedObject)["Text"].SetValue(grid.SelectedObject, "Peak");
					grid.Refresh();
					Console.WriteLine("page: annotations");
					Hold008();
					All008(form).OfType<Button>().First(b => b.DialogResult == DialogResult.OK).PerformClick();
				};
				form.ShowDialog();
			}
			// Each annotation prints its type name, followed by its text in quotes when the text
			// is not empty, for example "Peak".
			Console.WriteLine("annotations: " + string.Join(", ", annotations.Cast<Annotation>().Select(a => a.GetType().Name + (a.Text.Length > 0 ? " \"" + a.Text + "\"" : ""))));
		}

		[Job("where-am-i")]
		private static void WhereAmI008(string[] args)
		{
			// WhereAmI draws a wizard's steps as a tree and marks the current one (Select by the step's text).
			hold008 = args.Contains("hold");
			// Root holds Start, with the five wizard steps under it, and then Finish.
			TreeNode steps = new TreeNode("Root", new[] { new TreeNode("Start", new[] { new TreeNode("Chart Areas"), new TreeNode("Axes"), new TreeNode("Series"), new TreeNode("Chart Layers"), new TreeNode("Legends") }), new TreeNode("Finish") });
			Infragistics.UltraChart.Design.WhereAmI where = new Infragistics.UltraChart.Design.WhereAmI { Dock = DockStyle.Fill, Root = steps };
			Form form = new Form { Text = "Where am I", ClientSize = new System.Drawing.Size(240, 200), BackColor = System.Drawing.Color.White };
			form.Controls.Add(where);
			form.Shown += (s, e) =>
			{
				where.Select("Series");
				Application.DoEvents();
				Console.WriteLine("page: where am I");
				Hold008();
				form.Close();
			};
			Application.Run(form);
			// SelectedNode is null when no step matched, which prints "none".
			Console.WriteLine("selected step: " + (where.SelectedNode == null ? "none" : where.SelectedNode.Text));
		}

		[Job("color-range")]
		private static void ColorRange008(string[] args)
		{
			// ColorRange shows a colour range from StartColor to EndColor: here the chart's ColorModel.ColorBegin and ColorEnd.
			hold008 = args.Contains("hold");
			IDesigner designer;
			UltraChart chart = DesignedChart008(out designer);
			Infragistics.UltraChart.Design.ColorRange range = new Infragistics.UltraChart.Design.ColorRange { Dock = DockStyle.Fill };
			// The range's two ends come from the chart's default colour model.
			range.StartColor = chart.ColorModel.ColorBegin;
			range.EndColor = chart.ColorModel.ColorEnd;
			Form form = new Form { Text = "Colour model", ClientSize = new System.Drawing.Size(240, 60) };
			form.Controls.Add(range);
			form.Shown += (s, e) =>
			{
				Application.DoEvents();
				// Color.Name gives a known colour's name, or the hexadecimal ARGB text for any
				// other colour.
				Console.WriteLine("page: colour range " + range.StartColor.Name + " to " + range.EndColor.Name);
				Hold008();
				form.Close();
			};
			Application.Run(form);
		}

		/// <summary>Brings the tab page holding the control to the front, as a user clicking its tab would.</summary>
		private static void ShowTab008(Control c)
		{
			// Walks from the control up through its parents and selects every enclosing TabPage in
			// its TabControl, so nested tabs all come forward. A control that is itself a TabPage
			// is selected too.
			for (Control p = c; p != null; p = p.Parent)
				if (p is TabPage && p.Parent is TabControl) ((TabControl)p.Parent).SelectedTab = (TabPage)p;
		}

		[Job("label-behaviors")]
		private static void LabelBehaviors008(string[] args)
		{
			hold008 = args.Contains("hold");
			IDesigner designer;
			UltraChart chart = DesignedChart008(out designer);
			AxisLabelLayoutAppearance layout = chart.Axis.X.Labels.Layout;
			// Clearing first means the list printed afterwards holds only what the editor added.
			layout.BehaviorCollection.Clear();
			Console.WriteLine("behaviors before: " + layout.BehaviorCollection.Count);
			// Armed before EditProperty008, which blocks while the behaviour editor is open.
			WhenShown008<Form>("AxisLabelLayoutBehaviorCollectionEditorForm", form =>
			{
				Hold008();
				// The button's type is known only at run time, so its public PerformClick is found
				// by reflection; GetMethod returns null, and the call throws, if that type has
				// none.
				All008(form).OfType<Control>().First(c => c.Text == "Infragistics Default").GetType()
					.GetMethod("PerformClick").Invoke(All008(form).First(c => c.Text == "Infragistics Default"), null);
				Hold008();
				// Closing without OK still returns to EditProperty008, which writes back whatever
				// EditValue returned unless the property is read-only.
				form.Close();
			});
			EditProperty008(layout, "BehaviorCollection", null);
			Console.WriteLine("behaviors after: " + string.Join(", ", layout.BehaviorCollection.Cast<object>().Select(b => b.GetType().Name)));
		}

		[Job("presets")]
		private static void Presets008(string[] args)
		{
			hold008 = args.Contains("hold");
			// a presets folder holding one preset file, named in the registry as the selector reads it
			string root = Path.Combine(Path.GetTempPath(), "part008-presets");
			string folder = Path.Combine(root, "Win", "UltraChart", "Standard");
			Directory.CreateDirectory(folder);
			IDesigner designer;
			UltraChart chart = DesignedChart008(out designer);
			// A separate chart, never sited, used only to write the preset file.
			UltraChart source = new UltraChart();
			source.ChartType = ChartType.PieChart;
			source.TitleTop.Text = "From the preset";
			using (StreamWriter w = new StreamWriter(Path.Combine(folder, "Pie.xml")))
				source.SavePreset(w, "Pie look", "Look and behavior of a pie chart", Infragistics.Win.UltraWinChart.WinChartHelper.PresetType.All);
			// CreateSubKey opens the key when it already exists; the key's unnamed value is
			// overwritten with the root, ending in a separator.
			using (RegistryKey key = Registry.CurrentUser.CreateSubKey(@"Software\Infragistics\Presets"))
				key.SetValue("", root + Path.DirectorySeparatorChar);

			// Values that differ from the preset, so any preview or any restore after Cancel shows
			// up in the printed lines.
			chart.ChartType = ChartType.ColumnChart;
			chart.TitleTop.Text = "Mine";
			Console.WriteLine("before: " + chart.ChartType + ", " + chart.TitleTop.Text);
			WhenShown008<Form>("WinChartPresetsSelector", form =>
			{
				Infragistics.Win.UltraWinEditors.UltraComboEditor combo = All008(form).OfType<Infragistics.Win.UltraWinEditors.UltraComboEditor>().First();
				Infragistics.Win.ValueListItem pie = combo.Items.Cast<Infragistics.Win.ValueListItem>().First(i => i.DisplayText == "Pie look");
				// Selecting the preset is meant to preview it on the chart, and the line after
				// shows the chart while the selector is still open.
				combo.SelectedItem = pie;
				Console.WriteLine("previewing: " + chart.ChartType + ", " + chart.TitleTop.Text);
				Hold008();
				// Cancel is found by text and clicked through reflection like the behaviour
				// editor's button; the "after cancel" line then shows whether the chart went back
				// to its earlier settings.
				All008(form).First(c => c.Text == "Cancel").GetType().GetMethod("PerformClick").Invoke(All008(form).First(c => c.Text == "Cancel"), null);
			});
			RunVerb008(designer, "Presets");
			Console.WriteLine("after cancel: " + chart.ChartType + ", " + chart.TitleTop.Text);
		}
	}
}
