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
		private static bool hold008;

		/// <summary>Sites a new UltraChart on a design surface; its designer comes from [Designer].</summary>
		private static UltraChart DesignedChart008(out IDesigner designer)
		{
			// Type names in the chart's attributes name strong-named assemblies; the host resolves
			// them by simple name.
			AppDomain.CurrentDomain.AssemblyResolve += (s, e) =>
			{
				string name = new AssemblyName(e.Name).Name;
				string path = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name + ".dll");
				return File.Exists(path) ? Assembly.LoadFrom(path) : null;
			};
			// the user's wizard preference: no wizard on dropping a chart (the jobs open it themselves)
			Infragistics.UltraChart.Design.ChartWizard.Settings = new Infragistics.UltraChart.Design.DesignerSettings { LaunchOnce = false };
			DesignSurface surface = new DesignSurface(typeof(Form));
			IDesignerHost host = (IDesignerHost)surface.GetService(typeof(IDesignerHost));
			UltraChart chart = (UltraChart)host.CreateComponent(typeof(UltraChart), "ultraChart1");
			((Form)host.RootComponent).Controls.Add(chart);
			designer = host.GetDesigner(chart);
			Console.WriteLine("designer: " + designer.GetType().FullName);
			return chart;
		}

		private static void RunVerb008(IDesigner designer, string text)
		{
			DesignerVerb verb = designer.Verbs.Cast<DesignerVerb>().First(v => v.Text.Replace("&", "").StartsWith(text));
			verb.Invoke();
		}

		/// <summary>Once a form of type T shows, acts on it as a user would.</summary>
		private static void WhenShown008<T>(string typeName, Action<T> act) where T : Form
		{
			Timer timer = new Timer { Interval = 200 };
			timer.Tick += (s, e) =>
			{
				T form = Application.OpenForms.OfType<T>().FirstOrDefault(f => f.Visible && f.GetType().Name == typeName);
				if (form == null) return;
				timer.Stop();
				Application.DoEvents();
				act(form);
			};
			timer.Start();
		}

		private static void Hold008()
		{
			if (!hold008) return;
			DateTime until = DateTime.Now.AddSeconds(5);
			while (DateTime.Now < until) { Application.DoEvents(); System.Threading.Thread.Sleep(50); }
		}

		private static System.Collections.Generic.IEnumerable<Control> All008(Control root)
		{
			foreach (Control c in root.Controls)
			{
				yield return c;
				foreach (Control d in All008(c)) yield return d;
			}
		}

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
			WhenShown008<Form>("ChartWizard", form =>
			{
				Control[] all = All008(form).ToArray();
				// chart type tab: pick the column chart
				ListBox types = all.OfType<ListBox>().First(l => l.Items.Contains("Column Chart"));
				types.SelectedIndex = types.Items.IndexOf("Column Chart");
				Hold008();
				TabControl steps = all.OfType<TabControl>().First();
				// with hold, each page in turn
				if (hold008)
					foreach (TabPage page in steps.TabPages) { steps.SelectedTab = page; Hold008(); }
				// data labels tab: show data values
				steps.SelectedTab = steps.TabPages["datalabels"];
				all.OfType<CheckBox>().First(c => c.Text == "Show data values").Checked = true;
				// titles tab: type the top title
				steps.SelectedTab = steps.TabPages["charttitle"];
				Control topTitle = all.Where(c => c.GetType().Name == "TitleWithFont").OrderBy(c => c.Top).First();
				topTitle.Controls.OfType<TextBox>().First().Text = "Sales by quarter";
				// legend tab: show it, at the right
				steps.SelectedTab = steps.TabPages["legend"];
				all.OfType<CheckBox>().First(c => c.Text == "Show legend").Checked = true;
				all.OfType<RadioButton>().First(r => r.Text == "Right").Checked = true;
				Hold008();
				all.OfType<Button>().First(b => b.Text == "Finish").PerformClick();
			});
			RunVerb008(designer, "Chart Wizard");
			Console.WriteLine("chart type: " + chart.ChartType);
			Console.WriteLine("title: " + chart.TitleTop.Text);
			Console.WriteLine("legend: " + chart.Legend.Visible + ", " + chart.Legend.Location);
			Console.WriteLine("series: " + string.Join(", ", chart.Series.Cast<Infragistics.UltraChart.Data.Series.ISeries>().Select(x => x.Key + " (" + x.ProvidePoints().Count + " points)")));
			Console.WriteLine("data values: " + chart.ColumnChart.ChartText.Cast<ChartTextAppearance>().Any(t => t.Row == -2 && t.Column == -2 && t.Visible));
			if (hold008)
			{
				// the chart as drawn after Finish
				Form shown = new Form { Text = "The chart after Finish", ClientSize = chart.Size };
				MemoryStream png = new MemoryStream();
				chart.SaveTo(png, System.Drawing.Imaging.ImageFormat.Png);
				shown.Controls.Add(new PictureBox { Dock = DockStyle.Fill, Image = System.Drawing.Image.FromStream(png) });
				shown.Shown += (s, e) => { Hold008(); shown.Close(); };
				Application.Run(shown);
			}
		}

		/// <summary>Shows a drop-down editor's control in a small window, as a property grid does.</summary>
		private sealed class EditorService008 : IWindowsFormsEditorService, IServiceProvider, ITypeDescriptorContext
		{
			private Form dropDown;
			private readonly object instance;
			private readonly PropertyDescriptor property;
			public Action<Control> OnDropDown;

			public EditorService008(object instance, PropertyDescriptor property) { this.instance = instance; this.property = property; }
			public object GetService(Type t) { return t == typeof(IWindowsFormsEditorService) ? this : null; }
			public void CloseDropDown() { if (dropDown != null) dropDown.Close(); }
			public void DropDownControl(Control control)
			{
				dropDown = new Form { FormBorderStyle = FormBorderStyle.FixedToolWindow, ClientSize = control.Size, Text = property.DisplayName };
				control.Dock = DockStyle.Fill;
				dropDown.Controls.Add(control);
				dropDown.Shown += (s, e) => { if (OnDropDown != null) OnDropDown(control); };
				dropDown.ShowDialog();
				dropDown.Controls.Remove(control);
				dropDown.Dispose();
				dropDown = null;
			}
			public DialogResult ShowDialog(Form form) { return form.ShowDialog(); }
			public IContainer Container { get { return null; } }
			public object Instance { get { return instance; } }
			public PropertyDescriptor PropertyDescriptor { get { return property; } }
			public void OnComponentChanged() { }
			public bool OnComponentChanging() { return true; }
		}

		private static void EditProperty008(object owner, string name, Action<Control> onDropDown)
		{
			PropertyDescriptor p = TypeDescriptor.GetProperties(owner)[name];
			UITypeEditor editor = (UITypeEditor)p.GetEditor(typeof(UITypeEditor));
			Console.WriteLine("editor: " + editor.GetType().FullName);
			EditorService008 svc = new EditorService008(owner, p) { OnDropDown = onDropDown };
			object value = editor.EditValue(svc, svc, p.GetValue(owner));
			if (!p.IsReadOnly) p.SetValue(owner, value);
		}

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
				typeof(Control).GetMethod("OnMouseDown", BindingFlags.Instance | BindingFlags.NonPublic)
					.Invoke(icon, new object[] { new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0) });
			});
			Console.WriteLine("chart type after: " + chart.ChartType);
		}

		[Job("composite-wizard")]
		private static void CompositeWizard008(string[] args)
		{
			hold008 = args.Contains("hold");
			IDesigner designer;
			UltraChart chart = DesignedChart008(out designer);
			Type paneType = Type.GetType("Infragistics.UltraChart.Design.CompositeChartWizardPane, Infragistics.Win.UltraChart.v6.3.Design", true);
			UserControl pane = (UserControl)Activator.CreateInstance(paneType);
			Form form = new Form { Text = "Composite Chart Wizard", ClientSize = new System.Drawing.Size(900, 640) };
			pane.Dock = DockStyle.Fill;
			form.Controls.Add(pane);
			paneType.GetMethod("SetComponent", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(pane, new object[] { chart });
			form.Shown += (s, e) =>
			{
				Control[] all = All008(pane).ToArray();
				Action<string> click = n => { Button b = (Button)all.First(c => c.Name == n); ShowTab008(b); b.PerformClick(); Application.DoEvents(); };
				click("addChartAreaButton");
				// the axis button drops down a menu of axis kinds; picking "X Axis" raises the manager's tool click
				click("addAxisButton");
				object manager = paneType.GetField("ultraToolbarsManager1", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(pane);
				var tools = (Infragistics.Win.UltraWinToolbars.ToolsCollection)manager.GetType().GetProperty("Tools").GetValue(manager, null);
				paneType.GetMethod("ultraToolbarsManager1_ToolClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(pane,
					new object[] { manager, new Infragistics.Win.UltraWinToolbars.ToolClickEventArgs(tools["addXAxisButtonTool"], null) });
				click("addChartLayerButton");
				Hold008();
				form.Close();
			};
			Application.Run(form);
			CompositeChartAppearance composite = chart.CompositeChart;
			Console.WriteLine("chart areas: " + composite.ChartAreas.Count);
			Console.WriteLine("axes of the first area: " + (composite.ChartAreas.Count > 0 ? composite.ChartAreas[0].Axes.Count : 0));
			Console.WriteLine("chart layers: " + composite.ChartLayers.Count);
		}

		/// <summary>Brings the tab page holding the control to the front, as a user clicking its tab would.</summary>
		private static void ShowTab008(Control c)
		{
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
			layout.BehaviorCollection.Clear();
			Console.WriteLine("behaviors before: " + layout.BehaviorCollection.Count);
			WhenShown008<Form>("AxisLabelLayoutBehaviorCollectionEditorForm", form =>
			{
				Hold008();
				All008(form).OfType<Control>().First(c => c.Text == "Infragistics Default").GetType()
					.GetMethod("PerformClick").Invoke(All008(form).First(c => c.Text == "Infragistics Default"), null);
				Hold008();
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
			UltraChart source = new UltraChart();
			source.ChartType = ChartType.PieChart;
			source.TitleTop.Text = "From the preset";
			using (StreamWriter w = new StreamWriter(Path.Combine(folder, "Pie.xml")))
				source.SavePreset(w, "Pie look", "Look and behavior of a pie chart", Infragistics.Win.UltraWinChart.WinChartHelper.PresetType.All);
			using (RegistryKey key = Registry.CurrentUser.CreateSubKey(@"Software\Infragistics\Presets"))
				key.SetValue("", root + Path.DirectorySeparatorChar);

			chart.ChartType = ChartType.ColumnChart;
			chart.TitleTop.Text = "Mine";
			Console.WriteLine("before: " + chart.ChartType + ", " + chart.TitleTop.Text);
			WhenShown008<Form>("WinChartPresetsSelector", form =>
			{
				Infragistics.Win.UltraWinEditors.UltraComboEditor combo = All008(form).OfType<Infragistics.Win.UltraWinEditors.UltraComboEditor>().First();
				Infragistics.Win.ValueListItem pie = combo.Items.Cast<Infragistics.Win.ValueListItem>().First(i => i.DisplayText == "Pie look");
				combo.SelectedItem = pie;
				Console.WriteLine("previewing: " + chart.ChartType + ", " + chart.TitleTop.Text);
				Hold008();
				All008(form).First(c => c.Text == "Cancel").GetType().GetMethod("PerformClick").Invoke(All008(form).First(c => c.Text == "Cancel"), null);
			});
			RunVerb008(designer, "Presets");
			Console.WriteLine("after cancel: " + chart.ChartType + ", " + chart.TitleTop.Text);
		}
	}
}
