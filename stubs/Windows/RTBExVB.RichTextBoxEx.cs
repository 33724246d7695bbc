// Stand-in for RTBExVB.RichTextBoxEx, a RichTextBox extension whose FormatRange printed through the Windows
// EM_FORMATRANGE message (not to be had here): it lays out a range of the box's text, with each run's font
// and colour and each paragraph's alignment, on a page and draws it, returning the next character to print.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace RTBExVB
{
    public class RichTextBoxEx : RichTextBox
    {
        private struct Run
        {
            public int Start;
            public string Text;
            public Font Font;
            public Color Color;
            public HorizontalAlignment Align;
        }

        private List<Run> runs;

        /// <summary>Prints (or, when measureOnly, only measures) the characters from charFrom to charTo on the page
        /// inside its margins and returns the index of the first character that did not fit.</summary>
        public int FormatRange(bool measureOnly, PrintPageEventArgs e, int charFrom, int charTo)
        {
            string text = Text;
            charTo = Math.Min(charTo, text.Length);
            if (charFrom >= charTo) return charTo;
            if (runs == null) runs = ReadRuns(text);
            Graphics g = e.Graphics;
            // laid out in points, as Mono's printer page places and measures text in points whatever its page unit; the margins are in hundredths of an inch.
            // The printer's page (it has the printer's resolution) takes points as its page unit; Print Preview's page, an image in hundredths of an
            // inch, measures the text as the printer's does and draws it scaled from points, so it shows the printed page
            GraphicsUnit unit = g.PageUnit;
            float drawScale = 1;
            if (e.PageSettings.PrinterSettings.IsValid && g.DpiX == e.PageSettings.PrinterResolution.X) g.PageUnit = GraphicsUnit.Point; else drawScale = 100f / 72;
            RectangleF area = new RectangleF(e.MarginBounds.X * 0.72f, e.MarginBounds.Y * 0.72f, e.MarginBounds.Width * 0.72f, e.MarginBounds.Height * 0.72f);
            StringFormat format = new StringFormat(StringFormat.GenericTypographic);
            format.FormatFlags |= StringFormatFlags.MeasureTrailingSpaces;
            float y = area.Top;
            int index = charFrom;
            while (index < charTo)
            {
                // one printed line: as many whole words as fit in the width
                List<KeyValuePair<int, int>> pieces = new List<KeyValuePair<int, int>>();
                float width = 0, height = 0;
                int pos = index;
                HorizontalAlignment align = RunAt(pos).Align;
                while (pos < charTo && text[pos] != '\n')
                {
                    int end = pos;
                    while (end < charTo && text[end] != '\n' && text[end] != ' ') end++;
                    while (end < charTo && text[end] == ' ') end++;
                    float w = Measure(g, text, pos, end, format, ref height);
                    if (width + w > area.Width && pieces.Count > 0) break;
                    if (width + w > area.Width) end = FitChars(g, text, pos, end, area.Width, format, ref height, out w);
                    pieces.Add(new KeyValuePair<int, int>(pos, end));
                    width += w;
                    pos = end;
                }
                if (height == 0) height = g.MeasureString(" ", RunAt(Math.Min(pos, text.Length - 1)).Font, PointF.Empty, format).Height;
                if (y + height > area.Bottom && y > area.Top) break;
                if (!measureOnly)
                {
                    float x = align == HorizontalAlignment.Center ? area.Left + (area.Width - width) / 2 : align == HorizontalAlignment.Right ? area.Right - width : area.Left;
                    foreach (KeyValuePair<int, int> p in pieces) x = Draw(g, text, p.Key, p.Value, x, y, format, drawScale);
                }
                y += height;
                index = pos < charTo && text[pos] == '\n' ? pos + 1 : pos;
            }
            g.PageUnit = unit;
            return index;
        }

        /// <summary>Ends a print job: drops what FormatRange kept of the text.</summary>
        public void FormatRangeDone() { runs = null; }

        private List<Run> ReadRuns(string text)
        {
            List<Run> list = new List<Run>();
            int selStart = SelectionStart, selLength = SelectionLength;
            int i = 0;
            while (i < text.Length)
            {
                Select(i, 1);
                Font font = SelectionFont ?? Font;
                Color color = SelectionColor;
                HorizontalAlignment align = SelectionAlignment;
                int j = i + 1;
                while (j < text.Length && text[j - 1] != '\n')
                {
                    Select(j, 1);
                    Font f = SelectionFont ?? Font;
                    if (!f.Equals(font) || SelectionColor != color) break;
                    j++;
                }
                list.Add(new Run { Start = i, Text = text.Substring(i, j - i), Font = font, Color = color.IsEmpty ? ForeColor : color, Align = align });
                i = j;
            }
            Select(selStart, selLength);
            return list;
        }

        private Run RunAt(int index)
        {
            foreach (Run r in runs) if (index >= r.Start && index < r.Start + r.Text.Length) return r;
            return new Run { Start = index, Text = "", Font = Font, Color = ForeColor, Align = HorizontalAlignment.Left };
        }

        private float Measure(Graphics g, string text, int from, int to, StringFormat format, ref float height)
        {
            float w = 0;
            for (int i = from; i < to;)
            {
                Run r = RunAt(i);
                int end = Math.Min(to, r.Start + r.Text.Length);
                string part = text.Substring(i, end - i);
                // the height as measured with the text: Mono draws a printer page's text larger than the font's GetHeight
                SizeF size = g.MeasureString(part, r.Font, PointF.Empty, format);
                w += size.Width;
                height = Math.Max(height, size.Height);
                i = end;
            }
            return w;
        }

        private int FitChars(Graphics g, string text, int from, int to, float maxWidth, StringFormat format, ref float height, out float width)
        {
            int end = from + 1;
            width = Measure(g, text, from, end, format, ref height);
            while (end < to)
            {
                float h = height;
                float w = Measure(g, text, from, end + 1, format, ref h);
                if (w > maxWidth) break;
                width = w; height = h; end++;
            }
            return end;
        }

        private float Draw(Graphics g, string text, int from, int to, float x, float y, StringFormat format, float drawScale)
        {
            for (int i = from; i < to;)
            {
                Run r = RunAt(i);
                int end = Math.Min(to, r.Start + r.Text.Length);
                string part = text.Substring(i, end - i);
                System.Drawing.Drawing2D.Matrix transform = g.Transform;
                g.ScaleTransform(drawScale, drawScale);
                using (Brush b = new SolidBrush(r.Color)) g.DrawString(part, r.Font, b, x, y, format);
                g.Transform = transform;
                x += g.MeasureString(part, r.Font, PointF.Empty, format).Width;
                i = end;
            }
            return x;
        }
    }
}
