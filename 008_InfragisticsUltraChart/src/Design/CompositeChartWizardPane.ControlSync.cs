/*
 * Keeps the composite chart wizard's editor controls and the chart model in step, in both
 * directions. The Sync…Controls methods copy the selected chart area, axis, layer, series or
 * legend into the editors while noUpdateChart is raised, so the editors' change events do not
 * write half-loaded values back. The Sync… methods without "Controls" do the reverse: they copy
 * editor values into the selected object and invalidate the chart layers, but only when
 * noUpdateChart is clear. The ValueChanged handlers route editor edits into those write-back
 * methods, and the Load handler fills the enum editors and toolbar menus they read from.
 * noUpdateChart is saved and restored rather than reset to false, so a nested sync keeps any
 * suppression already set by its caller.
 */
#region Using directives
using System;
using System.Drawing;
using System.Drawing.Design;
using System.Data;
using System.Resources;
using System.ComponentModel.Design;
using System.Windows.Forms;
using System.Drawing.Configuration;
using System.Threading;

using Infragistics.Shared;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Core;
using Infragistics.UltraChart.Core.Primitives;
using Infragistics.UltraChart.Core.Layers;
using Infragistics.UltraChart.Core.Util;
using Infragistics.UltraChart.Data;
using Infragistics.UltraChart.Data.Util;
using Infragistics.UltraChart.Data.Series;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Shared.StyleControlActors;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinEditors;
using Infragistics.UltraChart.Design;

using BorderStyle = System.Windows.Forms.BorderStyle;
#endregion

namespace Infragistics.UltraChart.Design
{
	public partial class CompositeChartWizardPane : System.Windows.Forms.UserControl
	{
		#region Methods
		#region Event handlers
                                    /// <summary>
        /// This method hooks up to the grid's InitializeLayout and reorders initial columns
        /// </summary>
		void ultraGrid1_InitializeLayout(object sender, InitializeLayoutEventArgs e)
		{
			// Reordering only happens when band 0 has a "Label" column, which always goes first;
			// the first matching value-column family then decides the rest.
			if (e.Layout.Bands.Count > 0 && null != e.Layout.Bands[0].Columns["Label"])
			{
				e.Layout.Bands[0].Columns["Label"].Header.VisiblePosition = 0;
				// The else-if chain picks exactly one point layout from its first value column.
				// Each nested chain stops at the first missing column, so a band with ValueX and
				// ValueZ but no ValueY leaves ValueZ where the grid put it.
				if (e.Layout.Bands[0].Columns.Exists("Value"))
					e.Layout.Bands[0].Columns["Value"].Header.VisiblePosition = 1;
				else if (e.Layout.Bands[0].Columns.Exists("ValueX"))
				{
					e.Layout.Bands[0].Columns["ValueX"].Header.VisiblePosition = 1;
					if (e.Layout.Bands[0].Columns.Exists("ValueY"))
					{
						e.Layout.Bands[0].Columns["ValueY"].Header.VisiblePosition = 2;
						if (e.Layout.Bands[0].Columns.Exists("ValueZ"))
							e.Layout.Bands[0].Columns["ValueZ"].Header.VisiblePosition = 3;
					}
				}
				else if (e.Layout.Bands[0].Columns.Exists("NumericValue"))
				{
					e.Layout.Bands[0].Columns["NumericValue"].Header.VisiblePosition = 1;
					if (e.Layout.Bands[0].Columns.Exists("TimeValue"))
						e.Layout.Bands[0].Columns["TimeValue"].Header.VisiblePosition = 2;
				}
				else if (e.Layout.Bands[0].Columns.Exists("Date"))
				{
					e.Layout.Bands[0].Columns["Date"].Header.VisiblePosition = 1;
					if (e.Layout.Bands[0].Columns.Exists("Open"))
					{
						e.Layout.Bands[0].Columns["Open"].Header.VisiblePosition = 2;
						if (e.Layout.Bands[0].Columns.Exists("Close"))
							e.Layout.Bands[0].Columns["Close"].Header.VisiblePosition = 3;
						// Unlike the other steps, High is checked independently of Close, so High,
						// Low and Volume are still placed when Close is absent.
						if (e.Layout.Bands[0].Columns.Exists("High"))
						{
							e.Layout.Bands[0].Columns["High"].Header.VisiblePosition = 4;
							if (e.Layout.Bands[0].Columns.Exists("Low"))
							{
								e.Layout.Bands[0].Columns["Low"].Header.VisiblePosition = 5;
								if (e.Layout.Bands[0].Columns.Exists("Volume"))
									e.Layout.Bands[0].Columns["Volume"].Header.VisiblePosition = 6;
							}
						}
					}
				}
				else if (e.Layout.Bands[0].Columns.Exists("Min"))
				{
					// Min through Q3 take positions 0 to 4 in order, each placed only if every
					// earlier one in the chain exists.
					e.Layout.Bands[0].Columns["Min"].Header.VisiblePosition = 0;
					if (e.Layout.Bands[0].Columns.Exists("Max"))
					{
						e.Layout.Bands[0].Columns["Max"].Header.VisiblePosition = 1;
						if (e.Layout.Bands[0].Columns.Exists("Q1"))
						{
							e.Layout.Bands[0].Columns["Q1"].Header.VisiblePosition = 2;
							if (e.Layout.Bands[0].Columns.Exists("Q2"))
							{
								e.Layout.Bands[0].Columns["Q2"].Header.VisiblePosition = 3;
								if (e.Layout.Bands[0].Columns.Exists("Q3"))
									e.Layout.Bands[0].Columns["Q3"].Header.VisiblePosition = 4;
							}
						}						
					}

				}
			}
		}

