// Stand-in for the UltraWinExplorerBar part of the component suite's run-time (not to be had here):
// UltraExplorerBar as a WinForms panel of group header buttons over the groups' container controls
// (Listbar style: one group open at a time; other styles: every group open, one under the other).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinExplorerBar
{
    public enum GroupStyle { Default, SmallImagesWithText, LargeImagesWithText, ControlContainer, LargeImagesOnly, SmallImagesOnly }
    public enum UltraExplorerBarStyle { ExplorerBar, Listbar, OutlookNavigationPane, Toolbox, VisualStudio2005Toolbox }
    public enum UltraExplorerBarViewStyle { Default, Standard, XP, Office2003, Office2007, VisualStudio2005, WindowsVista }

    public class AppearancesHolder
    {
        public Infragistics.Win.Appearance Appearance { get; set; }
        public Infragistics.Win.Appearance HeaderAppearance { get; set; }
    }

    public class GroupSettings
    {
        private readonly AppearancesHolder small = new AppearancesHolder();
        private readonly AppearancesHolder large = new AppearancesHolder();
        /// <summary>
        /// The layout never reads Style, so any group with a Container is laid out as a control
        /// container, whatever style the suite would give it.
        /// </summary>
        public GroupStyle Style { get; set; }
        public int ContainerHeight { get; set; }
        public AppearancesHolder AppearancesSmall { get { return small; } }
        public AppearancesHolder AppearancesLarge { get { return large; } }
    }

    public class ItemSettings
    {
        private readonly AppearancesHolder small = new AppearancesHolder();
        private readonly AppearancesHolder large = new AppearancesHolder();
        public AppearancesHolder AppearancesSmall { get { return small; } }
        public AppearancesHolder AppearancesLarge { get { return large; } }
    }

    /// <summary>The panel a control-container group shows.</summary>
    public class UltraExplorerBarContainerControl : Panel
    {
    }

    /// <summary>A group: a header and the container it opens.</summary>
    public class UltraExplorerBarGroup
    {
        private readonly GroupSettings settings = new GroupSettings();
        private readonly ItemSettings itemSettings = new ItemSettings();
        private string text = "";
        private bool expanded = true;
        internal UltraExplorerBar Owner;
        internal readonly Button Header = new Button { TextAlign = ContentAlignment.MiddleLeft, FlatStyle = FlatStyle.Flat, Height = 24 };
        public UltraExplorerBarGroup() { }
        public UltraExplorerBarGroup(string key) { Key = key; }
        public string Key { get; set; }
        public string Text { get { return text; } set { text = value ?? ""; Header.Text = text; } }
        /// <summary>
        /// ToolTipText and the small header appearance are copied to the header only in Attach, so
        /// setting them after the group is added does not reach the header in this stub, unlike the
        /// suite.
        /// </summary>
        public string ToolTipText { get; set; }
        public UltraExplorerBarContainerControl Container { get; set; }
        public GroupSettings Settings { get { return settings; } }
        public ItemSettings ItemSettings { get { return itemSettings; } }
        public int Index { get { return Owner == null ? -1 : Owner.Groups.IndexOf(this); } }
        public bool Expanded { get { return expanded; } set { expanded = value; if (Owner != null) Owner.PerformLayout(); } }
        public bool Selected
        {
            get { return Owner != null && Owner.SelectedGroup == this; }
            // Setting Selected to false does nothing here; another group must be selected instead.
            set { if (value && Owner != null) Owner.SelectedGroup = this; }
        }
    }

    public class UltraExplorerBarGroupsCollection : Infragistics.Win.KeyedList<UltraExplorerBarGroup>
    {
        private readonly UltraExplorerBar owner;
        internal UltraExplorerBarGroupsCollection(UltraExplorerBar owner) { this.owner = owner; }
        protected override string KeyOf(UltraExplorerBarGroup item) { return item.Key; }
        public void AddRange(UltraExplorerBarGroup[] groups) { foreach (UltraExplorerBarGroup g in groups) { items.Add(g); owner.Attach(g); } owner.PerformLayout(); }
        public UltraExplorerBarGroup Add(string key, string text) { UltraExplorerBarGroup g = new UltraExplorerBarGroup(key) { Text = text }; AddRange(new[] { g }); return g; }
    }

    /// <summary>The explorer bar: group headers with their containers below them.</summary>
    public class UltraExplorerBar : Panel, ISupportInitialize
    {
        private readonly UltraExplorerBarGroupsCollection groups;
        private readonly ItemSettings itemSettings = new ItemSettings();
        private readonly System.Windows.Forms.ToolTip tips = new System.Windows.Forms.ToolTip();
        private UltraExplorerBarStyle style;
        private UltraExplorerBarGroup selected;

        public UltraExplorerBar() { groups = new UltraExplorerBarGroupsCollection(this); }

        public UltraExplorerBarGroupsCollection Groups { get { return groups; } }
        public ItemSettings ItemSettings { get { return itemSettings; } }
        /// <summary>
        /// ScrollBarLook and ViewStyle are only stored and OnLayout ignores them, while in the
        /// suite ViewStyle sets the look of the whole bar.
        /// </summary>
        public Infragistics.Win.UltraWinScrollBar.ScrollBarLook ScrollBarLook { get; set; }
        public UltraExplorerBarViewStyle ViewStyle { get; set; }
        public UltraExplorerBarStyle Style
        {
            get { return style; }
            set { style = value; AutoScroll = value != UltraExplorerBarStyle.Listbar; PerformLayout(); }
        }
        /// <summary>The open group of the Listbar style.</summary>
        public UltraExplorerBarGroup SelectedGroup
        {
            get { return selected ?? (groups.Count > 0 ? groups[0] : null); }
            set { selected = value; PerformLayout(); }
        }

        public void BeginInit() { }
        public void EndInit() { PerformLayout(); }

        internal void Attach(UltraExplorerBarGroup g)
        {
            g.Owner = this;
            g.Header.Text = g.Text;
            if (!string.IsNullOrEmpty(g.ToolTipText)) tips.SetToolTip(g.Header, g.ToolTipText);
            Infragistics.Win.Appearance look = g.Settings.AppearancesSmall.HeaderAppearance;
            if (look != null) look.ApplyTo(g.Header);
            g.Header.Click += delegate
            {
                if (style == UltraExplorerBarStyle.Listbar) SelectedGroup = g;
                else g.Expanded = !g.Expanded;
            };
            Controls.Add(g.Header);
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            if (groups.Count == 0) return;
            int width = ClientSize.Width;
            if (style == UltraExplorerBarStyle.Listbar)
            {
                int open = Math.Max(0, ClientSize.Height - groups.Count * 24);
                int y = 0;
                foreach (UltraExplorerBarGroup g in groups)
                {
                    g.Header.SetBounds(0, y, width, 24);
                    y += 24;
                    if (g.Container == null) continue;
                    bool isOpen = g == SelectedGroup;
                    g.Container.Visible = isOpen;
                    if (isOpen) { g.Container.SetBounds(0, y, width, open); y += open; }
                }
            }
            else
            {
                int y = AutoScrollPosition.Y;
                width = Math.Max(0, width - SystemInformation.VerticalScrollBarWidth);
                foreach (UltraExplorerBarGroup g in groups)
                {
                    g.Header.SetBounds(0, y, width, 24);
                    y += 26;
                    if (g.Container == null) continue;
                    g.Container.Visible = g.Expanded;
                    if (g.Expanded)
                    {
                        int h = g.Settings.ContainerHeight > 0 ? g.Settings.ContainerHeight : 150;
                        g.Container.SetBounds(0, y, width, h);
                        y += h + 4;
                    }
                }
            }
        }
    }
}
