/*
 * Partial class of the wizard's user control that turns each page's list boxes, check boxes,
 * colour pickers and buttons into direct edits of ultraChart1, the preview chart. InitWizardEvents
 * hooks the owner-drawn lists, whose draw handlers share the render object, the box fields and
 * itemTextBrush. Picking a chart type binds demo data, sets which data options apply, refills the
 * axis list and snapshots the label format strings. Picking an axis stores its appearance object
 * in appearanceUnderobservation, which the axis check boxes, format box and reset button then read
 * and write. Changing tabs moves the shared panel6 into the current page and refreshes the header
 * labels.
 */
namespace Infragistics.UltraChart.Design
{
	using System;
	using System.Drawing;
	using System.Collections;
	using System.Windows.Forms;

	using Infragistics.UltraChart.Design.Properties;
	using Infragistics.UltraChart.Core;
	using Infragistics.UltraChart.Core.Primitives;
	using Infragistics.UltraChart.Core.Util;
	using Infragistics.UltraChart.Core.Layout;
	using Infragistics.UltraChart.Data;
	using Infragistics.UltraChart.Shared.Styles;
	using Infragistics.UltraChart.Shared.Events;
	using Infragistics.UltraChart.Resources;
	using Infragistics.UltraChart.Resources.Appearance;
	using MarginDesigner;

	public partial class ChartWizardPane : System.Windows.Forms.UserControl
	{
		/// <summary>
		/// tabControl1_SelectedIndexChanged calls UpdateStatus on the backing field without a null
		/// test, so this must be set before the user can change tabs.
		/// </summary>
		public ChartWizard WizardForm
		{
			get{ return _WizardForm;}
			set{ _WizardForm = value;}
		}

		/// <summary>
		/// Works only on ultraChart1: when the preview chart has been placed under another parent,
		/// it is taken out of that parent's Controls and put back into panel7.
		/// </summary>
		public void GiveChart (Infragistics.Win.UltraWinChart.UltraChart chart)
		{
			if (ultraChart1.Parent != panel7)
			{
				ultraChart1.Parent.Controls.Remove (ultraChart1);
				this.panel7.Controls.Add(ultraChart1);
			}
		}

		/// <summary>
		/// Points gridControl1 at the same Axis object the chart renders, so edits made through the
		/// grid and through the check boxes below land on one set of axis settings.
		/// </summary>
		private void ChartWizardPane_Load(object sender, System.EventArgs e)
		{
			this.panel7.Controls.Add(this.ultraChart1);
			this.panel47.Controls.AddRange(new System.Windows.Forms.Control[] {
                                                                                  this.axisWizardTabControl});
			this.gridControl1.Grid = this.ultraChart1.Axis;
		}

		/// <summary>
		/// Must run before the lists paint, because it sets chartImages and the DrawItem handlers.
		/// Each call adds the handlers again, so a second call would run every handler twice per
		/// event.
		/// </summary>
		public void InitWizardEvents ()
		{
			ultraButton1.Text = SR.GetString ("Button_Reset_Text");

			Bitmap restore = (Bitmap) this.pictureBox14.Image;

			chartImages = ChartTypeCtrl.ChartImagesSkin;
			
			chartImages.MakeTransparent (Color.White);

			listBox1.L.SelectedIndexChanged += new System.EventHandler(this.listBox1_SelectedIndexChanged);
			listBox1.L.DrawMode = DrawMode.OwnerDrawFixed;
			// 48 pixels gives the chart type rows room for an icon; the other three lists use 18
			// below.
			listBox1.L.ItemHeight = 48;
			listBox1.L.DrawItem += new DrawItemEventHandler (listBox1_DrawItem);

			listBox2.L.SelectedIndexChanged += new System.EventHandler(this.listBox2_SelectedIndexChanged);
			listBox2.L.DrawMode = DrawMode.OwnerDrawFixed;
			listBox2.L.DrawItem += new DrawItemEventHandler (Gradient_DrawItem);
			
			listBox3.L.SelectedIndexChanged += new System.EventHandler(this.listBox3_SelectedIndexChanged);
			listBox3.L.DrawMode = DrawMode.OwnerDrawFixed;
			listBox3.L.DrawItem += new DrawItemEventHandler (Gradient_DrawItem);
			
			listBox4.L.SelectedIndexChanged += new System.EventHandler(this.listBox4_SelectedIndexChanged);
			listBox4.L.DrawMode = DrawMode.OwnerDrawFixed;
			listBox4.L.DrawItem += new DrawItemEventHandler (Gradient_DrawItem);
			
			// The chained assignment gives all three lists the same 18-pixel rows.
			listBox2.L.ItemHeight = listBox3.L.ItemHeight = listBox4.L.ItemHeight = 18;
			
			// The three lists share one Font instance.
			listBox2.L.Font = listBox3.L.Font = listBox4.L.Font = new Font ("Trebuchet MS", 9);

			this.roundRectGroupBox2.PE.Fill = Color.WhiteSmoke;
		}

