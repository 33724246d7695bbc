using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using Infragistics.Win.SupportDialogs.FormattedTextEditor;

namespace Infragistics.Win.FormattedLinkLabel.Design
{
    // Added the UITypeEditor since it will work with editors other than the ultra ones such 
    // as the native label and link label
    //
    /// <summary>
    /// Defines a user interface type editor for <see cref="FormattedText"/> objects.
    /// </summary>
    public class FormattedTextUITypeEditor : UITypeEditor
    {
        /// <summary>
        /// Gets the editor style used by the EditValue method.
        /// </summary>
        /// <param name="context">An <see cref="ITypeDescriptorContext"/> that can be used to gain additional context information.</param>
        /// <returns>A <see cref="UITypeEditorEditStyle"/> value that indicates the style of editor used by the EditValue method.</returns>
        public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
        {
            // Modal means the property grid shows an ellipsis button and EditValue opens a
            // blocking dialog rather than a drop-down.
            return UITypeEditorEditStyle.Modal;
        }

        /// <summary>
        /// Edits the specified object value using the editor style indicated by the GetEditStyle method.
        /// </summary>
        /// <param name="context">An <see cref="ITypeDescriptorContext"/> that can be used to gain additional context information.</param>
        /// <param name="provider">An <see cref="IServiceProvider"/> that this editor can use to obtain services.</param>
        /// <param name="value">The object to edit.</param>
        /// <returns>The new value of the object.</returns>
        public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
        {
            if (provider != null)
            {
                IWindowsFormsEditorService service = provider.GetService(typeof(IWindowsFormsEditorService)) as IWindowsFormsEditorService;

                if (service != null)
                {
                    // The editor control is passed only when the property belongs to one; for
                    // other hosts such as a native label the form gets null.
                    UltraFormattedTextEditorBase editor = context != null ? context.Instance as UltraFormattedTextEditorBase : null;

                    FormattedTextUIEditorForm form = new FormattedTextUIEditorForm(editor);
                    form.Value = value;

                    // On any result other than OK the incoming value is returned unchanged, so
                    // cancelling leaves the property as it was.
                    if (service.ShowDialog(form) == DialogResult.OK)
                    {
                        // For a string-typed property the dialog's result is turned into text,
                        // since the property can only hold a string.
                        value = form.Value;

                        // only to string if the we are editing a String property.
                        if (context != null && context.PropertyDescriptor != null && typeof(string) == context.PropertyDescriptor.PropertyType)
                            value = value.ToString();
                    }
                }
            }

            // With no provider or no editor service nothing is shown and the original value is
            // returned.
            return value;
        }
    }
}
