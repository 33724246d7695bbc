// Stand-in for the UltraWinToolbars part of the component suite's run-time (not to be had here):
// the toolbars manager with its ribbon (tabs, groups, tools), application menu and quick access toolbar,
// shown in its top dock area as plain WinForms controls (a ToolStrip over a TabControl of group boxes).
// Tools placed in groups and menus are instances of the manager's root tools with the same key and share their state.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinToolbars
{
    public enum DockedPosition { Top, Bottom, Left, Right, Floating }
    public enum MenuAnimationStyle { Default, None, Random, Unfold, Slide, Fade }
    public enum RibbonToolSize { Default, ImageOnly, Normal, Large }
    public enum ToolDisplayStyle { Default, DefaultForToolType, ImageOnlyOnToolbars, TextOnlyAlways, TextOnlyInMenus, ImageAndText }
    public enum ToolbarStyle { Default, Office2000, OfficeXP, Office2003, VisualStudio2005, Office2007 }

    public delegate void ToolClickEventHandler(object sender, ToolClickEventArgs e);
    public delegate void ToolKeyEventHandler(object sender, ToolKeyEventArgs e);
    public delegate void ToolEventHandler(object sender, ToolEventArgs e);

    public class ToolEventArgs : EventArgs
    {
        public ToolEventArgs(ToolBase tool) { Tool = tool; }
        public ToolBase Tool { get; private set; }
    }

    public class ToolClickEventArgs : ToolEventArgs
    {
        public ToolClickEventArgs(ToolBase tool, object listToolItem) : base(tool) { ListToolItem = listToolItem as ListToolItem; }
        public ListToolItem ListToolItem { get; private set; }
    }

    public class ToolKeyEventArgs : ToolEventArgs
    {
        private readonly KeyEventArgs keys;
        public ToolKeyEventArgs(ToolBase tool, KeyEventArgs keyEventArgs) : base(tool) { keys = keyEventArgs; }
        public Keys KeyCode { get { return keys.KeyCode; } }
        public bool Handled { get { return keys.Handled; } set { keys.Handled = value; } }
    }

    /// <summary>An appearance slot of a tool.</summary>
    public class ToolAppearances
    {
        private Infragistics.Win.Appearance appearance;
        /// <summary>The appearance (made when first asked for).</summary>
        public Infragistics.Win.Appearance Appearance { get { return appearance ?? (appearance = new Infragistics.Win.Appearance()); } set { appearance = value; } }
    }

    /// <summary>Settings shared by every instance of a tool (kept by the root tool).</summary>
    public class SharedProps
    {
        private readonly ToolAppearances small = new ToolAppearances();
        private readonly ToolAppearances large = new ToolAppearances();
        public SharedProps() { Visible = true; Enabled = true; }
        public string Caption { get; set; }
        public string ToolTipText { get; set; }
        public string ToolTipTitle { get; set; }
        public string Category { get; set; }
        public string CustomizerCaption { get; set; }
        public string CustomizerDescription { get; set; }
        public ToolDisplayStyle DisplayStyle { get; set; }
        /// <summary>
        /// Shortcut is only stored: pressing the keys raises no ToolClick here, unlike the suite,
        /// where a tool's shortcut acts as a click on it.
        /// </summary>
        public Shortcut Shortcut { get; set; }
        public bool Spring { get; set; }
        public int MinWidth { get; set; }
        public int Width { get; set; }
        public bool Visible { get; set; }
        public bool Enabled { get; set; }
        public ToolAppearances AppearancesSmall { get { return small; } }
        public ToolAppearances AppearancesLarge { get { return large; } }
    }

    /// <summary>Settings of one instance of a tool.</summary>
    public class InstanceProps
    {
        private readonly ToolAppearances small = new ToolAppearances();
        private readonly ToolAppearances large = new ToolAppearances();
        public string Caption { get; set; }
        public int Width { get; set; }
        public bool IsFirstInGroup { get; set; }
        public RibbonToolSize MinimumSizeOnRibbon { get; set; }
        public RibbonToolSize PreferredSizeOnRibbon { get; set; }
        public ToolAppearances AppearancesSmall { get { return small; } }
        public ToolAppearances AppearancesLarge { get { return large; } }
    }

    /// <summary>The base of every tool.</summary>
    public abstract class ToolBase
    {
        private SharedProps sharedProps = new SharedProps();
        private readonly InstanceProps instanceProps = new InstanceProps();
        internal ToolBase root;
        internal UltraToolbarsManager manager;
        internal event EventHandler StateChanged;

        protected ToolBase(string key) { Key = key; }

        public string Key { get; private set; }
        public SharedProps SharedProps { get { return root != null ? root.SharedProps : sharedProps; } }
        public InstanceProps InstanceProps { get { return instanceProps; } }
        internal PopupMenuTool owningMenu;
        public object Tag { get; set; }
        /// <summary>The menu the tool was last shown in (null for a tool not in a menu).</summary>
        public PopupMenuTool OwningMenu { get { return owningMenu; } }
        public bool OwnerIsMenu { get { return owningMenu != null; } }
        public UltraToolbarsManager ToolbarsManager { get { return manager; } }
        /// <summary>The tool whose shared state this instance shows.</summary>
        internal ToolBase Root { get { return root ?? this; } }
        internal string CaptionResolved { get { return instanceProps.Caption ?? SharedProps.Caption ?? Key; } }
        internal Image ImageResolved(bool large)
        {
            ToolAppearances[] slots = large
                ? new[] { instanceProps.AppearancesLarge, SharedProps.AppearancesLarge, instanceProps.AppearancesSmall, SharedProps.AppearancesSmall }
                : new[] { instanceProps.AppearancesSmall, SharedProps.AppearancesSmall, instanceProps.AppearancesLarge, SharedProps.AppearancesLarge };
            foreach (ToolAppearances slot in slots)
                if (slot.Appearance != null && slot.Appearance.GetImage() != null) return slot.Appearance.GetImage();
            return null;
        }
        internal void RaiseStateChanged() { ToolBase r = Root; if (r.StateChanged != null) r.StateChanged(r, EventArgs.Empty); }
        internal void AddStateHandler(EventHandler h) { Root.StateChanged += h; }
        /// <summary>Links this instance to the root tool; what was set on the instance before is handed over.</summary>
        internal virtual void LinkTo(ToolBase rootTool) { root = rootTool; }
        public override string ToString() { return Key; }
    }

    public class ButtonTool : ToolBase
    {
        public ButtonTool(string key) : base(key) { }
    }

    /// <summary>A tool that is checked or not; in an option set one checked tool unchecks the others.</summary>
    public class StateButtonTool : ToolBase
    {
        private bool isChecked;
        private bool checkedSet;
        public StateButtonTool(string key) : this(key, "") { }
        public StateButtonTool(string key, string optionSetKey) : base(key) { OptionSetKey = optionSetKey; }
        public string OptionSetKey { get; set; }
        public bool Checked
        {
            get { return root != null ? ((StateButtonTool)root).Checked : isChecked; }
            set
            {
                if (root != null) { ((StateButtonTool)root).Checked = value; return; }
                checkedSet = true;
                if (isChecked == value) return;
                isChecked = value;
                if (value && manager != null && !string.IsNullOrEmpty(OptionSetKey))
                    foreach (ToolBase other in manager.Tools)
                    {
                        StateButtonTool s = other as StateButtonTool;
                        if (s != null && s != this && s.OptionSetKey == OptionSetKey && s.Checked) s.Checked = false;
                    }
                RaiseStateChanged();
            }
        }
        internal override void LinkTo(ToolBase rootTool)
        {
            bool mine = checkedSet && isChecked;
            base.LinkTo(rootTool);
            if (mine) Checked = true;
        }
    }

    /// <summary>A text box tool.</summary>
    public class TextBoxTool : ToolBase
    {
        private string text = "";
        public TextBoxTool(string key) : base(key) { }
        public Infragistics.Win.Appearance EditAppearance { get; set; }
        public virtual string Text
        {
            get { return root != null ? ((TextBoxTool)root).Text : text; }
            set
            {
                if (root != null) { ((TextBoxTool)root).Text = value; return; }
                value = value ?? "";
                if (text == value) return;
                text = value;
                RaiseStateChanged();
            }
        }
        internal override void LinkTo(ToolBase rootTool)
        {
            string mine = text;
            base.LinkTo(rootTool);
            if (mine.Length > 0) Text = mine;
            TextBoxTool r = (TextBoxTool)rootTool;
            if (r.EditAppearance == null) r.EditAppearance = EditAppearance;
        }
    }

    /// <summary>A drop-down list tool over a value list.</summary>
    public class ComboBoxTool : TextBoxTool
    {
        /// <summary>
        /// DropDownStyle is only stored: every combo built from this tool is a DropDownList, so no
        /// text can be typed, while the suite's DropDown style lets the user type a value.
        /// </summary>
        public Infragistics.Win.DropDownStyle DropDownStyle { get; set; }
        private ValueList valueList = new ValueList();
        private int selectedIndex = -1;
        public ComboBoxTool(string key) : base(key) { }
        public ValueList ValueList
        {
            get { return root != null ? ((ComboBoxTool)root).ValueList : valueList; }
            set { if (root != null) ((ComboBoxTool)root).ValueList = value; else { valueList = value ?? new ValueList(); RaiseStateChanged(); } }
        }
        public int SelectedIndex
        {
            get { return root != null ? ((ComboBoxTool)root).SelectedIndex : (selectedIndex < ValueList.ValueListItems.Count ? selectedIndex : -1); }
            set
            {
                if (root != null) { ((ComboBoxTool)root).SelectedIndex = value; return; }
                if (selectedIndex == value) return;
                selectedIndex = value;
                RaiseStateChanged();
            }
        }
        public object SelectedItem
        {
            get { int i = SelectedIndex; return i < 0 ? null : ValueList.ValueListItems[i]; }
            set
            {
                ValueListItem item = value as ValueListItem;
                int index = -1;
                for (int i = 0; i < ValueList.ValueListItems.Count; i++)
                    if (ValueList.ValueListItems[i] == item || (item == null && value != null && Equals(ValueList.ValueListItems[i].DataValue, value))) index = i;
                SelectedIndex = index;
            }
        }
        public object Value
        {
            get { ValueListItem item = SelectedItem as ValueListItem; return item == null ? null : item.DataValue; }
            set { SelectedItem = value; }
        }
        public override string Text
        {
            get { ValueListItem item = SelectedItem as ValueListItem; return item != null ? item.DisplayText : base.Text; }
            set
            {
                for (int i = 0; i < ValueList.ValueListItems.Count; i++)
                    if (ValueList.ValueListItems[i].DisplayText == value) { SelectedIndex = i; return; }
                base.Text = value;
            }
        }
    }

    public class LabelTool : ToolBase
    {
        public LabelTool(string key) : base(key) { }
    }

    /// <summary>A tool that drops down a menu of tools.</summary>
    public class PopupMenuTool : ToolBase
    {
        private readonly ToolsCollection tools;
        public PopupMenuTool(string key) : base(key) { tools = new ToolsCollection(null); tools.ownerMenu = this; }
        /// <summary>The tools of the menu (the root tool's, for an instance).</summary>
        public ToolsCollection Tools { get { return root != null ? ((PopupMenuTool)root).Tools : tools; } }
        /// <summary>Shows the menu at a point of the screen; BeforeToolDropdown comes first.</summary>
        /// <summary>Shows the menu at the mouse pointer.</summary>
        public void ShowPopup() { ShowPopup(Cursor.Position, null); }
        public void ShowPopup(Point location, Control owner)
        {
            UltraToolbarsManager m = Root.manager ?? manager;
            owningMenu = null;
            BeforeToolDropdownEventArgs e = new BeforeToolDropdownEventArgs(this);
            m.OnBeforeToolDropdown(e);
            if (e.Cancel) return;
            ContextMenuStrip menu = new ContextMenuStrip();
            PopupMenuBuilder.Fill(m, this, menu.Items);
            menu.Closed += delegate { menu.BeginInvoke((MethodInvoker)delegate { menu.Dispose(); }); };
            menu.Show(location);
        }
    }

    /// <summary>A tool that drops down a control.</summary>
    public class PopupControlContainerTool : ToolBase
    {
        private Control control;
        public PopupControlContainerTool(string key) : base(key) { }
        public Control Control
        {
            get { return root != null ? ((PopupControlContainerTool)root).Control : control; }
            // the control shows only while the tool drops it down
            set { if (root != null) ((PopupControlContainerTool)root).Control = value; else { control = value; if (value != null) value.Visible = false; } }
        }
    }

    /// <summary>A keyed list of tools.</summary>
    public class ToolsCollection : ToolsCollectionBase
    {
        private readonly List<ToolBase> items = new List<ToolBase>();
        internal override List<ToolBase> ToolList { get { return items; } }
        private readonly UltraToolbarsManager rootOf;
        internal ToolsCollection(UltraToolbarsManager rootOf) { this.rootOf = rootOf; }
        internal event EventHandler Changed;
        public int Count { get { return items.Count; } }
        public ToolBase this[int index] { get { return items[index]; } }
        public ToolBase this[string key]
        {
            get
            {
                foreach (ToolBase t in items) if (string.Equals(t.Key, key, StringComparison.Ordinal)) return t;
                foreach (ToolBase t in items) if (string.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase)) return t;
                throw new KeyNotFoundException("No tool with the key '" + key + "'.");
            }
        }
        public bool Exists(string key) { foreach (ToolBase t in items) if (t.Key == key) return true; return false; }
        public int Add(ToolBase tool) { Insert(tool); OnChanged(); return items.Count - 1; }
        public void AddRange(ToolBase[] tools) { foreach (ToolBase t in tools) Insert(t); OnChanged(); }
        public void Remove(ToolBase tool) { items.Remove(tool); OnChanged(); }
        public void Clear() { items.Clear(); OnChanged(); }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
        private void Insert(ToolBase tool) { items.Add(tool); if (rootOf != null) tool.manager = rootOf; }
        internal PopupMenuTool ownerMenu;
        /// <summary>Adds to a menu an instance of the manager's tool of the key.</summary>
        /// <summary>Adds an instance of each of the manager's tools named.</summary>
        public void AddToolRange(string[] keys) { foreach (string key in keys) AddTool(key); }
        public ToolBase AddTool(string key)
        {
            UltraToolbarsManager m = ownerMenu == null ? rootOf : ownerMenu.Root.manager;
            ToolBase rootTool = m.Tools[key];
            ToolBase tool = (ToolBase)Activator.CreateInstance(rootTool.GetType(), key);
            tool.LinkTo(rootTool);
            tool.manager = m;
            Add(tool);
            return tool;
        }
        private void OnChanged() { if (Changed != null) Changed(this, EventArgs.Empty); }
    }

    /// <summary>A set of state buttons of which one is checked.</summary>
    public class OptionSet
    {
        public OptionSet(string key) { Key = key; AllowAllUp = true; }
        public string Key { get; private set; }
        public bool AllowAllUp { get; set; }
    }

    public class OptionSetCollection : IEnumerable
    {
        private readonly List<OptionSet> items = new List<OptionSet>();
        public int Count { get { return items.Count; } }
        public OptionSet this[int index] { get { return items[index]; } }
        public OptionSet this[string key] { get { foreach (OptionSet o in items) if (o.Key == key) return o; return null; } }
        public int Add(OptionSet optionSet) { items.Add(optionSet); return items.Count - 1; }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    /// <summary>A toolbar holding tools (also the parts of the application menu and the quick access toolbar).</summary>
    public class UltraToolbar
    {
        private readonly ToolsCollection tools = new ToolsCollection(null);
        public UltraToolbar() { }
        public UltraToolbar(string key) { Key = key; }
        public string Key { get; set; }
        public string Text { get; set; }
        public bool Visible { get; set; } = true;
        public int DockedColumn { get; set; }
        public int DockedRow { get; set; }
        public Point FloatingLocation { get; set; }
        public Size FloatingSize { get; set; }
        public DockedPosition DockedPosition { get; set; }
        public ToolsCollection Tools { get { return tools; } }
    }

    public class UltraToolbarsCollection : IEnumerable
    {
        private readonly List<UltraToolbar> items = new List<UltraToolbar>();
        public int Count { get { return items.Count; } }
        public UltraToolbar this[int index] { get { return items[index]; } }
        public UltraToolbar this[string key] { get { foreach (UltraToolbar t in items) if (t.Key == key) return t; return null; } }
        public void AddRange(UltraToolbar[] toolbars) { items.AddRange(toolbars); }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    public class RibbonGroup
    {
        private readonly ToolsCollection tools = new ToolsCollection(null);
        public RibbonGroup(string key) : this(key, key) { }
        public RibbonGroup(string key, string caption) { Key = key; Caption = caption; }
        public string Key { get; set; }
        public string Caption { get; set; }
        public RibbonToolSize PreferredToolSize { get; set; }
        public ToolsCollection Tools { get { return tools; } }
    }

    public class RibbonGroupCollection : Infragistics.Win.KeyedList<RibbonGroup>
    {
        protected override string KeyOf(RibbonGroup item) { return item.Key; }
        public void AddRange(RibbonGroup[] groups) { items.AddRange(groups); }
    }

    public class RibbonTab
    {
        private readonly RibbonGroupCollection groups = new RibbonGroupCollection();
        public RibbonTab(string key) : this(key, key) { }
        public RibbonTab(string key, string caption) { Key = key; Caption = caption; Visible = true; }
        public string Key { get; set; }
        public string Caption { get; set; }
        public bool Visible { get; set; }
        public RibbonGroupCollection Groups { get { return groups; } }
    }

    public class RibbonTabCollection : Infragistics.Win.KeyedList<RibbonTab>
    {
        protected override string KeyOf(RibbonTab item) { return item.Key; }
        public void AddRange(RibbonTab[] tabs) { items.AddRange(tabs); }
    }

    public class ApplicationMenu
    {
        private readonly UltraToolbar toolAreaLeft = new UltraToolbar("ToolAreaLeft");
        private readonly UltraToolbar toolAreaRight = new UltraToolbar("ToolAreaRight");
        private readonly UltraToolbar footerToolbar = new UltraToolbar("FooterToolbar");
        public UltraToolbar ToolAreaLeft { get { return toolAreaLeft; } }
        public UltraToolbar ToolAreaRight { get { return toolAreaRight; } }
        public UltraToolbar FooterToolbar { get { return footerToolbar; } }
    }

    /// <summary>The ribbon of a toolbars manager.</summary>
    public class Ribbon
    {
        private readonly RibbonTabCollection tabs = new RibbonTabCollection();
        private readonly ApplicationMenu applicationMenu = new ApplicationMenu();
        private readonly UltraToolbar quickAccessToolbar = new UltraToolbar("QuickAccessToolbar");
        private readonly UltraToolbarsManager manager;
        private bool visible;
        internal Ribbon(UltraToolbarsManager manager) { this.manager = manager; }
        public RibbonTabCollection Tabs { get { return tabs; } }
        public ApplicationMenu ApplicationMenu { get { return applicationMenu; } }
        public UltraToolbar QuickAccessToolbar { get { return quickAccessToolbar; } }
        public string Caption { get; set; }
        public bool Visible { get { return visible; } set { visible = value; manager.RefreshDockAreas(); } }
    }

    public class ToolbarSettings
    {
        public bool ForceSerialization { get; set; }
        public Infragistics.Win.Appearance HotTrackAppearance { get; set; }
    }

    /// <summary>The manager of the toolbars, ribbon and tools of a form.</summary>
    /// <summary>Settings of the manager's menus.</summary>
    public class MenuSettings
    {
        public bool ForceSerialization { get; set; }
    }

    public class UltraToolbarsManager : Component, ISupportInitialize
    {
        private readonly MenuSettings menuSettings = new MenuSettings();
        public MenuSettings MenuSettings { get { return menuSettings; } }
        private readonly RootToolsCollection tools;
        private readonly UltraToolbarsCollection toolbars = new UltraToolbarsCollection();
        private readonly OptionSetCollection optionSets = new OptionSetCollection();
        private readonly ToolbarSettings toolbarSettings = new ToolbarSettings();
        private readonly Ribbon ribbon;
        private readonly List<UltraToolbarsDockArea> dockAreas = new List<UltraToolbarsDockArea>();
        private bool initializing;

        public UltraToolbarsManager() { tools = new RootToolsCollection(this); ribbon = new Ribbon(this); }
        public UltraToolbarsManager(IContainer container) : this() { if (container != null) container.Add(this); }

        public RootToolsCollection Tools { get { return tools; } }
        public UltraToolbarsCollection Toolbars { get { return toolbars; } }
        public OptionSetCollection OptionSets { get { return optionSets; } }
        public Ribbon Ribbon { get { return ribbon; } }
        public ToolbarSettings ToolbarSettings { get { return toolbarSettings; } }
        public Infragistics.Win.Appearance Appearance { get; set; }
        public ContainerControl DockWithinContainer { get; set; }
        public int DesignerFlags { get; set; }
        /// <summary>
        /// MenuAnimationStyle, ShowFullMenusDelay and Style, like Appearance and
        /// ImageTransparentColor above, are only stored and change nothing that is shown; the suite
        /// animates its menus and draws its toolbars and images by them.
        /// </summary>
        public MenuAnimationStyle MenuAnimationStyle { get; set; }
        public int ShowFullMenusDelay { get; set; }
        public ToolbarStyle Style { get; set; }

        public event ToolClickEventHandler ToolClick;
        /// <summary>Lets the user draw elements of the toolbars and menus (here: the image area of list tool items).</summary>
        public Infragistics.Win.IUIElementDrawFilter DrawFilter { get; set; }
        private readonly ToolbarEventManager eventManager = new ToolbarEventManager();
        private bool enabled = true;
        public ToolbarEventManager EventManager { get { return eventManager; } }
        /// <summary>Whether the manager's toolbars take input.</summary>
        public bool Enabled
        {
            get { return enabled; }
            set { enabled = value; foreach (UltraToolbarsDockArea a in dockAreas) a.Enabled = value; }
        }
        public event BeforeToolDropdownEventHandler BeforeToolDropdown;
        protected internal virtual void OnBeforeToolDropdown(BeforeToolDropdownEventArgs e) { if (BeforeToolDropdown != null && eventManager.IsEnabled(ToolbarEventIds.BeforeToolDropdown)) BeforeToolDropdown(this, e); }
        public event ToolKeyEventHandler ToolKeyUp;
        public event ToolEventHandler ToolValueChanged;
        public event ToolDropdownEventHandler AfterToolCloseup;
        public event BeforeToolbarListDropdownEventHandler BeforeToolbarListDropdown;
        public Color ImageTransparentColor { get; set; }
        /// <summary>
        /// LockToolbars, RuntimeCustomizationOptions and ShowQuickCustomizeButton are only stored.
        /// No quick customize button is shown here, unlike the suite, which shows one when the last
        /// of these is true.
        /// </summary>
        public bool LockToolbars { get; set; }
        public RuntimeCustomizationOptions RuntimeCustomizationOptions { get; set; }
        public bool ShowQuickCustomizeButton { get; set; }
        private bool toolValuesHooked;

        /// <summary>
        /// ToolValueChanged, AfterToolCloseup, ToolClick and ToolKeyUp are raised here whatever
        /// EventManager holds. Only the popup menu builder's clicks and BeforeToolDropdown check
        /// it. The suite's event manager holds back any event that has been switched off.
        /// </summary>
        protected internal virtual void OnToolValueChanged(ToolEventArgs e) { if (ToolValueChanged != null) ToolValueChanged(this, e); }
        protected internal virtual void OnAfterToolCloseup(ToolDropdownEventArgs e) { if (AfterToolCloseup != null) AfterToolCloseup(this, e); }
        protected internal virtual void OnBeforeToolbarListDropdown(BeforeToolbarListDropdownEventArgs e) { if (BeforeToolbarListDropdown != null) BeforeToolbarListDropdown(this, e); }

        /// <summary>From now on a change of a root tool's value (checked state, selection, colour) raises ToolValueChanged.</summary>
        internal void HookToolValues()
        {
            // ToolValueChanged is wired only when ToolbarBuilder.Build runs, so a manager that
            // shows just a ribbon never raises it. Only tools already in Tools at that moment are
            // hooked. The suite raises the event for any tool whose value changes.
            if (toolValuesHooked) return;
            toolValuesHooked = true;
            foreach (ToolBase t in tools)
                if (t is StateButtonTool || t is ComboBoxTool || t is PopupColorPickerTool)
                    t.AddStateHandler(delegate(object sender, EventArgs e) { OnToolValueChanged(new ToolEventArgs((ToolBase)sender)); });
        }

        /// <summary>Shows the tools of the popup menu tool of the given key as the control's context menu.</summary>
        public void SetContextMenuUltra(Control control, string popupMenuKey)
        {
            ContextMenuStrip menu = new ContextMenuStrip();
            menu.Items.Add(new ToolStripMenuItem(popupMenuKey));
            // Unlike the suite, BeforeToolDropdown is not raised when this menu opens.
            // ToolbarBuilder.AddMenuItems also shows a nested popup menu tool as a plain item with
            // no sub-menu, and a list tool as a single item instead of its list items.
            menu.Opening += delegate(object sender, CancelEventArgs e)
            {
                menu.Items.Clear();
                PopupMenuTool popup = tools.Exists(popupMenuKey) ? tools[popupMenuKey] as PopupMenuTool : null;
                if (popup == null) { e.Cancel = true; return; }
                ToolbarBuilder.AddMenuItems(this, menu.Items, popup.Tools);
            };
            control.ContextMenuStrip = menu;
        }

        public void BeginInit() { initializing = true; }
        public void EndInit() { initializing = false; LinkTools(); RefreshDockAreas(); }

        protected internal virtual void OnToolClick(ToolClickEventArgs e) { if (ToolClick != null) ToolClick(this, e); }
        protected internal virtual void OnToolKeyUp(ToolKeyEventArgs e) { if (ToolKeyUp != null) ToolKeyUp(this, e); }

        internal void RegisterDockArea(UltraToolbarsDockArea area) { if (!dockAreas.Contains(area)) dockAreas.Add(area); if (!initializing) area.Rebuild(); }
        internal void RefreshDockAreas() { if (initializing) return; foreach (UltraToolbarsDockArea a in dockAreas) a.Rebuild(); }

        /// <summary>Every tool in the ribbon, menus and toolbars that has a root tool of its key becomes an instance of it.</summary>
        private void LinkTools()
        {
            foreach (ToolBase t in tools) t.manager = this;
            foreach (ToolsCollection c in PlacedCollections())
                foreach (ToolBase t in c)
                {
                    t.manager = this;
                    if (t.root == null && tools.Exists(t.Key) && !ContainsInstance(tools, t))
                    {
                        ToolBase r = tools[t.Key];
                        if (r != t && r.GetType() == t.GetType()) t.LinkTo(r);
                    }
                }
        }
        private static bool ContainsInstance(ToolsCollection c, ToolBase t) { foreach (ToolBase x in c) if (ReferenceEquals(x, t)) return true; return false; }
        private IEnumerable<ToolsCollection> PlacedCollections()
        {
            foreach (RibbonTab tab in ribbon.Tabs) foreach (RibbonGroup g in tab.Groups) yield return g.Tools;
            yield return ribbon.ApplicationMenu.ToolAreaLeft.Tools;
            yield return ribbon.ApplicationMenu.ToolAreaRight.Tools;
            yield return ribbon.ApplicationMenu.FooterToolbar.Tools;
            yield return ribbon.QuickAccessToolbar.Tools;
            foreach (UltraToolbar tb in toolbars) yield return tb.Tools;
            foreach (ToolBase t in tools) { PopupMenuTool p = t as PopupMenuTool; if (p != null) yield return p.Tools; }
        }
    }

    /// <summary>The area of a form edge where the manager shows its ribbon (top) or toolbars.</summary>
    public class UltraToolbarsDockArea : Panel
    {
        private DockedPosition dockedPosition;
        private UltraToolbarsManager manager;
        private int ribbonHeight;
        public DockedPosition DockedPosition
        {
            get { return dockedPosition; }
            set
            {
                dockedPosition = value;
                Dock = value == DockedPosition.Top ? DockStyle.Top : value == DockedPosition.Bottom ? DockStyle.Bottom : value == DockedPosition.Left ? DockStyle.Left : value == DockedPosition.Right ? DockStyle.Right : DockStyle.None;
            }
        }
        public UltraToolbarsManager ToolbarsManager
        {
            get { return manager; }
            set { manager = value; if (value != null) value.RegisterDockArea(this); }
        }
        public int InitialResizeAreaExtent { get; set; }

        /// <summary>The areas stay the container's outermost docked controls: a control added after them (a list
        /// with Dock Fill) takes the room they leave.</summary>
        protected override void OnParentChanged(EventArgs e)
        {
            base.OnParentChanged(e);
            if (Parent != null) Parent.ControlAdded += (s, a) => { if (!(a.Control is UltraToolbarsDockArea) && a.Control.Parent == Parent) SendToBack(); };
        }

        internal void Rebuild()
        {
            // Only an area docked at the top is ever filled: a bottom, left or right dock area
            // stays empty here, while the suite shows the toolbars docked at each edge.
            if (manager == null || dockedPosition != DockedPosition.Top) return;
            SuspendLayout();
            foreach (Control c in Controls) c.Dispose();
            Controls.Clear();
            // a ribbon's area is as high as the designer made it while the ribbon shows, and folds away while it is hidden
            if (ribbonHeight == 0 && manager.Ribbon.Visible) ribbonHeight = Height;
            if (manager.Ribbon.Visible) { Height = ribbonHeight; RibbonBuilder.Build(manager, this); }
            else
            {
                ToolbarBuilder.Build(manager, this);
                if (ribbonHeight > 0 && manager.Toolbars.Count == 0) Height = 0;
            }
            ResumeLayout(true);
        }
    }

    /// <summary>Builds the WinForms controls that show a ribbon and keeps them in step with the tools.</summary>
    internal static class RibbonBuilder
    {
        internal static void Build(UltraToolbarsManager m, Control area)
        {
            TabControl tabs = new TabControl { Dock = DockStyle.Fill };
            foreach (RibbonTab tab in m.Ribbon.Tabs)
            {
                if (!tab.Visible) continue;
                TabPage page = new TabPage(tab.Caption ?? tab.Key) { Name = tab.Key, BackColor = area.BackColor };
                FlowLayoutPanel groups = new FlowLayoutPanel { Dock = DockStyle.Fill, WrapContents = false, AutoScroll = true, BackColor = area.BackColor };
                foreach (RibbonGroup g in tab.Groups) groups.Controls.Add(BuildGroup(m, g));
                page.Controls.Add(groups);
                tabs.TabPages.Add(page);
            }
            ToolStrip strip = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden };
            ApplicationMenu am = m.Ribbon.ApplicationMenu;
            if (am.ToolAreaLeft.Tools.Count + am.ToolAreaRight.Tools.Count + am.FooterToolbar.Tools.Count > 0)
            {
                ToolStripDropDownButton menu = new ToolStripDropDownButton(string.IsNullOrEmpty(m.Ribbon.Caption) ? "Menu" : m.Ribbon.Caption);
                AddMenuItems(m, menu.DropDownItems, am.ToolAreaLeft.Tools);
                AddMenuItems(m, menu.DropDownItems, am.ToolAreaRight.Tools);
                if (am.FooterToolbar.Tools.Count > 0) menu.DropDownItems.Add(new ToolStripSeparator());
                AddMenuItems(m, menu.DropDownItems, am.FooterToolbar.Tools);
                strip.Items.Add(menu);
            }
            foreach (ToolBase t in m.Ribbon.QuickAccessToolbar.Tools)
            {
                ToolBase tool = t;
                Image img = tool.ImageResolved(false);
                ToolStripButton b = new ToolStripButton(tool.CaptionResolved, img) { ToolTipText = tool.CaptionResolved, Name = tool.Key };
                // A quick access button only raises ToolClick. A state tool there is neither
                // toggled nor shown checked, and a popup menu tool drops no menu, unlike the
                // suite's quick access toolbar.
                b.Click += delegate { m.OnToolClick(new ToolClickEventArgs(tool, null)); };
                strip.Items.Add(b);
            }
            area.Controls.Add(tabs);
            area.Controls.Add(strip);
        }

        private static void AddMenuItems(UltraToolbarsManager m, ToolStripItemCollection items, ToolsCollection tools)
        {
            foreach (ToolBase t in tools)
            {
                ToolBase tool = t;
                ToolStripMenuItem item = new ToolStripMenuItem(tool.CaptionResolved, tool.ImageResolved(false)) { Name = tool.Key };
                PopupMenuTool popup = tool as PopupMenuTool;
                if (popup != null) AddMenuItems(m, item.DropDownItems, popup.Tools);
                else
                {
                    StateButtonTool state = tool as StateButtonTool;
                    if (state != null) { item.Checked = state.Checked; tool.AddStateHandler(delegate { item.Checked = state.Checked; }); }
                    item.Click += delegate
                    {
                        if (state != null) Toggle(m, state);
                        m.OnToolClick(new ToolClickEventArgs(tool, null));
                    };
                }
                items.Add(item);
            }
        }

        private static void Toggle(UltraToolbarsManager m, StateButtonTool state)
        {
            OptionSet set = string.IsNullOrEmpty(state.OptionSetKey) ? null : m.OptionSets[state.OptionSetKey];
            if (state.Checked && set != null && !set.AllowAllUp) return;
            state.Checked = !state.Checked;
        }

        private static Control BuildGroup(UltraToolbarsManager m, RibbonGroup g)
        {
            // tools go in columns of up to three rows; a large tool takes a column of its own
            GroupBox box = new GroupBox { Text = g.Caption ?? g.Key, Name = g.Key, Height = 100, Margin = new Padding(2) };
            int x = 6, top = 18, rows = 0, columnWidth = 0;
            foreach (ToolBase t in g.Tools)
            {
                bool large = t.InstanceProps.PreferredSizeOnRibbon == RibbonToolSize.Large || t.InstanceProps.MinimumSizeOnRibbon == RibbonToolSize.Large
                    || (g.PreferredToolSize == RibbonToolSize.Large && t.InstanceProps.PreferredSizeOnRibbon != RibbonToolSize.Normal && (t is ButtonTool || t is StateButtonTool || t is PopupMenuTool));
                // The controls built for the ribbon never look at SharedProps.Visible or
                // SharedProps.Enabled, so a tool hidden or disabled there still shows and takes
                // clicks. The suite hides or greys it.
                Control c = BuildTool(m, t, large);
                if (c == null) continue;
                Size size = c.AutoSize ? c.PreferredSize : c.Size;
                if (large || rows == 3) { x += columnWidth + (columnWidth > 0 ? 4 : 0); columnWidth = 0; rows = 0; }
                c.AutoSize = false;
                c.Size = large ? new Size(Math.Max(size.Width, 60), 76) : new Size(size.Width, 25);
                c.Location = new Point(x, top + rows * 26);
                box.Controls.Add(c);
                columnWidth = Math.Max(columnWidth, c.Width);
                rows = large ? 3 : rows + 1;
            }
            box.Width = x + columnWidth + 8;
            return box;
        }

        private static Control BuildTool(UltraToolbarsManager m, ToolBase tool, bool large)
        {
            System.Windows.Forms.ToolTip tip = new System.Windows.Forms.ToolTip();
            Control result;
            ComboBoxTool combo = tool as ComboBoxTool;
            TextBoxTool text = tool as TextBoxTool;
            if (combo != null) result = BuildCombo(m, combo);
            else if (text != null) result = BuildTextBox(m, text);
            else if (tool is LabelTool) result = new Label { Text = tool.CaptionResolved, AutoSize = true, Margin = new Padding(3, 6, 3, 3) };
            else
            {
                ButtonBase button;
                StateButtonTool state = tool as StateButtonTool;
                if (state != null)
                {
                    CheckBox check = new CheckBox { Appearance = System.Windows.Forms.Appearance.Button, AutoCheck = false, Checked = state.Checked };
                    // a checked tool is lit, as the ribbon shows it
                    check.CheckedChanged += delegate { check.BackColor = check.Checked ? Color.FromArgb(255, 210, 130) : SystemColors.Control; };
                    tool.AddStateHandler(delegate { check.Checked = state.Checked; });
                    button = check;
                }
                else button = new Button();
                button.Text = tool.CaptionResolved;
                button.Name = tool.Key;
                button.FlatStyle = FlatStyle.Standard;
                button.BackColor = state != null && state.Checked ? Color.FromArgb(255, 210, 130) : SystemColors.Control;
                Image img = tool.ImageResolved(large);
                if (img != null) { button.Image = img; button.TextImageRelation = large ? TextImageRelation.ImageAboveText : TextImageRelation.ImageBeforeText; }
                button.AutoSize = true;
                PopupMenuTool popup = tool as PopupMenuTool;
                PopupControlContainerTool container = tool as PopupControlContainerTool;
                button.Click += delegate
                {
                    if (popup != null)
                    {
                        ContextMenuStrip menu = new ContextMenuStrip();
                        AddMenuItems(m, menu.Items, popup.Tools);
                        menu.Show(button, new Point(0, button.Height));
                    }
                    else if (container != null)
                    {
                        if (container.Control == null) return;
                        ToolStripDropDown drop = new ToolStripDropDown();
                        Control inner = container.Control;
                        inner.Visible = true;
                        drop.Items.Add(new ToolStripControlHost(inner) { AutoSize = false, Size = inner.Size });
                        drop.Show(button, new Point(0, button.Height));
                    }
                    else
                    {
                        if (state != null) Toggle(m, state);
                        m.OnToolClick(new ToolClickEventArgs(tool, null));
                    }
                };
                result = button;
            }
            string tipText = tool.SharedProps.ToolTipText;
            if (!string.IsNullOrEmpty(tipText)) { tip.ToolTipTitle = tool.SharedProps.ToolTipTitle ?? ""; tip.SetToolTip(result, tipText); }
            return result;
        }

        private static Control BuildTextBox(UltraToolbarsManager m, TextBoxTool tool)
        {
            TextBox box = new TextBox { Text = tool.Text, Name = tool.Key };
            if (tool.Root is TextBoxTool && ((TextBoxTool)tool.Root).EditAppearance != null)
                ((TextBoxTool)tool.Root).EditAppearance.ApplyTo(box);
            box.TextChanged += delegate { tool.Text = box.Text; };
            tool.AddStateHandler(delegate { if (box.Text != tool.Text) box.Text = tool.Text; });
            box.KeyDown += delegate(object s, KeyEventArgs e) { if (e.KeyCode == Keys.Enter) e.SuppressKeyPress = true; };
            box.KeyUp += delegate(object s, KeyEventArgs e) { m.OnToolKeyUp(new ToolKeyEventArgs(tool, e)); };
            return Labelled(tool, box);
        }

        private static Control BuildCombo(UltraToolbarsManager m, ComboBoxTool tool)
        {
            ComboBox box = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Name = tool.Key };
            bool filling = false;
            EventHandler fill = delegate
            {
                filling = true;
                box.Items.Clear();
                foreach (ValueListItem item in tool.ValueList.ValueListItems) box.Items.Add(item);
                box.SelectedIndex = tool.SelectedIndex;
                filling = false;
            };
            fill(null, EventArgs.Empty);
            ValueList hooked = tool.ValueList;
            hooked.ValueListItems.Changed += fill;
            tool.AddStateHandler(delegate
            {
                if (hooked != tool.ValueList) { hooked.ValueListItems.Changed -= fill; hooked = tool.ValueList; hooked.ValueListItems.Changed += fill; fill(null, EventArgs.Empty); }
                else if (box.SelectedIndex != tool.SelectedIndex) { filling = true; box.SelectedIndex = tool.SelectedIndex; filling = false; }
            });
            box.SelectedIndexChanged += delegate { if (!filling) tool.SelectedIndex = box.SelectedIndex; };
            box.KeyUp += delegate(object s, KeyEventArgs e) { m.OnToolKeyUp(new ToolKeyEventArgs(tool, e)); };
            return Labelled(tool, box);
        }

        private static Control Labelled(ToolBase tool, Control editor)
        {
            int width = tool.InstanceProps.Width > 0 ? tool.InstanceProps.Width : Math.Max(tool.SharedProps.Width, Math.Max(tool.SharedProps.MinWidth, 200));
            Panel p = new Panel { Size = new Size(width, 26), Margin = new Padding(2) };
            string text = (tool.InstanceProps.Caption ?? tool.SharedProps.Caption ?? "").Trim();
            int labelWidth = text.Length == 0 ? 0 : 70;
            Label caption = new Label { Text = text, AutoSize = false, Location = new Point(0, 4), Size = new Size(labelWidth, 20) };
            editor.Location = new Point(labelWidth + 2, 1);
            editor.Width = Math.Max(60, width - labelWidth - 4);
            p.Controls.Add(caption);
            p.Controls.Add(editor);
            return p;
        }
    }
}

