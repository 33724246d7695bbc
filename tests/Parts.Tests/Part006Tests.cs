/*
 * Tests the design-time support of the formatted-text controls and of the list view. EditorContext
 * plays the part of a property grid. It is both the descriptor context and the editor service that
 * the type editor asks for, and its ShowDialog hands the editor's form to a delegate that acts as
 * the user, then disposes the form. UIService records the form given to ShowDialog and answers
 * Cancel, so the list-view verb can run on a design surface without showing any window.
 */
using System;
using System.ComponentModel;
using System.Linq;
using System.ComponentModel.Design;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using Infragistics.Win.FormattedLinkLabel;
using Infragistics.Win.FormattedLinkLabel.Design;
using Infragistics.Win.SupportDialogs.FormattedTextEditor;
using Infragistics.Win.UltraWinListView;
using Xunit;

namespace Parts.Tests
{
	/// <summary>The formatted-text and list-view design-time pieces.</summary>
	public class Part006Tests
	{
		/// <summary>A property grid's context whose editor service answers the dialog as a user would.</summary>
		private sealed class EditorContext : ITypeDescriptorContext, IWindowsFormsEditorService
		{
			private readonly object instance;
			private readonly PropertyDescriptor property;
			private readonly Func<FormattedTextUIEditorForm, DialogResult> user;
			public EditorContext(object instance, string property, Func<FormattedTextUIEditorForm, DialogResult> user)
			{
				this.instance = instance;
				// The descriptor is looked up by name on the instance, so the property's type
				// decides how the editor returns its value.
				this.property = TypeDescriptor.GetProperties(instance)[property];
				this.user = user;
			}
			public IContainer Container { get { return null; } }
			public object Instance { get { return instance; } }
			public PropertyDescriptor PropertyDescriptor { get { return property; } }
			public void OnComponentChanged() { }
			public bool OnComponentChanging() { return true; }
			/// <summary>
			/// Only the editor service is offered, and every other request gets null.
			/// </summary>
			public object GetService(Type serviceType) { return serviceType == typeof(IWindowsFormsEditorService) ? this : null; }
			public void CloseDropDown() { }
			public void DropDownControl(Control control) { }
			/// <summary>
			/// The using disposes the dialog once the delegate has answered.
			/// </summary>
			public DialogResult ShowDialog(Form dialog) { using (dialog) return user((FormattedTextUIEditorForm)dialog); }
		}

		private sealed class UIService : IUIService
		{
			public Form Shown;
			/// <summary>
			/// Returns a new empty table on each call, so nothing is kept between calls.
			/// </summary>
			public System.Collections.IDictionary Styles { get { return new System.Collections.Hashtable(); } }
			public bool CanShowComponentEditor(object component) { return false; }
			public IWin32Window GetDialogOwnerWindow() { return null; }
			public void SetUIDirty() { }
			public bool ShowComponentEditor(object component, IWin32Window parent) { return false; }
			public DialogResult ShowDialog(Form form) { Shown = form; return DialogResult.Cancel; }
			public void ShowError(string message) { }
			public void ShowError(Exception ex) { }
			public void ShowError(Exception ex, string message) { }
			public void ShowMessage(string message) { }
			public void ShowMessage(string message, string caption) { }
			public DialogResult ShowMessage(string message, string caption, MessageBoxButtons buttons) { return DialogResult.OK; }
			public bool ShowToolWindow(Guid toolWindow) { return false; }
		}

