/*
 * Gives the property grid a drop-down for picking an axis. When the edited object is a chart layer
 * whose chart area has axes, EditValue fills a new list with those axes and shows it under the
 * grid row. Choosing an entry closes the drop-down, and the chosen axis becomes the new value. If
 * nothing is chosen, the property's current value is kept.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// Define a PropertyEditor that allows the user to pick an Axis.
	/// </summary>
	public class AxisPickerEditor : System.Drawing.Design.UITypeEditor
	{
		/// <summary>
		/// Rebuilt on every EditValue call, so it never shows axes from an earlier edit.
		/// </summary>
		private System.Windows.Forms.ListBox _AxesListBox = null;
		public System.Windows.Forms.ListBox AxesListBox
		{
			get
			{
				return this._AxesListBox;
			}
			set
			{
				this._AxesListBox = value;
			}
		}

		/// <summary>
		/// Kept in a field so AxisChanged can close the drop-down that EditValue opened.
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
		/// Without a context, an instance or a provider, the method falls through to the base
		/// editor, which returns value unchanged.
		/// </summary>
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			if(context!=null && context.Instance != null && provider != null)
			{
				object val = null;
				// The current value is read now so it can be returned if the user closes the list
				// without choosing.
				if(context.PropertyDescriptor != null)
					val = context.PropertyDescriptor.GetValue(context.Instance);
			    this.EditorService = (System.Windows.Forms.Design.IWindowsFormsEditorService)provider.GetService(typeof(System.Windows.Forms.Design.IWindowsFormsEditorService));
				// Only chart layers are handled here; any other instance type ends in the base
				// call.
				ChartLayerAppearance obj = context.Instance as ChartLayerAppearance;
				if(this.EditorService != null && obj != null && obj.ChartArea != null && obj.ChartArea.Axes != null )
				{
					this.AxesListBox = new System.Windows.Forms.ListBox();
					
					// Items are the axis objects themselves, so the selected item can be returned
					// directly as the new value.
					foreach(AxisItem axItem in obj.ChartArea.Axes)
					{
						this.AxesListBox.Items.Add(axItem);
					}
	
					// Closing on selection change makes one click both choose and commit.
					this.AxesListBox.SelectedIndexChanged += new EventHandler(AxisChanged);                    
					// Blocks until the drop-down closes, through AxisChanged or by the user
					// dismissing it.
					this.EditorService.DropDownControl(this.AxesListBox);

					// A non-null selection wins; otherwise the value read before opening is
					// returned.
					if(this.AxesListBox.SelectedItem != null)
						return this.AxesListBox.SelectedItem;
					else
						return val;
				}
			}
			return base.EditValue (context, provider, value);
		}

		private void AxisChanged(System.Object sender, System.EventArgs e)
		{
			this.EditorService.CloseDropDown();
		}

		/// <summary>
		/// DropDown style makes the grid show an arrow button that calls EditValue.
		/// </summary>
		public override System.Drawing.Design.UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
		{
			return System.Drawing.Design.UITypeEditorEditStyle.DropDown;
		}
	}
}