namespace Infragistics.Win.UltraWinToolbars
{
    public enum RuntimeCustomizationOptions { Default, None, AllowAltClickToolDragging, AllowCustomizeDialog, AllowToolbarCustomization }

    public delegate void ToolDropdownEventHandler(object sender, ToolDropdownEventArgs e);
    public delegate void BeforeToolbarListDropdownEventHandler(object sender, BeforeToolbarListDropdownEventArgs e);

    public class ToolDropdownEventArgs : ToolEventArgs
    {
        public ToolDropdownEventArgs(ToolBase tool) : base(tool) { }
    }

    public class BeforeToolbarListDropdownEventArgs : CancelEventArgs
    {
    }

    /// <summary>The base of the tool collections: lookup by key and enumeration.</summary>
    public abstract class ToolsCollectionBase : IEnumerable
    {
        internal abstract List<ToolBase> ToolList { get; }
        public ToolBase this[string key]
        {
            get
            {
                foreach (ToolBase t in ToolList) if (string.Equals(t.Key, key, StringComparison.Ordinal)) return t;
                throw new KeyNotFoundException("No tool with the key '" + key + "'.");
            }
        }
        public bool Exists(string key) { foreach (ToolBase t in ToolList) if (t.Key == key) return true; return false; }
        public IEnumerator GetEnumerator() { return ToolList.GetEnumerator(); }
    }

