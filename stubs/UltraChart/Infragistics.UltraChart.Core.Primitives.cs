// Stand-in for the chart core's scene-graph primitives (Infragistics.UltraChart.Core.Primitives; not to be had here):
// shapes with a data row/column, a hit test and a hull.
namespace Infragistics.UltraChart.Core.Primitives
{
	using System;
	using System.Drawing;
	using System.Drawing.Drawing2D;
	using Infragistics.UltraChart.Resources.Appearance;
	using Infragistics.UltraChart.Shared.Styles;

	/// <summary>A shape in the scene graph. Row/Column name the data item it shows (-1: none).</summary>
	public abstract class Primitive
	{
		public int Row = -1;
		public int Column = -1;
		public object Value;
		public PaintElement PE = new PaintElement();

		/// <summary>True when the point lies on the shape.</summary>
		public abstract bool HitTest(Point p);
		/// <summary>The points outlining the shape.</summary>
		public abstract Point[] GetHull();
		/// <summary>The rectangle the shape covers.</summary>
		public abstract Rectangle GetBounds();
	}

	public class Box : Primitive
	{
		public Rectangle rect;
		public int Roundness;
		public Box(Rectangle rect) { this.rect = rect; }
		public Box(Rectangle rect, int row, int column, object value) { this.rect = rect; Row = row; Column = column; Value = value; }
		public override bool HitTest(Point p) { return rect.Contains(p); }
		public override Point[] GetHull() { return new Point[] { new Point(rect.Left, rect.Top), new Point(rect.Right, rect.Top), new Point(rect.Right, rect.Bottom), new Point(rect.Left, rect.Bottom) }; }
		public override Rectangle GetBounds() { return rect; }
	}

	/// <summary>An ellipse: p is its top-left corner, p2 its width and height.</summary>
	public class Ellipse : Primitive
	{
		public Point p;
		public Point p2;
		public Ellipse(Point center, int radius) { p = new Point(center.X - radius, center.Y - radius); p2 = new Point(2 * radius, 2 * radius); }
		public Point GetCenterPoint() { return new Point(p.X + p2.X / 2, p.Y + p2.Y / 2); }
		public override bool HitTest(Point pt)
		{
			if (p2.X <= 0 || p2.Y <= 0) return false;
			double rx = p2.X / 2.0, ry = p2.Y / 2.0, dx = pt.X - (p.X + rx), dy = pt.Y - (p.Y + ry);
			return dx * dx / (rx * rx) + dy * dy / (ry * ry) <= 1.0;
		}
		public override Point[] GetHull() { Rectangle r = GetBounds(); return new Point[] { new Point(r.Left, r.Top), new Point(r.Right, r.Top), new Point(r.Right, r.Bottom), new Point(r.Left, r.Bottom) }; }
		public override Rectangle GetBounds() { return new Rectangle(p.X, p.Y, p2.X, p2.Y); }
	}

	/// <summary>A path: closed paths are hit inside, open ones along their line.</summary>
	public class Path : Primitive
	{
		public GraphicsPath GraphicsPath;
		public Point ExclusivePoint = Point.Empty;
		public bool Closed;
		public int LineWidth = 2;
		public Path(GraphicsPath path, bool closed) { GraphicsPath = path; Closed = closed; }
		public override bool HitTest(Point p)
		{
			if (Closed) return GraphicsPath.IsVisible(p);
			using (Pen pen = new Pen(Color.Black, Math.Max(5, LineWidth + 2))) return GraphicsPath.IsOutlineVisible(p, pen);
		}
		public override Point[] GetHull()
		{
			PointF[] pts = GraphicsPath.PathPoints;
			Point[] hull = new Point[pts.Length];
			for (int i = 0; i < pts.Length; i++) hull[i] = Point.Round(pts[i]);
			return hull;
		}
		public override Rectangle GetBounds() { return Rectangle.Round(GraphicsPath.GetBounds()); }
	}

	/// <summary>A data point mark; its hit area is the square of hitTestRadius around it.</summary>
	public class DataPoint : Primitive
	{
		public Point point;
		public int hitTestRadius = 4;
		public DataPoint(Point point) { this.point = point; }
		public override bool HitTest(Point p) { return Math.Abs(p.X - point.X) <= hitTestRadius && Math.Abs(p.Y - point.Y) <= hitTestRadius; }
		public override Point[] GetHull() { return new Point[] { point }; }
		public override Rectangle GetBounds() { return new Rectangle(point.X - hitTestRadius, point.Y - hitTestRadius, 2 * hitTestRadius, 2 * hitTestRadius); }
	}

