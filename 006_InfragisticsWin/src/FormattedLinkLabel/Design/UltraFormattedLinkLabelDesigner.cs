using System.Windows.Forms.Design;

namespace Infragistics.Win.FormattedLinkLabel.Design
{
    /// <summary>
    /// Provides the design-time support for a <see cref="UltraFormattedLinkLabel"/> control.
    /// </summary>
	public class UltraFormattedLinkLabelDesigner : UltraFormattedTextEditorDesignerBase
	{
        /// <summary>
        /// Initializes a new instance of the <see cref="UltraFormattedLinkLabelDesigner"/> class.
        /// </summary>
        public UltraFormattedLinkLabelDesigner()
            : base()
		{
		}
    }
}