    /// <summary>The manager's own (root) tools.</summary>
    public class RootToolsCollection : ToolsCollection
    {
        internal RootToolsCollection(UltraToolbarsManager manager) : base(manager) { }
    }

    /// <summary>A drop-down list of the installed font names.</summary>
    public class FontListTool : ComboBoxTool
    {
        public FontListTool(string key) : base(key)
        {
            foreach (FontFamily family in FontFamily.Families) ValueList.ValueListItems.Add(family.Name, family.Name);
        }
    }

    /// <summary>A tool that picks a colour.</summary>
    public class PopupColorPickerTool : ToolBase
    {
        private Color selectedColor = Color.Empty;
        public PopupColorPickerTool(string key) : base(key) { }
        public Color ReplaceableColor { get; set; }
        public Color SelectedColor
        {
            get { return root != null ? ((PopupColorPickerTool)root).SelectedColor : selectedColor; }
            set
            {
                if (root != null) { ((PopupColorPickerTool)root).SelectedColor = value; return; }
                if (selectedColor == value) return;
                selectedColor = value;
                RaiseStateChanged();
            }
        }
    }

    /// <summary>Shows a manager's toolbars in its top dock area as WinForms ToolStrips kept in step with the tools.</summary>
    internal static class ToolbarBuilder
    {
        internal static void Build(UltraToolbarsManager m, UltraToolbarsDockArea area)
        {
            if (m.Toolbars.Count == 0) return;
            m.HookToolValues();
            List<KeyValuePair<ToolStripItem, ToolBase>> shown = new List<KeyValuePair<ToolStripItem, ToolBase>>();
            List<UltraToolbar> bars = new List<UltraToolbar>();
            // Every visible toolbar goes into the top area, ordered by DockedRow only.
            // DockedPosition, DockedColumn and the floating settings are ignored, unlike the
            // suite, which places each toolbar where they say.
            foreach (UltraToolbar tb in m.Toolbars) if (tb.Visible) bars.Add(tb);
            bars.Sort(delegate(UltraToolbar a, UltraToolbar b) { return b.DockedRow.CompareTo(a.DockedRow); });
            int height = 0;
            foreach (UltraToolbar tb in bars)
            {
                ToolStrip strip = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden, Name = tb.Key };
                foreach (ToolBase t in tb.Tools)
                {
                    if (t.InstanceProps.IsFirstInGroup && strip.Items.Count > 0) strip.Items.Add(new ToolStripSeparator());
                    ToolStripItem item = BuildItem(m, t);
                    strip.Items.Add(item);
                    shown.Add(new KeyValuePair<ToolStripItem, ToolBase>(item, t));
                }
                area.Controls.Add(strip);
                height += strip.PreferredSize.Height;
            }
            area.Height = height;
            // After the build, only visibility, enabled state and tool tip follow the tools. A
            // later change of a caption or image shows only after the next Rebuild, while the
            // suite updates the caption and image of each instance once SharedProps change.
            EventHandler sync = delegate
            {
                foreach (KeyValuePair<ToolStripItem, ToolBase> kv in shown)
                {
                    if (kv.Key.Available != kv.Value.SharedProps.Visible) { kv.Key.Available = kv.Value.SharedProps.Visible; kv.Key.Owner.PerformLayout(); }
                    ToolStripControlHost host = kv.Key as ToolStripControlHost;
                    if (host != null && host.Control.Visible != kv.Value.SharedProps.Visible) host.Control.Visible = kv.Value.SharedProps.Visible;
                    if (kv.Key.Enabled != kv.Value.SharedProps.Enabled) kv.Key.Enabled = kv.Value.SharedProps.Enabled;
                    if (kv.Key.ToolTipText != kv.Value.SharedProps.ToolTipText) kv.Key.ToolTipText = kv.Value.SharedProps.ToolTipText;
                }
            };
            Application.Idle += sync;
            area.Disposed += delegate { Application.Idle -= sync; };
        }

