// Stand-in for the chart core's renderer and its output containers (Infragistics.UltraChart.Render; not to be
// had here). Draws plainly: the primitives' fills, outlines and texts, onto a bitmap or into SVG / Flash.
namespace Infragistics.UltraChart.Render
{
	using System;
	using System.Collections;
	using System.Drawing;
	using System.Drawing.Drawing2D;
	using System.Globalization;
	using System.IO;
	using System.Text;
	using Infragistics.UltraChart.Core;
	using Infragistics.UltraChart.Core.Primitives;
	using Infragistics.UltraChart.Resources;
	using Infragistics.UltraChart.Shared.Events;
	using Path = Infragistics.UltraChart.Core.Primitives.Path;

	/// <summary>Draws a scene graph.</summary>
	public class ChartRender
	{
		private Bitmap _Image;
		public FlashContainer FlashContainer;
		public SvgContainer SvgContainer;
		public SmoothingMode SmoothingMode = SmoothingMode.AntiAlias;
		private readonly object sender;

		public ChartRender(object sender) { this.sender = sender; }

		public event ChartDrawItemEventHandler ChartDrawItem;

		public Bitmap GetImage() { return _Image; }

		public void RenderChart(SceneGraph scene, int width, int height) { RenderChart(scene, new Size(width, height), new SizeF(96, 96)); }

		/// <summary>Draws the scene into the set container, or else onto a new bitmap of the size and resolution.</summary>
		public void RenderChart(SceneGraph scene, Size size, SizeF dpi)
		{
			if (SvgContainer != null || FlashContainer != null)
			{
				foreach (Primitive p in scene)
				{
					OnDrawItem(p);
					if (SvgContainer != null) SvgContainer.Add(p);
					if (FlashContainer != null) FlashContainer.Add(p);
				}
				return;
			}
			Bitmap bmp = new Bitmap(Math.Max(1, size.Width), Math.Max(1, size.Height));
			bmp.SetResolution(dpi.Width, dpi.Height);
			using (Graphics g = Graphics.FromImage(bmp))
			{
				g.SmoothingMode = SmoothingMode;
				g.Clear(Color.White);
				foreach (Primitive p in scene) { OnDrawItem(p); Draw(g, p); }
			}
			if (_Image != null) _Image.Dispose();
			_Image = bmp;
		}

		private void OnDrawItem(Primitive p)
		{
			if (ChartDrawItem != null) ChartDrawItem(sender, new ChartDrawItemEventArgs(p, p.GetBounds()));
		}

		/// <summary>
		/// Only the solid Fill and Stroke colours and their opacities are read here. A PaintElement
		/// set up as a gradient, hatch or texture is therefore drawn in its plain Fill colour,
		/// whereas UltraChart paints the gradient, hatch or texture.
		/// </summary>
		internal static Color FillOf(Primitive p) { return p.PE == null || p.PE.Fill.IsEmpty ? Color.Empty : Color.FromArgb(p.PE.FillOpacity, p.PE.Fill); }
		internal static Color StrokeOf(Primitive p) { return p.PE == null || p.PE.Stroke.IsEmpty || p.PE.StrokeWidth <= 0 ? Color.Empty : Color.FromArgb(p.PE.StrokeOpacity, p.PE.Stroke); }