		private void listBox1_DrawItem (object sender, System.Windows.Forms.DrawItemEventArgs e)
		{
			// The shared renderer is pointed at this call's Graphics before listItemBox is drawn, so it
			// never paints onto a surface from an earlier event.
			render.G = e.Graphics;

			ListBox lb = (ListBox) sender;
			
			Rectangle r = e.Bounds;
			// Only the highlight box and text layout use the narrowed rectangle; the background
			// fill below still uses e.Bounds, so the whole row is cleared.
			r.Width -= 5;

			listItemBox.rect = r;
			tabNormalBox.rect = r;

			// tabNormalBox is squared to the row height so it covers only the icon cell, while listItemBox spans the
			// whole row apart from the 5-pixel margin.
			tabNormalBox.rect.Width = tabNormalBox.rect.Height;
			
			Brush b = new SolidBrush (lb.BackColor);
			e.Graphics.FillRectangle (b, e.Bounds);
			b.Dispose ();

			int offset = 0;
			// textBrush is the normal text brush and selectedTextBrush is used on the selected, highlighted row. Both
			// draw handlers reassign the field on every call.
			this.itemTextBrush = textBrush;
			// Selected takes precedence over HotLight. Each state adds its own offset to the
			// icon's skin index, so the same chart type draws a different image per state.
			if (((e.State & DrawItemState.Selected )) > 0)
			{
				render.Draw (listItemBox);
				offset = ChartTypeCtrl.SELECTED_IMAGE_OFFSET;
				itemTextBrush = selectedTextBrush;
			} // offset between normal and dark icons.
			else if ((e.State & DrawItemState.HotLight) > 0)
			{
				offset = ChartTypeCtrl.HOVER_IMAGE_OFFSET;
				e.Graphics.DrawRectangle (Pens.Red, r);
			}
			
			// The row index maps through ListedChartTypes to a ChartType, whose ChartIconInfo
			// entry gives the base skin index. ListedChartTypes must therefore match the list's
			// item order.
			int i = ((ChartTypeCtrl.ChartIconInfo) ChartTypeCtrl.ChartIconInfoTable [ListedChartTypes[e.Index]]).SkinIndex + offset;
			Bitmap p = this.chartImages.Elements [i].Image;
			p.MakeTransparent (Color.White);
			e.Graphics.DrawImage (p, e.Bounds.Location.X + 4, e.Bounds.Location.Y);


			// The text comes from the inner list's items but is measured and drawn with the outer
			// listBox1 font.
			string st = this.listBox1.L.Items[e.Index].ToString();
			SizeF size = e.Graphics.MeasureString (st, this.listBox1.Font);
			// Centres the text vertically: a 48-pixel row and a 16-pixel text height give w = 16.
			// The x position r.Height + r.X + 4 starts the text past the square icon cell, at 52
			// for a row at x 0.
			int w = (int) ((r.Height - size.Height) / 2 );
			e.Graphics.DrawString (st, this.listBox1.Font, itemTextBrush, r.Height + r.X + 4, r.Y + w);
		}

