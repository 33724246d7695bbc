using System.Windows.Forms.Design;

namespace Infragistics.Win.FormattedLinkLabel.Design
{
    /// <summary>
    /// Provides the design-time support for a <see cref="UltraFormattedTextEditor"/> control.
    /// </summary>
	public class UltraFormattedTextEditorDesigner : UltraFormattedTextEditorDesignerBase
	{
        /// <summary>
        /// Initializes a new instance of the <see cref="UltraFormattedTextEditorDesigner"/> class.
        /// </summary>
        public UltraFormattedTextEditorDesigner()
            : base()
		{
		}
    }
}
