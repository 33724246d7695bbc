// Stand-in for the Infragistics.Win.Misc part of the component suite's run-time (not to be had here):
// UltraButton and UltraLabel over the WinForms Button and Label.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    /// <summary>A push button (WinForms Button) that keeps the suite's settings.</summary>
    public class UltraButton : Button
    {
        private Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
        private readonly Timer repeatTimer = new Timer();

        public UltraButton()
        {
            repeatTimer.Interval = 200;
            repeatTimer.Tick += delegate { OnClick(EventArgs.Empty); };
        }

        public new Infragistics.Win.Appearance Appearance
        {
            get { return appearance; }
            set { appearance = value ?? new Infragistics.Win.Appearance(); appearance.ApplyTo(this); if (appearance.GetImage() != null) Image = appearance.GetImage(); }
        }
        /// <summary>Repeats Click while the button is held down.</summary>
        public bool AutoRepeat { get; set; }
        public Infragistics.Win.UIElementButtonStyle ButtonStyle { get; set; }
        public bool UseOsThemes { get; set; }
        public Infragistics.Win.DefaultableBoolean UseAppStyling { get; set; }

        protected override void OnMouseDown(MouseEventArgs mevent)
        {
            base.OnMouseDown(mevent);
            if (AutoRepeat && mevent.Button == MouseButtons.Left) repeatTimer.Start();
        }
        protected override void OnMouseUp(MouseEventArgs mevent)
        {
            repeatTimer.Stop();
            base.OnMouseUp(mevent);
        }
        protected override void Dispose(bool disposing) { if (disposing) repeatTimer.Dispose(); base.Dispose(disposing); }
    }

    /// <summary>A text label (WinForms Label) that keeps the suite's settings.</summary>
    public class UltraLabel : Label
    {
        private Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
        public new Infragistics.Win.Appearance Appearance
        {
            get { return appearance; }
            set { appearance = value ?? new Infragistics.Win.Appearance(); appearance.ApplyTo(this); }
        }
        public bool UseOsThemes { get; set; }

        private Size padding;
        private Infragistics.Win.ControlUIElementBase controlElement;
        /// <summary>Space between the border and the text: Width left and right, Height above and below.</summary>
        public new Size Padding { get { return padding; } set { padding = value; base.Padding = new System.Windows.Forms.Padding(value.Width, value.Height, value.Width, value.Height); } }
        public Infragistics.Win.ControlUIElementBase ControlUIElement { get { return controlElement ?? (controlElement = new Infragistics.Win.ControlUIElementBase(this)); } }

        /// <summary>Fills the requested, not yet set properties from the label's Appearance.</summary>
        public virtual void ResolveAppearance(ref Infragistics.Win.AppearanceData appearanceData, ref Infragistics.Win.AppearancePropFlags requestedProps)
        {
            Infragistics.Win.AppearancePropFlags f = requestedProps;
            if ((f & Infragistics.Win.AppearancePropFlags.BackColor) != 0 && !appearanceData.HasPropertyBeenSet(Infragistics.Win.AppearancePropFlags.BackColor) && !appearance.BackColor.IsEmpty) appearanceData.BackColor = appearance.BackColor;
            if ((f & Infragistics.Win.AppearancePropFlags.BackColor2) != 0 && !appearanceData.HasPropertyBeenSet(Infragistics.Win.AppearancePropFlags.BackColor2) && !appearance.BackColor2.IsEmpty) appearanceData.BackColor2 = appearance.BackColor2;
            if ((f & Infragistics.Win.AppearancePropFlags.BackGradientStyle) != 0 && !appearanceData.HasPropertyBeenSet(Infragistics.Win.AppearancePropFlags.BackGradientStyle) && appearance.BackGradientStyle != Infragistics.Win.GradientStyle.Default) appearanceData.BackGradientStyle = appearance.BackGradientStyle;
            if ((f & Infragistics.Win.AppearancePropFlags.ForeColor) != 0 && !appearanceData.HasPropertyBeenSet(Infragistics.Win.AppearancePropFlags.ForeColor) && !appearance.ForeColor.IsEmpty) appearanceData.ForeColor = appearance.ForeColor;
        }

        /// <summary>Draws the resolved background (a gradient when it has two colours) and the text.</summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            Infragistics.Win.AppearanceData data = new Infragistics.Win.AppearanceData();
            Infragistics.Win.AppearancePropFlags flags = Infragistics.Win.AppearancePropFlags.AllRender;
            ResolveAppearance(ref data, ref flags);
            Rectangle r = ClientRectangle;
            Color back = data.HasPropertyBeenSet(Infragistics.Win.AppearancePropFlags.BackColor) ? data.BackColor : BackColor;
            if (r.Width > 0 && r.Height > 0)
            {
                if (data.HasPropertyBeenSet(Infragistics.Win.AppearancePropFlags.BackColor2) && data.BackGradientStyle != Infragistics.Win.GradientStyle.None)
                    using (System.Drawing.Drawing2D.LinearGradientBrush b = new System.Drawing.Drawing2D.LinearGradientBrush(r, back, data.BackColor2,
                        data.BackGradientStyle == Infragistics.Win.GradientStyle.Vertical ? 90f : data.BackGradientStyle == Infragistics.Win.GradientStyle.ForwardDiagonal ? 45f : 0f))
                        e.Graphics.FillRectangle(b, r);
                else
                    using (SolidBrush b = new SolidBrush(back)) e.Graphics.FillRectangle(b, r);
            }
            Color fore = data.HasPropertyBeenSet(Infragistics.Win.AppearancePropFlags.ForeColor) ? data.ForeColor : ForeColor;
            Rectangle text = new Rectangle(r.X + padding.Width, r.Y + padding.Height, r.Width - 2 * padding.Width, r.Height - 2 * padding.Height);
            TextFormatFlags align = appearance.TextVAlign == Infragistics.Win.VAlign.Middle ? TextFormatFlags.VerticalCenter : appearance.TextVAlign == Infragistics.Win.VAlign.Bottom ? TextFormatFlags.Bottom : TextFormatFlags.Top;
            TextRenderer.DrawText(e.Graphics, Text, appearance.FontData.ToFont(Font), text, fore, align | TextFormatFlags.WordBreak | TextFormatFlags.Left);
        }
    }
}

