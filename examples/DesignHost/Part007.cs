/*
 * Creates an UltraFormattedTextEditor through a designer host, applies its designer's first-drop
 * defaults and prints the Value they give and the designer's sizing rules with AutoSize on and
 * off. It then shows the design surface in a window and, once that window is shown, fetches the UI
 * type editor declared for Value. It runs that editor with HostContext standing in for a property
 * grid and writes the returned value back through the property descriptor.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using Infragistics.Win.FormattedLinkLabel;

namespace DesignHost
{
	internal static partial class Program
	{
		/// <summary>
		/// The toolbox's part: drops a formatted-text editor on a design surface (its designer comes from [Designer])
		/// and gives it the designer's first-drop defaults; then the property grid's part: edits its Value with the
		/// editor its [Editor] names.
		/// </summary>
		[Job("formatted-text")]
		private static void FormattedText(string[] args)
		{
			DesignSurface surface = new DesignSurface(typeof(Form));
			IDesignerHost host = (IDesignerHost)surface.GetService(typeof(IDesignerHost));
			UltraFormattedTextEditor control = (UltraFormattedTextEditor)host.CreateComponent(typeof(UltraFormattedTextEditor), "ultraFormattedTextEditor1");
			ControlDesigner designer = (ControlDesigner)host.GetDesigner(control);
			Console.WriteLine("designer: " + designer.GetType().FullName);
			// Mono's ControlDesigner has no InitializeNewComponent, so the host calls the older entry.
#pragma warning disable 618
			designer.OnSetComponentDefaults();
#pragma warning restore 618
			Console.WriteLine("first-drop Value: " + control.Value);
			// Bounds are set before the control joins the root form and before AutoSize changes,
			// so the two printed SelectionRules values can differ only through AutoSize.
			control.SetBounds(16, 16, 200, 60);
			((Form)host.RootComponent).Controls.Add(control);
			control.AutoSize = true;
			Console.WriteLine("sizing with AutoSize: " + designer.SelectionRules);
			control.AutoSize = false;
			Console.WriteLine("sizing without AutoSize: " + designer.SelectionRules);
			// A first argument replaces the first-drop Value before the editor opens, so the
			// editor starts from it.
			if (args.Length > 0) control.Value = args[0];

			((Form)host.RootComponent).ClientSize = new Size(300, 120);
			((ISelectionService)host.GetService(typeof(ISelectionService))).SetSelectedComponents(new object[] { control });

			Form window = new Form { Text = "Form1 (designed)", ClientSize = new Size(400, 220), StartPosition = FormStartPosition.Manual, Location = new Point(0, 560) };
			Control view = (Control)surface.View;
			view.Dock = DockStyle.Fill;
			window.Controls.Add(view);
			window.Shown += delegate
			{
				PropertyDescriptor property = TypeDescriptor.GetProperties(control)["Value"];
				UITypeEditor editor = (UITypeEditor)property.GetEditor(typeof(UITypeEditor));
				Console.WriteLine("editor: " + (editor == null ? "none (build with part 006 too)" : editor.GetType().FullName));
				if (editor != null)
				{
					// One object serves as both the type descriptor context and the service
					// provider that EditValue receives.
					HostContext context = new HostContext(control, property);
					object value = editor.EditValue(context, context, property.GetValue(control));
					// The result is written back even when the dialog was cancelled and the editor
					// returned the old value.
					property.SetValue(control, value);
					Console.WriteLine("Value: " + control.Value);
				}
				window.Close();
			};
			Application.Run(window);
			surface.Dispose();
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
			/// <summary>
			/// Only the editor service is offered; editors asking for any other service get null.
			/// </summary>
			public object GetService(Type serviceType) { return serviceType == typeof(IWindowsFormsEditorService) ? this : null; }
			public void CloseDropDown() { }
			/// <summary>
			/// Returns at once without showing the control, so a drop-down editor sees its
			/// drop-down close immediately.
			/// </summary>
			public void DropDownControl(Control control) { }
			public DialogResult ShowDialog(Form dialog)
			{
				// Shown modally with no owner; the caller gets the dialog's own result.
				DialogResult result = dialog.ShowDialog();
				Console.WriteLine(dialog.Text + ": " + result);
				return result;
			}
		}
	}
}
