#region Using directives

using System;
using System.ComponentModel;
using Microsoft.Win32;

using System.Windows.Forms;

using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinEditors;

using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Core;
using Infragistics.UltraChart.Core.Primitives;
using Infragistics.UltraChart.Core.Data;
using Infragistics.UltraChart.Core.Layout;
using Infragistics.UltraChart.Data;
using Infragistics.UltraChart.Events;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.UIHandlers;
using Infragistics.UltraChart.Data.Series;
using Infragistics.UltraChart.Data.Annotations;
using Infragistics.Shared.Serialization;
using Infragistics.Shared;
using Infragistics.Shared.Collections;
using Infragistics.Win.UltraWinChart;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinToolbars;
#endregion //Using directives

namespace Infragistics.UltraChart.Design
{
	[System.ComponentModel.ToolboxItem( false )]
	public partial class CompositeChartWizardPane : System.Windows.Forms.UserControl
	{
		#region Fields

		private System.ComponentModel.IContainer components;
		private UltraTabSharedControlsPage ultraTabSharedControlsPage1;
		private UltraTabPageControl ultraTabPageControl1;
		private UltraTabPageControl ultraTabPageControl2;
		private UltraLabel ultraLabel3;
		private UltraTabPageControl ultraTabPageControl3;
		private UltraTabPageControl ultraTabPageControl4;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.Panel panel1;
		private UltraButton removeChartAreaButton;
		private UltraButton addChartAreaButton;
		private UltraTabSharedControlsPage ultraTabSharedControlsPage2;
		private UltraTabPageControl ultraTabPageControl9;
		private UltraTabPageControl ultraTabPageControl10;
		private UltraTabControl chartAreasTabControl;
		private UltraPropPagePropertyGrid chartAreaPEPropertyGrid;
		private RoundBorderListBox chartLayersListBox;
		private System.Windows.Forms.GroupBox groupBox2;
		private UltraLabel ultraLabel7;
		private UltraTabPageControl ultraTabPageControl5;
		private UltraLabel compositeChartAxesTabLabel;
		private System.Windows.Forms.GroupBox groupBox3;
		private RoundBorderListBox axesListBox;
		private System.Windows.Forms.Panel panel2;
		private System.Windows.Forms.Panel chartPanel;
		private UltraTabControl ultraTabControl2;
		private UltraTabSharedControlsPage ultraTabSharedControlsPage3;
		private UltraTabPageControl ultraTabPageControl6;
		private UltraLabel ultraLabel8;
		private UltraLabel ultraLabel9;
		private UltraButton addAxisButton;
		private UltraButton removeAxisButton;
		private UltraComboEditor axisOrientationEditor;
		private UltraNumericEditor axisExtentEditor;
		private System.Windows.Forms.Panel panel3;
		private UltraButton removeChartLayerButton;
		private UltraButton addChartLayerButton;
		private UltraTabPageControl ultraTabPageControl7;
		private UltraTabPageControl ultraTabPageControl8;
		private UltraPropPagePropertyGrid axisItemLabelsPropertyGrid;
		private UltraPropPagePropertyGrid axisSeriesLabelsPropertyGrid;
		private UltraLabel ultraLabel10;
		private UltraComboEditor axisDataTypeEditor;
		private UltraComboEditor axisSetLabelAxisTypeEditor;
		private UltraLabel axisSetLabelAxisTypeLabel;
		private UltraTabSharedControlsPage ultraTabSharedControlsPage4;
		private UltraTabPageControl ultraTabPageControl11;
		private UltraLabel ultraLabel14;
		private UltraComboEditor chartLayerChartTypeEditor;
		private UltraTabPageControl ultraTabPageControl12;
		private UltraTabPageControl ultraTabPageControl13;
		private UltraTabPageControl ultraTabPageControl14;
		private UltraLabel ultraLabel11;
		private UltraComboEditor chartLayerChartAreaEditor;
		private UltraComboEditor chartLayerAxisXEditor;
		private UltraLabel chartLayerAxisXLabel;
		private UltraComboEditor chartLayerAxisYEditor;
		private UltraComboEditor chartLayerAxisY2Editor;
		private UltraLabel chartLayerAxisInformationLabel;
		private UltraGrid ultraGrid1;
		private System.Windows.Forms.RadioButton radioButton1;
		private System.Windows.Forms.GroupBox groupBox4;
		private System.Windows.Forms.Panel panel4;
		private UltraTabControl ultraTabControl4;
		private UltraTabSharedControlsPage ultraTabSharedControlsPage5;
		private UltraTabPageControl ultraTabPageControl15;
		private UltraToolbarsManager ultraToolbarsManager1;
		private UltraToolbarsDockArea _CompositeChartWizardPane_Toolbars_Dock_Area_Left;
		private UltraToolbarsDockArea _CompositeChartWizardPane_Toolbars_Dock_Area_Right;
		private UltraToolbarsDockArea _CompositeChartWizardPane_Toolbars_Dock_Area_Top;
		private UltraToolbarsDockArea _CompositeChartWizardPane_Toolbars_Dock_Area_Bottom;
		private UltraButton removeSeriesButton;
		private UltraButton addSeriesButton;
		private RoundBorderListBox seriesListBox;
		private System.Windows.Forms.GroupBox groupBox5;
		private System.Windows.Forms.Panel panel5;
		private UltraButton removeLegendButton;
		private UltraButton addLegendButton;
		private UltraTabControl ultraTabControl5;
		private UltraTabSharedControlsPage ultraTabSharedControlsPage6;
		private UltraTabPageControl ultraTabPageControl16;
		private UltraTabPageControl ultraTabPageControl17;
		private UltraLabel ultraLabel15;
		private RoundBorderListBox legendsListbox;
		private RoundBorderListBox legendChartLayersListBox;
		private BoundsEditor chartAreaBoundsEditor;
		private BoundsEditor legendBoundsEditor;
		private UltraTabPageControl ultraTabPageControl18;
		private UltraPropPagePropertyGrid legendPEPropertyGrid;
		private RoundBorderListBox chartLayerSeriesListBox;
		private UltraLabel ultraLabel1;
		private UltraTabPageControl ultraTabPageControl19;
		private System.Windows.Forms.Panel panel6;
		private RoundBorderListBox seriesPEsListBox;
		private System.Windows.Forms.Panel panel7;
		private UltraButton seriesRemovePEButton;
		private UltraButton seriesAddPEButton;
		private System.Windows.Forms.Splitter splitter1;
		private UltraPropPagePropertyGrid seriesPEPropertyGrid;
		private UltraPropPagePropertyGrid chartLayerChartTypeAppearancePropertyGrid;
		private UltraTabControl chartLayerTabControl;
		private UltraLabel chartLayerAxisY2Label;
		private UltraLabel chartLayerAxisYLabel;
		private UltraTextEditor seriesLabelEditor;
		private UltraLabel ultraLabel2;
		private UltraCheckEditor axisSmartTicksEditor;
		private Infragistics.Win.UltraWinChart.UltraChart ultraChart1;
		private RoundBorderListBox chartAreasListBox;
		internal UltraTabControl ultraTabControl1;
		private System.EventHandler eventHandler1;
		private System.EventHandler eventHandler2;
		private bool noUpdateChart = false;