		/// <summary>
		/// Runs once when the pane loads and prepares the editors the sync methods rely on.
		/// </summary>
		private void CompositeChartWizardPane_Load(object sender, System.EventArgs e)
		{
			                                    //setup multi-select active for list boxes
			this.chartLayerSeriesListBox.L.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended;
			// Extended multi-select lets a layer hold several series and a legend list several
			// layers; SyncChartLayerControls and SyncLegendControls set those selections item by
			// item.
			this.legendChartLayersListBox.L.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended;

			                                    //setup property grid editors for various things
			Util.AddEnumValues(typeof(AxisDataType), this.axisDataTypeEditor.Items);
			Util.AddEnumValues(typeof(SetLabelAxisType), this.axisSetLabelAxisTypeEditor.Items);
			Util.AddEnumValues(typeof(AxisNumber), this.axisOrientationEditor.Items);
			Util.AddEnumValues(typeof(ChartType), this.chartLayerChartTypeEditor.Items);

			                                    //add all "add series" menu items to specitic button for UI purposes
			((PopupMenuTool)this.ultraToolbarsManager1.Tools["addSeriesPopupMenuTool"]).Tools.AddToolRange(new string[] {
				"addNumericSeriesButtonTool",
				"addXYSeriesButtonTool", 
				"addXYZSeriesButtonTool",
				"addNumericTimeSeriesButtonTool",
				"addCandleSeriesButtonTool",
				"addGanttSeriesButtonTool",
				"addBoxSetSeriesButtonTool"
			});

			                                    //add all "add menu" items to specific button for UI purposes
			((PopupMenuTool)this.ultraToolbarsManager1.Tools["addAxisPopupMenuTool"]).Tools.AddToolRange(new string[] {
				"addXAxisButtonTool",
				"addYAxisButtonTool", 
				"addX2AxisButtonTool",
				"addY2AxisButtonTool"
			});

			                                    //fancy property grid editors need mouse wheel messages ...
			this.axisExtentEditor.MouseWheel += new MouseEventHandler(editors_MouseWheel);
		}

