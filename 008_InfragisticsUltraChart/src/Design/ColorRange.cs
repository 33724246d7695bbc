/*
 * Small user control that paints a horizontal gradient across its whole client area, from
 * StartColor at the left edge to EndColor at the right.
 */
#region Using directives

using System.Drawing;
using System.Drawing.Design;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing.Drawing2D;

using Infragistics.UltraChart.Shared.Styles;

#endregion

namespace Infragistics.UltraChart.Design 
{
	[ToolboxItem(false)]
	public class ColorRange : System.Windows.Forms.UserControl
	{
		private System.Drawing.Color _start;
		private System.Drawing.Color _end;
		private System.ComponentModel.Container components = null;

		public ColorRange()
		{
			InitializeComponent();
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// The setters only store the colour and do not repaint, so a change shows at the next
		/// paint unless the caller invalidates the control.
		/// </summary>
		public System.Drawing.Color StartColor
		{
			get{return _start;}
			set{_start=value;}
		}

		public System.Drawing.Color EndColor
		{
			get{return _end;}
			set{_end=value;}
		}

		#region Windows Form Designer generated code
		private void InitializeComponent()
		{
			this.Name = "ColorRange";
			this.Size = new System.Drawing.Size(160, 32);
			this.Paint += new System.Windows.Forms.PaintEventHandler(this.ColorRange_Paint);

		}
		#endregion

		/// <summary>
		/// Skips painting when the control has zero width or height, since a LinearGradientBrush
		/// cannot be built over an empty rectangle. The brush is disposed after the fill.
		/// </summary>
		private void ColorRange_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
		{
			// the range: from the start colour at the left to the end colour at the right
			if (ClientRectangle.Width <= 0 || ClientRectangle.Height <= 0) return;
			using (LinearGradientBrush brush = new LinearGradientBrush(ClientRectangle, _start, _end, LinearGradientMode.Horizontal))
				e.Graphics.FillRectangle(brush, ClientRectangle);
		}

	}
}