namespace Infragistics.Win.Misc
{
    public enum GroupBoxBorderStyle { Default, None, Rectangular3D, RectangularInset, RectangularSolid, RectangularDouble, RectangularDoubleSolid, Rounded, RoundedSolid, RoundedSoft, RoundedSoftFlat, HeaderDouble, HeaderDoubleSolid, HeaderSolid, Header3D, UltraFlat }

    /// <summary>A group box (WinForms GroupBox) with a header appearance.</summary>
    public class UltraGroupBox : GroupBox, ISupportInitialize
    {
        private Infragistics.Win.Appearance headerAppearance = new Infragistics.Win.Appearance();
        public Infragistics.Win.Appearance HeaderAppearance { get { return headerAppearance; } set { headerAppearance = value ?? new Infragistics.Win.Appearance(); } }
        public GroupBoxBorderStyle BorderStyle { get; set; }
        /// <summary>The back colour of the group's inside.</summary>
        public Color BackColorInternal { get { return BackColor; } set { BackColor = value; } }
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>Lays out the controls of a container in a grid of cells given by their grid-bag constraints.</summary>
    public class UltraGridBagLayoutManager : Component, ISupportInitialize
    {
        private readonly Dictionary<Control, Infragistics.Win.Layout.GridBagConstraint> constraints = new Dictionary<Control, Infragistics.Win.Layout.GridBagConstraint>();
        private readonly Dictionary<Control, Size> preferredSizes = new Dictionary<Control, Size>();
        private readonly Infragistics.Win.Layout.Insets margins = new Infragistics.Win.Layout.Insets();
        private Control container;
        private bool initializing;

        public UltraGridBagLayoutManager() { }
        public UltraGridBagLayoutManager(IContainer container) : this() { if (container != null) container.Add(this); }

        public Control ContainerControl
        {
            get { return container; }
            set
            {
                if (container != null) container.Layout -= OnContainerLayout;
                container = value;
                if (container != null) container.Layout += OnContainerLayout;
            }
        }
        public bool ExpandToFitWidth { get; set; }
        public bool ExpandToFitHeight { get; set; }
        public Infragistics.Win.Layout.Insets Margins { get { return margins; } }

        public void SetGridBagConstraint(Control control, object constraint)
        {
            constraints[control] = (Infragistics.Win.Layout.GridBagConstraint)constraint;
        }
        public void SetPreferredSize(Control control, Size size) { preferredSizes[control] = size; }

        public void BeginInit() { initializing = true; }
        public void EndInit() { initializing = false; }

        private Size PreferredSizeOf(Control c)
        {
            Size s;
            return preferredSizes.TryGetValue(c, out s) ? s : c.Size;
        }

        private IEnumerable<KeyValuePair<Control, Infragistics.Win.Layout.GridBagConstraint>> Visible()
        {
            foreach (KeyValuePair<Control, Infragistics.Win.Layout.GridBagConstraint> kv in constraints)
                if (kv.Key.Visible || container == null || !container.Visible) yield return kv;
        }

        /// <summary>Widths of the columns and heights of the rows the preferred sizes need.</summary>
        private void Measure(out int[] widths, out int[] heights, out float[] weightsX, out float[] weightsY)
        {
            int cols = 0, rows = 0;
            foreach (KeyValuePair<Control, Infragistics.Win.Layout.GridBagConstraint> kv in Visible())
            {
                cols = Math.Max(cols, kv.Value.OriginX + 1);
                rows = Math.Max(rows, kv.Value.OriginY + 1);
            }
            widths = new int[cols]; heights = new int[rows]; weightsX = new float[cols]; weightsY = new float[rows];
            foreach (KeyValuePair<Control, Infragistics.Win.Layout.GridBagConstraint> kv in Visible())
            {
                Infragistics.Win.Layout.GridBagConstraint gc = kv.Value;
                Size s = PreferredSizeOf(kv.Key);
                widths[gc.OriginX] = Math.Max(widths[gc.OriginX], s.Width + gc.Insets.Left + gc.Insets.Right);
                heights[gc.OriginY] = Math.Max(heights[gc.OriginY], s.Height + gc.Insets.Top + gc.Insets.Bottom);
                weightsX[gc.OriginX] = Math.Max(weightsX[gc.OriginX], gc.WeightX);
                weightsY[gc.OriginY] = Math.Max(weightsY[gc.OriginY], gc.WeightY);
            }
        }