		/// <summary>
		/// Backing delegate for SelectedTabChanged; it is raised only after the pane has done its
		/// own tab handling.
		/// </summary>
		private event EventHandler selectedTabChanged;

		private void ultraTabControl1_SelectedTabChanged(object sender, SelectedTabChangedEventArgs e)
		{
			                                    //custom hookup and sync with chart area selection
			int selectedTabIndex = this.ultraTabControl1.SelectedTab.Index;
			// Tab index 1 is the one whose caption label shows the selected chart area's key, e.g.
			// the localized axes text followed by " " and the key. With no area selected, the
			// label keeps its previous text.
			if (selectedTabIndex == 1)
			{
				ChartArea chartArea = this.chartAreasListBox.L.SelectedItem as ChartArea;
				if (chartArea != null)
				{
					this.compositeChartAxesTabLabel.Text = SR.GetString("CompositeChartWizard_Axes_Tab_Text") + " " + chartArea.Key;
				}
			}

			// Subscribers get the pane as sender and the tab control's original event args.
			if( this.selectedTabChanged != null )
				this.selectedTabChanged(this, e);
		}

		/// <summary>
		/// Explicit add/remove accessors expose the private delegate, so only this class can raise
		/// the event.
		/// </summary>
		public event EventHandler SelectedTabChanged
		{
			add
			{
				this.selectedTabChanged += value;
			}
			remove
			{
				this.selectedTabChanged -= value;
			}
		}

		/// <summary>
		/// Flashes a paint element by swapping in a solid yellow fill at opacity 150, then
		/// restoring the element type, fill and opacity captured up front. Each change is followed
		/// by a chart redraw, a highlightChanged notification, DoEvents and a 100 ms sleep. With
		/// blinkCount 1, the UI thread is blocked for about 200 ms in total.
		/// </summary>
		private void BlinkPE(PaintElement peToBlink)
		{
			PaintElementType peType = peToBlink.ElementType;
			Color fillColor = peToBlink.Fill;
			byte fillOpacity = peToBlink.FillOpacity;

		

			const int blinkCount = 1;
			for (int i = 0; i < blinkCount; i++)
			{
				peToBlink.ElementType = PaintElementType.SolidFill;
				peToBlink.Fill = Color.Yellow;
				peToBlink.FillOpacity = 150;
				this.ultraChart1.InvalidateLayers();								
				this.Invalidate();
				// highlightChanged is raised after each state change so listeners can redraw the
				// highlighted and restored states.
				if (this.highlightChanged != null)
				{
					this.highlightChanged(this, EventArgs.Empty);
				}
				// DoEvents pumps the pending paint messages so the yellow state is actually drawn
				// before the thread sleeps.
				Application.DoEvents();
				Thread.Sleep(100);
				peToBlink.ElementType = peType;
				peToBlink.Fill = fillColor;
				peToBlink.FillOpacity = fillOpacity;
				this.ultraChart1.InvalidateLayers();
				this.Invalidate();
				if (this.highlightChanged != null)
				{
					this.highlightChanged(this, EventArgs.Empty);
				}
				Application.DoEvents();
				Thread.Sleep(100);
			}
		}
		#endregion

		#region Control sync
		/// <summary>
		/// Loads the selected chart area's bounds, measure type and paint element into the editors
		/// and lists its axes.
		/// </summary>
		private void SyncChartAreaControls()
		{
			bool oldNoUpdateChart = this.noUpdateChart;
			this.noUpdateChart = true;

			ChartArea chartArea = this.chartAreasListBox.L.SelectedItem as ChartArea;
			if (chartArea != null)
			{
				this.chartAreaBoundsEditor.SelectedBounds = chartArea.Bounds;
				this.chartAreaBoundsEditor.BoundsMeasureType = chartArea.BoundsMeasureType;
				this.chartAreaPEPropertyGrid.SelectedObject = chartArea.PE;
				Util.PopulateItems(this.axesListBox.L.Items, chartArea.Axes);
			}
			else
			{
				// With no area selected, the axes list is emptied so axes of a previously selected
				// area do not remain.
				this.axesListBox.L.Items.Clear();
			}

			this.noUpdateChart = oldNoUpdateChart;
		}

