/*
 * Edits a chart type in a drop-down control, putting the control into composite mode when the
 * edited object is a chart layer appearance.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Windows.Forms;
using System.Drawing.Design;
using Infragistics.UltraChart.Resources.Editor;
using Infragistics.UltraChart.Resources.Appearance;
using System.Drawing.Drawing2D;

namespace Infragistics.UltraChart.Design
{
	public class ChartTypeEditor : ChartUIEditorBase
	{
		/// <summary>
		/// Gives the base editor the control type it exposes as EditorControl.
		/// </summary>
		public ChartTypeEditor() : base(typeof(ChartTypeCtrl))	{}

		// Create the form, set it up, and display it.
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object val)
		{
			EditorControl.Width = ChartTypeCtrl.CONTROL_WIDTH;
			ChartTypeCtrl ctrlChartType = EditorControl as ChartTypeCtrl;
			ctrlChartType.SetValue(val);
			ctrlChartType.ResetTabs();
			if (context != null && ctrlChartType != null)
			{
				// Composite mode is set only when a context exists.
				bool isComposite = context.Instance is ChartLayerAppearance;
				ctrlChartType.SetComposite(isComposite);
			}
			// The base editor shows the control and returns the chosen value.
			object obj =  base.EditValue(context, provider, val);
			if (ctrlChartType != null)
				ctrlChartType.ResetTabs();

			return obj;

		}
	}
}
