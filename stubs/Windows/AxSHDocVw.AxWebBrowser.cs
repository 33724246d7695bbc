// Stand-in for AxSHDocVw.AxWebBrowser, the ActiveX wrapper of the Windows web browser control (not to be had here):
// a control that shows the HTML put into Document.body.innerhtml, drawing its text with the fonts, sizes, colours,
// line breaks and centring that the tags (font, b, i, br, p, div, center, body bgcolor) ask for.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace AxSHDocVw
{
    /// <summary>The document of the browser (what late-bound callers reach as Document.body).</summary>
    public class HtmlDocumentStandIn
    {
        private readonly HtmlBodyStandIn theBody;
        internal HtmlDocumentStandIn(AxWebBrowser owner) { theBody = new HtmlBodyStandIn(owner); }
        public HtmlBodyStandIn body { get { return theBody; } }
    }

    /// <summary>The body of the document: setting innerhtml (late-bound names are not case-sensitive) shows it.</summary>
    public class HtmlBodyStandIn
    {
        private readonly AxWebBrowser owner;
        internal HtmlBodyStandIn(AxWebBrowser owner) { this.owner = owner; }
        public string innerhtml { get { return owner.Html; } set { owner.Html = value ?? ""; } }
    }

    public class AxWebBrowser : Control, ISupportInitialize
    {
        private struct Piece { public string Text; public Font Font; public Color Color; public bool Break; public bool Center; }

        private readonly HtmlDocumentStandIn document;
        private string html = "";
        private List<Piece> pieces = new List<Piece>();

        public AxWebBrowser()
        {
            document = new HtmlDocumentStandIn(this);
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
            BackColor = Color.White;
        }

        public ContainerControl ContainingControl { get; set; }
        public AxHost.State OcxState { get; set; }
        /// <summary>Never busy: the HTML is shown as soon as it is set.</summary>
        public bool Busy { get { return false; } }
        /// <summary>
        /// Only body.innerhtml can be reached through this object, not the real browser's full HTML
        /// document.
        /// </summary>
        public object Document { get { return document; } }

        internal string Html
        {
            get { return html; }
            set { html = value; Parse(); Invalidate(); }
        }

        public void BeginInit() { }
        public void EndInit() { }

        private void Parse()
        {
            List<Piece> list = new List<Piece>();
            Stack<Font> fonts = new Stack<Font>();
            Stack<Color> colors = new Stack<Color>();
            fonts.Push(Font);
            colors.Push(ForeColor);
            int center = 0;
            Color back = Color.White;
            foreach (Match m in Regex.Matches(html, @"<(/?)([a-zA-Z0-9]+)([^>]*)>|([^<]+)"))
            {
                if (m.Groups[4].Success)
                {
                    string text = System.Net.WebUtility.HtmlDecode(Regex.Replace(m.Groups[4].Value, @"\s+", " "));
                    if (text.Length > 0) list.Add(new Piece { Text = text, Font = fonts.Peek(), Color = colors.Peek(), Center = center > 0 });
                    continue;
                }
                bool closing = m.Groups[1].Value == "/";
                string tag = m.Groups[2].Value.ToLowerInvariant();
                string attrs = m.Groups[3].Value;
                // Tags not handled here, such as tables, lists, links, images, script and style,
                // are dropped, but their text is still drawn, script and style contents included,
                // whereas the real browser lays these out or hides them.
                switch (tag)
                {
                    case "br":
                        list.Add(new Piece { Break = true, Font = fonts.Peek(), Center = center > 0 });
                        break;
                    // These tags only start a new line here, without the margins the real browser
                    // puts around paragraphs and headings, and every heading level gets 1.5 times
                    // the current size in bold.
                    case "p":
                    case "div":
                    case "center":
                    case "h1":
                    case "h2":
                    case "h3":
                        if (list.Count > 0 && !list[list.Count - 1].Break) list.Add(new Piece { Break = true, Font = fonts.Peek(), Center = center > 0 });
                        bool centred = tag == "center" || Regex.IsMatch(attrs, @"align\s*=\s*[""']?center", RegexOptions.IgnoreCase) || Regex.IsMatch(attrs, @"text-align\s*:\s*center", RegexOptions.IgnoreCase);
                        if (centred) center += closing ? -1 : 1;
                        if (tag.StartsWith("h")) { if (closing) { if (fonts.Count > 1) fonts.Pop(); } else fonts.Push(new Font(fonts.Peek().FontFamily, fonts.Peek().Size * 1.5f, FontStyle.Bold)); }
                        break;
                    case "body":
                        Color bg = ColorOf(Attr(attrs, "bgcolor"));
                        if (!bg.IsEmpty) back = bg;
                        Color text = ColorOf(Attr(attrs, "text"));
                        if (!text.IsEmpty) { colors.Pop(); colors.Push(text); }
                        break;
                    case "b":
                    case "strong":
                    case "i":
                    case "em":
                        if (closing) { if (fonts.Count > 1) fonts.Pop(); }
                        else fonts.Push(new Font(fonts.Peek(), fonts.Peek().Style | (tag == "b" || tag == "strong" ? FontStyle.Bold : FontStyle.Italic)));
                        break;
                    case "font":
                    case "span":
                        if (closing)
                        {
                            if (fonts.Count > 1) fonts.Pop();
                            if (colors.Count > 1) colors.Pop();
                            break;
                        }
                        Font f = fonts.Peek();
                        string face = Attr(attrs, "face") ?? Style(attrs, "font-family");
                        string size = Attr(attrs, "size");
                        string css = Style(attrs, "font-size");
                        float em = f.SizeInPoints;
                        if (size != null) em = SizeOf(size, em);
                        // Any unit but px, such as em or %, is read as points here, whereas a
                        // browser scales those by the parent's size; px becomes points at 96 dpi,
                        // so 16px gives 12.
                        if (css != null) { float v; if (float.TryParse(Regex.Replace(css, "[^0-9.]", ""), NumberStyles.Float, CultureInfo.InvariantCulture, out v) && v > 0) em = css.Contains("px") ? v * 0.75f : v; }
                        fonts.Push(new Font(string.IsNullOrEmpty(face) ? f.FontFamily.Name : face.Split(',')[0].Trim('\'', '"', ' '), em, f.Style));
                        Color c = ColorOf(Attr(attrs, "color") ?? Style(attrs, "color"));
                        colors.Push(c.IsEmpty ? colors.Peek() : c);
                        break;
                }
            }
            BackColor = back;
            pieces = list;
        }

        private static string Attr(string attrs, string name)
        {
            Match m = Regex.Match(attrs, name + @"\s*=\s*(""([^""]*)""|'([^']*)'|([^\s>]+))", RegexOptions.IgnoreCase);
            if (!m.Success) return null;
            return m.Groups[2].Success ? m.Groups[2].Value : m.Groups[3].Success ? m.Groups[3].Value : m.Groups[4].Value;
        }

        private static string Style(string attrs, string name)
        {
            string style = Attr(attrs, "style");
            if (style == null) return null;
            Match m = Regex.Match(style, name + @"\s*:\s*([^;]+)", RegexOptions.IgnoreCase);
            return m.Success ? m.Groups[1].Value.Trim() : null;
        }

        private static float SizeOf(string size, float current)
        {
            float[] points = { 7.5f, 10, 12, 13.5f, 18, 24, 36 };
            int n;
            if (size.StartsWith("+") || size.StartsWith("-"))
            {
                if (!int.TryParse(size, out n)) return current;
                n = 3 + n;
            }
            else if (!int.TryParse(size, out n)) return current;
            return points[Math.Max(1, Math.Min(7, n)) - 1];
        }

        private static Color ColorOf(string value)
        {
            if (string.IsNullOrEmpty(value)) return Color.Empty;
            try { return ColorTranslator.FromHtml(value.Trim()); } catch (Exception) { return Color.Empty; }
        }

        /// <summary>
        /// There are no scroll bars, so text below the bottom edge is cut off, whereas the real
        /// browser would let it scroll.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Graphics g = e.Graphics;
            StringFormat format = new StringFormat(StringFormat.GenericTypographic);
            format.FormatFlags |= StringFormatFlags.MeasureTrailingSpaces;
            float y = 8, width = ClientSize.Width - 16;
            List<Piece> line = new List<Piece>();
            List<float> widths = new List<float>();
            float lineWidth = 0, lineHeight = 0;
            bool centred = false;
            Action flush = delegate
            {
                float x = centred ? 8 + (width - lineWidth) / 2 : 8;
                for (int i = 0; i < line.Count; i++)
                {
                    using (Brush b = new SolidBrush(line[i].Color)) g.DrawString(line[i].Text, line[i].Font, b, x, y, format);
                    x += widths[i];
                }
                y += lineHeight;
                line.Clear(); widths.Clear(); lineWidth = 0; lineHeight = 0;
            };
            foreach (Piece p in pieces)
            {
                if (p.Break) { if (lineHeight == 0) lineHeight = p.Font.GetHeight(g); flush(); continue; }
                centred = p.Center;
                foreach (Match word in Regex.Matches(p.Text, @"\S+\s*|\s+"))
                {
                    string w = word.Value;
                    float ww = g.MeasureString(w, p.Font, PointF.Empty, format).Width;
                    if (lineWidth + ww > width && line.Count > 0) flush();
                    line.Add(new Piece { Text = w, Font = p.Font, Color = p.Color });
                    widths.Add(ww);
                    lineWidth += ww;
                    lineHeight = Math.Max(lineHeight, p.Font.GetHeight(g));
                }
            }
            if (line.Count > 0) flush();
        }
    }
}
