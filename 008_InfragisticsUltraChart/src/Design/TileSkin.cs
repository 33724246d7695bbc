using System.Drawing;

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// Cuts a sheet of equally sized tiles into separate images, row by row.
	/// </summary>
	internal class TileSkin
	{
		internal class Element
		{
			private Bitmap image;

			internal Element(Bitmap image)
			{
				this.image = image;
			}

			public Bitmap Image
			{
				get { return image; }
			}
		}

		private readonly Element[] elements;

		/// <param name="sheet">the tile sheet</param>
		/// <param name="tileSize">size of one tile</param>
		/// <param name="grid">columns (Width) and rows (Height) of tiles</param>
		/// <param name="spacing">gap between neighbouring tiles</param>
		/// <param name="padding">offset of the first tile from the sheet's top left corner</param>
		public TileSkin(Bitmap sheet, Size tileSize, Size grid, Size spacing, Size padding)
		{
			elements = new Element[grid.Width * grid.Height];
			for (int row = 0; row < grid.Height; row++)
			{
				for (int col = 0; col < grid.Width; col++)
				{
					Rectangle r = new Rectangle(
						padding.Width + col * (tileSize.Width + spacing.Width),
						padding.Height + row * (tileSize.Height + spacing.Height),
						tileSize.Width, tileSize.Height);
					elements[row * grid.Width + col] = new Element(sheet.Clone(r, sheet.PixelFormat));
				}
			}
		}

		public Element[] Elements
		{
			get { return elements; }
		}

		public void MakeTransparent(Color color)
		{
			foreach (Element e in elements)
				e.Image.MakeTransparent(color);
		}
	}
}