		/// <summary>
		/// Shared owner-draw handler for the colour model, scaling and axis lists. Only the
		/// selected row gets the highlight box, and disabled rows use disabledTextBrush.
		/// </summary>
		private void Gradient_DrawItem (object sender, System.Windows.Forms.DrawItemEventArgs e)
		{
			ListBox lb = (ListBox) sender;
			render.G = e.Graphics;

			Rectangle r = e.Bounds;
			
			listItemBox.rect = r;

			Brush b = new SolidBrush (lb.BackColor);
			e.Graphics.FillRectangle (b, e.Bounds);
			b.Dispose ();

			itemTextBrush = textBrush;
			// Selected is tested before Disabled, so a selected row that is also disabled still
			// uses selectedTextBrush.
			if (((e.State & DrawItemState.Selected )) > 0)
			{
				render.Draw (listItemBox);
				itemTextBrush = selectedTextBrush;
			}
			else if ((e.State & DrawItemState.Disabled) > 0)
				itemTextBrush = disabledTextBrush;

			string st = lb.Items[e.Index].ToString();
			SizeF size = e.Graphics.MeasureString (st, lb.Font);
			int w = (int) ((r.Height - size.Height) / 2 );
			// There is no icon cell in these lists, so the text starts only 4 pixels in from the
			// row edge.
			e.Graphics.DrawString (st, lb.Font, itemTextBrush, r.X + 4, r.Y + w);
		}

		public int SelectedTab
		{
			get{ return this.tabControl1.SelectedIndex;}
			// Assigning a different index raises the tab control's SelectedIndexChanged event.
			set{ this.tabControl1.SelectedIndex = value;}
		}

		public string SelectedTabTitle
		{
			// Indexes TabPages with SelectedIndex, so it throws while no tab is selected (index
			// -1).
			get{ return this.tabControl1.TabPages [tabControl1.SelectedIndex].Text;}
		}

		private void tabControl1_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// The chart type page describes the current chart type. Every other page uses a
			// description keyed by the tab's Name, so the resource keys must follow the tab names.
			this.newLabelControl1.Text1 = SelectedTabTitle;
			// Set the description standard.
			if (this.tabControl1.SelectedTab.Name.Equals ("charttype"))
				this.newLabelControl1.Text2 = Infragistics.UltraChart.Design.Properties.SR.GetString ("Description_" + this.ultraChart1.ChartType);
			else
			this.newLabelControl1.Text2 = Infragistics.UltraChart.Design.Properties.SR.GetString ("Tab_Description_" + this.tabControl1.SelectedTab.Name);

			// Adding panel6 to another Controls collection removes it from its previous parent, so
			// one panel6 moves from page to page. A tab name not listed here leaves it where it
			// was.
			switch (this.tabControl1.SelectedTab.Name)
			{
				case "charttype":
					this.panel20.Controls.Add (panel6);
					break;
				case "chartdata":
					// Non-Windows hosts get the "_web" variant of the data page description.
					if ( !_WinComponent )
						this.newLabelControl1.Text2 = Infragistics.UltraChart.Design.Properties.SR.GetString ("Tab_Description_" + this.tabControl1.SelectedTab.Name + "_web");
					this.panel15.Controls.Add (panel6);
					break;
				case "legend":
					this.panel59.Controls.Add (panel6);
					break;
				case "charttitle":
					this.panel23.Controls.Add (panel6);
					break;
				case "axes":
					this.panel44.Controls.Add (panel6);
					break;
				case "colormodel":
					this.panel36.Controls.Add (panel6);
					break;
				case "datalabels":
					this.panel65.Controls.Add (panel6);
					break;
			}

			_WizardForm.UpdateStatus ();
			// Refreshes the pickers from the chart. Their ColorChanged handlers then write the
			// same colours back into ColorModel.
			ultraColorPicker1.Color = this.ultraChart1.ColorModel.ColorBegin;
			ultraColorPicker2.Color = this.ultraChart1.ColorModel.ColorEnd;
		}