        private static ToolStripItem BuildItem(UltraToolbarsManager m, ToolBase tool)
        {
            ComboBoxTool combo = tool as ComboBoxTool;
            if (combo != null) return BuildCombo(m, combo);
            // Every tool but a combo becomes a plain button. A popup menu tool drops no menu, and
            // a text box or label tool gives no text box or label, whereas the suite shows each
            // tool as its own kind of control.
            ToolStripButton button = new ToolStripButton(tool.CaptionResolved, tool.ImageResolved(false)) { Name = tool.Key, DisplayStyle = ToolStripItemDisplayStyle.ImageAndText };
            button.ToolTipText = tool.SharedProps.ToolTipText;
            StateButtonTool state = tool as StateButtonTool;
            PopupColorPickerTool picker = tool as PopupColorPickerTool;
            if (state != null) { button.Checked = state.Checked; tool.AddStateHandler(delegate { button.Checked = state.Checked; }); }
            button.Click += delegate
            {
                if (picker != null)
                {
                    using (ColorDialog dialog = new ColorDialog())
                    {
                        dialog.Color = picker.SelectedColor;
                        if (dialog.ShowDialog() == DialogResult.OK) picker.SelectedColor = dialog.Color;
                    }
                    m.OnAfterToolCloseup(new ToolDropdownEventArgs(tool));
                    return;
                }
                // Unlike the ribbon's Toggle, this ignores an option set's AllowAllUp: a click
                // unchecks the checked tool even when the set allows no state with all tools up,
                // which the suite does not let happen.
                if (state != null) state.Checked = !state.Checked;
                m.OnToolClick(new ToolClickEventArgs(tool, null));
            };
            return button;
        }

