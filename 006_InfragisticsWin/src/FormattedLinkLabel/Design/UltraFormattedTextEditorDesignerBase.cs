using System.ComponentModel;
using System.ComponentModel.Design;			
using System.Reflection;
using System.Windows.Forms;
using System.Windows.Forms.Design;

namespace Infragistics.Win.FormattedLinkLabel.Design
{
    /// <summary>
    /// Class which encapsulates the shared design-time environment
    /// for <see cref="UltraFormattedTextEditorBase"/> derived controls.
    /// </summary>
    public abstract class UltraFormattedTextEditorDesignerBase : UltraControlDesigner
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="UltraFormattedTextEditorDesignerBase"/> class.
        /// </summary>
        public UltraFormattedTextEditorDesignerBase()
            : base()
        {
        }

        /// <summary>
        /// For internal use only.
        /// </summary>
        public override SelectionRules SelectionRules
        {
            get
            {
                UltraFormattedTextEditorBase fle = this.Control as UltraFormattedTextEditorBase;
                SelectionRules selectionRules = base.SelectionRules;

                // Only disable the top and bottom sizing handles if it is auto-sized,
                // but allow other sizing operations.
                //
                if (fle != null && fle.AutoSize)
                {
                    // Auto-size fixes the height, so only the vertical handles are removed while
                    // moving and other sizing stay allowed.
                    selectionRules = selectionRules & ~SelectionRules.TopSizeable & ~SelectionRules.BottomSizeable;

                    // The link label also doesn't allow sizing its width
                    //
                    if (fle is UltraFormattedLinkLabel)
                        selectionRules = selectionRules & ~SelectionRules.LeftSizeable & ~SelectionRules.RightSizeable;
                }

                return selectionRules;
            }
        }

        /// <summary>
        /// Initializes the component with definite default values
        /// </summary>
        public override void OnSetComponentDefaults()
        {
            base.OnSetComponentDefaults();

            UltraFormattedTextEditorBase editorBase = this.Control as UltraFormattedTextEditorBase;

            // Defaults are applied only when the text is empty or null and the control has a name,
            // so text a user already set is never overwritten.
            if (null != editorBase &&
                (editorBase.Text == null || editorBase.Text.Length == 0) &&
                editorBase.Name != null)
            {
                // set so the name shows up in the designer
                editorBase.Text = editorBase.Name;

                // set the value too so it is serialized
                //
                PropertyDescriptorCollection props = TypeDescriptor.GetProperties(editorBase);
                // The Value property is set through its descriptor rather than directly so the
                // designer sees a property change and serializes it; if no such property exists
                // the step is skipped.
                PropertyDescriptor pd = (null != props ? props.Find("Value", false) : null);
                if (null != pd)
                    pd.SetValue(editorBase, editorBase.Name);
            }
        }
    }
}