		private void listBox2_SelectedIndexChanged (object sender, System.EventArgs e)
		{
			// The list's item order has to match the ColorModels enum values, because the index is
			// cast directly to the enum.
			ColorModels cm = (ColorModels) this.listBox2.L.SelectedIndex;
			this.newLabelControl7.Text1 = cm.ToString();
			
			// Only models in the default branch work with begin/end scaling. The random, skin,
			// grayscale and custom-series models leave scaling false, which turns off the scaling
			// list and roundRectGroupBox4.
			bool scaling = false;
			switch (cm)
			{
				case ColorModels.LinearRandom:
				case ColorModels.PureRandom:
				case ColorModels.CustomRandom:
					newLabelControl7.Text2 = string.Format ( SR.GetString ("DS_ColorModel_Text3_1"), cm.ToString ());
					break;
				case ColorModels.CustomSkin:
					newLabelControl7.Text2 = string.Format ( SR.GetString ("DS_ColorModel_Text3_2"), cm.ToString ());
					break;
				case ColorModels.Grayscale:
					newLabelControl7.Text2 = string.Format ( SR.GetString ("DS_ColorModel_Text3_3"), cm.ToString ());
					break;
				case ColorModels.CustomSeries:
					newLabelControl7.Text2 = string.Format ( SR.GetString ("DS_ColorModel_Text3_4"), cm.ToString ());
					break;
				default:
					scaling = true;
					newLabelControl7.Text2 = string.Format ( SR.GetString ("DS_ColorModel_Text3"), cm.ToString ());
					break;
			}
		
			this.ultraChart1.ColorModel.ModelStyle = cm;

			if (!scaling)
			{
				newLabelControl8.Text2 = SR.GetString ("DS_ColorModel_Text4_1_1");
				newLabelControl9.Text2 = SR.GetString ("DS_ColorModel_Text5_1_1");
				this.listBox3.Enabled = false;
				this.listBox3.BackColor = Color.LightGray;
				this.roundRectGroupBox4.Enabled = false;
			}
			else
			{
				newLabelControl8.Text2 = SR.GetString ("DS_ColorModel_Text4_1");
				newLabelControl9.Text2 = SR.GetString ("DS_ColorModel_Text5_1");
				this.listBox3.Enabled = true;
				this.roundRectGroupBox4.Enabled = true;
			}

			// Office2007Style falls into the default branch, which re-enables listBox3, so the
			// list is turned off again here after that branch runs.
			if (cm == ColorModels.Office2007Style)
				this.listBox3.Enabled = false;
		}

		private void listBox3_SelectedIndexChanged (object sender, System.EventArgs e)
		{
			// The scaling list's item order must follow the ColorScaling enum values.
			this.ultraChart1.ColorModel.Scaling = (ColorScaling) this.listBox3.L.SelectedIndex;
		}

		private void ultraColorPicker2_ColorChanged(object sender, System.EventArgs e)
		{
			this.ultraChart1.ColorModel.ColorEnd = ultraColorPicker2.Color;
		}

		private void ultraColorPicker1_ColorChanged(object sender, System.EventArgs e)
		{
			this.ultraChart1.ColorModel.ColorBegin = ultraColorPicker1.Color;
		}


		/// <summary>
		/// Snapshots seven label formats for the reset button. Slots 0 to 5 are the axes X, Y, Z,
		/// X2, Y2, Z2 in that order, and slot 6 is the pie labels. The reset handler indexes this
		/// array by an axis's axisNumber.
		/// </summary>
		private void UpdateFormatString ()
		{
			this.formatString [0] = this.ultraChart1.Axis.X.Labels.ItemFormatString;
			this.formatString [1] = this.ultraChart1.Axis.Y.Labels.ItemFormatString;
			this.formatString [2] = this.ultraChart1.Axis.Z.Labels.ItemFormatString;
			this.formatString [3] = this.ultraChart1.Axis.X2.Labels.ItemFormatString;
			this.formatString [4] = this.ultraChart1.Axis.Y2.Labels.ItemFormatString;
			this.formatString [5] = this.ultraChart1.Axis.Z2.Labels.ItemFormatString;
			this.formatString [6] = this.ultraChart1.PieChart.Labels.FormatString;
		}