        private static ToolStripItem BuildCombo(UltraToolbarsManager m, ComboBoxTool tool)
        {
            ToolStripComboBox box = new ToolStripComboBox(tool.Key) { DropDownStyle = ComboBoxStyle.DropDownList, ToolTipText = tool.SharedProps.ToolTipText };
            box.Width = tool.SharedProps.Width > 0 ? tool.SharedProps.Width : 120;
            bool filling = false;
            ValueList hooked = null;
            EventHandler fill = null;
            fill = delegate
            {
                if (hooked != tool.ValueList)
                {
                    if (hooked != null) hooked.ValueListItems.Changed -= fill;
                    hooked = tool.ValueList;
                    hooked.ValueListItems.Changed += fill;
                }
                filling = true;
                box.Items.Clear();
                foreach (ValueListItem item in tool.ValueList.ValueListItems) box.Items.Add(item);
                box.SelectedIndex = tool.SelectedIndex;
                filling = false;
            };
            fill(null, EventArgs.Empty);
            tool.AddStateHandler(delegate
            {
                if (hooked != tool.ValueList || box.Items.Count != tool.ValueList.ValueListItems.Count) fill(null, EventArgs.Empty);
                else if (box.SelectedIndex != tool.SelectedIndex) { filling = true; box.SelectedIndex = tool.SelectedIndex; filling = false; }
            });
            box.SelectedIndexChanged += delegate { if (!filling) tool.SelectedIndex = box.SelectedIndex; };
            box.DropDownClosed += delegate { m.OnAfterToolCloseup(new ToolDropdownEventArgs(tool)); };
            return box;
        }

