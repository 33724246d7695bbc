// Stand-in for the UltraWinStatusBar part of the component suite's run-time (not to be had here):
// UltraStatusBar over the WinForms StatusStrip, its panels as status labels.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinStatusBar
{
    public enum PanelSizingMode { Default, Fixed, Automatic, Adjustable, Spring }
    public enum ViewStyle { Default, Standard, Office2003, VisualStudio2005, Office2007 }

    public class UltraStatusPanel
    {
        internal readonly ToolStripStatusLabel Label = new ToolStripStatusLabel { TextAlign = System.Drawing.ContentAlignment.MiddleLeft };
        private PanelSizingMode sizingMode;
        public string Key { get { return Label.Name; } set { Label.Name = value; } }
        public string Text { get { return Label.Text; } set { Label.Text = value; } }
        public int Width { get { return Label.Width; } set { Label.AutoSize = false; Label.Width = value; } }
        public PanelSizingMode SizingMode { get { return sizingMode; } set { sizingMode = value; Label.Spring = value == PanelSizingMode.Spring; } }
    }

    public class StatusPanelsCollection : IEnumerable
    {
        private readonly UltraStatusBar bar;
        private readonly List<UltraStatusPanel> items = new List<UltraStatusPanel>();
        internal StatusPanelsCollection(UltraStatusBar bar) { this.bar = bar; }
        public int Count { get { return items.Count; } }
        public UltraStatusPanel this[int index] { get { return items[index]; } }
        public UltraStatusPanel this[string key] { get { foreach (UltraStatusPanel p in items) if (p.Key == key) return p; return null; } }
        public UltraStatusPanel Add(string key) { UltraStatusPanel p = new UltraStatusPanel { Key = key }; AddRange(new[] { p }); return p; }
        public void AddRange(UltraStatusPanel[] panels) { foreach (UltraStatusPanel p in panels) { items.Add(p); bar.Items.Add(p.Label); } }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    /// <summary>A status bar; SetStatusBarText shows a control's text while the mouse is over it.</summary>
    public class UltraStatusBar : StatusStrip
    {
        private readonly StatusPanelsCollection panels;
        private readonly ToolStripStatusLabel hint = new ToolStripStatusLabel { Visible = false, Spring = true, TextAlign = System.Drawing.ContentAlignment.MiddleLeft };
        private readonly Dictionary<Control, string> texts = new Dictionary<Control, string>();
        public UltraStatusBar() { panels = new StatusPanelsCollection(this); SizingGrip = false; Items.Add(hint); }
        public StatusPanelsCollection Panels { get { return panels; } }
        /// <summary>
        /// ViewStyle is only stored in this stub and nothing here reads it, so the bar's look never
        /// changes, unlike the suite's status bar, whose drawing style follows it.
        /// </summary>
        public ViewStyle ViewStyle { get; set; }
        public void SetStatusBarText(Control control, string text)
        {
            if (control == null) return;
            if (!texts.ContainsKey(control))
            {
                control.MouseEnter += delegate { string t; if (texts.TryGetValue(control, out t) && !string.IsNullOrEmpty(t)) ShowHint(t); };
                control.MouseLeave += delegate { ShowHint(null); };
            }
            texts[control] = text;
        }
        private void ShowHint(string text)
        {
            hint.Text = text ?? "";
            hint.Visible = text != null;
            foreach (UltraStatusPanel p in panels) p.Label.Visible = text == null;
        }
    }
}