        /// <summary>The size the container's client area needs for the preferred sizes.</summary>
        public Size PreferredSize
        {
            get
            {
                int[] w, h; float[] wx, wy;
                Measure(out w, out h, out wx, out wy);
                int width = margins.Left + margins.Right, height = margins.Top + margins.Bottom;
                foreach (int x in w) width += x;
                foreach (int y in h) height += y;
                return new Size(width, height);
            }
        }

        private static void Spread(int[] sizes, float[] weights, int extra, bool expand)
        {
            if (extra <= 0 || sizes.Length == 0) return;
            float total = 0;
            foreach (float f in weights) total += f;
            if (total <= 0)
            {
                if (!expand) return;
                sizes[sizes.Length - 1] += extra;
                return;
            }
            for (int i = 0; i < sizes.Length; i++) sizes[i] += (int)(extra * weights[i] / total);
        }

        /// <summary>Places the controls in their cells over the container's client area.</summary>
        public void PerformLayout(bool force)
        {
            if (container == null || initializing) return;
            int[] w, h; float[] wx, wy;
            Measure(out w, out h, out wx, out wy);
            Size pref = PreferredSize;
            Size client = container.ClientSize;
            Spread(w, wx, client.Width - pref.Width, ExpandToFitWidth);
            Spread(h, wy, client.Height - pref.Height, ExpandToFitHeight);
            foreach (KeyValuePair<Control, Infragistics.Win.Layout.GridBagConstraint> kv in Visible())
            {
                Infragistics.Win.Layout.GridBagConstraint gc = kv.Value;
                int x = margins.Left, y = margins.Top;
                for (int i = 0; i < gc.OriginX; i++) x += w[i];
                for (int i = 0; i < gc.OriginY; i++) y += h[i];
                Rectangle cell = new Rectangle(x + gc.Insets.Left, y + gc.Insets.Top,
                    w[gc.OriginX] - gc.Insets.Left - gc.Insets.Right, h[gc.OriginY] - gc.Insets.Top - gc.Insets.Bottom);
                Size s = PreferredSizeOf(kv.Key);
                bool fillX = gc.Fill == Infragistics.Win.Layout.FillType.Horizontal || gc.Fill == Infragistics.Win.Layout.FillType.Both;
                bool fillY = gc.Fill == Infragistics.Win.Layout.FillType.Vertical || gc.Fill == Infragistics.Win.Layout.FillType.Both;
                int cw = fillX ? cell.Width : Math.Min(s.Width, cell.Width);
                int ch = fillY ? cell.Height : Math.Min(s.Height, cell.Height);
                kv.Key.Bounds = new Rectangle(cell.X + (cell.Width - cw) / 2, cell.Y + (cell.Height - ch) / 2, cw, ch);
            }
        }

        private void OnContainerLayout(object sender, LayoutEventArgs e) { PerformLayout(false); }
    }
}

// The expandable group box.
namespace Infragistics.Win.Misc
{
    public enum GroupBoxExpansionIndicator { Default, None, Near, Far, CollapseButtonOnRight }
    public enum GroupBoxViewStyle { Default, Standard, XP, Office2003, VisualStudio2005, Office2007 }

    /// <summary>The panel that holds an expandable group box's controls.</summary>
    public class UltraExpandableGroupBoxPanel : Panel
    {
    }

    /// <summary>A group box (WinForms GroupBox) whose header button collapses it to its header.</summary>
    public class UltraExpandableGroupBox : GroupBox, ISupportInitialize
    {
        private bool expanded = true;
        private readonly Button toggle = new Button { Text = "-", Size = new Size(16, 16), FlatStyle = FlatStyle.Flat, TabStop = false };
        public UltraExpandableGroupBox()
        {
            toggle.FlatAppearance.BorderSize = 0;
            toggle.Click += delegate { Expanded = !Expanded; };
            Controls.Add(toggle);
        }
        public Size ExpandedSize { get; set; }
        public GroupBoxExpansionIndicator ExpansionIndicator { get; set; }
        public bool SupportThemes { get; set; }
        public GroupBoxViewStyle ViewStyle { get; set; }
        public bool WrapText { get; set; }
        public bool Expanded
        {
            get { return expanded; }
            set
            {
                if (expanded == value) return;
                if (!value) ExpandedSize = Size;
                expanded = value;
                toggle.Text = value ? "-" : "+";
                foreach (Control c in Controls) if (c != toggle) c.Visible = value;
                Height = value ? (ExpandedSize.Height > 0 ? ExpandedSize.Height : Height) : 20;
            }
        }
        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            toggle.Location = new Point(Width - toggle.Width - 4, 0);
            toggle.BringToFront();
        }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