		/// <summary>
		/// Loads the selected axis into the axis editors. With no axis selected, the editors keep
		/// their previous values.
		/// </summary>
		private void SyncAxisControls()
		{
			bool oldNoUpdateChart = this.noUpdateChart;
			this.noUpdateChart = true;

			AxisItem axis = this.axesListBox.L.SelectedItem as AxisItem;
			if (axis != null)
			{
				this.axisExtentEditor.Value = axis.Extent;
				// Orientation maps to fixed indices 0 to 3 in X, Y, X2, Y2 order. Any other
				// AxisNumber value leaves the editor's selection unchanged.
				switch (axis.OrientationType)
				{
					case AxisNumber.X_Axis:
						this.axisOrientationEditor.SelectedIndex = 0;
						break;
					case AxisNumber.Y_Axis:
						this.axisOrientationEditor.SelectedIndex = 1;
						break;
					case AxisNumber.X2_Axis:
						this.axisOrientationEditor.SelectedIndex = 2;
						break;
					case AxisNumber.Y2_Axis:
						this.axisOrientationEditor.SelectedIndex = 3;
						break;
				}
				this.axisItemLabelsPropertyGrid.SelectedObject = axis.Labels;
				this.axisSeriesLabelsPropertyGrid.SelectedObject = axis.Labels.SeriesLabels;
				// Enum items are matched by their names; FindString returns -1 when nothing
				// matches, which clears the selection.
				this.axisDataTypeEditor.SelectedIndex = this.axisDataTypeEditor.FindString(axis.DataType.ToString());
				this.axisSetLabelAxisTypeEditor.SelectedIndex = this.axisSetLabelAxisTypeEditor.FindString(axis.SetLabelAxisType.ToString());
				this.axisSmartTicksEditor.Checked = axis.TickmarkStyle == AxisTickStyle.Smart;

				// The set-label axis type applies only to string axes, so its editor and label are
				// shown only when DataType is String.
				this.axisSetLabelAxisTypeEditor.Visible = this.axisSetLabelAxisTypeLabel.Visible = axis.DataType == AxisDataType.String;
			}

			this.noUpdateChart = oldNoUpdateChart;
		}

		/// <summary>
		/// Loads the selected layer's chart type, appearance, area, axis keys and series membership
		/// into the editors.
		/// </summary>
		private void SyncChartLayerControls()
		{
			bool oldNoUpdateChart = this.noUpdateChart;
			this.noUpdateChart = true;

			ChartLayerAppearance chartLayer = this.chartLayersListBox.L.SelectedItem as ChartLayerAppearance;
			if (chartLayer != null)
			{
				
				this.chartLayerChartTypeEditor.SelectedIndex = this.chartLayerChartTypeEditor.FindString(chartLayer.ChartType.ToString());
				this.chartLayerChartTypeAppearancePropertyGrid.SelectedObject = chartLayer.ChartTypeAppearance;

				if (chartLayer.ChartArea != null)
				{
					this.chartLayerChartAreaEditor.SelectedIndex = this.chartLayerChartAreaEditor.FindString(chartLayer.ChartArea.Key);
					this.chartLayerAxisXEditor.SelectedIndex = this.chartLayerAxisXEditor.FindString(chartLayer.AxisXKey);
					this.chartLayerAxisYEditor.SelectedIndex = this.chartLayerAxisYEditor.FindString(chartLayer.AxisYKey);
					this.chartLayerAxisY2Editor.SelectedIndex = this.chartLayerAxisY2Editor.FindString(chartLayer.AxisY2Key);
				}
				else
					this.chartLayerAxisXEditor.SelectedIndex = this.chartLayerAxisYEditor.SelectedIndex = this.chartLayerAxisY2Editor.SelectedIndex = -1;

				// Every item's selection is set explicitly to match the layer's Series collection,
				// so stale selections are cleared and non-ISeries items are deselected.
				for (int i = 0; i < this.chartLayerSeriesListBox.L.Items.Count; i++)
				{
					ISeries series = this.chartLayerSeriesListBox.L.Items[i] as ISeries;
					bool select = series != null && chartLayer.Series.Contains(series);
					this.chartLayerSeriesListBox.L.SetSelected(i, select);
				}
			}

			this.noUpdateChart = oldNoUpdateChart;
		}

