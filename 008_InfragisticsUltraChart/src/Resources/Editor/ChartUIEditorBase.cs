using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms.Design;

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// A drop-down type editor whose control is a ChartEditorControlBase of the given type, made
	/// with this editor as its argument.
	/// </summary>
	public class ChartUIEditorBase : UITypeEditor
	{
		private readonly Type editorControlType;
		private ChartEditorControlBase editorControl;
		public IWindowsFormsEditorService edSvc;

		public ChartUIEditorBase(Type editorControlType)
		{
			this.editorControlType = editorControlType;
		}

		public ChartEditorControlBase EditorControl
		{
			get
			{
				if (editorControl == null)
					editorControl = (ChartEditorControlBase)Activator.CreateInstance(editorControlType, new object[] { this });
				return editorControl;
			}
		}

		public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
		{
			return UITypeEditorEditStyle.DropDown;
		}

		/// <summary>
		/// Drops the control down with the value; the control's value when it closes is the result.
		/// </summary>
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			if (provider == null) return value;
			edSvc = (IWindowsFormsEditorService)provider.GetService(typeof(IWindowsFormsEditorService));
			if (edSvc == null) return value;
			ChartEditorControlBase ctrl = EditorControl;
			ctrl.Context = context;
			ctrl.Component = context != null ? context.Instance : null;
			ctrl.Property = context != null ? context.PropertyDescriptor : null;
			ctrl.SetValue(value);
			edSvc.DropDownControl(ctrl);
			return ctrl.GetValue();
		}
	}
}