        /// <summary>Menu items for tools; a click checks a state tool and raises ToolClick.</summary>
        internal static void AddMenuItems(UltraToolbarsManager m, ToolStripItemCollection items, ToolsCollection tools)
        {
            foreach (ToolBase t in tools)
            {
                ToolBase tool = t;
                if (tool.InstanceProps.IsFirstInGroup && items.Count > 0) items.Add(new ToolStripSeparator());
                ToolStripMenuItem item = new ToolStripMenuItem(tool.CaptionResolved, tool.ImageResolved(false)) { Name = tool.Key };
                item.Available = tool.SharedProps.Visible;
                item.Enabled = tool.SharedProps.Enabled;
                StateButtonTool state = tool as StateButtonTool;
                if (state != null) item.Checked = state.Checked;
                item.Click += delegate
                {
                    if (state != null) state.Checked = !state.Checked;
                    m.OnToolClick(new ToolClickEventArgs(tool, null));
                };
                items.Add(item);
            }
        }
    }
}

// Context menus (popup menu tools shown at a point), list tools and the manager's event switches.
namespace Infragistics.Win.UltraWinToolbars
{
    public enum ToolbarEventIds { ToolClick, ToolValueChanged, BeforeToolDropdown, AfterToolCloseup, ToolKeyUp }