	/// <summary>A text in a box.</summary>
	public class Text : Primitive
	{
		public Rectangle bounds;
		public LabelStyle labelStyle = new LabelStyle();
		private string _Text = "";
		public Text() { }
		public Text(Rectangle bounds, string text, LabelStyle style) { this.bounds = bounds; _Text = text; if (style != null) labelStyle = style; }
		public void SetTextString(string text) { _Text = text ?? ""; }
		public string GetTextString() { return _Text; }
		/// <summary>The box the text needs at its font and orientation, centred on its bounds.</summary>
		public Rectangle GetActualBounds()
		{
			SizeF s = Infragistics.UltraChart.Core.Util.Platform.GetStringSizePixels(_Text, labelStyle.Font);
			int w = (int)Math.Ceiling(s.Width), h = (int)Math.Ceiling(s.Height);
			if (labelStyle.Orientation == TextOrientation.VerticalLeftFacing || labelStyle.Orientation == TextOrientation.VerticalRightFacing) { int t = w; w = h; h = t; }
			return new Rectangle(bounds.X + (bounds.Width - w) / 2, bounds.Y + (bounds.Height - h) / 2, w, h);
		}
		public override bool HitTest(Point p) { return bounds.Contains(p); }
		public override Point[] GetHull() { return new Point[] { new Point(bounds.Left, bounds.Top), new Point(bounds.Right, bounds.Top), new Point(bounds.Right, bounds.Bottom), new Point(bounds.Left, bounds.Bottom) }; }
		public override Rectangle GetBounds() { return bounds; }
	}

	/// <summary>A set of points drawn with an icon or a character.</summary>
	public class PointSet : Primitive
	{
		public DataPoint[] points;
		public SymbolIcon icon = SymbolIcon.Circle;
		public SymbolIconSize iconSize = SymbolIconSize.Auto;
		public Font characterFont;
		public char character;
		public PointSet(DataPoint[] points, SymbolIcon icon, SymbolIconSize iconSize) { this.points = points; this.icon = icon; this.iconSize = iconSize; }
		public PointSet(DataPoint[] points, Font characterFont, char character) { this.points = points; this.icon = SymbolIcon.Character; this.characterFont = characterFont; this.character = character; }
		public override bool HitTest(Point p) { foreach (DataPoint d in points) if (d.HitTest(p)) return true; return false; }
		public override Point[] GetHull() { Point[] h = new Point[points.Length]; for (int i = 0; i < h.Length; i++) h[i] = points[i].point; return h; }
		public override Rectangle GetBounds() { Rectangle r = Rectangle.Empty; foreach (DataPoint d in points) r = r.IsEmpty ? d.GetBounds() : Rectangle.Union(r, d.GetBounds()); return r; }
	}
}

namespace Infragistics.UltraChart.Core.Util
{
	using System.Drawing;

	public class Geometry
	{
		public static bool PointInsideRectangle(Point p, Rectangle r) { return p.X >= r.Left && p.X <= r.Right && p.Y >= r.Top && p.Y <= r.Bottom; }
	}

	public class Platform
	{
		private static readonly Bitmap measureBitmap = new Bitmap(1, 1);
		/// <summary>The size in pixels of a string drawn in the font.</summary>
		public static SizeF GetStringSizePixels(string text, Font font)
		{
			lock (measureBitmap)
				using (Graphics g = Graphics.FromImage(measureBitmap))
					return g.MeasureString(text ?? "", font);
		}
	}
}

namespace Infragistics.UltraChart.Core.Primitives
{
	using System.Drawing;

	/// <summary>A drawing-state entry of the scene graph (clip region); it covers nothing and is not hit.</summary>
	public class GraphicsContext : Primitive
	{
		private Region clip;
		public void ResetClip() { clip = null; }
		public override bool HitTest(Point p) { return false; }
		public override Point[] GetHull() { return new Point[0]; }
		public override Rectangle GetBounds() { return Rectangle.Empty; }
	}
}