		/// <summary>Draws one primitive plainly.</summary>
		public static void Draw(Graphics g, Primitive p)
		{
			Color fill = FillOf(p), stroke = StrokeOf(p);
			int sw = p.PE == null ? 1 : p.PE.StrokeWidth;
			if (p is Text)
			{
				Text t = (Text)p;
				string s = t.GetTextString();
				if (s.Length == 0) return;
				// The label style's Orientation and RotationAngle are never read. Text set to
				// turn, as the rotate label behaviour sets it, is drawn level here, whereas
				// UltraChart draws it at that angle.
				using (StringFormat f = new StringFormat())
				using (Brush b = new SolidBrush(t.labelStyle.FontColor))
				{
					f.Alignment = t.labelStyle.HorizontalAlign;
					f.LineAlignment = t.labelStyle.VerticalAlign;
					f.Trimming = t.labelStyle.Trimming;
					if (!t.labelStyle.WrapText) f.FormatFlags |= StringFormatFlags.NoWrap;
					if (t.labelStyle.ClipText) g.DrawString(s, t.labelStyle.Font, b, t.bounds, f);
					else { f.FormatFlags |= StringFormatFlags.NoClip; g.DrawString(s, t.labelStyle.Font, b, t.bounds, f); }
				}
			}
			else if (p is Box)
			{
				Rectangle r = ((Box)p).rect;
				if (!fill.IsEmpty) using (Brush b = new SolidBrush(fill)) g.FillRectangle(b, r);
				if (!stroke.IsEmpty) using (Pen pen = new Pen(stroke, sw)) g.DrawRectangle(pen, r);
			}
			else if (p is Ellipse)
			{
				Rectangle r = p.GetBounds();
				if (!fill.IsEmpty) using (Brush b = new SolidBrush(fill)) g.FillEllipse(b, r);
				if (!stroke.IsEmpty) using (Pen pen = new Pen(stroke, sw)) g.DrawEllipse(pen, r);
			}
			else if (p is Path)
			{
				Path path = (Path)p;
				if (path.Closed && !fill.IsEmpty) using (Brush b = new SolidBrush(fill)) g.FillPath(b, path.GraphicsPath);
				if (!stroke.IsEmpty) using (Pen pen = new Pen(stroke, path.Closed ? sw : path.LineWidth)) g.DrawPath(pen, path.GraphicsPath);
			}
			else if (p is DataPoint)
			{
				Rectangle r = p.GetBounds();
				r.Inflate(-1, -1);
				using (Brush b = new SolidBrush(fill.IsEmpty ? Color.Black : fill)) g.FillRectangle(b, r);
			}
			else if (p is PointSet)
			{
				foreach (DataPoint d in ((PointSet)p).points) Draw(g, d);
			}
		}
	}

	/// <summary>Collects the primitives as SVG elements and writes the document on CloseFile.</summary>
	public class SvgContainer
	{
		private Stream stream;
		private int width, height;
		private readonly StringBuilder body = new StringBuilder();

		public void CreateFile(Stream stream, string fileName, IChartComponent component, int width, int height, string scriptUrl, string styleUrl)
		{
			this.stream = stream; this.width = width; this.height = height;
			if (stream == null && fileName != null) this.stream = File.Create(fileName);
		}

		private static string Css(Color c) { return c.IsEmpty ? "none" : String.Format("#{0:x2}{1:x2}{2:x2}", c.R, c.G, c.B); }
		private static string N(double d) { return d.ToString("0.##", CultureInfo.InvariantCulture); }
		private static string Esc(string s) { return s.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;"); }

		public void Add(Primitive p)
		{
			Color fill = ChartRender.FillOf(p), stroke = ChartRender.StrokeOf(p);
			string paint = String.Format("fill=\"{0}\" stroke=\"{1}\"", Css(fill), Css(stroke));
			if (p is Text)
			{
				Text t = (Text)p;
				if (t.GetTextString().Length == 0) return;
				// As with the bitmap drawing, rotation is not applied to the text. Every text
				// element is also centred on its bounds whatever the label's alignment.
				body.AppendFormat("<text x=\"{0}\" y=\"{1}\" font-family=\"{2}\" font-size=\"{3}\" text-anchor=\"middle\" fill=\"{4}\">{5}</text>\n",
					N(t.bounds.X + t.bounds.Width / 2.0), N(t.bounds.Y + t.bounds.Height / 2.0 + t.labelStyle.Font.Size / 2), Esc(t.labelStyle.Font.Name), N(t.labelStyle.Font.SizeInPoints), Css(t.labelStyle.FontColor), Esc(t.GetTextString()));
			}
			else if (p is Box)
			{
				Rectangle r = ((Box)p).rect;
				body.AppendFormat("<rect x=\"{0}\" y=\"{1}\" width=\"{2}\" height=\"{3}\" {4}/>\n", r.X, r.Y, r.Width, r.Height, paint);
			}
			else if (p is Ellipse)
			{
				Rectangle r = p.GetBounds();
				body.AppendFormat("<ellipse cx=\"{0}\" cy=\"{1}\" rx=\"{2}\" ry=\"{3}\" {4}/>\n", N(r.X + r.Width / 2.0), N(r.Y + r.Height / 2.0), N(r.Width / 2.0), N(r.Height / 2.0), paint);
			}
			else if (p is Path)
			{
				Path path = (Path)p;
				StringBuilder d = new StringBuilder();
				PointF[] pts = path.GraphicsPath.PathPoints;
				for (int i = 0; i < pts.Length; i++) d.AppendFormat("{0}{1} {2} ", i == 0 ? "M" : "L", N(pts[i].X), N(pts[i].Y));
				if (path.Closed) d.Append("Z");
				body.AppendFormat("<path d=\"{0}\" fill=\"{1}\" stroke=\"{2}\"/>\n", d.ToString().Trim(), path.Closed ? Css(fill) : "none", Css(stroke));
			}
			else if (p is DataPoint)
			{
				Rectangle r = p.GetBounds();
				body.AppendFormat("<rect x=\"{0}\" y=\"{1}\" width=\"{2}\" height=\"{3}\" fill=\"{4}\"/>\n", r.X, r.Y, r.Width, r.Height, Css(fill.IsEmpty ? Color.Black : fill));
			}
		}

		/// <summary>Writes the SVG document; closeStream closes the stream too.</summary>
		public void CloseFile(bool closeStream)
		{
			StreamWriter w = new StreamWriter(stream, new UTF8Encoding(false));
			w.Write("<?xml version=\"1.0\" encoding=\"utf-8\"?>\n");
			w.Write(String.Format("<svg xmlns=\"http://www.w3.org/2000/svg\" width=\"{0}\" height=\"{1}\" viewBox=\"0 0 {0} {1}\">\n", width, height));
			w.Write(body.ToString());
			w.Write("</svg>\n");
			w.Flush();
			if (closeStream) stream.Close();
		}
	}

