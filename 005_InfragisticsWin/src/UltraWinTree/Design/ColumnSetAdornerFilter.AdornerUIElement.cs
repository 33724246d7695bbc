using System.Drawing;

namespace Infragistics.Win.UltraWinTree.Design
{
	internal partial class ColumnSetAdornerFilter
	{
		internal partial class AdornerUIElement
		{
			/// <summary>
			/// The corners of the diamond a span handle is drawn as: the midpoints of the four sides
			/// of the handle's rectangle, clockwise from the top.
			/// </summary>
			private Point[] CalculateDiamondPoints()
			{
				Rectangle rect = this.Rect;
				int midX = rect.Left + ( rect.Width - 1 ) / 2;
				int midY = rect.Top + ( rect.Height - 1 ) / 2;

				return new Point[]
					{
						new Point( midX, rect.Top ),
						new Point( rect.Right - 1, midY ),
						new Point( midX, rect.Bottom - 1 ),
						new Point( rect.Left, midY )
					};
			}
		}
	}
}
