/*
 * A property-grid editor base that finds a chart collection and opens a form on it modally.
 * Subclasses supply the form type and the name of the property to fall back on.
 */
using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// A modal type editor for a chart collection: it opens CollectionEditorFormType on the
	/// collection (the edited value, or else the instance's CollectionPropertyName property).
	/// </summary>
	public abstract class ChartCollectionEditorBase : UITypeEditor
	{
		/// <summary>
		/// The type must derive from Form and have a public constructor taking the collection and a
		/// PropertyDescriptor, because CreateInstance below calls it that way.
		/// </summary>
		protected abstract Type CollectionEditorFormType { get; }

		protected abstract string CollectionPropertyName { get; }

		public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
		{
			return UITypeEditorEditStyle.Modal;
		}

		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			IChartCollection collection = value as IChartCollection;
			PropertyDescriptor property = context != null ? context.PropertyDescriptor : null;
			// When the edited value isn't a collection, the collection is read from the named
			// property of the instance, and that property's descriptor replaces the context's for
			// the form.
			if (collection == null && context != null && context.Instance != null)
			{
				property = TypeDescriptor.GetProperties(context.Instance)[CollectionPropertyName];
				if (property != null)
					collection = property.GetValue(context.Instance) as IChartCollection;
			}
			// With no collection found, no dialog opens and the value comes back unchanged.
			if (collection == null) return value;

			using (Form form = (Form)Activator.CreateInstance(CollectionEditorFormType, new object[] { collection, property }))
			{
				IWindowsFormsEditorService edSvc = provider != null ? (IWindowsFormsEditorService)provider.GetService(typeof(IWindowsFormsEditorService)) : null;
				// The changing and changed notifications bracket the dialog so the designer learns
				// of the edits made inside it.
				if (context != null) context.OnComponentChanging();
				if (edSvc != null)
					edSvc.ShowDialog(form);
				else
					form.ShowDialog();
				if (context != null) context.OnComponentChanged();
			}
			// The same reference is returned, since the form edits the collection in place.
			return value;
		}
	}
}
