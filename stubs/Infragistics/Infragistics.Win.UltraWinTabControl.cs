// Stand-in for the UltraWinTabControl part of the component suite's run-time (not to be had here):
// UltraTabControl over the WinForms TabControl; each UltraTab shows its UltraTabPageControl (a TabPage).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinTabs;

namespace Infragistics.Win.UltraWinTabControl
{
    public enum UltraTabControlStyle { Default, Flat, Wizard, PropertyPage, Excel, VisualStudio, VisualStudio2005, Office2007Ribbon, StateButtons, NotePage, NotePageFlat, HotTrack }
    public enum ViewStyle { Default, Standard, Office2003, Office2007, VisualStudio2005 }

    public delegate void SelectedTabChangedEventHandler(object sender, SelectedTabChangedEventArgs e);
    public delegate void SelectedTabChangingEventHandler(object sender, SelectedTabChangingEventArgs e);

    /// <summary>The tab about to be selected; Cancel keeps the current one.</summary>
    public class SelectedTabChangingEventArgs : CancelEventArgs
    {
        public SelectedTabChangingEventArgs(UltraTab tab) { Tab = tab; }
        public UltraTab Tab { get; private set; }
    }

    public class SelectedTabChangedEventArgs : EventArgs
    {
        public SelectedTabChangedEventArgs(UltraTab tab) { Tab = tab; }
        public UltraTab Tab { get; private set; }
    }

    /// <summary>A tab; its page is the UltraTabPageControl it names.</summary>
    public class UltraTab
    {
        private string text = "";
        private UltraTabPageControl tabPage;
        internal UltraTabControl Owner;
        public UltraTab() { }
        public UltraTab(string key, string text) { Key = key; this.text = text ?? ""; }
        public string Key { get; set; }
        public string Text { get { return text; } set { text = value ?? ""; if (tabPage != null) tabPage.Text = text; } }
        public string ToolTipText { get { return tabPage != null ? tabPage.ToolTipText : toolTip; } set { toolTip = value; if (tabPage != null) tabPage.ToolTipText = value; } }
        private string toolTip;
        public object Tag { get; set; }
        /// <summary>
        /// Appearance and ActiveAppearance are only stored and never read, so a tab's header looks
        /// the same whatever they hold; the suite colours the header by them.
        /// </summary>
        private Infragistics.Win.Appearance appearance;
        public Infragistics.Win.Appearance Appearance { get { return appearance ?? (appearance = new Infragistics.Win.Appearance()); } set { appearance = value; } }
        public Infragistics.Win.Appearance ActiveAppearance { get; set; }
        public UltraTabPageControl TabPage
        {
            get { return tabPage; }
            set { tabPage = value; if (value != null) { value.Tab = this; value.Text = text; if (toolTip != null) value.ToolTipText = toolTip; } }
        }
        public UltraTabControl TabControl { get { return Owner; } }
        public int Index { get { return Owner == null ? -1 : Owner.Tabs.IndexOf(this); } }
        public bool Selected
        {
            get { return Owner != null && Owner.SelectedTab == this; }
            set { if (value && Owner != null) Owner.SelectedTab = this; }
        }
        /// <summary>
        /// Visible is only stored and hides no tab, while in the suite a tab whose Visible is false
        /// is not shown.
        /// </summary>
        public bool Visible { get; set; }
    }

    public class UltraTabsCollection : Infragistics.Win.KeyedList<UltraTab>
    {
        private readonly UltraTabControl owner;
        internal UltraTabsCollection(UltraTabControl owner) { this.owner = owner; }
        protected override string KeyOf(UltraTab item) { return item.Key; }
        public UltraTab Add(string key, string text)
        {
            UltraTab tab = new UltraTab(key, text);
            if (tab.TabPage == null) tab.TabPage = new UltraTabPageControl();
            AddRange(new[] { tab });
            return tab;
        }
        public void AddRange(UltraTab[] tabs)
        {
            foreach (UltraTab t in tabs) { t.Owner = owner; items.Add(t); }
            owner.ShowTabs();
        }
        public void RemoveAt(int index)
        {
            UltraTab t = items[index];
            items.RemoveAt(index);
            if (t.TabPage != null) owner.TabPages.Remove(t.TabPage);
            t.Owner = null;
        }
        public void Clear() { while (items.Count > 0) RemoveAt(items.Count - 1); }
    }

    /// <summary>The page of one tab.</summary>
    public class UltraTabPageControl : TabPage
    {
        public UltraTab Tab { get; internal set; }
        /// <summary>The tab control sizes its pages, and anchors place what is on them: the form's autoscaling leaves the page
        /// and its controls alone (under Mono it would move anchored controls a second time, off the page).</summary>
        protected override void ScaleCore(float dx, float dy) { }
    }

    /// <summary>The page of controls shared by every tab (kept aside: nothing is shared here).</summary>
    public class UltraTabSharedControlsPage : Panel
    {
    }

    /// <summary>A tab control over the WinForms TabControl.</summary>
    public class UltraTabControl : TabControl, ISupportInitialize
    {
        private readonly UltraTabsCollection tabs;
        private readonly List<UltraTabPageControl> pending = new List<UltraTabPageControl>();
        private UltraTab lastSelected;
        private bool adding;
        private TabOrientation tabOrientation;