    public delegate void BeforeToolDropdownEventHandler(object sender, BeforeToolDropdownEventArgs e);

    public class BeforeToolDropdownEventArgs : CancelEventArgs
    {
        public BeforeToolDropdownEventArgs(ToolBase tool) { Tool = tool; }
        public ToolBase Tool { get; private set; }
    }

    /// <summary>Turns the manager's events on and off.</summary>
    public class ToolbarEventManager
    {
        private readonly Dictionary<ToolbarEventIds, bool> disabled = new Dictionary<ToolbarEventIds, bool>();
        public bool IsEnabled(ToolbarEventIds eventId) { return !disabled.ContainsKey(eventId); }
        public void SetEnabled(ToolbarEventIds eventId, bool enabled) { if (enabled) disabled.Remove(eventId); else disabled[eventId] = true; }
    }

    /// <summary>An item of a list tool.</summary>
    public class ListToolItem
    {
        internal ListToolItem(string key, string text, int index) { Key = key; Text = text; Index = index; Enabled = true; }
        public string Key { get; private set; }
        public string Text { get; set; }
        public bool Enabled { get; set; }
        public int Index { get; private set; }
        public object Tag { get; set; }
        /// <summary>The items collection (of the list tool) that holds the item.</summary>
        public ListToolItemsCollection ParentCollection { get; internal set; }
        public override string ToString() { return Text; }
    }

