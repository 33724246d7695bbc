using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// A small picture of the chart's axes: a frame with a line for each visible X, Y, X2 and Y2
	/// axis of the Grid it shows. A click on an axis's place in the frame shows or hides that axis.
	/// </summary>
	[ToolboxItem(false)]
	public class GridControl : Control
	{
		private ChartGridAppearance grid;
		private PaintElement pe;

		public GridControl()
		{
			SetStyle(ControlStyles.ResizeRedraw | ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer, true);
		}

		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public ChartGridAppearance Grid
		{
			get { return grid; }
			set { grid = value; Invalidate(); }
		}

		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public PaintElement PE
		{
			get { return pe; }
			set { pe = value; Invalidate(); }
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			Rectangle r = ClientRectangle;
			r.Inflate(-10, -10);
			if (r.Width <= 0 || r.Height <= 0) return;
			if (pe != null)
				using (Brush b = new SolidBrush(pe.Fill)) e.Graphics.FillRectangle(b, r);
			e.Graphics.DrawRectangle(Pens.LightGray, r);
			if (grid == null) return;
			using (Pen p = new Pen(Color.Black, 2))
			{
				if (grid.X.Visible) e.Graphics.DrawLine(p, r.Left, r.Bottom, r.Right, r.Bottom);
				if (grid.Y.Visible) e.Graphics.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom);
				if (grid.X2.Visible) e.Graphics.DrawLine(p, r.Left, r.Top, r.Right, r.Top);
				if (grid.Y2.Visible) e.Graphics.DrawLine(p, r.Right, r.Top, r.Right, r.Bottom);
			}
		}

		protected override void OnMouseClick(MouseEventArgs e)
		{
			if (grid != null)
			{
				Rectangle r = ClientRectangle;
				r.Inflate(-10, -10);
				// the axis whose place (where OnPaint draws its line) is within a few pixels of the click
				const int near = 4;
				bool acrossX = e.X >= r.Left - near && e.X <= r.Right + near, acrossY = e.Y >= r.Top - near && e.Y <= r.Bottom + near;
				AxisAppearance axis = acrossX && Math.Abs(e.Y - r.Bottom) <= near ? grid.X
					: acrossY && Math.Abs(e.X - r.Left) <= near ? grid.Y
					: acrossX && Math.Abs(e.Y - r.Top) <= near ? grid.X2
					: acrossY && Math.Abs(e.X - r.Right) <= near ? grid.Y2 : null;
				if (axis != null)
				{
					// the axis's labels go with it, as the Axes page's Visible box has them
					axis.Labels.Visible = axis.Visible = !axis.Visible;
					Invalidate();
				}
			}
			// raised after the toggle, so MouseClick's handlers see the axis as it now is
			base.OnMouseClick(e);
		}
	}
}
