/*
 * Gives the property grid a drop-down for picking a chart area. For any instance that provides a
 * chart component, EditValue reads the composite chart's chart areas and lists them. Choosing one
 * closes the list and returns that area. Otherwise the base editor returns the incoming value
 * unchanged.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// Define a PropertyEditor that allows the user to pick a ChartArea.
	/// </summary>
	public class ChartAreaPickerEditor : System.Drawing.Design.UITypeEditor
	{
		/// <summary>
		/// A new list is made on each edit, so it reflects the current chart areas.
		/// </summary>
		private System.Windows.Forms.ListBox _ChartAreasListBox = null;
		public System.Windows.Forms.ListBox ChartAreasListBox
		{
			get
			{
				return this._ChartAreasListBox;
			}
			set
			{
				this._ChartAreasListBox = value;
			}
		}

		/// <summary>
		/// Stored so ChartAreaChanged can close the drop-down.
		/// </summary>
		private System.Windows.Forms.Design.IWindowsFormsEditorService _EditorService = null;
		private System.Windows.Forms.Design.IWindowsFormsEditorService EditorService
		{
			get
			{
				return this._EditorService;
			}
			set
			{
				this._EditorService = value;
			}
		}

		/// <summary>
		/// Unlike AxisPickerEditor, this does not read the property's current value; when nothing
		/// is chosen it relies on the base editor returning value.
		/// </summary>
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			if( context!=null && context.Instance != null && provider != null )
			{            
				// get the editor service
				this.EditorService = (System.Windows.Forms.Design.IWindowsFormsEditorService)provider.GetService(typeof(System.Windows.Forms.Design.IWindowsFormsEditorService));
				
				// Any object that provides a chart component is accepted.
				IProvideChartComponent obj = context.Instance as IProvideChartComponent;
				if( this.EditorService != null && obj != null && obj.ChartComponent != null)
				{
					// Chart areas are taken from the composite chart's appearance object, whatever
					// chart type the instance belongs to.
					Infragistics.UltraChart.Resources.Appearance.ChartAreaCollection CAs = ((Infragistics.UltraChart.Resources.Appearance.CompositeChartAppearance)obj.ChartComponent.GetChartAppearance(Infragistics.UltraChart.Resources.Appearance.ChartAppearanceTypes.CompositeChart)).ChartAreas;
					this.ChartAreasListBox = new ListBox();
					
					// Chart area objects are listed directly, so the selection can be returned as
					// the new value.
					foreach(Infragistics.UltraChart.Resources.Appearance.ChartArea chartArea in CAs)
					{
						this.ChartAreasListBox.Items.Add(chartArea);
					}
	
					// A single selection closes the drop-down at once.
					this.ChartAreasListBox.SelectedIndexChanged += new EventHandler(ChartAreaChanged);                    
					// Blocks until the drop-down is closed.
					this.EditorService.DropDownControl(this.ChartAreasListBox);

					if(this.ChartAreasListBox.SelectedItem != null)
						return this.ChartAreasListBox.SelectedItem;
				}
			}
			// Reached when inputs are missing, the service or component is absent, or no area was
			// chosen.
			return base.EditValue (context, provider, value);
		}

		private void ChartAreaChanged(System.Object sender, System.EventArgs e)
		{
			this.EditorService.CloseDropDown();
		}

		/// <summary>
		/// Makes the grid show a drop-down arrow for this property.
		/// </summary>
		public override System.Drawing.Design.UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
		{
			return System.Drawing.Design.UITypeEditorEditStyle.DropDown;
		}

	}
}
