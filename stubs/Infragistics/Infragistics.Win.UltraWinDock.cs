// Stand-in for the UltraWinDock part of the component suite's run-time (not to be had here):
// the dock manager keeps its panes; the docking areas and dockable windows are plain panels the form lays out.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinDock
{
    public enum ChildPaneStyle { Default, HorizontalSplit, VerticalSplit, TabGroup, SlidingGroup }
    public enum DockedLocation { Floating, DockedLeft, DockedRight, DockedTop, DockedBottom }

    public class PaneSettings
    {
        public Infragistics.Win.Appearance Appearance { get; set; }
        public Infragistics.Win.DefaultableBoolean AllowClose { get; set; }
    }

    /// <summary>The base of the dock manager's panes.</summary>
    public abstract class DockablePaneBase
    {
        public string Key { get; set; }
        public string Text { get; set; }
        public Size Size { get; set; }
        public string ToolTipTab { get; set; }
        /// <summary>Brings the pane to the front (selects its tab in a tab group).</summary>
        public virtual void Activate() { }
    }

    public class DockablePanesCollection : IEnumerable
    {
        private readonly List<DockablePaneBase> items = new List<DockablePaneBase>();
        public int Count { get { return items.Count; } }
        public DockablePaneBase this[int index] { get { return items[index]; } }
        public void AddRange(DockablePaneBase[] panes) { items.AddRange(panes); }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    /// <summary>A pane holding one control.</summary>
    public class DockableControlPane : DockablePaneBase
    {
        public DockableControlPane() { }
        public DockableControlPane(string key) { Key = key; }
        public DockableControlPane(Guid id, Guid parentId, int index, Guid floatingParentId, int floatingIndex, Guid unpinnedParentId, int unpinnedIndex, bool pinned) { Pinned = pinned; }
        public DockableControlPane(Guid id, Guid parentId, int index, Guid floatingParentId, int floatingIndex) { }
        /// <summary>False for a pane that is unpinned (kept: the panels show it where the form lays it out).</summary>
        public bool Pinned { get; set; } = true;
        public Control Control { get; set; }
        public Size FlyoutSize { get; set; }
        public Rectangle OriginalControlBounds { get; set; }
        internal Label caption;
        internal TabPage tabPage;
        internal bool activated;
        public override void Activate()
        {
            activated = true;
            if (tabPage != null && tabPage.Parent is TabControl) ((TabControl)tabPage.Parent).SelectedTab = tabPage;
            if (Control != null && Control.CanFocus) Control.Focus();
        }
    }

    /// <summary>An area of panes docked to an edge of the host.</summary>
    public class DockAreaPane : DockablePaneBase
    {
        private readonly DockablePanesCollection panes = new DockablePanesCollection();
        public DockAreaPane(DockedLocation location) { DockedLocation = location; }
        public DockAreaPane(DockedLocation location, Guid id) { DockedLocation = location; }
        public DockedLocation DockedLocation { get; set; }
        public ChildPaneStyle ChildPaneStyle { get; set; }
        public DockablePanesCollection Panes { get { return panes; } }
        public Point FloatingLocation { get; set; }
        public Guid DockedBefore { get; set; }
    }

    public class DockAreasCollection : IEnumerable
    {
        private readonly List<DockAreaPane> items = new List<DockAreaPane>();
        public int Count { get { return items.Count; } }
        public DockAreaPane this[int index] { get { return items[index]; } }
        public void AddRange(DockAreaPane[] areas) { items.AddRange(areas); }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    /// <summary>The dock manager of a form: keeps its dock areas (the form's docking panels show them).</summary>
    public class UltraDockManager : Component, ISupportInitialize
    {
        private readonly DockAreasCollection dockAreas = new DockAreasCollection();
        private readonly PaneSettings defaultPaneSettings = new PaneSettings();
        public UltraDockManager() { }
        public UltraDockManager(IContainer container) : this() { if (container != null) container.Add(this); }
        public DockAreasCollection DockAreas { get { return dockAreas; } }
        public PaneSettings DefaultPaneSettings { get { return defaultPaneSettings; } }
        public Control HostControl { get; set; }
        public Color DragWindowColor { get; set; }
        private readonly GroupSettings defaultGroupSettings = new GroupSettings();
        public GroupSettings DefaultGroupSettings { get { return defaultGroupSettings; } }
        public bool ShowDisabledButtons { get; set; }
        public Infragistics.Win.DefaultableBoolean ShowMenuButton { get; set; }
        public WindowStyle WindowStyle { get; set; }
        public bool CompressUnpinnedTabs { get; set; }

        /// <summary>The pane that holds the control, or null.</summary>
        public DockableControlPane PaneFromControl(Control control)
        {
            foreach (DockablePaneBase p in DockArranger.AllPanes(DockAreas))
            {
                DockableControlPane cp = p as DockableControlPane;
                if (cp != null && cp.Control == control) return cp;
            }
            return null;
        }

        /// <summary>The shown pane under a point of the screen, or null.</summary>
        public DockablePaneBase PaneFromPosition(Point screenPoint, bool includeFloating)
        {
            foreach (DockablePaneBase p in DockArranger.AllPanes(DockAreas))
            {
                DockableControlPane cp = p as DockableControlPane;
                if (cp == null || cp.Control == null || !cp.Control.Visible || !cp.Control.IsHandleCreated) continue;
                if (cp.Control.RectangleToScreen(cp.Control.ClientRectangle).Contains(screenPoint)) return cp;
            }
            return null;
        }

        /// <summary>Writes the panes' sizes.</summary>
        public void SaveAsBinary(System.IO.Stream stream)
        {
            System.IO.BinaryWriter w = new System.IO.BinaryWriter(stream);
            List<DockablePaneBase> panes = new List<DockablePaneBase>(DockArranger.AllPanes(DockAreas));
            w.Write(panes.Count);
            foreach (DockablePaneBase p in panes) { w.Write(p.Size.Width); w.Write(p.Size.Height); }
            w.Flush();
        }

        /// <summary>Reads the panes' sizes written by SaveAsBinary (a layout of other panes is ignored).</summary>
        public void LoadFromBinary(System.IO.Stream stream)
        {
            System.IO.BinaryReader r = new System.IO.BinaryReader(stream);
            List<DockablePaneBase> panes = new List<DockablePaneBase>(DockArranger.AllPanes(DockAreas));
            if (r.ReadInt32() != panes.Count) return;
            foreach (DockablePaneBase p in panes) p.Size = new Size(r.ReadInt32(), r.ReadInt32());
        }
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>A docked edge area (a panel docked by the form).</summary>
    public class WindowDockingArea : Panel
    {
        public UltraDockManager Owner { get; set; }
        private bool arranged;
        protected override void OnLayout(LayoutEventArgs levent)
        {
            if (!arranged && Owner != null && ClientSize.Height > 0)
            {
                arranged = true;
                DockArranger.Arrange(Owner, this);
            }
            base.OnLayout(levent);
        }
    }

    /// <summary>The window of a pane inside a docking area: fills it.</summary>
    public class DockableWindow : Panel
    {
        public DockableWindow() { Dock = DockStyle.Fill; }
        public UltraDockManager Owner { get; set; }
    }

    /// <summary>The strip of tabs for the unpinned panes docked on its side: a tab shows or hides the pane's fly-out
    /// (the AutoHideControl holding the pane's window) beside the strip. Docking areas left empty by unpinned panes fold away.</summary>
    public class UnpinnedTabArea : Panel
    {
        private bool built;
        public UltraDockManager Owner { get; set; }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            if (!built && Owner != null && Parent != null && IsHandleCreated) { built = true; BuildTabs(); }
            base.OnLayout(levent);
        }

        protected override void OnHandleCreated(EventArgs e) { base.OnHandleCreated(e); PerformLayout(); }

        private DockedLocation Side
        {
            get { return Dock == DockStyle.Left ? DockedLocation.DockedLeft : Dock == DockStyle.Right ? DockedLocation.DockedRight : Dock == DockStyle.Top ? DockedLocation.DockedTop : DockedLocation.DockedBottom; }
        }

        private void BuildTabs()
        {
            foreach (Control c in Parent.Controls)
            {
                WindowDockingArea area = c as WindowDockingArea;
                if (area != null && area.Owner == Owner && area.Controls.Count == 0) area.Visible = false;
            }
            bool vertical = Dock == DockStyle.Left || Dock == DockStyle.Right;
            int offset = 4;
            foreach (DockAreaPane dockArea in Owner.DockAreas)
            {
                if (dockArea.DockedLocation != Side) continue;
                foreach (DockablePaneBase p in DockArranger.AllPanes(dockArea.Panes))
                {
                    DockableControlPane pane = p as DockableControlPane;
                    if (pane == null || pane.Pinned || pane.Control == null) continue;
                    AutoHideControl flyout = pane.Control.Parent != null ? pane.Control.Parent.Parent as AutoHideControl : null;
                    if (flyout == null) continue;
                    Control window = pane.Control.Parent;
                    UnpinnedTab tab = new UnpinnedTab { Text = pane.Text ?? "", Vertical = vertical };
                    Size size = TextRenderer.MeasureText(tab.Text, Font);
                    tab.Bounds = vertical ? new Rectangle(0, offset, Math.Max(Width, 18), size.Width + 12) : new Rectangle(offset, 0, size.Width + 12, Math.Max(Height, 18));
                    offset += (vertical ? tab.Height : tab.Width) + 4;
                    tab.Click += delegate
                    {
                        if (flyout.Visible) { flyout.Visible = false; return; }
                        int w = pane.FlyoutSize.Width > 0 ? pane.FlyoutSize.Width : window.Width;
                        int h = pane.FlyoutSize.Height > 0 ? pane.FlyoutSize.Height : window.Height;
                        flyout.Bounds = Dock == DockStyle.Left ? new Rectangle(Right, Top, w, Height)
                            : Dock == DockStyle.Right ? new Rectangle(Left - w, Top, w, Height)
                            : Dock == DockStyle.Top ? new Rectangle(Left, Bottom, Width, h) : new Rectangle(Left, Top - h, Width, h);
                        window.Dock = DockStyle.Fill;
                        window.Visible = true;
                        pane.Control.Dock = DockStyle.Fill;
                        flyout.Visible = true;
                        flyout.BringToFront();
                    };
                    Controls.Add(tab);
                }
            }
        }

        private class UnpinnedTab : Control
        {
            internal bool Vertical;
            public UnpinnedTab() { SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer, true); Cursor = Cursors.Hand; }
            protected override void OnPaint(PaintEventArgs e)
            {
                e.Graphics.FillRectangle(SystemBrushes.Control, ClientRectangle);
                e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1);
                if (Vertical)
                {
                    e.Graphics.TranslateTransform(Width, 0);
                    e.Graphics.RotateTransform(90);
                    TextRenderer.DrawText(e.Graphics, Text, Font, new Rectangle(0, 0, Height, Width), ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
                    e.Graphics.ResetTransform();
                }
                else TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            }
        }
    }

    /// <summary>The fly-out of an unpinned pane (hidden: no pane is unpinned here).</summary>
    public class AutoHideControl : Panel
    {
        public AutoHideControl() { Visible = false; }
        public UltraDockManager Owner { get; set; }
    }
}

// Pane lookup, activation and the arrangement of several panes in one docking area (stacked, a tab group as tabs).
namespace Infragistics.Win.UltraWinDock
{
    public enum WindowStyle { Default, Standard, VisualStudio2005, Office2003 }

    /// <summary>A control the dock manager docks panes against, ranked by priority.</summary>
    public interface IDockingArea
    {
        int PriorityLevel { get; }
    }

    /// <summary>The priorities of the dock manager's own areas.</summary>
    public static class DockingAreaManager
    {
        public const int PRIORITY_LEVEL_UNPINNED_TAB_AREA_VERTICAL = 100;
    }

    public class GroupSettings
    {
        public Infragistics.Win.UltraWinTabs.TabStyle TabStyle { get; set; }
    }

    /// <summary>A pane holding other panes (side by side or as tabs).</summary>
    public class DockableGroupPane : DockablePaneBase
    {
        private readonly DockablePanesCollection panes = new DockablePanesCollection();
        public DockableGroupPane() { }
        public DockableGroupPane(Guid id, Guid parentId, int index, Guid floatingParentId, int floatingIndex) { }
        public ChildPaneStyle ChildPaneStyle { get; set; }
        public DockablePanesCollection Panes { get { return panes; } }
    }

    /// <summary>Lays out the dockable windows of a docking area after its dock area pane.</summary>
    internal static class DockArranger
    {
        internal static IEnumerable<DockablePaneBase> AllPanes(IEnumerable panes)
        {
            foreach (DockablePaneBase p in panes)
            {
                yield return p;
                IEnumerable children = p is DockAreaPane ? (IEnumerable)((DockAreaPane)p).Panes : p is DockableGroupPane ? ((DockableGroupPane)p).Panes : null;
                if (children != null) foreach (DockablePaneBase c in AllPanes(children)) yield return c;
            }
        }

        internal static void Arrange(UltraDockManager manager, WindowDockingArea area)
        {
            foreach (DockAreaPane dockArea in manager.DockAreas)
            {
                List<Control> hosts = new List<Control>();
                List<int> heights = new List<int>();
                foreach (DockablePaneBase pane in dockArea.Panes)
                {
                    DockableControlPane cp = pane as DockableControlPane;
                    DockableGroupPane gp = pane as DockableGroupPane;
                    if (cp != null && cp.Control != null && cp.Control.Parent is DockableWindow && cp.Control.Parent.Parent == area)
                    {
                        Panel host = new Panel();
                        Label caption = new Label { Dock = DockStyle.Top, Height = 20, TextAlign = ContentAlignment.MiddleLeft, BackColor = SystemColors.ActiveCaption, ForeColor = SystemColors.ActiveCaptionText };
                        cp.caption = caption;
                        caption.Text = cp.Text;
                        Control window = cp.Control.Parent;
                        window.Dock = DockStyle.Fill;
                        cp.Control.Dock = DockStyle.Fill;
                        host.Controls.Add(window);
                        host.Controls.Add(caption);
                        hosts.Add(host); heights.Add(Math.Max(1, pane.Size.Height));
                    }
                    else if (gp != null)
                    {
                        TabControl tabs = new TabControl { Alignment = TabAlignment.Bottom };
                        foreach (DockablePaneBase child in gp.Panes)
                        {
                            DockableControlPane c = child as DockableControlPane;
                            if (c == null || c.Control == null || !(c.Control.Parent is DockableWindow) || c.Control.Parent.Parent != area) continue;
                            TabPage page = new TabPage(c.Text);
                            c.tabPage = page;
                            Control window = c.Control.Parent;
                            window.Dock = DockStyle.Fill;
                            window.Visible = true;
                            c.Control.Dock = DockStyle.Fill;
                            page.Controls.Add(window);
                            tabs.TabPages.Add(page);
                            if (c.activated) tabs.SelectedTab = page;
                        }
                        if (tabs.TabPages.Count == 0) { tabs.Dispose(); continue; }
                        hosts.Add(tabs); heights.Add(Math.Max(1, pane.Size.Height));
                    }
                }
                if (hosts.Count == 0) continue;
                int total = 0;
                foreach (int h in heights) total += h;
                area.SuspendLayout();
                for (int i = 0; i < hosts.Count; i++)
                {
                    hosts[i].Dock = i == hosts.Count - 1 ? DockStyle.Fill : DockStyle.Top;
                    hosts[i].Height = Math.Max(40, area.ClientSize.Height * heights[i] / total);
                    area.Controls.Add(hosts[i]);
                    hosts[i].BringToFront();
                    if (i < hosts.Count - 1) { Splitter s = new Splitter { Dock = DockStyle.Top }; area.Controls.Add(s); s.BringToFront(); }
                }
                area.ResumeLayout(true);
            }
        }
    }
}
