/*
 * A chart wizard pane that edits a local preview chart, ultraChart1, and copies the result back to
 * a target chart component. Assigning Component copies the target into the preview: its preset is
 * saved to a string and loaded into the preview, demo data is bound, and margins, axis visibility,
 * background image, titles, data options and legend options are read into the preview and the
 * wizard's controls. ApplySettings copies the other way: it clears the target's chart text and
 * composite content, loads the preview's preset into it by reflection, then writes back margins,
 * axis visibility, series paint elements, the held tooltip and crosshair settings and the data
 * binding. Component must be set first; ApplySettings does nothing while _Component is null.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Text;
using System.Drawing.Printing;
using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.Shared;
using Infragistics.Win.UltraWinChart;
using Infragistics.UltraChart.Core.Layout;
using Infragistics.UltraChart.Core.Primitives;
using Infragistics.UltraChart.Layout.JScript;
using Infragistics.UltraChart.Data.Series;
using Infragistics.UltraChart.Shared.Events;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Editor;
using Infragistics.UltraChart.Resources.Serialization;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Data;
using System.IO;
using System.Reflection;
using System.Text.RegularExpressions;

namespace Infragistics.UltraChart.Design
{
	using UltraChart = Infragistics.Win.UltraWinChart.UltraChart;
	using WinChartHelper = Infragistics.Win.UltraWinChart.WinChartHelper;

	[ToolboxItem(false)]
	public partial class ChartWizardPane : System.Windows.Forms.UserControl
	{
		#region Designer

		private System.Windows.Forms.TabControl tabControl1;
		private System.Windows.Forms.Panel panel1;
		private System.Windows.Forms.Panel panel2;
		private System.Windows.Forms.Panel panel3;
		private System.Windows.Forms.Panel panel4;
		private System.Windows.Forms.Panel panel5;
		private System.Windows.Forms.Splitter splitter1;
		private System.Windows.Forms.Panel panel6;
		private System.Windows.Forms.Panel panel7;
		/// <summary>
		/// The preview chart that every wizard edit goes to; ApplySettings copies its preset,
		/// margins, axis visibility, background image and series paint elements onto the real
		/// component.
		/// </summary>
		internal Infragistics.Win.UltraWinChart.UltraChart ultraChart1;
		private System.Windows.Forms.Panel panel8;
		private System.Windows.Forms.Panel panel10;
		private Infragistics.UltraChart.Design.NewLabelControl newLabelControl1;
		private System.Windows.Forms.Panel panel11;
		private System.Windows.Forms.Panel panel12;
		private System.Windows.Forms.Panel panel13;
		private System.Windows.Forms.Panel panel14;
		private System.Windows.Forms.Splitter splitter2;
		private System.Windows.Forms.Panel panel15;
		private System.Windows.Forms.Panel panel16;
		private System.Windows.Forms.Panel panel17;
		private System.Windows.Forms.Panel panel18;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.PictureBox pictureBox11;
		private System.Windows.Forms.Panel panel19;
		private System.Windows.Forms.CheckBox checkBox1;
		private System.Windows.Forms.CheckBox checkBox2;
		private System.Windows.Forms.Panel panel20;
		private Infragistics.UltraChart.Design.RoundBorderListBox listBox1;
		private System.Windows.Forms.CheckBox checkBox4;
		private System.Windows.Forms.Panel panel21;
		private System.Windows.Forms.Panel panel22;
		private System.Windows.Forms.Splitter splitter3;
		private System.Windows.Forms.Panel panel24;
		private Infragistics.UltraChart.Design.NewLabelControl newLabelControl2;
		private Infragistics.UltraChart.Design.TitleWithFont titleWithFont1;
		private Infragistics.UltraChart.Design.TitleWithFont titleWithFont2;
		private Infragistics.UltraChart.Design.TitleWithFont titleWithFont3;
		private Infragistics.UltraChart.Design.TitleWithFont titleWithFont4;
		private Infragistics.UltraChart.Design.NewLabelControl newLabelControl3;
		private Infragistics.UltraChart.Design.NewLabelControl newLabelControl4;
		private Infragistics.UltraChart.Design.NewLabelControl newLabelControl5;
		private System.Windows.Forms.Panel panel25;
		private System.Windows.Forms.Panel panel26;
		private System.Windows.Forms.Panel panel27;
		private System.Windows.Forms.Panel panel28;
		private System.Windows.Forms.Panel panel23;
		private System.Windows.Forms.TabPage charttype;
		private System.Windows.Forms.TabPage chartdata;
		private System.Windows.Forms.TabPage charttitle;
		private System.Windows.Forms.TabPage colormodel;
		private System.Windows.Forms.Panel panel29;
		private System.Windows.Forms.Panel panel30;
		private System.Windows.Forms.Panel panel31;
		private System.Windows.Forms.Panel panel32;
		private System.Windows.Forms.Panel panel33;
		private System.Windows.Forms.Panel panel34;
		private System.Windows.Forms.Panel panel35;
		private System.Windows.Forms.Splitter splitter4;
		private System.Windows.Forms.Panel panel36;
		private Infragistics.UltraChart.Design.RoundBorderListBox listBox2;
		private Infragistics.UltraChart.Design.NewLabelControl newLabelControl6;
		private Infragistics.UltraChart.Design.NewLabelControl newLabelControl7;
		private Infragistics.UltraChart.Design.NewLabelControl newLabelControl8;
		private Infragistics.UltraChart.Design.NewLabelControl newLabelControl9;
		private System.Windows.Forms.TabPage axes;
		private System.Windows.Forms.Splitter splitter6;
		private System.Windows.Forms.Splitter splitter7;
		private System.Windows.Forms.Panel panel41;
		private System.Windows.Forms.Panel panel42;
		private System.Windows.Forms.Panel panel43;
		private System.Windows.Forms.Splitter splitter8;
		private System.Windows.Forms.Panel panel44;
		private System.Windows.Forms.Panel panel45;
		private System.Windows.Forms.Panel panel46;
		private System.Windows.Forms.Panel panel47;
		private System.Windows.Forms.Panel panel48;
		private Infragistics.UltraChart.Design.NewLabelControl newLabelControl12;
		private System.Windows.Forms.CheckBox checkBox5;
		private System.Windows.Forms.CheckBox checkBox6;
		private System.Windows.Forms.CheckBox checkBox7;
		private System.Windows.Forms.CheckBox checkBox8;
		private Infragistics.UltraChart.Design.NewLabelControl newLabelControl13;
		private System.Windows.Forms.Panel panel54;
		private System.Windows.Forms.Panel panel55;
		private System.Windows.Forms.Panel panel56;
		private System.Windows.Forms.Panel panel57;
		private System.Windows.Forms.Panel panel58;
		private System.Windows.Forms.Splitter splitter9;
		private System.Windows.Forms.Panel panel59;
		/// <summary>
		/// Checked from the component's Legend.Visible when Component is assigned.
		/// </summary>
		private System.Windows.Forms.CheckBox showLegend;
		private Infragistics.UltraChart.Design.NewLabelControl newLabelControl14;
		/// <summary>
		/// radioButton1 to radioButton4 stand for legend locations Left, Right, Top and Bottom, in
		/// that order, as the Component setter's switch maps them.
		/// </summary>
		private System.Windows.Forms.RadioButton radioButton1;
		private System.Windows.Forms.RadioButton radioButton2;
		private System.Windows.Forms.RadioButton radioButton3;
		private System.Windows.Forms.RadioButton radioButton4;
		private System.Windows.Forms.Panel panel60;
		private System.Windows.Forms.Panel panel61;
		private System.Windows.Forms.Panel panel62;
		private System.Windows.Forms.Panel panel63;
		private System.Windows.Forms.Panel panel64;
		private System.Windows.Forms.Splitter splitter12;
		private System.Windows.Forms.Panel panel65;
		private System.Windows.Forms.CheckBox checkBox9;
		private System.Windows.Forms.CheckBox checkBox10;
		private System.Windows.Forms.CheckBox checkBox11;
		private System.Windows.Forms.CheckBox checkBox12;
		private System.Windows.Forms.PictureBox pictureBox1;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.PictureBox pictureBox2;
		private System.Windows.Forms.Label label4;
		private Infragistics.Win.Misc.UltraButton cmdUnbindFromDataSource2;
		/// <summary>
		/// Also serves as DesignSite. The Component setter initializes it with the component, and
		/// for WinForms components it then shows the WinPropPack instead.
		/// </summary>
		private Infragistics.Shared.UltraPropPagePropertyGrid propertyGrid1;
		private System.Windows.Forms.Panel panel9;
		private System.Windows.Forms.Splitter splitter5;
		private Infragistics.UltraChart.Design.RoundBorderListBox listBox3;
		private System.Windows.Forms.PictureBox pictureBox14;
		private Infragistics.UltraChart.Design.RoundRectGroupBox roundRectGroupBox2;
		private Infragistics.UltraChart.Design.RoundRectTextBox roundRectTextBox1;
		private System.Windows.Forms.PictureBox pictureBox4;
		private System.Windows.Forms.Label label5;
		private Infragistics.Win.UltraWinEditors.UltraColorPicker ultraColorPicker1;
		private Infragistics.Win.UltraWinEditors.UltraColorPicker ultraColorPicker2;
		private System.Windows.Forms.TabPage datalabels;
		private System.Windows.Forms.TabPage legend;
		private Infragistics.UltraChart.Design.RoundRectGroupBox roundRectGroupBox3;
		private Infragistics.Win.Misc.UltraButton ultraButton1;
		private Infragistics.UltraChart.Design.RoundRectGroupBox roundRectGroupBox4;
		private System.ComponentModel.IContainer components;
		/// <summary>
		/// Holds Data.RowLabelsColumn; NumericUpDown.Value throws ArgumentOutOfRangeException when
		/// the column number falls outside its Minimum and Maximum.
		/// </summary>
		private System.Windows.Forms.NumericUpDown numericUpDown1;
		private System.Windows.Forms.Label label2;
		/// <summary>
		/// Made visible only for components whose namespace does not end in UltraWebChart, that is,
		/// when a WinPropPack exists.
		/// </summary>
		private System.Windows.Forms.Panel panel37;
		private System.Windows.Forms.Panel panel38;

		#endregion

		/// <summary>
		/// Stays null until a non-null value is assigned to Component; null assignments are
		/// ignored, so once set it is never cleared.
		/// </summary>
		object _Component = null;
		/// <summary>
		/// True when the component's namespace does not end with UltraWebChart, and false for web
		/// components.
		/// </summary>
		bool _WinComponent = false;
		/// <summary>
		/// Null for web components; ApplySettings only writes DataSource and DataMember back when
		/// this is set.
		/// </summary>
		IPropPack _IPropPack;
		System.Windows.Forms.PictureBox pictureBox15;
		private System.Windows.Forms.Label label6;
        /// <summary>
        /// The target's real Tooltips.Display value, held here because the preview's tooltips are
        /// forced to Never; ApplySettings writes it back to the target.
        /// </summary>
        private Infragistics.UltraChart.Shared.Styles.TooltipDisplay tooltipDisplay;
		private Infragistics.Win.UltraWinTabControl.UltraTabControl axisWizardTabControl;
		private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
		private Infragistics.UltraChart.Design.RoundBorderListBox listBox4;
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
		/// <summary>
		/// Hands out the property grid as the IServiceProvider for editors that need a design-time
		/// context.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public System.IServiceProvider DesignSite { get { return propertyGrid1; } }
		/// <summary>
		/// Setting this loads the given chart component into the preview and refreshes every wizard
		/// control from it; the getter just returns the stored object.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public object Component
		{
			get
			{
				return _Component;
			}
			set{
				#region Component assignment

				// A null assignment leaves the previous component, preview and controls untouched.
				if (value == null)
					return;

				_Component = value;
				propertyGrid1.Initialize(value as System.ComponentModel.IComponent);

				//Clear current textual data
				ultraChart1.ColumnChart.ChartText.Clear();
				ultraChart1.BarChart.ChartText.Clear();
				ultraChart1.AreaChart.ChartText.Clear();
				ultraChart1.LineChart.ChartText.Clear();
				ultraChart1.PieChart.ChartText.Clear();
				ultraChart1.BubbleChart.ChartText.Clear();
				ultraChart1.ScatterChart.ChartText.Clear();
				ultraChart1.HeatMapChart.ChartText.Clear();
				ultraChart1.ProbabilityChart.ChartText.Clear();
				ultraChart1.FunnelChart.ChartText.Clear();
				ultraChart1.PyramidChart.ChartText.Clear();

				//Data sources are not picked up by the LoadPreset, so handle it separately
				//The equivalent of DataSource & DataMember for the property pack are null
				if (value.GetType().Namespace.EndsWith("UltraWebChart"))
				{
					this._IPropPack = null;
					this.panel37.Visible = false;
					this._WinComponent = false;
					this.label1.Text = SR.GetString("DS_DataSource_Text1_Web");
				}
				else
				{
					// The direct cast throws InvalidCastException for a component that does not
					// implement IComponent.
					this._IPropPack = new WinPropPack((IComponent)_Component);
					this.propertyGrid1.SelectedObject = this._IPropPack;
					this.panel37.Visible = true;
					this._WinComponent = true;
					this.label1.Text = SR.GetString("DS_DataSource_Text1");
				}

				//Get chart preset
				System.IO.StringWriter writer = new StringWriter();
				// A component without ISupportPresetSerialization leaves the writer empty, so the
				// preview is loaded from an empty reader.
				if (_Component is ISupportPresetSerialization)
				{
					((ISupportPresetSerialization)_Component).SavePreset(writer,"saved","saved",WinChartHelper.PresetType.All);
				}
				StringReader reader = new StringReader(writer.GetStringBuilder().ToString());

				//Load chart preset onto the local ultraChart1
				ultraChart1.LoadPreset(reader,true);

				//Bind the chart to the default datasource
				ultraChart1.Data.DataSource = DemoDataSourceForChartType(ultraChart1.ChartType);
				ultraChart1.Data.DataBind();

				//Load the background image too
				if (Component is UltraChart)
				{
					ultraChart1.BackgroundImage = ((UltraChart)Component).BackgroundImage;
				}

				//Set the margins
				//Since IChartResourceComponent doesnt have a margin property
				GetMargins(_Component as IChartComponent, ultraChart1);

				//Set the axis visibilities
				//Since IChartResourceComponent doesnt have a visible axis property
				GetAxisVisibility(_Component as IChartComponent, ultraChart1);

				// For a composite chart the chart type list selection is left as it was.
				if (ultraChart1.ChartType != ChartType.CompositeChart)
				{
					//Select the current chart type
					this.freezeChartType = true;
					// Array.IndexOf gives -1 when the chart type is not in ListedChartTypes.
					// freezeChartType is true only for the span of this one assignment.
					this.listBox1.L.SelectedIndex = Array.IndexOf(ListedChartTypes,ultraChart1.ChartType);
					this.freezeChartType = false;
				}

				// The enum value doubles as the list index, so list items must follow enum order;
				// for example, a ModelStyle whose numeric value is 2 selects the third item.
				this.listBox2.L.SelectedIndex = (int)ultraChart1.ColorModel.ModelStyle;
				this.listBox3.L.SelectedIndex = (int)ultraChart1.ColorModel.Scaling;
				// The axis list always starts at its first entry, whatever the component holds.
				this.listBox4.L.SelectedIndex = 0;
				this.titleWithFont1.SelectedObject = ultraChart1.TitleTop;
				this.titleWithFont2.SelectedObject = ultraChart1.TitleBottom;
				this.titleWithFont3.SelectedObject = ultraChart1.TitleLeft;
				this.titleWithFont4.SelectedObject = ultraChart1.TitleRight;

				//Set data check boxes
				checkBox1.Checked = ultraChart1.Data.SwapRowsAndColumns;
				checkBox2.Checked = ultraChart1.Data.ZeroAligned;
				checkBox4.Checked = ultraChart1.Data.UseRowLabelsColumn;
				numericUpDown1.Value = ultraChart1.Data.RowLabelsColumn;

				//Set Datalabels visibility
				DatApp.SetComponent((IChartComponent)_Component);

				//Set the legend style params
				showLegend.Checked = (bool)((IChartComponent)_Component).GetProperty("Legend.Visible");
				LegendLocation legendLocation = (LegendLocation)((IChartComponent)_Component).GetProperty("Legend.Location");
				// All four are cleared first so that a location other than Left, Right, Top or
				// Bottom leaves no radio button checked rather than keeping an earlier choice.
				radioButton1.Checked = radioButton2.Checked = radioButton3.Checked = radioButton4.Checked = false;
				switch (legendLocation)
				{
					case LegendLocation.Left: 
						radioButton1.Checked = true; 
						break;
					case LegendLocation.Right: 
						radioButton2.Checked = true; 
						break;
					case LegendLocation.Top: 
						radioButton3.Checked = true; 
						break;
					case LegendLocation.Bottom: 
						radioButton4.Checked = true; 
						break;
				}

				#endregion

				IChartComponent chartResComponent = (IChartComponent)_Component;
				this.tooltipDisplay = (TooltipDisplay) chartResComponent.GetProperty("Tooltips.Display");
                // Kept in a field alongside tooltipDisplay so ApplySettings can restore it after
                // the preview has it switched off.
                this.enableCrossHair = (bool) chartResComponent.GetProperty("EnableCrossHair");

				// The preview always runs with tooltips and crosshair off; the real values live
				// only in the two fields.
				this.ultraChart1.Tooltips.Display = TooltipDisplay.Never;
				this.ultraChart1.EnableCrossHair = false;

				// Runs last, once the preview chart, DatApp and the data check boxes already hold
				// the new component's values.
				UpdateFormatString();
				UpdateCheckboxes();
			}
		}

		/// <summary>
		/// Copies the six axis margins, X, Y, Z, X2, Y2 and Z2, from the component into the preview
		/// chart; either argument being null makes it a no-op.
		/// </summary>
		private void GetMargins(IChartComponent chartComponent, UltraChart chart)
		{
			if (chart == null || chartComponent == null) return;

			ChartGridAppearance cg = chart.Axis;
			cg.X.Margin = (AxisMarginAppearance)chartComponent.GetProperty("Axis.X.Margin");
			cg.Y.Margin = (AxisMarginAppearance)chartComponent.GetProperty("Axis.Y.Margin");
			cg.Z.Margin = (AxisMarginAppearance)chartComponent.GetProperty("Axis.Z.Margin");
			cg.X2.Margin = (AxisMarginAppearance)chartComponent.GetProperty("Axis.X2.Margin");
			cg.Y2.Margin = (AxisMarginAppearance)chartComponent.GetProperty("Axis.Y2.Margin");
			cg.Z2.Margin = (AxisMarginAppearance)chartComponent.GetProperty("Axis.Z2.Margin");
		}

		/// <summary>
		/// Same pattern as GetMargins but for axis Visible flags; each GetProperty result is
		/// unboxed to bool.
		/// </summary>
		private void GetAxisVisibility(IChartComponent chartComponent, UltraChart chart)
		{
			if (chart == null || chartComponent == null) return;

			ChartGridAppearance cg = chart.Axis;
			cg.X.Visible = (bool)chartComponent.GetProperty("Axis.X.Visible");
			cg.Y.Visible = (bool)chartComponent.GetProperty("Axis.Y.Visible");
			cg.Z.Visible = (bool)chartComponent.GetProperty("Axis.Z.Visible");
			cg.X2.Visible = (bool)chartComponent.GetProperty("Axis.X2.Visible");
			cg.Y2.Visible = (bool)chartComponent.GetProperty("Axis.Y2.Visible");
			cg.Z2.Visible = (bool)chartComponent.GetProperty("Axis.Z2.Visible");
		}

		/// <summary>
		/// Reverse of GetAxisVisibility; ApplySettings calls it after the preset load, so these
		/// flags are the last ones written to the target.
		/// </summary>
		private void SetAxisVisibility(IChartComponent chartComponent, UltraChart chart)
		{
			if (chart == null || chartComponent == null) return;

			ChartGridAppearance cg = chart.Axis;
			chartComponent.SetProperty("Axis.X.Visible",cg.X.Visible);
			chartComponent.SetProperty("Axis.Y.Visible",cg.Y.Visible);
			chartComponent.SetProperty("Axis.Z.Visible",cg.Z.Visible);
			chartComponent.SetProperty("Axis.X2.Visible",cg.X2.Visible);
			chartComponent.SetProperty("Axis.Y2.Visible",cg.Y2.Visible);
			chartComponent.SetProperty("Axis.Z2.Visible",cg.Z2.Visible);
		}

		/// <summary>
		/// Reverse of GetMargins, writing the preview's six axis margins onto the component by
		/// property path.
		/// </summary>
		private void SetMargins(IChartComponent chartComponent, UltraChart chart)
		{
			if (chart == null || chartComponent == null) return;

			ChartGridAppearance cg = chart.Axis;
			chartComponent.SetProperty("Axis.X.Margin", cg.X.Margin);
			chartComponent.SetProperty("Axis.Y.Margin", cg.Y.Margin);
			chartComponent.SetProperty("Axis.Z.Margin", cg.Z.Margin);
			chartComponent.SetProperty("Axis.X2.Margin", cg.X2.Margin);
			chartComponent.SetProperty("Axis.Y2.Margin", cg.Y2.Margin);
			chartComponent.SetProperty("Axis.Z2.Margin", cg.Z2.Margin);
		}
		#region ApplySettings
		/// <summary>
		/// Pushes the preview's state onto _Component. Text collections and composite layers,
		/// series and legends are emptied first, then the preset is loaded, and only afterwards are
		/// margins, visibility, paint elements, tooltips, crosshair and data source written, so
		/// those later writes override whatever the preset load set.
		/// </summary>
		public void ApplySettings()
		{
			if (_Component == null) return;

			// Eleven entries, one per chart type cleared on the preview by the Component setter; a
			// null from GetProperty is skipped in the loop below.
			ChartTextCollection[] charttext = new ChartTextCollection[11];

			charttext[0] = (ChartTextCollection)((IChartComponent)_Component).GetProperty("ColumnChart.ChartText");
			charttext[1] = (ChartTextCollection)((IChartComponent)_Component).GetProperty("BarChart.ChartText");
			charttext[2] = (ChartTextCollection)((IChartComponent)_Component).GetProperty("AreaChart.ChartText");
			charttext[3] = (ChartTextCollection)((IChartComponent)_Component).GetProperty("LineChart.ChartText");
			charttext[4] = (ChartTextCollection)((IChartComponent)_Component).GetProperty("PieChart.ChartText");
			charttext[5] = (ChartTextCollection)((IChartComponent)_Component).GetProperty("BubbleChart.ChartText");
			charttext[6] = (ChartTextCollection)((IChartComponent)_Component).GetProperty("ScatterChart.ChartText");
			charttext[7] = (ChartTextCollection)((IChartComponent)_Component).GetProperty("HeatMapChart.ChartText");
			charttext[8] = (ChartTextCollection)((IChartComponent)_Component).GetProperty("ProbabilityChart.ChartText");
			charttext[9] = (ChartTextCollection)((IChartComponent)_Component).GetProperty("FunnelChart.ChartText");
			charttext[10] = (ChartTextCollection)((IChartComponent)_Component).GetProperty("PyramidChart.ChartText");

			//Clear the textual collections
			for (int i = 0; i < charttext.Length; ++i)
			{
				if (charttext[i] != null)
					charttext[i].Clear();
			}

			//Get chart preset
			System.IO.StringWriter writer = new StringWriter();
			// The preview's full preset is serialized under the name DesignerGenerated and read
			// back through a StringReader.
			ultraChart1.SavePreset(writer,"DesignerGenerated","Designer Generated Preset",WinChartHelper.PresetType.All);
			StringReader reader = new StringReader(writer.GetStringBuilder().ToString());

			IChartComponent newChart = (IChartComponent)_Component;

			//Get all the series and legends and clear them
			CompositeChartAppearance cca = (CompositeChartAppearance)newChart.GetChartAppearance(ChartAppearanceTypes.Composite);
			
			cca.ChartLayers.Clear(); cca.Series.Clear(); cca.Legends.Clear();
			
			//Load the preset into the original component
			_Component.GetType().GetMethod("LoadPreset",new Type[]{typeof(TextReader),typeof(bool)}).Invoke(_Component,BindingFlags.InvokeMethod,null,new object[]{reader,true},System.Globalization.CultureInfo.CurrentCulture);

			//Serialize axis margins
			SetMargins(newChart, ultraChart1);

			//Serialize axis visibilities
			SetAxisVisibility(newChart, ultraChart1);

			//Serialize the background image
			UltraChart real = Component as UltraChart;
			// Only a WinForms UltraChart gets the background image and the per-series paint
			// elements; other components skip this block.
			if (real != null)
			{
				real.BackgroundImage = ultraChart1.BackgroundImage;

				//Serialize pes for each series
				foreach (ISeries series in real.Series)
				{
				   
					// Target and preview series are paired by Key; a target series with no preview
					// counterpart keeps its existing paint elements.
					ISeries previewSeries = ultraChart1.Series.FromKey(series.Key);
					if (previewSeries != null)
					{
						series.PEs.Clear();
						// The target's paint elements are replaced by the contents of the preview
						// series' cloned PE collection.
						series.PEs.AddRange(previewSeries.PEs.Clone().ToArray());
					}
				}
			}

			// Written after the preset load, so these held values are the last ones set on the
			// target, not the preview's disabled settings.
			newChart.SetProperty("Tooltips.Display", tooltipDisplay);
			newChart.SetProperty("EnableCrossHair", enableCrossHair);
			
			//Serialize Data connectivity
			if (_Component != null && _IPropPack != null)
			{
				// DataSource and DataMember are set by reflection from the property pack; this
				// only happens for WinForms components, because web ones have no pack.
				_Component.GetType().InvokeMember("DataSource", BindingFlags.SetProperty, null, _Component, new Object[]{_IPropPack.DataSource});
				_Component.GetType().InvokeMember("DataMember", BindingFlags.SetProperty, null, _Component, new Object[]{_IPropPack.DataMember});
			}
		}
		#endregion

		/// <summary>
		/// The target's real EnableCrossHair value, read in the Component setter and written back
		/// in ApplySettings.
		/// </summary>
		bool enableCrossHair = false;
		/// <summary>
		/// True only while the Component setter assigns the chart type list's index.
		/// </summary>
		bool freezeChartType = false;
		/// <summary>The chart types of listBox1, in list order: OrderedChartTypes without Composite.</summary>
		private static readonly ChartType[] ListedChartTypes = Array.FindAll(ChartTypeCtrl.OrderedChartTypes, delegate(ChartType t) { return t != ChartType.Composite; });
		private System.Random rng;

        private Infragistics.UltraChart.Resources.Appearance.PaintElement _TextPropBarPE = null;
		private Infragistics.UltraChart.Resources.Editor.GridControl gridControl1;
		private ChartWizard _WizardForm;

        Infragistics.UltraChart.Core.Primitives.Box listItemBox,tabNormalBox,tabOverBox;
        Infragistics.UltraChart.Render.IFGGraphics2D render;
        AxisSettings[][] mAxesName;
		System.Drawing.Brush textBrush,selectedTextBrush,disabledTextBrush, itemTextBrush;
		TileSkin chartImages;
		private string[] formatString;

		private Infragistics.UltraChart.Resources.Appearance.ChartAppearance appearanceUnderobservation;
		/// <summary>
		/// Receives the component through SetComponent whenever Component is assigned.
		/// </summary>
		private Infragistics.UltraChart.Resources.Appearance.ChartTextAppearance DatApp;

		private string FormatString;
		Regex datValFormat, rowLabelFormat, colLabelFormat, percentFormat;
		
	}
}
