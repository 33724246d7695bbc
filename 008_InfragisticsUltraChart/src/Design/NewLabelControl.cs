/*
 * A user control that stacks a fixed-height heading label above a description label that fills the
 * rest, and keeps the heading a bold copy of the control's font whenever that font changes.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// A heading (Text1, bold) over a description (Text2), as the wizard's tabs show them.
	/// </summary>
	[ToolboxItem(false)]
	public class NewLabelControl : UserControl
	{
		private readonly Label heading = new Label();
		private readonly Label description = new Label();

		public NewLabelControl()
		{
			heading.Dock = DockStyle.Top;
			heading.Height = 20;
			description.Dock = DockStyle.Fill;
			// Docking lays out the last-added control first, so the heading claims its top strip
			// and the description fills what remains.
			Controls.Add(description);
			Controls.Add(heading);
			// Called once here so both labels take the initial font before any change event.
			OnFontChanged(System.EventArgs.Empty);
		}

		public string Text1
		{
			get { return heading.Text; }
			set { heading.Text = value; }
		}

		public string Text2
		{
			get { return description.Text; }
			set { description.Text = value; }
		}

		protected override void OnFontChanged(System.EventArgs e)
		{
			base.OnFontChanged(e);
			heading.Font = new Font(Font, FontStyle.Bold);
			description.Font = Font;
		}
	}
}
