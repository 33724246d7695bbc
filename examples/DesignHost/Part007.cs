using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using Infragistics.Win.FormattedLinkLabel;

namespace DesignHost
{
	internal static partial class Program
	{
		/// <summary>The property grid's part: edits a formatted-text control's Value with the editor its [Editor] names.</summary>
		[Job("formatted-text")]
		private static void FormattedText(string[] args)
		{
			UltraFormattedTextEditor control = new UltraFormattedTextEditor();
			control.Name = "ultraFormattedTextEditor1";
			control.Value = args.Length > 0 ? args[0] : "Hello world";
			PropertyDescriptor property = TypeDescriptor.GetProperties(control)["Value"];
			UITypeEditor editor = (UITypeEditor)property.GetEditor(typeof(UITypeEditor));
			Console.WriteLine("editor: " + (editor == null ? "none (build with part 006 too)" : editor.GetType().FullName));
			if (editor == null) return;

			HostContext context = new HostContext(control, property);
			object value = editor.EditValue(context, context, property.GetValue(control));
			property.SetValue(control, value);
			Console.WriteLine("Value: " + control.Value);
		}

		/// <summary>The context and the editor service a property grid gives a modal UI type editor.</summary>
		private sealed class HostContext : ITypeDescriptorContext, IWindowsFormsEditorService
		{
			private readonly object instance;
			private readonly PropertyDescriptor property;
			public HostContext(object instance, PropertyDescriptor property) { this.instance = instance; this.property = property; }
			public IContainer Container { get { return null; } }
			public object Instance { get { return instance; } }
			public PropertyDescriptor PropertyDescriptor { get { return property; } }
			public void OnComponentChanged() { }
			public bool OnComponentChanging() { return true; }
			public object GetService(Type serviceType) { return serviceType == typeof(IWindowsFormsEditorService) ? this : null; }
			public void CloseDropDown() { }
			public void DropDownControl(Control control) { }
			public DialogResult ShowDialog(Form dialog)
			{
				DialogResult result = dialog.ShowDialog();
				Console.WriteLine(dialog.Text + ": " + result);
				return result;
			}
		}
	}
}