		#endregion //Fields

		#region Constructor

		public CompositeChartWizardPane()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

		#endregion //Constructor

		#region Dispose

		
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#endregion Dispose

		#region SetComponent
		internal void SetComponent(Infragistics.Win.UltraWinChart.UltraChart chart)
		{
			this.ultraChart1 = chart;
			if (chart.Parent != null)
			{
				chart.Parent.Controls.Remove(chart);
			}
			chartPanel.Controls.Add( chart );
            chart.Dock = DockStyle.Fill;	
			
			this.ultraChart1.ChartType = ChartType.CompositeChart;

			Util.PopulateItems( this.chartLayerChartAreaEditor.Items, this.ultraChart1.CompositeChart.ChartAreas );
			Util.PopulateItems( this.chartLayerSeriesListBox.L.Items, this.ultraChart1.CompositeChart.Series );

			Util.PopulateItems( this.chartAreasListBox.L.Items, this.ultraChart1.CompositeChart.ChartAreas );
			if ( this.chartAreasListBox.L.Items.Count > 0 )
				this.chartAreasListBox.L.SelectedIndex = 0;

			Util.PopulateItems( this.chartLayersListBox.L.Items, this.ultraChart1.CompositeChart.ChartLayers );
			if ( this.chartLayersListBox.L.Items.Count > 0 )
				this.chartLayersListBox.L.SelectedIndex = 0;

			Util.PopulateItems( this.seriesListBox.L.Items, this.ultraChart1.CompositeChart.Series );
			if ( this.seriesListBox.L.Items.Count > 0 )
				this.seriesListBox.L.SelectedIndex = 0;

			ChartLayerAppearance selectedLayer = this.chartLayersListBox.L.SelectedItem as ChartLayerAppearance;
			if ( selectedLayer != null )
			{
				for ( int idx = 0; idx < this.chartLayerSeriesListBox.L.Items.Count; idx++ )
				{
					ISeries ser = this.chartLayerSeriesListBox.L.Items[idx] as ISeries;
					bool bIsSelected = ser != null && selectedLayer.Series.Contains( ser );
					this.chartLayerSeriesListBox.L.SetSelected( idx, bIsSelected );
				}
			}

			Util.PopulateItems( this.legendsListbox.L.Items, this.ultraChart1.CompositeChart.Legends );
			if ( this.legendsListbox.L.Items.Count > 0 )
				this.legendsListbox.L.SelectedIndex = 0;

			CompositeLegend selectedLegend = this.legendsListbox.L.SelectedItem as CompositeLegend;
			if ( selectedLegend != null )
			{
				for ( int idx = 0; idx < this.legendChartLayersListBox.L.Items.Count; idx++ )
				{
					ChartLayerAppearance	app = this.legendChartLayersListBox.L.Items[idx] as ChartLayerAppearance;
					bool bSelected = app != null && selectedLegend.ChartLayers.Contains( app );
					this.legendChartLayersListBox.L.SetSelected( idx, bSelected );
				}
			}
		}
		#endregion //SetComponent
	}
}