		/// <summary>
		/// Shows or hides the axis editors by chart type. Pie and doughnut types hide them all,
		/// ColumnLine and ScatterLine show X, Y and Y2, and every other type shows X and Y only. It
		/// changes visibility only, so it does not touch noUpdateChart.
		/// </summary>
		private void SyncChartLayerChartType()
		{
			ChartLayerAppearance chartLayer = this.chartLayersListBox.L.SelectedItem as ChartLayerAppearance;
			if (null != chartLayer)
			{
				switch (chartLayer.ChartType)
				{
					case ChartType.PieChart:
					case ChartType.DoughnutChart:
					case ChartType.DoughnutChart3D:
						this.chartLayerAxisXEditor.Visible = this.chartLayerAxisYEditor.Visible = this.chartLayerAxisY2Editor.Visible =
							this.chartLayerAxisXLabel.Visible = this.chartLayerAxisYLabel.Visible = this.chartLayerAxisY2Label.Visible = false;
						break;
					case ChartType.ColumnLineChart:
					case ChartType.ScatterLineChart:
						this.chartLayerAxisXEditor.Visible = this.chartLayerAxisYEditor.Visible = this.chartLayerAxisY2Editor.Visible =
							this.chartLayerAxisXLabel.Visible = this.chartLayerAxisYLabel.Visible = this.chartLayerAxisY2Label.Visible = true;
						break;
					default:
						this.chartLayerAxisXEditor.Visible = this.chartLayerAxisYEditor.Visible =
							this.chartLayerAxisXLabel.Visible = this.chartLayerAxisYLabel.Visible = true;
						this.chartLayerAxisY2Editor.Visible = this.chartLayerAxisY2Label.Visible = false;
						break;
				}

			}
		}

		/// <summary>
		/// Binds the grid to the selected series' points and loads its paint elements and label.
		/// </summary>
		private void SyncSeriesControls()
		{
			bool oldNoUpdateChart = this.noUpdateChart;
			this.noUpdateChart = true;
			ISeries series = this.seriesListBox.L.SelectedItem as ISeries;
			if (null != series)
			{
                
				//  First, set the datasource within the grid only
				//
				this.ultraGrid1.DataSource = series.GetPoints();
                // The "Empty" and "PE" columns are indexed directly, so every series' points are
                // expected to expose both in band 0.
                this.ultraGrid1.DisplayLayout.Bands[0].Columns["Empty"].Hidden = this.ultraGrid1.DisplayLayout.Bands[0].Columns["PE"].Hidden = true;

                // A second band appears when the points have child rows. Its ID, LinkToID and
                // Length columns are hidden, and Start, End, Owner and PercentComplete take
                // positions 0 to 3 when present.
                if (this.ultraGrid1.DisplayLayout.Bands.Count == 2)
				{
					if (this.ultraGrid1.DisplayLayout.Bands[1].Columns.Exists("ID"))
						this.ultraGrid1.DisplayLayout.Bands[1].Columns["ID"].Hidden = true;
					if (this.ultraGrid1.DisplayLayout.Bands[1].Columns.Exists("LinkToID"))
						this.ultraGrid1.DisplayLayout.Bands[1].Columns["LinkToID"].Hidden = true;
					if (this.ultraGrid1.DisplayLayout.Bands[1].Columns.Exists("Length"))
						this.ultraGrid1.DisplayLayout.Bands[1].Columns["Length"].Hidden = true;

					if (this.ultraGrid1.DisplayLayout.Bands[1].Columns.Exists("Start"))
						this.ultraGrid1.DisplayLayout.Bands[1].Columns["Start"].Header.VisiblePosition = 0;
					if (this.ultraGrid1.DisplayLayout.Bands[1].Columns.Exists("End"))
						this.ultraGrid1.DisplayLayout.Bands[1].Columns["End"].Header.VisiblePosition = 1;
					if (this.ultraGrid1.DisplayLayout.Bands[1].Columns.Exists("Owner"))
						this.ultraGrid1.DisplayLayout.Bands[1].Columns["Owner"].Header.VisiblePosition = 2;
					if (this.ultraGrid1.DisplayLayout.Bands[1].Columns.Exists("PercentComplete"))
						this.ultraGrid1.DisplayLayout.Bands[1].Columns["PercentComplete"].Header.VisiblePosition = 3;
				}
				Util.PopulateItems(this.seriesPEsListBox.L.Items, series.PEs);
				this.seriesLabelEditor.Text = series.Label;
				// DataBind runs after the layout changes and with noUpdateChart still raised.
				this.ultraGrid1.DataBind();		

			}

			this.noUpdateChart = oldNoUpdateChart;
		}