	/// <summary>Writes a plain Flash movie: one frame with the chart's background colour and one shape per box,
	/// ellipse or path (their outline as straight edges, filled or stroked in the primitive's colours).</summary>
	public class FlashContainer
	{
		private int width, height;
		private Color background = Color.White;
		private readonly System.Collections.Generic.List<Primitive> shapes = new System.Collections.Generic.List<Primitive>();

		public void CreateFile(string fileName, IChartComponent component, int width, int height, string url)
		{
			this.width = width; this.height = height;
		}

		public void Add(Primitive p)
		{
			if (p is Box && p.Row < 0 && p.Column < 0 && shapes.Count == 0 && !ChartRender.FillOf(p).IsEmpty) { background = ChartRender.FillOf(p); return; }
			if (p is Box || p is Ellipse || p is Path) shapes.Add(p);
		}

		/// <summary>Writes the movie (header, background colour, the shapes, one frame) to the stream.</summary>
		public void CloseFile(Stream stream, IChartComponent component)
		{
			MemoryStream body = new MemoryStream();
			Bits rect = new Bits(); rect.Rect(0, width * 20, 0, height * 20); rect.WriteTo(body);
			body.WriteByte(0); body.WriteByte(12);      // 12 frames a second
			body.WriteByte(1); body.WriteByte(0);       // one frame
			WriteTag(body, 9, new byte[] { background.R, background.G, background.B }); // SetBackgroundColor
			for (int i = 0; i < shapes.Count; i++)
			{
				WriteTag(body, 2, DefineShape(i + 1, shapes[i]));                                          // DefineShape
				WriteTag(body, 26, new byte[] { 0x02, (byte)(i + 1), (byte)((i + 1) >> 8), (byte)(i + 1), (byte)((i + 1) >> 8) }); // PlaceObject2 at depth i+1
			}
			WriteTag(body, 1, new byte[0]);             // ShowFrame
			WriteTag(body, 0, new byte[0]);             // End
			byte[] b = body.ToArray();
			int length = 8 + b.Length;
			stream.Write(new byte[] { (byte)'F', (byte)'W', (byte)'S', 6, (byte)length, (byte)(length >> 8), (byte)(length >> 16), (byte)(length >> 24) }, 0, 8);
			stream.Write(b, 0, b.Length);
			stream.Flush();
		}