		[Fact]
		public void TypeEditor_ReturnsFormValue_AsStringForStringProperties()
		{
			UltraFormattedLinkLabel label = new UltraFormattedLinkLabel();
			ParsedFormattedTextValue given = new ParsedFormattedTextValue("<b>given</b>");
			ParsedFormattedTextValue edited = new ParsedFormattedTextValue("<i>edited</i>");
			FormattedTextUITypeEditor editor = new FormattedTextUITypeEditor();

			EditorContext asString = new EditorContext(label, "Text", form => { Assert.Same(given, form.Value); form.Value = edited; return DialogResult.OK; });
			// For a string property the edited value comes back as its markup text.
			Assert.Equal("<i>edited</i>", editor.EditValue(asString, asString, given));

			EditorContext asObject = new EditorContext(label, "Value", form => { form.Value = edited; return DialogResult.OK; });
			// For the Value property the edited object itself is returned.
			Assert.Same(edited, editor.EditValue(asObject, asObject, given));

			EditorContext cancelled = new EditorContext(label, "Text", form => { form.Value = edited; return DialogResult.Cancel; });
			// On Cancel the editor returns the value it was given and ignores the change made on
			// the form.
			Assert.Same(given, editor.EditValue(cancelled, cancelled, given));
		}

		[Fact]
		public void Designers_SizingHandlesFollowAutoSize_NewControlsGetTheirName()
		{
			using (DesignSurface surface = new DesignSurface())
			{
				// BeginLoad with the form type creates the root component, so the components
				// created next are sited and get designers.
				surface.BeginLoad(typeof(Form));
				IDesignerHost host = (IDesignerHost)surface.GetService(typeof(IDesignerHost));
				UltraFormattedLinkLabel label = (UltraFormattedLinkLabel)host.CreateComponent(typeof(UltraFormattedLinkLabel), "label1");
				UltraFormattedTextEditor editor = (UltraFormattedTextEditor)host.CreateComponent(typeof(UltraFormattedTextEditor), "editor1");
				ControlDesigner labelDesigner = Assert.IsType<UltraFormattedLinkLabelDesigner>(host.GetDesigner(label));
				ControlDesigner editorDesigner = Assert.IsType<UltraFormattedTextEditorDesigner>(host.GetDesigner(editor));
				SelectionRules vertical = SelectionRules.TopSizeable | SelectionRules.BottomSizeable;
				SelectionRules horizontal = SelectionRules.LeftSizeable | SelectionRules.RightSizeable;

				// Without AutoSize the label can be sized on all four sides.
				Assert.Equal(vertical | horizontal, labelDesigner.SelectionRules & (vertical | horizontal));
				label.AutoSize = true;
				editor.AutoSize = true;
				// With AutoSize the label loses every sizing handle.
				Assert.Equal((SelectionRules)0, labelDesigner.SelectionRules & (vertical | horizontal));
				// The AutoSize editor keeps its horizontal handles, and the label can still be
				// moved.
				Assert.Equal(horizontal, editorDesigner.SelectionRules & (vertical | horizontal));
				Assert.Equal(SelectionRules.Moveable, labelDesigner.SelectionRules & SelectionRules.Moveable);

				label.Text = "";
				// With Text empty, the defaults set both Text and Value to the component's site
				// name.
				labelDesigner.OnSetComponentDefaults();
				Assert.Equal("label1", label.Text);
				Assert.Equal("label1", label.Value);
			}
		}

		[Fact]
		public void ListViewDesigner_VerbOpensDesignerForm()
		{
			UIService ui = new UIService();
			ServiceContainer services = new ServiceContainer();
			// The surface takes its services from this container, so the designer's IUIService is
			// the recording UIService.
			services.AddService(typeof(IUIService), ui);
			using (DesignSurface surface = new DesignSurface(services))
			{
				surface.BeginLoad(typeof(Form));
				IDesignerHost host = (IDesignerHost)surface.GetService(typeof(IDesignerHost));
				UltraListView listView = (UltraListView)host.CreateComponent(typeof(UltraListView), "listView1");
				IDesigner designer = host.GetDesigner(listView);

				DesignerVerb verb = Assert.Single(designer.Verbs.Cast<DesignerVerb>());
				Assert.Equal("UltraListView Designer...", verb.Text);
				verb.Invoke();
				// The verb shows the designer form through IUIService, and that form is disposed
				// once the dialog has returned.
				Assert.Equal("UltraListViewDesignerForm", ui.Shown.GetType().Name);
				Assert.True(ui.Shown.IsDisposed);
			}
		}
	}
}
