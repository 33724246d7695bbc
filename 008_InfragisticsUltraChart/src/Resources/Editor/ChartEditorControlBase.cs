/*
 * Base user control for drop-down property editors run by a ChartUIEditorBase. It holds the edited
 * component, the property, the type-descriptor context and a working value set through SetValue
 * and read through GetValue. Preview and Apply notify the context and redraw a chart component
 * while keeping the drop-down open. Ok also closes it through the editor's service, and Cancel
 * only closes it.
 */
#region Using directives

using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.UltraChart.Resources;

#endregion // Using directives

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// Summary description for ChartItemEditorControlBase.
	/// </summary>
    [ToolboxItem(false)]
    public class ChartEditorControlBase : System.Windows.Forms.UserControl    
	{
		#region Infragistics Source Cleanup (Region)

		/// <summary>
		/// Edited object; it is redrawn only when it is an IChartComponent.
		/// </summary>
		object component;
		System.ComponentModel.PropertyDescriptor property;
		/// <summary>
		/// Owning editor; its edSvc is used to close the drop-down.
		/// </summary>
		ChartUIEditorBase PropEditor = null;
		System.ComponentModel.ITypeDescriptorContext context = null;

		#endregion // Infragistics Source Cleanup (Region)
		
		/// <summary>
		/// Working value, held between SetValue and GetValue with no checks.
		/// </summary>
		object val;
		/// <summary>
		/// Initialization of the Control
		/// </summary>
		public ChartEditorControlBase()
		{
			
		}
		/// <summary>
		/// Used when the owning editor is known at construction; otherwise set Editor before
		/// calling Ok or Cancel, or they will not close the drop-down.
		/// </summary>
		public ChartEditorControlBase(ChartUIEditorBase editor)
		{
			this.PropEditor = editor;
		}
		public object Component 
		{
			get
			{
				return this.component;
			}
			set
			{
				this.component = value;
			}
		}

		public System.ComponentModel.PropertyDescriptor Property
		{
			get
			{
				return this.property;
			}
			set
			{
				this.property = value;
			}
		}

		public System.ComponentModel.ITypeDescriptorContext Context
		{
			get
			{
				return this.context;
			}
			set
			{
				this.context = value;
			}
		}

		/// <summary>
		/// Redraws first, then raises the change notification so the designer records the edit.
		/// </summary>
		public void Apply()
		{            
			if (this.component is IChartComponent)
				((IChartComponent)this.component).Invalidate(Infragistics.UltraChart.Shared.Styles.CacheLevel.Update);
		    if(this.Context!=null)this.Context.OnComponentChanged();
		}

		/// <summary>
		/// Closes only; it neither notifies the context nor redraws, so nothing is undone here.
		/// </summary>
		public void Cancel()
		{
			if(this.Editor!=null)this.Editor.edSvc.CloseDropDown();
		}

		/// <summary>
		/// The change is reported before closing; the redraw happens only when an editor exists.
		/// </summary>
		public void Ok()
		{
			if(this.Context!=null)this.Context.OnComponentChanged();
			if(this.Editor!=null)
			{
				this.Editor.edSvc.CloseDropDown();
				if (this.component is IChartComponent)
					((IChartComponent)this.component).Invalidate(Infragistics.UltraChart.Shared.Styles.CacheLevel.Update);
			}
		}
		/// <summary>
		/// Same steps as Apply in the reverse order: notify, then redraw.
		/// </summary>
		public void Preview()
		{
			if(this.Context!=null)this.Context.OnComponentChanged();
			if (this.component is IChartComponent)
				((IChartComponent)this.component).Invalidate(Infragistics.UltraChart.Shared.Styles.CacheLevel.Update);
		}

        public ChartUIEditorBase Editor 
		{
            get
			{
				return this.PropEditor;
			}
			set
			{
				this.PropEditor = value;
			}
		}

		#region UIType Editor Code
		/// <summary>
		/// Subclasses can override to push the value into their controls.
		/// </summary>
		public virtual void SetValue(object val)
		{
			this.val=val;
		}
	
		/// <summary>
		/// Returns whatever SetValue last stored, or null if it was never called.
		/// </summary>
		public virtual object GetValue()
		{
			return this.val;
		}
		#endregion
	}
}