		private static byte[] DefineShape(int id, Primitive p)
		{
			Point[] pts;
			bool closed = true;
			if (p is Path)
			{
				PointF[] f = ((Path)p).GraphicsPath.PathPoints;
				pts = new Point[f.Length];
				for (int i = 0; i < f.Length; i++) pts[i] = Point.Round(f[i]);
				closed = ((Path)p).Closed;
			}
			else pts = p.GetHull();
			Color fill = ChartRender.FillOf(p), stroke = ChartRender.StrokeOf(p);
			if (!closed) fill = Color.Empty;
			Rectangle r = p.GetBounds();
			MemoryStream m = new MemoryStream();
			m.WriteByte((byte)id); m.WriteByte((byte)(id >> 8));
			Bits bounds = new Bits(); bounds.Rect(r.Left * 20 - 40, r.Right * 20 + 40, r.Top * 20 - 40, r.Bottom * 20 + 40); bounds.WriteTo(m);
			if (fill.IsEmpty) m.WriteByte(0); else { m.WriteByte(1); m.WriteByte(0); m.WriteByte(fill.R); m.WriteByte(fill.G); m.WriteByte(fill.B); }
			int lw = p is Path && !closed ? ((Path)p).LineWidth : (p.PE == null ? 1 : p.PE.StrokeWidth);
			if (stroke.IsEmpty) m.WriteByte(0); else { m.WriteByte(1); m.WriteByte((byte)(lw * 20)); m.WriteByte((byte)((lw * 20) >> 8)); m.WriteByte(stroke.R); m.WriteByte(stroke.G); m.WriteByte(stroke.B); }
			Bits sh = new Bits();
			sh.Put(1, 4); sh.Put(1, 4);                 // one bit for fill and line style indices
			if (pts.Length > 0)
			{
				sh.Put(0, 1); sh.Put(0, 1); sh.Put(stroke.IsEmpty ? 0 : 1, 1); sh.Put(fill.IsEmpty ? 0 : 1, 1); sh.Put(0, 1); sh.Put(1, 1);
				int mb = Math.Max(Bits.Signed(pts[0].X * 20), Bits.Signed(pts[0].Y * 20));
				sh.Put(mb, 5); sh.Put(pts[0].X * 20, mb); sh.Put(pts[0].Y * 20, mb);
				if (!fill.IsEmpty) sh.Put(1, 1);
				if (!stroke.IsEmpty) sh.Put(1, 1);
				int n = pts.Length;
				for (int i = 1; i <= (closed ? n : n - 1); i++)
				{
					Point a = pts[i - 1], b = pts[i % n];
					int dx = (b.X - a.X) * 20, dy = (b.Y - a.Y) * 20;
					if (dx == 0 && dy == 0) continue;
					int nb = Math.Max(2, Math.Max(Bits.Signed(dx), Bits.Signed(dy)));
					sh.Put(1, 1); sh.Put(1, 1); sh.Put(nb - 2, 4); sh.Put(1, 1); sh.Put(dx, nb); sh.Put(dy, nb);
				}
			}
			sh.Put(0, 6);                               // end of shape
			sh.WriteTo(m);
			return m.ToArray();
		}

		private static void WriteTag(Stream s, int code, byte[] data)
		{
			if (data.Length < 63) { int h = (code << 6) | data.Length; s.WriteByte((byte)h); s.WriteByte((byte)(h >> 8)); }
			else { int h = (code << 6) | 0x3f; s.WriteByte((byte)h); s.WriteByte((byte)(h >> 8)); s.Write(BitConverter.GetBytes(data.Length), 0, 4); }
			s.Write(data, 0, data.Length);
		}

		/// <summary>Bit-packed fields of a movie, most significant bit first.</summary>
		private class Bits
		{
			private readonly System.Collections.Generic.List<byte> bytes = new System.Collections.Generic.List<byte>();
			private int pos;
			public void Put(int v, int n) { for (int i = n - 1; i >= 0; i--, pos++) { if (pos % 8 == 0) bytes.Add(0); if (((v >> i) & 1) != 0) bytes[pos / 8] |= (byte)(0x80 >> (pos % 8)); } }
			public static int Signed(int v) { int n = 1; while (v >= (1 << (n - 1)) || v < -(1 << (n - 1))) n++; return n; }
			public void Rect(int xmin, int xmax, int ymin, int ymax)
			{
				int nb = Math.Max(Math.Max(Signed(xmin), Signed(xmax)), Math.Max(Signed(ymin), Signed(ymax)));
				Put(nb, 5); Put(xmin, nb); Put(xmax, nb); Put(ymin, nb); Put(ymax, nb);
			}
			public void WriteTo(Stream s) { s.Write(bytes.ToArray(), 0, bytes.Count); }
		}
	}
}

namespace Infragistics.UltraChart.Render
{
	using System.Drawing;
	using Infragistics.UltraChart.Core.Primitives;

	/// <summary>A drawing surface for primitives.</summary>
	public interface IFGGraphics2D
	{
		Graphics G { get; set; }
		void Draw(Primitive p);
	}

	/// <summary>Draws primitives onto a GDI+ Graphics (ChartRender.Draw).</summary>
	public class GDIRenderer : IFGGraphics2D
	{
		private Graphics g;
		public Graphics G { get { return g; } set { g = value; } }
		public void Draw(Primitive p) { ChartRender.Draw(g, p); }
	}
}