        public UltraTabControl() { tabs = new UltraTabsCollection(this); ShowToolTips = true; }

        public event SelectedTabChangedEventHandler SelectedTabChanged;
        public event SelectedTabChangingEventHandler SelectedTabChanging;

        protected override void OnSelecting(TabControlCancelEventArgs e)
        {
            base.OnSelecting(e);
            UltraTabPageControl page = e.TabPage as UltraTabPageControl;
            if (e.Cancel || SelectedTabChanging == null || page == null || page.Tab == null || page.Tab == lastSelected || adding) return;
            SelectedTabChangingEventArgs args = new SelectedTabChangingEventArgs(page.Tab);
            // while the handlers run, the tab being left is still the selected one (Mono has already moved its index)
            changingFrom = lastSelected;
            try { SelectedTabChanging(this, args); }
            finally { changingFrom = null; }
            e.Cancel = args.Cancel;
        }
        private UltraTab changingFrom;

        public UltraTabsCollection Tabs { get { return tabs; } }
        private UltraTabSharedControlsPage sharedControlsPage;
        public UltraTabSharedControlsPage SharedControlsPage { get { return sharedControlsPage; } set { sharedControlsPage = value; ShowSharedControls(); } }
        /// <summary>The controls shown on every tab (they move to the selected tab's page, behind its own controls).</summary>
        public Control.ControlCollection SharedControls
        {
            get { if (sharedControlsPage == null) SharedControlsPage = new UltraTabSharedControlsPage(); return sharedControlsPage.Controls; }
        }
        private void ShowSharedControls()
        {
            if (sharedControlsPage == null || base.SelectedTab == null || sharedControlsPage.Parent == base.SelectedTab) return;
            sharedControlsPage.Dock = DockStyle.Fill;
            base.SelectedTab.Controls.Add(sharedControlsPage);
            sharedControlsPage.SendToBack();
        }
        /// <summary>
        /// Appearance, Style, TabHeaderAreaAppearance, ViewStyle and TabButtonStyle are only
        /// stored, so the WinForms TabControl draws its tabs alike whatever they hold; the suite
        /// draws the control by them.
        /// </summary>
        public new Infragistics.Win.Appearance Appearance { get; set; }
        public UltraTabControlStyle Style { get; set; }
        public Infragistics.Win.Appearance TabHeaderAreaAppearance { get; set; }
        public ViewStyle ViewStyle { get; set; }
        public Infragistics.Win.UIElementButtonStyle TabButtonStyle { get; set; }
        public TabOrientation TabOrientation
        {
            get { return tabOrientation; }
            set
            {
                tabOrientation = value;
                // Only the side is kept: TopLeft and TopRight both give plain top tabs, and the
                // same holds for the other sides, whereas the suite also uses the second part of
                // the value to choose the end of the side where the tabs begin.
                Alignment = value == TabOrientation.LeftTop || value == TabOrientation.LeftBottom ? TabAlignment.Left
                    : value == TabOrientation.RightTop || value == TabOrientation.RightBottom ? TabAlignment.Right
                    : value == TabOrientation.BottomLeft || value == TabOrientation.BottomRight ? TabAlignment.Bottom : TabAlignment.Top;
            }
        }

        /// <summary>The selected tab (setting it selects its page).</summary>
        public UltraTab SelectedTab
        {
            get { if (changingFrom != null) return changingFrom; UltraTabPageControl p = base.SelectedTab as UltraTabPageControl; return p != null ? p.Tab : null; }
            set { if (value != null && value.TabPage != null) base.SelectedTab = value.TabPage; }
        }

        public void BeginInit() { }
        public void EndInit() { ShowTabs(); }

        protected override Control.ControlCollection CreateControlsInstance() { return new PagesCollection(this); }

        /// <summary>Shows the pages of the tabs in the order of the tabs.</summary>
        internal void ShowTabs()
        {
            adding = true;
            try
            {
                int i = 0;
                foreach (UltraTab t in tabs)
                {
                    if (t.TabPage == null) continue;
                    pending.Remove(t.TabPage);
                    if (TabPages.IndexOf(t.TabPage) < 0) TabPages.Insert(Math.Min(i, TabPages.Count), t.TabPage);
                    i++;
                }
            }
            finally { adding = false; }
            if (lastSelected == null) lastSelected = SelectedTab;
            ShowSharedControls();
        }

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            ShowSharedControls();
            UltraTab now = SelectedTab;
            if (now == lastSelected) return;
            lastSelected = now;
            if (SelectedTabChanged != null && now != null) SelectedTabChanged(this, new SelectedTabChangedEventArgs(now));
        }

        private class PagesCollection : TabControl.ControlCollection
        {
            private readonly UltraTabControl owner;
            public PagesCollection(UltraTabControl owner) : base(owner) { this.owner = owner; }
            public override void Add(Control value)
            {
                if (value is UltraTabSharedControlsPage) return;
                UltraTabPageControl page = value as UltraTabPageControl;
                if (page != null && !owner.adding && (page.Tab == null || owner.tabs.IndexOf(page.Tab) < 0))
                {
                    if (!owner.pending.Contains(page)) owner.pending.Add(page);
                    return;
                }
                base.Add(value);
            }
        }
    }
}