		/// <summary>
		/// Lists every layer of the composite chart and selects those in the chosen legend's
		/// ChartLayers.
		/// </summary>
		private void SyncLegendControls()
		{
			bool oldNoUpdateChart = this.noUpdateChart;
			this.noUpdateChart = true;
			CompositeLegend legend = this.legendsListbox.L.SelectedItem as CompositeLegend;
			if (null != legend)
			{
				this.legendBoundsEditor.BoundsMeasureType = legend.BoundsMeasureType;
				this.legendBoundsEditor.SelectedBounds = legend.Bounds;
				this.legendPEPropertyGrid.SelectedObject = legend.PE;
				Util.PopulateItems(this.legendChartLayersListBox.L.Items, this.ultraChart1.CompositeChart.ChartLayers);
				for (int i = 0; i < this.legendChartLayersListBox.L.Items.Count; i++)
				{
					ChartLayerAppearance chartLayer = this.legendChartLayersListBox.L.Items[i] as ChartLayerAppearance;
					bool select = chartLayer != null && legend.ChartLayers.Contains(chartLayer);
					this.legendChartLayersListBox.L.SetSelected(i, select);
				}
			}

			this.noUpdateChart = oldNoUpdateChart;
		}		
		#endregion

		#region Control value change syncs
		/// <summary>
		/// Writes the bounds editor into the selected chart area. Unlike the other write-back
		/// methods, it invalidates the chart even when updates are suppressed or no area is
		/// selected.
		/// </summary>
		private void SyncChartArea()
		{
			if (!this.noUpdateChart)
			{
				ChartArea chartArea = this.chartAreasListBox.L.SelectedItem as ChartArea;
				if (chartArea != null)
				{
					chartArea.BoundsMeasureType = this.chartAreaBoundsEditor.BoundsMeasureType;
					chartArea.Bounds = this.chartAreaBoundsEditor.SelectedBounds;
				}
			}
			this.ultraChart1.InvalidateLayers();
		}