		/// <summary>
		/// Chooses preview data shaped for the chart type: pyramid, funnel/spline, pie and doughnut
		/// each get a numbered demo table, box charts get their own data, and meter charts get a 7
		/// by 4 array. Every other type uses all-positive demo data.
		/// </summary>
		private object DemoDataSourceForChartType (ChartType type)
		{
			switch (type)
			{
				case ChartType.PyramidChart:
					return DemoTable.Table (8);
				case ChartType.FunnelChart:
				case ChartType.SplineAreaChart:
				case ChartType.SplineChart:
					return DemoTable.Table (1);
				case ChartType.PieChart:
					return DemoTable.Table (4);
				case ChartType.DoughnutChart:
					return DemoTable.Table (5);
				case ChartType.BoxChart:
					return DemoTable.BoxChartData;
				case ChartType.MeterChart:
					return new double [7,4] { {45, 50, 38, 18 }, {60, 80, 35, 4}, { 45, 50, 67, 7}, {60, 90, 46, 2}, { 65, 50, 74, 25}, { 70, 30, 26, 7}, { 20, 34, 67, 3}};
			}
			return DemoTable.AllPositive ();
		}

		private void listBox1_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// Mono reports the emptied selection while it moves the selection to another item.
			if (listBox1.L.SelectedIndex < 0) return;
			// Resets the bind button to its "Bind" caption, because a demo data source replaces
			// any real data bound earlier.
			this.cmdUnbindFromDataSource2.Text = SR.GetString ("LD_Bind");
			ChartType ct = ListedChartTypes[listBox1.L.SelectedIndex];
			// Re-enables every data option first; the switches below then turn off the ones that
			// do not apply to this type.
			this.numericUpDown1.Enabled = this.label2.Enabled = this.checkBox1.Enabled = this.checkBox4.Enabled = true;
			this.ultraChart1.Data.DataSource = DemoDataSourceForChartType (ct);
			this.ultraChart1.Data.DataBind ();
			switch (ct)
			{
				case ChartType.SplineChart:
				case ChartType.SplineAreaChart:
				case ChartType.FunnelChart:
					this.checkBox1.Checked = false;
					this.checkBox4.Checked = false;
					// -1 here, and in checkBox4_CheckedChanged, means no row-labels column;
					// numericUpDown1_ValueChanged passes it to RowLabelsColumn.
					this.numericUpDown1.Value = -1;
					this.numericUpDown1.Enabled = this.label2.Enabled = this.checkBox1.Enabled = this.checkBox4.Enabled = false;
					break;
				case ChartType.AreaChart:
				case ChartType.BarChart:
				case ChartType.ColumnChart:
				case ChartType.LineChart:
				case ChartType.ScatterChart:
				case ChartType.HiLoChart:
				case ChartType.ParetoChart:
				case ChartType.HeatMapChart:
				case ChartType.StackBarChart:
				case ChartType.StackColumnChart:
				case ChartType.PyramidChart:
				case ChartType.BubbleChart:
				case ChartType.GanttChart:
					// Only the types listed here offer the data-labels option; any other type
					// shows the not-applicable text instead.
					this.label4.Enabled = this.checkBox9.Enabled = true;
					this.label4.Text = SR.GetString ("DS_DataLabels_Text");
					break;
				default:
					this.label4.Enabled = this.checkBox9.Enabled = false;
					this.label4.Text = SR.GetString ("DS_DataLabels_Text_NotApplicable");
						break;
			}

			switch (ct)			// A few chart types use the values in the columns as separate axes so they need checkbox unchecked and disabled
			{
				case ChartType.ParetoChart:
				case ChartType.HiLoChart:
				case ChartType.FunnelChart:
				case ChartType.SplineChart:
				case ChartType.SplineAreaChart:
				case ChartType.PyramidChart:
					this.checkBox4.Checked = false;
					this.checkBox4.Enabled = false;
					break;
				default:
					this.checkBox4.Enabled = true;
					break;
			}

