/*
 * Wraps a borderless text box, docked to fill, inside a user control with a single-line border and
 * three pixels of padding, so the border draws around the text with a margin.
 */
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// A text box inside a bordered panel.
	/// </summary>
	[ToolboxItem(false)]
	public class RoundRectTextBox : UserControl
	{
		private readonly System.Windows.Forms.TextBox textBox = new System.Windows.Forms.TextBox();

		public RoundRectTextBox()
		{
			textBox.Dock = DockStyle.Fill;
			textBox.BorderStyle = BorderStyle.None;
			BorderStyle = BorderStyle.FixedSingle;
			Padding = new Padding(3);
			Controls.Add(textBox);
		}

		/// <summary>
		/// The inner box itself is exposed, so callers read and set its text and handle its events
		/// directly.
		/// </summary>
		public System.Windows.Forms.TextBox TextBox
		{
			get { return textBox; }
		}
	}
}