		/// <summary>
		/// Copies all axis editors into the selected axis. Each editor's SelectedItem is cast
		/// without a null check, so every editor is expected to have a selection here.
		/// </summary>
		private void SyncAxis()
		{
			if (!this.noUpdateChart)
			{
				AxisItem axis = this.axesListBox.L.SelectedItem as AxisItem;
				if (axis != null)
				{
					axis.OrientationType = (AxisNumber) this.axisOrientationEditor.SelectedItem.DataValue;
					axis.Extent = (int) this.axisExtentEditor.Value;

					axis.DataType = (AxisDataType) this.axisDataTypeEditor.SelectedItem.DataValue;
					axis.SetLabelAxisType = (SetLabelAxisType) this.axisSetLabelAxisTypeEditor.SelectedItem.DataValue;
					
					// The Smart Ticks check box is two-way only for Smart. Checked forces Smart;
					// unchecked turns Smart into DataInterval but leaves any other style
					// untouched. For example, an axis on a non-Smart style stays on it when the
					// box is unchecked.
					if (this.axisSmartTicksEditor.Checked)
					{
						axis.TickmarkStyle = AxisTickStyle.Smart;
					}
					else if (axis.TickmarkStyle == AxisTickStyle.Smart)
					{
						axis.TickmarkStyle = AxisTickStyle.DataInterval;
					}
					this.ultraChart1.InvalidateLayers();
				}
			}
		}

		/// <summary>
		/// Only the label is written back; point edits go through the bound grid.
		/// </summary>
		private void SyncSeries()
		{
			if (!this.noUpdateChart)
			{
				ISeries series = this.seriesListBox.L.SelectedItem as ISeries;
				if (null != series)
				{
					series.Label = this.seriesLabelEditor.Text;
					this.ultraChart1.InvalidateLayers();
				}
			}
		}

		/// <summary>
		/// Each layer property is copied only when its editor has a selection, so an editor cleared
		/// to -1 leaves the layer's current value in place.
		/// </summary>
		private void SyncChartLayer()
		{
			if (!this.noUpdateChart)
			{
				ChartLayerAppearance chartLayer = this.chartLayersListBox.L.SelectedItem as ChartLayerAppearance;
				if (chartLayer != null)
				{
					if (this.chartLayerChartAreaEditor.SelectedItem != null)
						chartLayer.ChartArea = this.chartLayerChartAreaEditor.SelectedItem.DataValue as ChartArea;
					if (this.chartLayerAxisXEditor.SelectedItem != null)
						chartLayer.AxisX = this.chartLayerAxisXEditor.SelectedItem.DataValue as AxisItem;
					if (this.chartLayerAxisYEditor.SelectedItem != null)
						chartLayer.AxisY = this.chartLayerAxisYEditor.SelectedItem.DataValue as AxisItem;
					if (this.chartLayerAxisY2Editor.SelectedItem != null)
						chartLayer.AxisY2 = this.chartLayerAxisY2Editor.SelectedItem.DataValue as AxisItem;
					// Chart type is written after the area and axes, from the same pass of editor
					// values.
					if (this.chartLayerChartTypeEditor.SelectedItem != null)
						chartLayer.ChartType = (ChartType) this.chartLayerChartTypeEditor.SelectedItem.DataValue;
					this.ultraChart1.InvalidateLayers();
				}
			}
		}

		/// <summary>
		/// Bounds are assigned before the measure type here, the reverse of the order SyncChartArea
		/// uses.
		/// </summary>
		private void SyncLegend()
		{
			if (!this.noUpdateChart)
			{
				CompositeLegend legend = this.legendsListbox.L.SelectedItem as CompositeLegend;
				if (null != legend)
				{
					legend.Bounds = this.legendBoundsEditor.SelectedBounds;
					legend.BoundsMeasureType = this.legendBoundsEditor.BoundsMeasureType;
					this.ultraChart1.InvalidateLayers();
				}
			}
		}
		#endregion

		#region Control event handlers
		/// <summary>
		/// Shared handler for the chart area bounds editors.
		/// </summary>
		private void chartAreaRectEditors_ValueChanged(object sender, EventArgs e)
		{
			this.SyncChartArea();
		}

		/// <summary>
		/// Writes the axis first, then refreshes the set-label editor's visibility, because the
		/// data type edit may have switched to or from String.
		/// </summary>
		private void axisEditors_ValueChanged(object sender, EventArgs e)
		{
			this.SyncAxis();
			AxisItem axis = this.axesListBox.L.SelectedItem as AxisItem;
			if (axis != null)
			{
				this.axisSetLabelAxisTypeEditor.Visible = this.axisSetLabelAxisTypeLabel.Visible = axis.DataType == AxisDataType.String;
			}
		}