			// When freezeChartType is set, the demo data and data options still change but the
			// chart keeps its type and axis label settings.
			if (!freezeChartType)
			{
				this.ultraChart1.ChartType = ct;
				// Sets each axis's label visibility to match that axis's own visibility for the
				// new type.
				this.ultraChart1.Axis.X.Labels.Visible = this.ultraChart1.Axis.X.Visible;
				this.ultraChart1.Axis.Y.Labels.Visible = this.ultraChart1.Axis.Y.Visible;
				this.ultraChart1.Axis.Z.Labels.Visible = this.ultraChart1.Axis.Z.Visible;
				this.ultraChart1.Axis.X2.Labels.Visible = this.ultraChart1.Axis.X2.Visible;
				this.ultraChart1.Axis.Y2.Labels.Visible = this.ultraChart1.Axis.Y2.Visible;
				this.ultraChart1.Axis.Z2.Labels.Visible = this.ultraChart1.Axis.Z2.Visible;
			}

			if ( ct == ChartType.PieChart )
				this.checkBox1.Checked = false;
			this.checkBox1.Enabled = ct != ChartType.PieChart;

			// Hides the second axis-wizard tab for the listed types and for any type whose name
			// contains "3D".
			this.axisWizardTabControl.Tabs [1].Visible = (ct != ChartType.ScatterChart) && (ct != ChartType.HeatMapChart3D) && (ct != ChartType.DoughnutChart) && (ct != ChartType.RadarChart) && (ct != ChartType.PolarChart) && (ct != ChartType.TreeMapChart) && (ct != ChartType.BubbleChart) && (ct != ChartType.GanttChart) && (ct.ToString ().IndexOf ("3D") < 0);
			UpdateFormatString ();

			// Every stacked type shares the "Stack" property. For example, StackBarChart
			// lowercases to "stackbarchart", which contains "stack".
			if (ct.ToString().ToLower().IndexOf("stack") > -1)
			{
				this.ultraChart1.GetProperty("Stack");
			}
			else
			{
				this.ultraChart1.GetProperty(ct.ToString());
			}

