using System.Drawing;
using System.Drawing.Drawing2D;

namespace Infragistics.Win.AppStyling.Runtime
{
	/// <summary>
	/// The AppStylist's drawing helpers: here the appearance preview its draw filters paint in place of images.
	/// </summary>
	internal class AppStylistSupport
	{
		/// <summary>
		/// Draws the appearance into the rectangle: its back colour (with BackColor2 as a gradient), a sample
		/// letter in its fore colour (bold when the font is) and its border colour around it.
		/// </summary>
		internal void DrawAppearancePreview( Infragistics.Win.Appearance appearance, Graphics graphics, Rectangle rect )
		{
			if ( rect.Width < 2 || rect.Height < 2 )
				return;

			Rectangle inner = new Rectangle( rect.X, rect.Y, rect.Width - 1, rect.Height - 1 );
			Color backColor = appearance.BackColor.IsEmpty ? SystemColors.Window : appearance.BackColor;
			GradientStyle gradient = appearance.BackGradientStyle;

			if ( !appearance.BackColor2.IsEmpty && gradient != GradientStyle.Default && gradient != GradientStyle.None )
			{
				float angle = gradient == GradientStyle.Horizontal ? 0f
					: gradient == GradientStyle.ForwardDiagonal ? 45f
					: gradient == GradientStyle.BackwardDiagonal ? 135f
					: 90f;
				using ( LinearGradientBrush brush = new LinearGradientBrush( rect, backColor, appearance.BackColor2, angle ) )
					graphics.FillRectangle( brush, inner );
			}
			else
			{
				using ( SolidBrush brush = new SolidBrush( backColor ) )
					graphics.FillRectangle( brush, inner );
			}

			FontStyle style = appearance.FontData.Bold == DefaultableBoolean.True ? FontStyle.Bold : FontStyle.Regular;
			Color foreColor = appearance.ForeColor.IsEmpty ? SystemColors.ControlText : appearance.ForeColor;
			using ( Font font = new Font( FontFamily.GenericSansSerif, rect.Height * 0.6f, style, GraphicsUnit.Pixel ) )
			using ( SolidBrush brush = new SolidBrush( foreColor ) )
			using ( StringFormat format = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center } )
				graphics.DrawString( "A", font, brush, rect, format );

			using ( Pen pen = new Pen( appearance.BorderColor.IsEmpty ? SystemColors.ControlDark : appearance.BorderColor ) )
				graphics.DrawRectangle( pen, inner );
		}
	}
}