		private void seriesEditors_ValueChanged(object sender, EventArgs e)
		{
			this.SyncSeries();
		}

		/// <summary>
		/// Shared handler for every chart layer editor. It first rebuilds the axis lists when the
		/// area changes, then writes all editors back to the layer. It then marks the second tab
		/// red when the layer's axes are invalid and shows the returned message.
		/// </summary>
		private void chartLayerEditors_ValueChanged(object sender, EventArgs e)
		{
			if (sender == this.chartLayerChartAreaEditor)
			{
				// SelectedItem is dereferenced directly, so the area editor is expected to have a
				// selection when it raises this event.
				ChartArea area = this.chartLayerChartAreaEditor.SelectedItem.DataValue as ChartArea;
				if (area != null)
				{
					bool oldNoUpdateChart = this.noUpdateChart;
					this.noUpdateChart = true;
					// All three axis editors are refilled from the new area's axes under
					// suppression, so the rebuild does not write partial choices into the layer.
					Util.PopulateItems(this.chartLayerAxisXEditor.Items, area.Axes);
					Util.PopulateItems(this.chartLayerAxisYEditor.Items, area.Axes);
					Util.PopulateItems(this.chartLayerAxisY2Editor.Items, area.Axes);
					ChartLayerAppearance cl = this.chartLayersListBox.L.SelectedItem as ChartLayerAppearance;
					if (cl != null)
					{
						// Only non-empty keys are reselected; an editor for an empty key keeps
						// whatever selection PopulateItems left.
						if (cl.AxisXKey != null && cl.AxisXKey.Length > 0)
							this.chartLayerAxisXEditor.SelectedIndex = this.chartLayerAxisXEditor.FindString(cl.AxisXKey);
						if (cl.AxisYKey != null && cl.AxisYKey.Length > 0)
							this.chartLayerAxisYEditor.SelectedIndex = this.chartLayerAxisYEditor.FindString(cl.AxisYKey);
						if (cl.AxisY2Key != null && cl.AxisY2Key.Length > 0)
							this.chartLayerAxisY2Editor.SelectedIndex = this.chartLayerAxisY2Editor.FindString(cl.AxisY2Key);
					}
					this.noUpdateChart = oldNoUpdateChart;
				}
			}
			// Runs for every sender, so after an area change the rebuilt axis selections are
			// written to the layer along with the new area.
			this.SyncChartLayer();
			ChartLayerAppearance chartLayer = this.chartLayersListBox.L.SelectedItem as ChartLayerAppearance;
			string str = null;
			if (chartLayer != null)
			{
				// Tab index 1 of the layer tab control is the one coloured by axis validity;
				// Color.Empty returns it to its default colour.
				UltraTab tab = this.chartLayerTabControl.Tabs[1];
				if (chartLayer.AxesValidForLayer(ref str))
				{
					tab.Appearance.ForeColor = Color.Empty;
				}
				else
				{
					tab.Appearance.ForeColor = Color.Red;
				}
				// str is whatever AxesValidForLayer sets through its ref parameter, or null if it
				// leaves it unset.
				this.chartLayerAxisInformationLabel.Text = str;
				// A chart type change swaps the appearance object in the property grid and re-runs
				// the axis editor visibility rules.
				if (sender == this.chartLayerChartTypeEditor)
				{
					this.chartLayerChartTypeAppearancePropertyGrid.SelectedObject = chartLayer.ChartTypeAppearance;
					this.SyncChartLayerChartType();
					// Refresh list box but prevent handler code from executing while the refresh happens.
					bool oldNoUpdateChart = this.noUpdateChart;
					this.noUpdateChart = true;
					Util.RefreshListBox(this.chartLayersListBox.L);
					this.noUpdateChart = oldNoUpdateChart;
				}
			}
		}

		#endregion

		#endregion
	}
}
