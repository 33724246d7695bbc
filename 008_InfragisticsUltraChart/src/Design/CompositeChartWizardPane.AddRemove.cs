/*
 * Handles the composite chart wizard's list, add, remove and toolbar events, keeping ultraChart1's
 * composite chart collections in step with the pane's list boxes and editors. Add and remove
 * handlers change the chart's collection first and then mirror the change in the matching list
 * box. They then call an On...CollectionChanged method that refills dependent editors and
 * reselects items for the current layer or legend. Those refresh methods set noUpdateChart while
 * they work, so the selections they make do not feed back through listBoxes_SelectedIndexChanged
 * into the chart. Edits that bypass the chart's own handlers call InvalidateLayers, and the add,
 * remove and tool-click handlers finish by raising Updated.
 */
using System;
using System.Windows.Forms;

using Infragistics.UltraChart.Core.Primitives;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Shared.Events;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.Shared;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win;
using Infragistics.Win.UltraWinChart;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinToolbars;

using ISeries = Infragistics.UltraChart.Data.Series.ISeries;
using SeriesBase = Infragistics.UltraChart.Data.Series.SeriesBase;
using NumericSeries = Infragistics.UltraChart.Resources.Appearance.NumericSeries;
using NumericTimeSeries = Infragistics.UltraChart.Resources.Appearance.NumericTimeSeries;
using GanttSeries = Infragistics.UltraChart.Data.GanttSeries;
using CandleSeries = Infragistics.UltraChart.Resources.Appearance.CandleSeries;
using BoxSetSeries = Infragistics.UltraChart.Resources.Appearance.BoxSetSeries;
using XYSeries = Infragistics.UltraChart.Resources.Appearance.XYSeries;
using XYZSeries = Infragistics.UltraChart.Resources.Appearance.XYZSeries;

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// Summary description for CompositeChartWizardPane.
	/// </summary>
	public partial class CompositeChartWizardPane : System.Windows.Forms.UserControl
	{
		#region Initially from Old control

		/// <summary>
		/// Shared selection handler that branches on which list sent the event. Selecting in the
		/// area, axis, layer, series or legend lists only resyncs that section's editors. Selecting
		/// in chartLayerSeriesListBox or legendChartLayersListBox rewrites the selected layer's
		/// series, or the selected legend's layers, to match the multi-selection.
		/// </summary>
		private void listBoxes_SelectedIndexChanged( object sender, System.EventArgs e )
		{
			if ( sender == chartAreasListBox.L )
			{
				ChartArea chartArea = chartAreasListBox.L.SelectedItem as ChartArea;
				if ( chartArea != null )
					BlinkPE( chartArea.PE );

				this.SyncChartAreaControls( );
			}
			else
				if ( sender == axesListBox.L )
			{
				this.SyncAxisControls( );
			}
			else
				if ( sender == chartLayersListBox.L )
			{
				this.SyncChartLayerControls( );
			}
			else
				if ( sender == seriesListBox.L )
			{
				SyncSeriesControls( );
			}
			else
				if ( sender == legendsListbox.L )
			{
				SyncLegendControls( );
			}
			else
				if ( sender == seriesPEsListBox.L )
			{
				// The property grid edits the selected paint element directly; with nothing
				// selected it is given null.
				this.seriesPEPropertyGrid.SelectedObject = seriesPEsListBox.L.SelectedItem;
			}
			else
				if ( sender == chartLayerSeriesListBox.L )
			{
				ChartLayerAppearance chartLayer = chartLayersListBox.L.SelectedItem as ChartLayerAppearance;
				if ( chartLayer != null )
				{
					// Skipped while a refresh method is setting selections; otherwise each
					// SetSelected call there would clear and rebuild the layer's series from a
					// partly updated selection.
					if ( !noUpdateChart )
					{
						// The list's selection is the full source: the collection is cleared and
						// refilled in selection order, so deselecting a row drops that series from
						// the layer.
						chartLayer.Series.Clear( );
						for ( int i = 0; i < chartLayerSeriesListBox.L.SelectedItems.Count; i++ )
						{
							chartLayer.Series.Add( chartLayerSeriesListBox.L.SelectedItems[i] as ISeries );
						}

						// Must invalidate the chart layers because we bypassed the event handlers so
						// the layers don't have a chance to flush their internal caches
						this.ultraChart1.InvalidateLayers( );
					}
				}
			}
			else
				if ( sender == legendChartLayersListBox.L )
			{
				CompositeLegend legend = legendsListbox.L.SelectedItem as CompositeLegend;
				if ( legend != null )
				{
					if ( !noUpdateChart )
					{
						// Same rebuild as for a layer's series: afterwards the legend holds
						// exactly the layers whose rows are selected.
						legend.ChartLayers.Clear( );
						for ( int i = 0; i < legendChartLayersListBox.L.SelectedItems.Count; i++ )
						{
							legend.ChartLayers.Add( legendChartLayersListBox.L.SelectedItems[i] as ChartLayerAppearance );
						}

						// Must invalidate the chart layers because we bypassed the event handlers so
						// the layers don't have a chance to flush their internal caches
						this.ultraChart1.InvalidateLayers( );
					}
				}
			}
		}

		private void OnChartAreasCollectionChanged( )
		{
			// The previous flag is saved and restored rather than reset to false, so a refresh
			// that runs inside another one keeps suppression on until the outer one finishes.
			bool savedNoUpdateChart = this.noUpdateChart;
			this.noUpdateChart = true;

			Util.PopulateItems( this.chartLayerChartAreaEditor.Items, this.ultraChart1.CompositeChart.ChartAreas );


			if ( this.chartLayersListBox.L.SelectedItem is ChartLayerAppearance )
			{
				ChartLayerAppearance chartLayer = this.chartLayersListBox.L.SelectedItem as ChartLayerAppearance;

				// A layer with no chart area leaves the editor's current selection as it is.
				if ( chartLayer.ChartArea != null )
					this.chartLayerChartAreaEditor.SelectedIndex = this.chartLayerChartAreaEditor.FindString( chartLayer.ChartArea.Key );
			}

			this.noUpdateChart = savedNoUpdateChart;
		}

		private void OnAxesCollectionChanged( )
		{
			bool savedNoUpdateChart = this.noUpdateChart;
			this.noUpdateChart = true;

			// Axes belong to a chart area, so the three axis editors are filled only from the
			// selected area's axes. With no area selected the editors are left untouched, but the
			// layers are still invalidated.
			System.Object selectedArea = this.chartAreasListBox.L.SelectedItem;
			if ( selectedArea is ChartArea )
			{

				ChartArea chartArea = (ChartArea)selectedArea;

				Util.PopulateItems( this.chartLayerAxisXEditor.Items, chartArea.Axes );
				Util.PopulateItems( this.chartLayerAxisYEditor.Items, chartArea.Axes );
				Util.PopulateItems( this.chartLayerAxisY2Editor.Items, chartArea.Axes );

				System.Object selectedLayer = this.chartLayersListBox.L.SelectedItem;
				if ( selectedLayer is ChartLayerAppearance )
				{
					ChartLayerAppearance chartLayer = (ChartLayerAppearance)selectedLayer;

					if ( chartLayer.AxisXKey != null )
					{
						// A null or empty key means the layer names no axis of that kind, and the
						// editor's selection is left unchanged.
						if ( chartLayer.AxisXKey.Length > 0 )
							this.chartLayerAxisXEditor.SelectedIndex = this.chartLayerAxisXEditor.FindString( chartLayer.AxisXKey );
					}

					if ( chartLayer.AxisYKey != null )
					{
						if ( chartLayer.AxisYKey.Length > 0 )
							this.chartLayerAxisYEditor.SelectedIndex = this.chartLayerAxisYEditor.FindString( chartLayer.AxisYKey );
					}

					if ( chartLayer.AxisY2Key != null )
					{
						if ( chartLayer.AxisY2Key.Length > 0 )
							this.chartLayerAxisY2Editor.SelectedIndex = this.chartLayerAxisY2Editor.FindString( chartLayer.AxisY2Key );
					}
				}
			}

			// Must invalidate the chart layers because we bypassed the event handlers so
			// the layers don't have a chance to flush their internal caches
			this.ultraChart1.InvalidateLayers( );

			this.noUpdateChart = savedNoUpdateChart;
		}

		private void OnChartLayersCollectionChanged( )
		{
			bool savedNoUpdateChart = this.noUpdateChart;
			this.noUpdateChart = true;

			// The legend's layer list always offers every layer in the chart, whichever legend is
			// selected.
			Util.PopulateItems( this.legendChartLayersListBox.L.Items, this.ultraChart1.CompositeChart.ChartLayers );

			System.Object selectedLegend = this.legendsListbox.L.SelectedItem;

			if ( selectedLegend is CompositeLegend )
			{
				CompositeLegend legend = (CompositeLegend)selectedLegend;

				// Walks the list rather than the legend, so every row gets an explicit true or
				// false; rows that are not layers are always deselected.
				for ( int i = 0; i < this.legendChartLayersListBox.L.Items.Count; i++ )
				{
					ChartLayerAppearance layer = this.legendChartLayersListBox.L.Items[i] as ChartLayerAppearance;
					bool isItemSelected = false;

					if ( layer != null )
						isItemSelected = legend.ChartLayers.Contains( layer );

					this.legendChartLayersListBox.L.SetSelected( i, isItemSelected );
				}
			}

			this.noUpdateChart = savedNoUpdateChart;
		}

		private void OnSeriesCollectionChanged( )
		{
			bool savedNoUpdateChart = this.noUpdateChart;
			this.noUpdateChart = true;

			Util.PopulateItems( this.chartLayerSeriesListBox.L.Items, this.ultraChart1.CompositeChart.Series );

			if ( this.chartLayersListBox.L.SelectedItem is ChartLayerAppearance )
			{
				ChartLayerAppearance chartLayer = this.chartLayersListBox.L.SelectedItem as ChartLayerAppearance;

				// Indexes the list by the chart's series index, so it relies on the list holding
				// the series in the chart's order. Example: if the layer holds only series 2 of 3,
				// rows 0 and 1 are deselected and row 2 is selected.
				for ( int i = 0; i < this.ultraChart1.CompositeChart.Series.Count; i++ )
				{
					ISeries series = this.ultraChart1.CompositeChart.Series[i];
					bool isItemSelected = chartLayer.Series.Contains( series );
					this.chartLayerSeriesListBox.L.SetSelected( i, isItemSelected );
				}
			}

			this.noUpdateChart = savedNoUpdateChart;
		}

		private void OnLegendsCollectionChanged( )
		{
		}



		private void addButtons_Click( object sender, System.EventArgs e )
		{
			if ( sender == addChartAreaButton )
			{
				// Items.Add returns the new row's index, so assigning it selects the new area at
				// once. That raises the selection handler, which resyncs the area editors.
				ChartArea added = new ChartArea( ultraChart1 );

				this.ultraChart1.CompositeChart.ChartAreas.Add( added );
				this.chartAreasListBox.L.SelectedIndex = this.chartAreasListBox.L.Items.Add( added );

				this.OnChartAreasCollectionChanged( );
			}
			else
				if ( sender == addAxisButton )
			{
				( (PopupMenuTool)this.ultraToolbarsManager1.Tools[ "addAxisPopupMenuTool" ] ).ShowPopup( );
			}
			else
				if ( sender == addChartLayerButton )
			{
				ChartLayerAppearance added = new ChartLayerAppearance( ultraChart1 );

				this.ultraChart1.CompositeChart.ChartLayers.Add( added );
				this.chartLayersListBox.L.SelectedIndex = this.chartLayersListBox.L.Items.Add( added );

				this.OnChartLayersCollectionChanged( );
			}
			else
				if ( sender == addSeriesButton )
			{
				( (PopupMenuTool)this.ultraToolbarsManager1.Tools[ "addSeriesPopupMenuTool" ] ).ShowPopup( );
			}
			else
				if ( sender == addLegendButton )
			{
				CompositeLegend added = new CompositeLegend( ultraChart1 );

				this.ultraChart1.CompositeChart.Legends.Add( added );
				this.legendsListbox.L.SelectedIndex = this.legendsListbox.L.Items.Add( added );

				this.OnLegendsCollectionChanged( );
			}
			else
				if ( sender == seriesAddPEButton )
			{
				// Add a paint element
				ISeries series = this.seriesListBox.L.SelectedItem as ISeries;

				if ( series != null )
				{
					// Only reached when a series is selected. The new paint element is appended to
					// that series and selected in the PE list, which puts it in
					// seriesPEPropertyGrid.
					PaintElement added = new PaintElement( );

					series.PEs.Add( added );
					this.seriesPEsListBox.L.SelectedIndex = this.seriesPEsListBox.L.Items.Add( added );
				}
			}

			// Raised after every button, including when a branch did nothing because nothing was
			// selected, or when only a popup menu was shown.
			if ( updated != null )
				updated( this, EventArgs.Empty );
		}

		private void removeButtons_Click( object sender, System.EventArgs e )
		{
			if ( sender == removeChartAreaButton )
			{
				ChartArea removed = this.chartAreasListBox.L.SelectedItem as ChartArea;

				if ( removed != null )
				{
					this.ultraChart1.CompositeChart.ChartAreas.Remove( removed );

					this.chartAreasListBox.L.Items.Remove( removed );

					this.OnChartAreasCollectionChanged( );
				}
			}
			else
				if ( sender == removeAxisButton )
			{
				ChartArea chartArea = this.chartAreasListBox.L.SelectedItem as ChartArea;
				AxisItem removed = this.axesListBox.L.SelectedItem as AxisItem;

				// Both an area and an axis must be selected, because the axis is removed from that
				// area's own collection.
				if ( ( chartArea != null ) && ( removed != null ) )
				{
					chartArea.Axes.Remove( removed );
					this.axesListBox.L.Items.Remove( removed );

					this.OnAxesCollectionChanged( );
				}
			}
			else
				if ( sender == removeChartLayerButton )
			{
				ChartLayerAppearance removed = this.chartLayersListBox.L.SelectedItem as ChartLayerAppearance;

				if ( removed != null )
				{
					this.ultraChart1.CompositeChart.ChartLayers.Remove( removed );
					this.chartLayersListBox.L.Items.Remove( removed );

					this.OnChartLayersCollectionChanged( );
				}
			}
			else
				if ( sender == removeSeriesButton )
			{
				ISeries removed = this.seriesListBox.L.SelectedItem as ISeries;

				if ( removed != null )
				{
					// The series is removed from the chart first, so the refresh below rebuilds
					// the layer series list without it.
					this.ultraChart1.CompositeChart.Series.Remove( removed );
					this.seriesListBox.L.Items.Remove( removed );

					// Explicitly set the grid's data source to null so the grid is cleared.
					this.ultraGrid1.DataSource = null;
					this.ultraGrid1.DataBind( );

					OnSeriesCollectionChanged( );
				}
			}
			else
				if ( sender == removeLegendButton )
			{
				CompositeLegend removed = this.legendsListbox.L.SelectedItem as CompositeLegend;

				if ( removed != null )
				{
					this.ultraChart1.CompositeChart.Legends.Remove( removed );
					this.legendsListbox.L.Items.Remove( removed );

					this.OnLegendsCollectionChanged( );
				}
			}
			else
				if ( sender == seriesRemovePEButton )
			{
				// remove a paint element
				ISeries series = this.seriesListBox.L.SelectedItem as ISeries;

				if ( series != null )
				{
					PaintElement removed = this.seriesPEsListBox.L.SelectedItem as PaintElement;

					if ( removed != null )
					{
						series.PEs.Remove( removed );
						this.seriesPEsListBox.L.Items.Remove( removed );
					}
				}
			}
			if ( updated != null )
				updated( this, EventArgs.Empty );
		}

		#endregion Initially from Old control

		/// <summary>
		/// Handles the popup menu tools opened by the add-axis and add-series buttons, building a
		/// series or an axis from the tool's key. A key not listed creates nothing, and only
		/// Updated is raised.
		/// </summary>
		private void ultraToolbarsManager1_ToolClick( object sender, Infragistics.Win.UltraWinToolbars.ToolClickEventArgs e )
		{
			SeriesBase addedSeries = null;
			AxisItem addedAxis = null;
			switch ( e.Tool.Key )
			{
				case "addNumericSeriesButtonTool":
					addedSeries = new NumericSeries( ultraChart1 );
					break;
				case "addXYSeriesButtonTool":
					addedSeries = new XYSeries( ultraChart1 );
					break;
				case "addXYZSeriesButtonTool":
					addedSeries = new XYZSeries( ultraChart1 );
					break;
				case "addNumericTimeSeriesButtonTool":
					addedSeries = new NumericTimeSeries( ultraChart1 );
					break;
				case "addCandleSeriesButtonTool":
					addedSeries = new CandleSeries( ultraChart1 );
					break;
				case "addGanttSeriesButtonTool":
					addedSeries = new GanttSeries( ultraChart1 );
					break;
				case "addBoxSetSeriesButtonTool":
					addedSeries = new BoxSetSeries( ultraChart1 );
					break;
				case "addXAxisButtonTool":
					addedAxis = new AxisItem( ultraChart1, AxisNumber.X_Axis );
					break;
				case "addYAxisButtonTool":
					addedAxis = new AxisItem( ultraChart1, AxisNumber.Y_Axis );
					break;
				case "addX2AxisButtonTool":
					addedAxis = new AxisItem( ultraChart1, AxisNumber.X2_Axis );
					break;
				case "addY2AxisButtonTool":
					addedAxis = new AxisItem( ultraChart1, AxisNumber.Y2_Axis );
					break;
			}
			// A new axis is only attached when a chart area is selected; otherwise the AxisItem is
			// created and then dropped.
			if ( addedAxis != null )
			{
				ChartArea selectedChartArea = this.chartAreasListBox.L.SelectedItem as ChartArea;
				if ( selectedChartArea != null )
				{
					selectedChartArea.Axes.Add( addedAxis );
					this.axesListBox.L.SelectedIndex = this.axesListBox.L.Items.Add( addedAxis );

					this.OnAxesCollectionChanged( );
				}
			}

			if ( addedSeries != null )
			{
				// Series are added to the composite chart, not to a layer; they are attached to
				// layers later through the selection in chartLayerSeriesListBox.
				this.ultraChart1.CompositeChart.Series.Add( addedSeries );
				this.seriesListBox.L.SelectedIndex = this.seriesListBox.L.Items.Add( addedSeries );

				this.OnSeriesCollectionChanged( );
			}

			if ( updated != null )
				updated( this, EventArgs.Empty );
		}

		private void legendBoundsEditor_ValueChanged( object sender, System.EventArgs e )
		{
			this.SyncLegend( );
		}

		internal bool MoveNext( )
		{
			// Returns false on the last tab without moving. Example: with 4 tabs and index 3
			// selected, 3 equals 4 - 1, so it returns false; from index 2 it selects index 3 and
			// returns true.
			if ( this.ultraTabControl1.SelectedTab.Index == ( this.ultraTabControl1.Tabs.Count - 1 ) )
				return false;

			this.ultraTabControl1.SelectedTab = this.ultraTabControl1.Tabs[ this.ultraTabControl1.SelectedTab.Index + 1 ];
			return true;
		}

		internal bool MovePrevious( )
		{
			// Returns false on the first tab; otherwise it selects the previous tab and returns
			// true.
			if ( this.ultraTabControl1.SelectedTab.Index == 0 )
				return false;

			this.ultraTabControl1.SelectedTab = this.ultraTabControl1.Tabs[ this.ultraTabControl1.SelectedTab.Index - 1 ];
			return true;
		}

		#region Events

		#region Event - Updated

		/// <summary>
		/// Wraps the private updated delegate. The Synchronized attribute makes add and remove lock
		/// on the instance, so concurrent subscribe and unsubscribe calls do not lose a handler.
		/// </summary>
		public event EventHandler Updated
		{
			[System.Runtime.CompilerServices.MethodImpl( System.Runtime.CompilerServices.MethodImplOptions.Synchronized )]
			add
			{
				updated += value;
			}
			[System.Runtime.CompilerServices.MethodImpl( System.Runtime.CompilerServices.MethodImplOptions.Synchronized )]
			remove
			{
				updated -= value;
			}
		}

		#endregion Event - Updated

		#region Event - ultraGrid1_AfterRowInsert

		private void ultraGrid1_AfterRowInsert( object sender, Infragistics.Win.UltraWinGrid.RowEventArgs e )
		{
			// added to initialize any shit loaded in through the default grid.
			if ( e.Row != null )
			{
				// Commits the add row at once, so a newly inserted row is written to the bound
				// data without waiting for the user to leave it.
				if ( e.Row.IsAddRow )
					e.Row.Update( );
			}
		}

		#endregion Event - ultraGrid1_AfterRowInsert

		#region Event - ultraGrid1_AfterRowUpdate

		/// <summary>
		/// A committed grid row changes series data without going through the layers, so the layers
		/// are invalidated to redraw from it.
		/// </summary>
		private void ultraGrid1_AfterRowUpdate( object sender, Infragistics.Win.UltraWinGrid.RowEventArgs e )
		{
			// added to initialize any shit loaded in through the default cahrt on the wizard.
			this.ultraChart1.InvalidateLayers( );
		}

		#endregion Event - ultraGrid1_AfterRowUpdate

		#region Event - editors_Enter

		private void editors_Enter( object sender, System.EventArgs e )
		{
			Infragistics.Win.UltraWinEditors.UltraNumericEditor numeric = sender as Infragistics.Win.UltraWinEditors.UltraNumericEditor;
			// Selecting all of the text on entry lets typing replace the whole value.
			if ( numeric != null )
				numeric.SelectAll( );
		}

		#endregion Event - editors_Enter

		#region Event - editors_MouseWheel

		private void editors_MouseWheel( object sender, System.Windows.Forms.MouseEventArgs e )
		{
			Infragistics.Win.UltraWinEditors.UltraNumericEditor numeric = sender as Infragistics.Win.UltraWinEditors.UltraNumericEditor;
			// Only boxed int values are stepped. A positive delta adds 1; a zero or negative delta
			// subtracts 1 but never goes below 0, so 5 becomes 4 and 0 stays 0.
			if ( ( numeric != null ) && ( numeric.Value is int ) )
				if ( e.Delta > 0 )
					numeric.Value = ( ( int ) numeric.Value ) + 1;
				else
					numeric.Value = Math.Max( 0, ( ( int ) numeric.Value ) - 1 );
		}

		#endregion Event - editors_MouseWheel

		#region Event - propertyGrids_PropertyValueChanged

		private void propertyGrids_PropertyValueChanged( object s, System.Windows.Forms.PropertyValueChangedEventArgs e )
		{
			// Property grid edits write straight into the chart objects, so the layers are
			// invalidated to pick up the new values.
			this.ultraChart1.InvalidateLayers( );
		}

		#endregion Event - propertyGrids_PropertyValueChanged

		#endregion Events
	}
}