			this.listBox4.L.Items.Clear ();
			// mAxesName is indexed by the ChartType's numeric value. Selecting row 0 raises
			// listBox4's handler, which loads the first axis, so each entry must hold at least one
			// item or the assignment throws.
			this.listBox4.L.Items.AddRange (mAxesName[(int) ct]);
			listBox4.L.SelectedIndex = 0;
			UpdateCheckboxes ();
			newLabelControl1.Text1 = SR.GetString("SR_" + ct.ToString());
			if ( newLabelControl1.Text1 == null || newLabelControl1.Text1.Length == 0 )
				newLabelControl1.Text1 = ct.ToString ().Replace ("Chart", " Chart").Replace ("3D", " 3D");
			newLabelControl1.Text2 = SR.GetString ("Description_" + ct.ToString ());
		}

		private void listBox4_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// Mono reports the emptied selection while it moves the selection to another item.
			if (listBox4.L.SelectedItem == null) return;
			newLabelControl12.Text1 = listBox4.L.SelectedItem.ToString ();
			AxisSettings axis = (AxisSettings) listBox4.L.SelectedItem;
			// Each item is an AxisSettings whose Property path is resolved on ultraChart1 to the
			// live appearance object, so later edits change the chart directly.
			appearanceUnderobservation = (ChartAppearance) Infragistics.UltraChart.Resources.DVS.DigAndGetProperty (axis.Property, ultraChart1);
            LoadAxesSettings ();
		}

		/// <summary>
		/// Copies the observed appearance into the edit controls. Setting Text and Checked raises
		/// their change handlers, which write the same values back. An object that is neither an
		/// axis nor pie labels leaves the controls unchanged.
		/// </summary>
		private void LoadAxesSettings ()
		{
			if ( appearanceUnderobservation is Infragistics.UltraChart.Resources.Appearance.AxisAppearance )
			{
				this.roundRectTextBox1.TextBox.Text = ((Infragistics.UltraChart.Resources.Appearance.AxisAppearance)appearanceUnderobservation).Labels.ItemFormatString;
				this.checkBox5.Checked = ((Infragistics.UltraChart.Resources.Appearance.AxisAppearance)appearanceUnderobservation).Visible;
				this.checkBox6.Checked = ((Infragistics.UltraChart.Resources.Appearance.AxisAppearance)appearanceUnderobservation).Labels.SeriesLabels.Format != Infragistics.UltraChart.Shared.Styles.AxisSeriesLabelFormat.None;
				this.checkBox7.Checked = ((Infragistics.UltraChart.Resources.Appearance.AxisAppearance)appearanceUnderobservation).MinorGridLines.Visible;
				this.checkBox8.Checked = ((Infragistics.UltraChart.Resources.Appearance.AxisAppearance)appearanceUnderobservation).MajorGridLines.Visible;
				this.roundRectGroupBox3.Enabled = true;
			}
			if ( appearanceUnderobservation is Infragistics.UltraChart.Resources.Appearance.PieLabelAppearance )
			{
				this.roundRectTextBox1.TextBox.Text = ((Infragistics.UltraChart.Resources.Appearance.PieLabelAppearance)appearanceUnderobservation).FormatString;
				// Pie labels have only a format string, so the axis group is turned off.
				this.roundRectGroupBox3.Enabled = false;

			}
		}
		

		private void roundRectTextBox1_TextChanged(object sender, System.EventArgs e)
		{
			if ( appearanceUnderobservation is Infragistics.UltraChart.Resources.Appearance.AxisAppearance )
				((Infragistics.UltraChart.Resources.Appearance.AxisAppearance)appearanceUnderobservation).Labels.ItemFormatString = this.roundRectTextBox1.TextBox.Text;
			if ( appearanceUnderobservation is Infragistics.UltraChart.Resources.Appearance.PieLabelAppearance )
				((Infragistics.UltraChart.Resources.Appearance.PieLabelAppearance)appearanceUnderobservation).FormatString = this.roundRectTextBox1.TextBox.Text;

		}

		/// <summary>
		/// Writes only when the box disagrees with the axis. For example, an axis with a Custom
		/// format loads checked; since Custom is not None the test is false and Custom survives.
		/// Unchecking sets None, and checking again sets SeriesLabel.
		/// </summary>
		private void checkBox6_CheckedChanged(object sender, System.EventArgs e)
		{
			// LoadAxesSettings sets the box from the axis: a format the box already shows (Custom too) stays
			if ( appearanceUnderobservation is Infragistics.UltraChart.Resources.Appearance.AxisAppearance
				&& this.checkBox6.Checked != (((Infragistics.UltraChart.Resources.Appearance.AxisAppearance)appearanceUnderobservation).Labels.SeriesLabels.Format != Infragistics.UltraChart.Shared.Styles.AxisSeriesLabelFormat.None) )
				((Infragistics.UltraChart.Resources.Appearance.AxisAppearance)appearanceUnderobservation).Labels.SeriesLabels.Format = this.checkBox6.Checked ? Infragistics.UltraChart.Shared.Styles.AxisSeriesLabelFormat.SeriesLabel : Infragistics.UltraChart.Shared.Styles.AxisSeriesLabelFormat.None;
		}

		private void checkBox7_CheckedChanged(object sender, System.EventArgs e)
		{
			if ( appearanceUnderobservation is Infragistics.UltraChart.Resources.Appearance.AxisAppearance )
				((Infragistics.UltraChart.Resources.Appearance.AxisAppearance)appearanceUnderobservation).MinorGridLines.Visible = this.checkBox7.Checked;
		}

		private void checkBox8_CheckedChanged(object sender, System.EventArgs e)
		{
			if ( appearanceUnderobservation is Infragistics.UltraChart.Resources.Appearance.AxisAppearance )
				((Infragistics.UltraChart.Resources.Appearance.AxisAppearance)appearanceUnderobservation).MajorGridLines.Visible = this.checkBox8.Checked;
		}

		private void gridControl1_MouseClick(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			// a click on an axis line may have shown or hidden the axis the boxes show
			LoadAxesSettings ();
		}

		private void checkBox5_CheckedChanged(object sender, System.EventArgs e)
		{
			if ( appearanceUnderobservation is Infragistics.UltraChart.Resources.Appearance.AxisAppearance )
			{
				((Infragistics.UltraChart.Resources.Appearance.AxisAppearance)appearanceUnderobservation).Labels.Visible = 
					((Infragistics.UltraChart.Resources.Appearance.AxisAppearance)appearanceUnderobservation).Visible = this.checkBox5.Checked;
				this.gridControl1.Invalidate ();				
			}

		}

		/// <summary>
		/// Restores the observed object's label format from the snapshot taken at the last chart
		/// type change. An axis uses its axisNumber as the slot index and pie labels use slot 6.
		/// Reloading afterwards shows the restored text.
		/// </summary>
		private void ultraButton1_Click_1(object sender, System.EventArgs e)
		{
			if ( appearanceUnderobservation is Infragistics.UltraChart.Resources.Appearance.AxisAppearance )
			{
                ((Infragistics.UltraChart.Resources.Appearance.AxisAppearance)appearanceUnderobservation).Labels.ItemFormatString = this.formatString[(int)((Infragistics.UltraChart.Resources.Appearance.AxisAppearance)appearanceUnderobservation).axisNumber];
				LoadAxesSettings ();
			}
			if ( appearanceUnderobservation is Infragistics.UltraChart.Resources.Appearance.PieLabelAppearance )
			{
				((Infragistics.UltraChart.Resources.Appearance.PieLabelAppearance)appearanceUnderobservation).FormatString = this.formatString[6];
				LoadAxesSettings ();
			}
		}

		private void cmdUnbindFromDataSource2_Click(object sender, System.EventArgs e)
		{
			// The button's caption holds the toggle state, so the comparison depends on the
			// localized "LD_Bind" string.
			if (this.cmdUnbindFromDataSource2.Text.Equals (SR.GetString ("LD_Bind")))
			{
				this.cmdUnbindFromDataSource2.Text = SR.GetString ("LD_Unbind");
				// Binds the preview to a surrogate built from the designed component's data source
				// and member.
				this.ultraChart1.DataSource = CreateSurrogateDataSource (_IPropPack.DataSource, this._IPropPack.DataMember, null, null);
				this.ultraChart1.DataMember = this._IPropPack.DataMember;
				this.ultraChart1.Data.DataBind ();
			}
			else
			{
				this.cmdUnbindFromDataSource2.Text = SR.GetString ("LD_Bind");
				// Going back to demo data reruns the chart type handler with null arguments. If no
				// chart type is selected, that handler returns at once and the bound data stays.
				listBox1_SelectedIndexChanged (null, null);
			}
		}

        private void checkBox1_CheckedChanged(object sender, System.EventArgs e)
        {
            this.ultraChart1.Data.SwapRowsAndColumns = this.checkBox1.Checked;
        }

		private void checkBox2_CheckedChanged(object sender, System.EventArgs e)
		{
			this.ultraChart1.Data.ZeroAligned = this.checkBox2.Checked;
		}

		private void checkBox4_CheckedChanged(object sender, System.EventArgs e)
		{
			// One checked state drives UseRowLabelsColumn and the visibility of the column
			// selector and its label. When they are hidden, the column is reset to -1.
			this.label2.Visible = this.numericUpDown1.Visible = ultraChart1.Data.UseRowLabelsColumn = this.checkBox4.Checked;
			if (!this.numericUpDown1.Visible)
				this.numericUpDown1.Value = -1;
		}

		private void numericUpDown1_ValueChanged(object sender, System.EventArgs e)
		{
			// The NumericUpDown value is passed straight through as the column index, so -1
			// reaches RowLabelsColumn unchanged.
			this.ultraChart1.Data.RowLabelsColumn = (int)this.numericUpDown1.Value;
		}

		private void showLegend_CheckedChanged(object sender, System.EventArgs e)
		{
			this.ultraChart1.Legend.Visible = this.showLegend.Checked;
		}

		/// <summary>
		/// The handler does not read Checked, so it sets Left whenever this button's checked state
		/// changes, whichever way it changes.
		/// </summary>
		private void radioButton1_CheckedChanged(object sender, System.EventArgs e)
		{
			this.ultraChart1.Legend.Location = LegendLocation.Left;
		}

		private void radioButton2_CheckedChanged(object sender, System.EventArgs e)
		{
			this.ultraChart1.Legend.Location = LegendLocation.Right;
		}

		private void radioButton3_CheckedChanged(object sender, System.EventArgs e)
		{
			this.ultraChart1.Legend.Location = LegendLocation.Top;
		}
	}
}