    public class ListToolItemsCollection : IEnumerable
    {
        private readonly List<ListToolItem> items = new List<ListToolItem>();
        public int Count { get { return items.Count; } }
        public ListToolItem this[int index] { get { return items[index]; } }
        public ListToolItem Add(string key, string text) { ListToolItem item = new ListToolItem(key, text, items.Count); item.ParentCollection = this; items.Add(item); return item; }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
        internal ListTool listTool;
        /// <summary>The list tool the items belong to.</summary>
        public ListTool ListTool { get { return listTool; } }
    }

    /// <summary>A list of items shown in a menu, one of which is selected.</summary>
    public class ListTool : ToolBase
    {
        private readonly ListToolItemsCollection items = new ListToolItemsCollection();
        private int selectedItemIndex = -1;
        public ListTool(string key) : base(key) { items.listTool = this; }
        public ListToolItemsCollection ListToolItems { get { return root != null ? ((ListTool)root).ListToolItems : items; } }
        public int SelectedItemIndex
        {
            get { return root != null ? ((ListTool)root).SelectedItemIndex : selectedItemIndex; }
            set { if (root != null) ((ListTool)root).SelectedItemIndex = value; else if (selectedItemIndex != value) { selectedItemIndex = value; RaiseStateChanged(); } }
        }
    }

    /// <summary>Builds the context menu of a popup menu tool.</summary>
    internal static class PopupMenuBuilder
    {
        internal static void Fill(UltraToolbarsManager m, PopupMenuTool popup, ToolStripItemCollection items)
        {
            foreach (ToolBase t in popup.Tools)
            {
                ToolBase tool = t;
                tool.owningMenu = popup;
                if (!tool.SharedProps.Visible) continue;
                if (tool.InstanceProps.IsFirstInGroup && items.Count > 0) items.Add(new ToolStripSeparator());
                ListTool list = tool as ListTool;
                PopupMenuTool sub = tool as PopupMenuTool;
                if (list != null)
                {
                    foreach (ListToolItem li in list.ListToolItems)
                    {
                        ListToolItem listItem = li;
                        ListToolMenuItem item = new ListToolMenuItem(li.Text) { Name = li.Key, Enabled = li.Enabled && tool.SharedProps.Enabled, Checked = list.SelectedItemIndex == li.Index };
                        // The item's image area is an image element, drawn through the manager's draw filter.
                        if (m.DrawFilter != null) item.PaintImageArea = g => ListToolItemUIElement.DrawImageArea(m.DrawFilter, listItem, item, g);
                        item.Click += delegate
                        {
                            list.SelectedItemIndex = listItem.Index;
                            if (m.EventManager.IsEnabled(ToolbarEventIds.ToolClick)) m.OnToolClick(new ToolClickEventArgs(list, listItem));
                        };
                        items.Add(item);
                    }
                }
                else if (sub != null)
                {
                    BeforeToolDropdownEventArgs e = new BeforeToolDropdownEventArgs(sub);
                    m.OnBeforeToolDropdown(e);
                    ToolStripMenuItem item = new ToolStripMenuItem(tool.CaptionResolved) { Name = tool.Key, Enabled = tool.SharedProps.Enabled && !e.Cancel };
                    Fill(m, sub, item.DropDownItems);
                    items.Add(item);
                }
                else
                {
                    StateButtonTool state = tool as StateButtonTool;
                    ToolStripMenuItem item = new ToolStripMenuItem(tool.CaptionResolved, tool.ImageResolved(false)) { Name = tool.Key, Enabled = tool.SharedProps.Enabled };
                    if (state != null) item.Checked = state.Checked;
                    item.Click += delegate
                    {
                        // As on the toolbar buttons, AllowAllUp is not checked here, so a click
                        // can leave an option set with no tool checked even when the set forbids
                        // it.
                        if (state != null) state.Checked = !state.Checked;
                        if (m.EventManager.IsEnabled(ToolbarEventIds.ToolClick)) m.OnToolClick(new ToolClickEventArgs(tool, null));
                    };
                    items.Add(item);
                }
            }
        }
    }
}

namespace Infragistics.Win.UltraWinToolbars
{
    /// <summary>A list tool item's menu item; its image area is drawn after the item's own painting (Mono raises Paint before it paints the highlight).</summary>
    internal class ListToolMenuItem : ToolStripMenuItem
    {
        internal Action<Graphics> PaintImageArea;
        internal ListToolMenuItem(string text) : base(text) { }
        protected override void OnPaint(PaintEventArgs e) { base.OnPaint(e); if (PaintImageArea != null) PaintImageArea(e.Graphics); }
    }

    /// <summary>The element of a list tool item in a menu (context: the item); its image area is an image element.</summary>
    internal class ListToolItemUIElement : Infragistics.Win.UIElement
    {
        private readonly ListToolItem item;
        internal ListToolItemUIElement(Infragistics.Win.UIElement parent, ListToolItem item) : base(parent) { this.item = item; }
        protected override object PrimaryContext { get { return item; } }

        internal static void DrawImageArea(Infragistics.Win.IUIElementDrawFilter filter, ListToolItem item, ToolStripItem menuItem, Graphics g)
        {
            Infragistics.Win.ControlUIElementBase root = new Infragistics.Win.ControlUIElementBase(menuItem.Owner) { DrawFilter = filter };
            root.Rect = new Rectangle(Point.Empty, menuItem.Size);
            ListToolItemUIElement itemElement = new ListToolItemUIElement(root, item) { Rect = root.Rect };
            Size size = new Size(16, 16);
            Infragistics.Win.ImageUIElementBase image = new Infragistics.Win.ImageUIElementBase(itemElement, null)
            {
                Rect = new Rectangle(new Point(4, (menuItem.Height - size.Height) / 2), size)
            };
            image.Draw(g, root.Rect, false, Infragistics.Win.AlphaBlendMode.Disabled, false);
        }
    }
}
