// Stand-in for the UltraWinTree part of the component suite's run-time (not to be had here):
// UltraTree over the WinForms TreeView, its nodes over TreeNode.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTree
{
    /// <summary>
    /// Imitates the tree control of the Infragistics UltraWinTree library on top of the WinForms
    /// TreeView, whose nodes are TreeNode objects. ApplyStyle turns each node's style, check state
    /// and enabled state into state images, colours and fonts. Node images go into an image list
    /// the tree builds itself, keyed by image. The tree's EventManager switches its check and
    /// selection events on and off. A multi-column view lays the root nodes out on a grid of slots
    /// from the root column set, as UI elements the tree paints itself, with column dragging and
    /// edge resizing; column settings can be written and read with binary serialization, and a
    /// small dialog does so through file dialogs.
    /// </summary>
    public delegate void AfterNodeSelectEventHandler(object sender, SelectEventArgs e);

    public enum NodeStyle { Default, Standard, CheckBox, CheckBoxTriState, OptionButton }
    public enum NodePosition { First, Last, Next, Previous }
    public enum SortType { Default, None, Ascending, Descending }

    public delegate void AfterNodeChangedEventHandler(object sender, NodeEventArgs e);

    public class NodeEventArgs : EventArgs
    {
        public NodeEventArgs(UltraTreeNode node) { TreeNode = node; }
        public UltraTreeNode TreeNode { get; private set; }
    }

    /// <summary>Turns the tree's events off and on (e.g. while code updates nodes).</summary>
    public class TreeEventManager
    {
        private bool allEventsEnabled = true;
        public bool AllEventsEnabled { get { return allEventsEnabled; } set { allEventsEnabled = value; } }
    }

    /// <summary>Settings for all nodes of one level.</summary>
    public class NodeLevelOverride
    {
        /// <summary>
        /// Only stored here and never read; in the real library it adds space above each node of
        /// the level.
        /// </summary>
        public int NodeSpacingBefore { get; set; }
    }

    public class NodeLevelOverridesCollection
    {
        private readonly List<NodeLevelOverride> items = new List<NodeLevelOverride>();
        public NodeLevelOverride this[int level] { get { while (items.Count <= level) items.Add(new NodeLevelOverride()); return items[level]; } }
        public int Add(NodeLevelOverride item) { items.Add(item); return items.Count - 1; }
    }

    /// <summary>Walks the nodes of a collection.</summary>
    public class NodeEnumerator : IEnumerator
    {
        private readonly TreeNodeCollection inner;
        private int index = -1;
        internal NodeEnumerator(TreeNodeCollection inner) { this.inner = inner; }
        public bool MoveNext() { return ++index < inner.Count; }
        public UltraTreeNode Current { get { return (UltraTreeNode)inner[index]; } }
        object IEnumerator.Current { get { return Current; } }
        public void Reset() { index = -1; }
    }

    /// <summary>The element of a node (the tree's elements for the mouse and tooltips).</summary>
    public class TreeNodeUIElement : Infragistics.Win.UIElement
    {
        public TreeNodeUIElement(UltraTreeNode node, Control control) : base(null, control) { Node = node; Rect = node.Bounds; }
        internal TreeNodeUIElement(Infragistics.Win.UIElement parent, UltraTreeNode node) : base(parent) { Node = node; Rect = node.Bounds; }
        public UltraTreeNode Node { get; private set; }
        protected override object PrimaryContext { get { return Node; } }
    }

    public delegate void BeforeNodeSelectEventHandler(object sender, BeforeSelectEventArgs e);

    public class BeforeSelectEventArgs : CancelEventArgs
    {
        public BeforeSelectEventArgs(SelectedNodesCollection newSelections) { NewSelections = newSelections; }
        public SelectedNodesCollection NewSelections { get; private set; }
    }

    public class SelectEventArgs : EventArgs
    {
        public SelectEventArgs(SelectedNodesCollection newSelections) { NewSelections = newSelections; }
        public SelectedNodesCollection NewSelections { get; private set; }
    }

    /// <summary>Per-node settings; the node's image is shown through the tree's image list.</summary>
    public class NodeAppearanceHolder
    {
        private readonly UltraTreeNode node;
        internal NodeAppearanceHolder(UltraTreeNode node) { this.node = node; }
        private NodeStyle nodeStyle;
        private Infragistics.Win.Appearance selectedNodeAppearance;
        /// <summary>Standard, or a check box / option button in front of the node.</summary>
        public NodeStyle NodeStyle { get { return nodeStyle; } set { nodeStyle = value; if (node != null) node.ApplyStyle(); } }
        public Infragistics.Win.Appearance SelectedNodeAppearance { get { return selectedNodeAppearance ?? (selectedNodeAppearance = new Infragistics.Win.Appearance()); } set { selectedNodeAppearance = value; } }
        private readonly TreeNodeCollection collection;
        private SortType sort;
        /// <summary>The settings of a whole collection of nodes (its Sort orders them by text).</summary>
        internal NodeAppearanceHolder(TreeNodeCollection collection) : this((UltraTreeNode)null) { this.collection = collection; }
        public SortType Sort
        {
            get { return sort; }
            set
            {
                sort = value;
                // Set on a node's Override, where collection is null, the value is only stored and
                // no child nodes are reordered; the real library sorts that node's children by it.
                if (collection == null || (value != SortType.Ascending && value != SortType.Descending)) return;
                List<TreeNode> list = new List<TreeNode>();
                foreach (TreeNode n in collection) list.Add(n);
                list.Sort(delegate(TreeNode a, TreeNode b) { int c = string.Compare(a.Text, b.Text, StringComparison.CurrentCulture); return value == SortType.Ascending ? c : -c; });
                collection.Clear();
                foreach (TreeNode n in list) collection.Add(n);
            }
        }
        private Infragistics.Win.Appearance appearance;
        public Infragistics.Win.Appearance NodeAppearance
        {
            get { if (appearance == null) appearance = new NodeImageAppearance(node); return appearance; }
            set { appearance = value; node.ApplyImage(value == null ? null : value.GetImage()); }
        }
    }

    internal class NodeImageAppearance : Infragistics.Win.Appearance
    {
        private readonly UltraTreeNode node;
        internal NodeImageAppearance(UltraTreeNode node) { this.node = node; }
        public override object Image { get { return base.Image; } set { base.Image = value; node.ApplyImage(GetImage()); } }
    }

    /// <summary>A node of an UltraTree (a TreeNode).</summary>
    public partial class UltraTreeNode : TreeNode
    {
        private readonly NodeAppearanceHolder overrideSettings;
        private readonly TreeNodesCollection nodes;
        private Image image;
        public UltraTreeNode() : this(null, "") { }
        public UltraTreeNode(string key) : this(key, key) { }
        public UltraTreeNode(string key, string text) : base(text)
        {
            Name = key ?? "";
            Key = key;
            overrideSettings = new NodeAppearanceHolder(this);
            nodes = new TreeNodesCollection(base.Nodes);
        }
        public string Key { get; private set; }
        public NodeAppearanceHolder Override { get { return overrideSettings; } }
        public new TreeNodesCollection Nodes { get { return nodes; } }
        public new UltraTreeNode Parent { get { return base.Parent as UltraTreeNode; } }
        private CheckState checkedState;
        private bool enabled = true;
        /// <summary>The check state of a check box or option button node; a change raises the tree's AfterCheck
        /// (checking an option button first clears its option-button siblings).</summary>
        public CheckState CheckedState
        {
            get { return checkedState; }
            set
            {
                if (checkedState == value) return;
                checkedState = value;
                TreeNodeCollection siblings = base.Parent != null ? base.Parent.Nodes : TreeView != null ? TreeView.Nodes : null;
                if (value == CheckState.Checked && Override.NodeStyle == NodeStyle.OptionButton && siblings != null)
                    foreach (TreeNode sibling in siblings)
                    {
                        UltraTreeNode other = sibling as UltraTreeNode;
                        if (other != null && other != this && other.Override.NodeStyle == NodeStyle.OptionButton && other.checkedState != CheckState.Unchecked)
                        { other.checkedState = CheckState.Unchecked; other.ApplyStyle(); }
                    }
                ApplyStyle();
                UltraTree tree = TreeView as UltraTree;
                if (tree != null) tree.RaiseAfterCheck(this);
            }
        }
        /// <summary>A disabled node is greyed and cannot be checked by the user.</summary>
        public bool Enabled { get { return enabled; } set { enabled = value; ApplyStyle(); } }
        public bool Expanded { get { return IsExpanded; } set { if (value) Expand(); else Collapse(); } }
        public bool HasNodes { get { return nodes.Count > 0; } }
        public bool IsAncestorOf(UltraTreeNode node)
        {
            for (UltraTreeNode p = node != null ? node.Parent : null; p != null; p = p.Parent) if (p == this) return true;
            return false;
        }
        public UltraTreeNode GetSibling(NodePosition position)
        {
            if (position == NodePosition.Next) return NextNode as UltraTreeNode;
            if (position == NodePosition.Previous) return PrevNode as UltraTreeNode;
            TreeNodeCollection siblings = base.Parent != null ? base.Parent.Nodes : TreeView != null ? TreeView.Nodes : null;
            if (siblings == null || siblings.Count == 0) return null;
            return (position == NodePosition.First ? siblings[0] : siblings[siblings.Count - 1]) as UltraTreeNode;
        }
        public bool HasSibling(NodePosition position) { return GetSibling(position) != null; }

        /// <summary>Shows the node's style: its check box / option button (as a state image), bold font, image index and enabled state.</summary>
        internal void ApplyStyle()
        {
            NodeStyle style = Override.NodeStyle;
            // CheckBoxTriState, like Default and Standard, gets no state image here, and Toggle
            // leaves such nodes alone; the real library draws a three-state check box for
            // CheckBoxTriState.
            StateImageIndex = style == NodeStyle.CheckBox ? (checkedState == CheckState.Checked ? 1 : 0)
                : style == NodeStyle.OptionButton ? (checkedState == CheckState.Checked ? 3 : 2) : -1;
            ForeColor = enabled ? Color.Empty : SystemColors.GrayText;
            Infragistics.Win.Appearance a = Override.NodeAppearance;
            if (a.FontData.Bold == Infragistics.Win.DefaultableBoolean.True && TreeView != null && (NodeFont == null || !NodeFont.Bold)) NodeFont = new Font(TreeView.Font, FontStyle.Bold);
            if (a.Image is int) { ImageIndex = (int)a.Image; SelectedImageIndex = (int)a.Image; }
        }
        internal void ApplyStyles() { ApplyStyle(); foreach (UltraTreeNode child in nodes) child.ApplyStyles(); }
        public bool Selected
        {
            get { return TreeView != null && TreeView.SelectedNode == this; }
            set { if (value && TreeView != null) TreeView.SelectedNode = this; }
        }

        internal void ApplyImage(Image img)
        {
            image = img;
            UltraTree tree = TreeView as UltraTree;
            if (tree != null) tree.ShowImage(this, img);
        }
        internal void ApplyPendingImage()
        {
            NodeImageAppearance a = Override.NodeAppearance as NodeImageAppearance;
            Image img = a != null ? a.GetImage() : image;
            if (img != null) ApplyImage(img);
            foreach (UltraTreeNode child in nodes) child.ApplyPendingImage();
        }
    }

    public class TreeNodesCollection : IEnumerable
    {
        private readonly TreeNodeCollection inner;
        internal TreeNodesCollection(TreeNodeCollection inner) { this.inner = inner; }
        public int Count { get { return inner.Count; } }
        public UltraTreeNode this[int index] { get { return (UltraTreeNode)inner[index]; } }
        public UltraTreeNode this[string key] { get { return (UltraTreeNode)inner[key]; } }
        public UltraTreeNode Add() { return Add(null, ""); }
        public UltraTreeNode Add(string text) { return Add(null, text); }
        /// <summary>
        /// No check for a key already in the tree is made here; the real library throws when a node
        /// is added with a key that another node of the tree already has.
        /// </summary>
        public UltraTreeNode Add(string key, string text)
        {
            UltraTreeNode node = new UltraTreeNode(key, text);
            inner.Add(node);
            node.ApplyPendingImage();
            return node;
        }
        public void Add(UltraTreeNode node) { inner.Add(node); node.ApplyPendingImage(); }
        public void AddRange(UltraTreeNode[] nodes) { foreach (UltraTreeNode n in nodes) Add(n); }
        public void Clear() { inner.Clear(); }
        public void Remove(UltraTreeNode node) { inner.Remove(node); }
        private NodeAppearanceHolder collectionOverride;
        public NodeAppearanceHolder Override { get { return collectionOverride ?? (collectionOverride = new NodeAppearanceHolder(inner)); } }
        /// <summary>A copy of the nodes (safe to iterate while removing).</summary>
        public object[] All { get { object[] all = new object[inner.Count]; for (int i = 0; i < all.Length; i++) all[i] = inner[i]; return all; } }
        public NodeEnumerator GetEnumerator() { return new NodeEnumerator(inner); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public partial class SelectedNodesCollection : IEnumerable
    {
        private readonly List<UltraTreeNode> items = new List<UltraTreeNode>();
        internal SelectedNodesCollection(UltraTreeNode node) { if (node != null) items.Add(node); }
        public int Count { get { return items.Count; } }
        public UltraTreeNode this[int index] { get { return items[index]; } }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    /// <summary>A tree over the WinForms TreeView; node images go through an image list of its own.</summary>
    [Designer("Infragistics.Win.UltraWinTree.Design.UltraTreeDesigner, Infragistics.Win.UltraWinTree.v6.3.Design")]
    public partial class UltraTree : TreeView, ISupportInitialize
    {
        /// <summary>
        /// The real UltraTree is not derived from the WinForms TreeView. Here it is, so TreeView
        /// members such as SelectedNode, ImageList, DrawMode and HitTest are reachable on it, and
        /// layout, scrolling and painting in the standard view are the TreeView's own.
        /// </summary>
        private readonly TreeNodesCollection nodes;
        private readonly Dictionary<Image, int> imageIndexes = new Dictionary<Image, int>();

        public UltraTree()
        {
            nodes = new TreeNodesCollection(base.Nodes);
            HideSelection = false;
            StateImageList = CreateStateImages();
        }

        private readonly TreeEventManager eventManager = new TreeEventManager();
        private readonly NodeLevelOverridesCollection nodeLevelOverrides = new NodeLevelOverridesCollection();
        private readonly System.Windows.Forms.ToolTip toolTip = new System.Windows.Forms.ToolTip();
        private TreeNodeUIElement elementEntered;

        public event AfterNodeChangedEventHandler AfterCheck;
        public event Infragistics.Win.UIElementEventHandler MouseEnterElement;
        public event Infragistics.Win.UIElementEventHandler MouseLeaveElement;

        public TreeEventManager EventManager { get { return eventManager; } }
        public NodeLevelOverridesCollection NodeLevelOverrides { get { return nodeLevelOverrides; } }

        /// <summary>The node of the given key anywhere in the tree, or null.</summary>
        public UltraTreeNode GetNodeByKey(string key)
        {
            if (string.IsNullOrEmpty(key)) return null;
            TreeNode[] found = base.Nodes.Find(key, true);
            foreach (TreeNode n in found) { UltraTreeNode u = n as UltraTreeNode; if (u != null && u.Key == key) return u; }
            return null;
        }

        internal void RaiseAfterCheck(UltraTreeNode node)
        {
            if (AfterCheck != null && eventManager.AllEventsEnabled) AfterCheck(this, new NodeEventArgs(node));
        }

        private static ImageList CreateStateImages()
        {
            ImageList list = new ImageList { ImageSize = new Size(16, 16), ColorDepth = ColorDepth.Depth32Bit };
            ButtonState[] states = { ButtonState.Normal, ButtonState.Checked };
            for (int radio = 0; radio < 2; radio++)
                foreach (ButtonState state in states)
                {
                    Bitmap b = new Bitmap(16, 16);
                    using (Graphics g = Graphics.FromImage(b))
                    {
                        g.Clear(Color.Transparent);
                        if (radio == 0) ControlPaint.DrawCheckBox(g, 1, 1, 13, 13, state | ButtonState.Flat);
                        else ControlPaint.DrawRadioButton(g, 1, 1, 13, 13, state | ButtonState.Flat);
                    }
                    list.Images.Add(b);
                }
            return list;
        }

        private void Toggle(UltraTreeNode node)
        {
            if (node == null || !node.Enabled) return;
            if (node.Override.NodeStyle == NodeStyle.CheckBox)
                node.CheckedState = node.CheckedState == CheckState.Checked ? CheckState.Unchecked : CheckState.Checked;
            else if (node.Override.NodeStyle == NodeStyle.OptionButton)
                node.CheckedState = CheckState.Checked;
        }

        protected override void OnNodeMouseClick(TreeNodeMouseClickEventArgs e)
        {
            base.OnNodeMouseClick(e);
            // A click on the check box / option button (the state image, in front of the node's image if any) toggles it.
            int right = e.Node.Bounds.Left - (ImageList == null ? 0 : ImageList.ImageSize.Width + 3);
            if (e.Button == MouseButtons.Left && e.X < right && e.X >= right - 18) Toggle(e.Node as UltraTreeNode);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (e.KeyCode == Keys.Space) { Toggle(SelectedNode as UltraTreeNode); e.Handled = true; }
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            foreach (UltraTreeNode n in nodes) n.ApplyStyles();
        }

        public new void EndUpdate()
        {
            foreach (UltraTreeNode n in nodes) n.ApplyStyles();
            base.EndUpdate();
        }

        /// <summary>Enter reaches the tree's KeyDown before the form's accept button.</summary>
        protected override bool IsInputKey(Keys keyData) { return keyData == Keys.Enter || base.IsInputKey(keyData); }

        /// <summary>The node under the mouse is the element entered; its tooltip item (if one is set) gives the tooltip.</summary>
        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (IsColumnView) { ColumnViewMouseMove(e); return; }
            UltraTreeNode node = GetNodeAt(e.Location) as UltraTreeNode;
            if (elementEntered != null && elementEntered.Node == node) return;
            if (elementEntered != null && MouseLeaveElement != null) MouseLeaveElement(this, new Infragistics.Win.UIElementEventArgs(elementEntered));
            TreeNodeUIElement previous = elementEntered;
            elementEntered = node == null ? null : new TreeNodeUIElement(node, this);
            string text = null;
            if (elementEntered != null)
            {
                if (MouseEnterElement != null) MouseEnterElement(this, new Infragistics.Win.UIElementEventArgs(elementEntered));
                if (elementEntered.ToolTipItem != null)
                {
                    Infragistics.Win.ToolTipInfo info = elementEntered.ToolTipItem.GetToolTipInfo(e.Location, elementEntered, previous, new Infragistics.Win.ToolTipInfo());
                    if (info != null) text = info.ToolTipText;
                }
            }
            if (string.IsNullOrEmpty(text)) toolTip.Hide(this);
            else toolTip.Show(text, this, e.X + 12, e.Y + 20, 8000);
        }

        /// <summary>The mouse leaves the node's element too (also when it goes onto the tooltip, which then makes way).</summary>
        protected override void OnMouseLeave(EventArgs e)
        {
            base.OnMouseLeave(e);
            if (elementEntered != null && MouseLeaveElement != null) MouseLeaveElement(this, new Infragistics.Win.UIElementEventArgs(elementEntered));
            elementEntered = null;
            toolTip.Hide(this);
        }

        protected override void Dispose(bool disposing) { if (disposing) toolTip.Dispose(); base.Dispose(disposing); }

        public new event AfterNodeSelectEventHandler AfterSelect;
        public new event BeforeNodeSelectEventHandler BeforeSelect;
        /// <summary>The user starts dragging the selected node.</summary>
        public event EventHandler SelectionDragStart;

        private UltraTreeUIElement uiElement;
        /// <summary>The tree's element; LastElementEntered is the element of the node the mouse last entered.</summary>
        public UltraTreeUIElement UIElement
        {
            get
            {
                if (uiElement == null) uiElement = new UltraTreeUIElement(this);
                uiElement.Rect = ClientRectangle;
                uiElement.LastElementEntered = elementEntered;
                return uiElement;
            }
        }

        /// <summary>With a draw filter (DrawMode OwnerDrawText) each node's image is an image element in the node's element, drawn through it.</summary>
        protected override void OnDrawNode(DrawTreeNodeEventArgs e)
        {
            base.OnDrawNode(e);
            e.DrawDefault = true;
            UltraTreeNode node = e.Node as UltraTreeNode;
            // Mono's default owner-draw text of the selected node is white on white: draw it highlighted here.
            if ((e.State & TreeNodeStates.Selected) != 0 && node != null)
            {
                e.DrawDefault = false;
                Rectangle text = new Rectangle(node.Bounds.X, node.Bounds.Y, TextRenderer.MeasureText(node.Text, node.NodeFont ?? Font).Width + 2, node.Bounds.Height);
                e.Graphics.FillRectangle(SystemBrushes.Highlight, text);
                TextRenderer.DrawText(e.Graphics, node.Text, node.NodeFont ?? Font, text, SystemColors.HighlightText, TextFormatFlags.VerticalCenter | TextFormatFlags.Left);
            }
            Infragistics.Win.IUIElementDrawFilter drawFilter = UIElement.DrawFilter;
            if (drawFilter == null || node == null || ImageList == null || node.Bounds.IsEmpty) return;
            int index = node.ImageIndex >= 0 ? node.ImageIndex : ImageIndex;
            Image image = index >= 0 && index < ImageList.Images.Count ? ImageList.Images[index] : null;
            Size size = ImageList.ImageSize;
            Infragistics.Win.ControlUIElementBase root = UIElement;
            TreeNodeUIElement nodeElement = new TreeNodeUIElement(root, node);
            Infragistics.Win.ImageUIElement imageElement = new Infragistics.Win.ImageUIElement(nodeElement, image)
            {
                Rect = new Rectangle(node.Bounds.Left - size.Width - 1, node.Bounds.Top + (node.Bounds.Height - size.Height) / 2, size.Width, size.Height)
            };
            imageElement.Draw(e.Graphics, imageElement.Rect, false, Infragistics.Win.AlphaBlendMode.Disabled, false);
        }

        protected override void OnBeforeSelect(TreeViewCancelEventArgs e)
        {
            base.OnBeforeSelect(e);
            if (!e.Cancel && eventManager.AllEventsEnabled)
            {
                BeforeSelectEventArgs before = new BeforeSelectEventArgs(new SelectedNodesCollection(e.Node as UltraTreeNode));
                OnBeforeSelect(before);
                if (before.Cancel) { e.Cancel = true; return; }
            }
            if (e.Cancel || BeforeSelect == null || !eventManager.AllEventsEnabled) return;
            BeforeSelectEventArgs args = new BeforeSelectEventArgs(new SelectedNodesCollection(e.Node as UltraTreeNode));
            BeforeSelect(this, args);
            e.Cancel = args.Cancel;
        }

        protected override void OnItemDrag(ItemDragEventArgs e)
        {
            base.OnItemDrag(e);
            // The dragged node becomes the selection the drag starts from.
            if (SelectedNode != e.Item) SelectedNode = e.Item as TreeNode;
            if (SelectionDragStart != null && SelectedNode == e.Item) SelectionDragStart(this, EventArgs.Empty);
        }

        public new TreeNodesCollection Nodes { get { return nodes; } }
        /// <summary>
        /// Holds at most the one node in SelectedNode here; the real tree can hold several selected
        /// nodes when its selection type allows more than one.
        /// </summary>
        public SelectedNodesCollection SelectedNodes { get { return new SelectedNodesCollection(SelectedNode as UltraTreeNode); } }
        /// <summary>The node at the point (client coordinates), or null.</summary>
        public UltraTreeNode GetNodeFromPoint(int x, int y) { return GetNodeAt(x, y) as UltraTreeNode; }
        /// <summary>
        /// These three are only stored here and have no effect on drawing, unlike the real tree,
        /// which paints its scroll bars, background and border with them.
        /// </summary>
        public Infragistics.Win.UltraWinScrollBar.ScrollBarLook ScrollBarLook { get; set; }
        public Infragistics.Win.Appearance Appearance { get; set; }
        public Infragistics.Win.UIElementBorderStyle DisplayStyle { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        protected override void OnAfterSelect(TreeViewEventArgs e)
        {
            base.OnAfterSelect(e);
            if (AfterSelect != null && eventManager.AllEventsEnabled) AfterSelect(this, new SelectEventArgs(SelectedNodes));
        }

        internal void ShowImage(UltraTreeNode node, Image img)
        {
            if (img == null) return;
            if (ImageList == null) ImageList = new ImageList { ImageSize = img.Size, ColorDepth = ColorDepth.Depth32Bit };
            int index;
            if (!imageIndexes.TryGetValue(img, out index)) { ImageList.Images.Add(img); index = ImageList.Images.Count - 1; imageIndexes[img] = index; }
            node.ImageIndex = index;
            node.SelectedImageIndex = index;
        }
    }
}

// Column sets: in the multi-column view the tree lays its nodes out by its root column set (a grid of
// two-unit slots given by each column's layout info) through UI elements, and paints them over the TreeView.
namespace Infragistics.Win.UltraWinTree
{
    using Infragistics.Shared;
    using Infragistics.Win.Layout;

    public enum ViewStyle { Default, Standard, MultiColumn }
    public enum TipStyleNode { Default, Show, Hide }
    public enum LayoutSizing { Default, None, ResizeNode }
    public enum NodeLayoutLabelStyle { Default, SeparateElement, WithCellData }
    public enum NodeLayoutLabelPosition { Default, None, Top, Bottom, Left, Right, AboveCell, BelowCell }
    public enum PropertyIds { Visible, LayoutInfo, LabelPosition, LabelStyle, ColumnSets, Columns, DataSource }

    /// <summary>What the tree's designer reaches of the tree.</summary>
    public interface ITreeDesignInfo
    {
        event EventHandler BeforeDataSourceChanged;
        bool ForceSpanResizeMode { get; set; }
        bool PreventColumnOverlap { get; set; }
    }

    /// <summary>Settings of the nodes at a level (or, as the tree's Override, of all nodes).</summary>
    public class Override : NodeLevelOverride
    {
        /// <summary>
        /// Nothing here reads these settings from the tree's Override; in the real library they
        /// apply to all nodes of the tree unless a level or node overrides them.
        /// </summary>
        public Infragistics.Win.Appearance NodeAppearance { get; set; }
        public TipStyleNode TipStyleNode { get; set; }
    }

    /// <summary>How a column is placed in its column set's grid (origins and spans in grid units; one slot is 2 × 2).</summary>
    [Serializable]
    public class UltraTreeNodeLayoutInfo
    {
        [NonSerialized] internal UltraTreeNodeColumn column;
        private int originX = -1, originY = -1, spanX = 2, spanY = 2, labelSpan;
        private Size preferredCellSize, preferredLabelSize, minimumCellSize, minimumLabelSize;
        private double weightX, weightY;
        private NodeLayoutLabelPosition labelPosition;
        private DefaultableBoolean allowCellSizing, allowLabelSizing;
        private Insets cellInsets = new Insets(), labelInsets = new Insets();

        [Description("Horizontal position of the column in the layout grid (-1 places it after the previous column).")]
        public int OriginX { get { return originX; } set { originX = value; Changed(); } }
        [Description("Vertical position of the column in the layout grid.")]
        public int OriginY { get { return originY; } set { originY = value; Changed(); } }
        [Description("Number of grid units the column spans across.")]
        public int SpanX { get { return spanX; } set { spanX = value; Changed(); } }
        [Description("Number of grid units the column spans down.")]
        public int SpanY { get { return spanY; } set { spanY = value; Changed(); } }
        [Description("Number of grid units the label takes of the column's slot.")]
        public int LabelSpan { get { return labelSpan; } set { labelSpan = value; Changed(); } }
        [Description("Preferred size of the cell.")]
        public Size PreferredCellSize { get { return preferredCellSize; } set { preferredCellSize = value; Changed(); } }
        [Description("Preferred size of the label.")]
        public Size PreferredLabelSize { get { return preferredLabelSize; } set { preferredLabelSize = value; Changed(); } }
        [Description("Smallest size of the cell.")]
        public Size MinimumCellSize { get { return minimumCellSize; } set { minimumCellSize = value; Changed(); } }
        [Description("Smallest size of the label.")]
        public Size MinimumLabelSize { get { return minimumLabelSize; } set { minimumLabelSize = value; Changed(); } }
        [Description("Share of extra width the column takes.")]
        public double WeightX { get { return weightX; } set { weightX = value; Changed(); } }
        [Description("Share of extra height the column takes.")]
        public double WeightY { get { return weightY; } set { weightY = value; Changed(); } }
        [Description("Where the label is shown relative to the cell.")]
        public NodeLayoutLabelPosition LabelPosition { get { return labelPosition; } set { labelPosition = value; Changed(); } }
        [Description("Whether the cell can be resized.")]
        public DefaultableBoolean AllowCellSizing { get { return allowCellSizing; } set { allowCellSizing = value; Changed(); } }
        [Description("Whether the label can be resized.")]
        public DefaultableBoolean AllowLabelSizing { get { return allowLabelSizing; } set { allowLabelSizing = value; Changed(); } }
        [Description("Space around the cell."), TypeConverter(typeof(ExpandableObjectConverter))]
        public Insets CellInsets { get { return cellInsets; } }
        [Description("Space around the label."), TypeConverter(typeof(ExpandableObjectConverter))]
        public Insets LabelInsets { get { return labelInsets; } }

        /// <summary>Back to the defaults (placed after the previous column, one slot).</summary>
        public void Reset()
        {
            originX = originY = -1; spanX = spanY = 2; labelSpan = 0;
            preferredCellSize = preferredLabelSize = minimumCellSize = minimumLabelSize = Size.Empty;
            weightX = weightY = 0; labelPosition = NodeLayoutLabelPosition.Default;
            allowCellSizing = allowLabelSizing = DefaultableBoolean.Default;
            cellInsets.Initialize(0, 0, 0, 0); labelInsets.Initialize(0, 0, 0, 0);
            Changed();
        }

        private void Changed() { if (column != null) column.NotifyChanged(PropertyIds.LayoutInfo); }
        public override string ToString() { return column == null ? "" : column.Key; }
    }

    /// <summary>A column of a column set.</summary>
    [Serializable]
    public class UltraTreeNodeColumn : ISelectableItem
    {
        [NonSerialized] internal UltraTreeColumnSet columnSet;
        private UltraTreeNodeLayoutInfo layoutInfo = new UltraTreeNodeLayoutInfo();
        private bool visible = true;
        private SortType sortType;

        public UltraTreeNodeColumn() { layoutInfo.column = this; }
        public UltraTreeNodeColumn(string key) : this() { Key = key; }
        public string Key { get; set; }
        public string Text { get; set; }
        public string TextResolved { get { return string.IsNullOrEmpty(Text) ? Key : Text; } }
        public bool IsChaptered { get; set; }
        public bool Visible { get { return visible; } set { if (visible == value) return; visible = value; NotifyChanged(PropertyIds.Visible); } }
        public bool VisibleResolved { get { return visible && !IsChaptered; } }
        public SortType SortType { get { return sortType; } set { sortType = value; } }
        public UltraTreeColumnSet ColumnSet { get { return columnSet; } }
        public UltraTree Control { get { return columnSet == null ? null : columnSet.Control; } }
        public int Index { get { return columnSet == null ? -1 : columnSet.Columns.IndexOf(this); } }
        public UltraTreeNodeLayoutInfo LayoutInfo { get { return layoutInfo; } }
        bool ISelectableItem.IsSelected { get { return false; } }
        public void ResetLayoutInfo() { layoutInfo.Reset(); }
        internal void Relink() { layoutInfo.column = this; }

        internal void NotifyChanged(PropertyIds id)
        {
            if (columnSet != null) columnSet.NotifyChanged(new PropChangeInfo(this, id, null));
        }
        public override string ToString() { return TextResolved; }
    }

    [Serializable]
    public class ColumnsCollection : IEnumerable
    {
        private readonly List<UltraTreeNodeColumn> items = new List<UltraTreeNodeColumn>();
        [NonSerialized] internal UltraTreeColumnSet owner;
        public int Count { get { return items.Count; } }
        public UltraTreeNodeColumn this[int index] { get { return items[index]; } }
        public UltraTreeNodeColumn this[string key] { get { foreach (UltraTreeNodeColumn c in items) if (c.Key == key) return c; return null; } }
        /// <summary>The columns as an array.</summary>
        public object[] All { get { return items.ToArray(); } }
        public UltraTreeNodeColumn Add(string key) { return Add(new UltraTreeNodeColumn(key)); }
        public UltraTreeNodeColumn Add(string key, string text) { UltraTreeNodeColumn c = Add(new UltraTreeNodeColumn(key)); c.Text = text; return c; }
        public UltraTreeNodeColumn Add(UltraTreeNodeColumn column)
        {
            column.columnSet = owner; items.Add(column);
            if (owner != null) owner.NotifyChanged(new PropChangeInfo(owner, PropertyIds.Columns, null));
            return column;
        }
        public int IndexOf(UltraTreeNodeColumn column) { return items.IndexOf(column); }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    public class SortedColumnsCollection : IEnumerable
    {
        private readonly List<UltraTreeNodeColumn> items = new List<UltraTreeNodeColumn>();
        public int Count { get { return items.Count; } }
        public void Add(UltraTreeNodeColumn column) { items.Add(column); }
        public void Clear() { items.Clear(); }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    /// <summary>A set of columns the nodes show, with how they are laid out.</summary>
    [Serializable]
    public class UltraTreeColumnSet
    {
        private readonly ColumnsCollection columns = new ColumnsCollection();
        [NonSerialized] private SortedColumnsCollection sortedColumns = new SortedColumnsCollection();
        [NonSerialized] internal UltraTreeColumnSettings columnSettings;
        [NonSerialized] private SubObjectPropChangeEventHandler subObjectPropChanged;
        private NodeLayoutLabelPosition labelPosition;
        private NodeLayoutLabelStyle labelStyle;

        public UltraTreeColumnSet() { columns.owner = this; }
        public UltraTreeColumnSet(string key) : this() { Key = key; }

        public event SubObjectPropChangeEventHandler SubObjectPropChanged { add { subObjectPropChanged += value; } remove { subObjectPropChanged -= value; } }

        public string Key { get; set; }
        public ColumnsCollection Columns { get { return columns; } }
        public SortedColumnsCollection SortedColumns { get { return sortedColumns ?? (sortedColumns = new SortedColumnsCollection()); } }
        public UltraTreeColumnSettings ColumnSettings { get { return columnSettings; } }
        public UltraTree Control { get { return columnSettings == null ? null : columnSettings.tree; } }
        public bool IsAutoGenerated { get; internal set; }

        [Description("Where the labels are shown relative to their cells.")]
        public NodeLayoutLabelPosition LabelPosition { get { return labelPosition; } set { labelPosition = value; NotifyChanged(new PropChangeInfo(this, PropertyIds.LabelPosition, null)); } }
        [Description("Whether the labels are shown with the cells of each node or once, in a header above the nodes.")]
        public NodeLayoutLabelStyle LabelStyle { get { return labelStyle; } set { labelStyle = value; NotifyChanged(new PropChangeInfo(this, PropertyIds.LabelStyle, null)); } }
        [Description("Whether the cells can be resized, and whether resizing a cell resizes the node.")]
        public LayoutSizing AllowCellSizing { get; set; }
        [Description("Whether the cells' spans can be changed by dragging.")]
        public GridBagLayoutAllowSpanSizing AllowCellSpanSizing { get; set; }
        [Description("Whether the columns can be moved by dragging, and how they make room for each other.")]
        public GridBagLayoutAllowMoving AllowColMoving { get; set; }
        [Description("Whether the labels can be resized, and whether resizing a label resizes the node.")]
        public LayoutSizing AllowLabelSizing { get; set; }
        [Description("Whether the labels' spans can be changed by dragging.")]
        public GridBagLayoutAllowSpanSizing AllowLabelSpanSizing { get; set; }
        [Description("Whether the nodes can be sorted by clicking a label.")]
        public DefaultableBoolean AllowSorting { get; set; }
        [Description("Border style of the cells.")]
        public UIElementBorderStyle BorderStyleCell { get; set; }

        internal void Relink(UltraTreeColumnSettings settings)
        {
            columnSettings = settings; columns.owner = this;
            foreach (UltraTreeNodeColumn c in columns) { c.columnSet = this; c.Relink(); }
        }

        internal void NotifyChanged(PropChangeInfo change)
        {
            if (subObjectPropChanged != null) subObjectPropChanged(change);
            UltraTree tree = Control;
            if (tree != null) tree.OnColumnSetChanged(new PropChangeInfo(this, change.PropId, change));
        }
        public override string ToString() { return Key ?? ""; }
    }

    [Serializable]
    public class ColumnSetsCollection : IEnumerable
    {
        private readonly List<UltraTreeColumnSet> items = new List<UltraTreeColumnSet>();
        [NonSerialized] internal UltraTreeColumnSettings owner;
        public int Count { get { return items.Count; } }
        public UltraTreeColumnSet this[int index] { get { return items[index]; } }
        public UltraTreeColumnSet this[string key] { get { foreach (UltraTreeColumnSet c in items) if (c.Key == key) return c; return null; } }
        public UltraTreeColumnSet Add(string key) { return Add(new UltraTreeColumnSet(key)); }
        public UltraTreeColumnSet Add(UltraTreeColumnSet columnSet) { columnSet.Relink(owner); items.Add(columnSet); owner.Changed(); return columnSet; }
        public int IndexOf(UltraTreeColumnSet columnSet) { return items.IndexOf(columnSet); }
        public void RemoveAt(int index) { items.RemoveAt(index); owner.Changed(); }
        public void Clear() { items.Clear(); owner.Changed(); }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
        internal List<UltraTreeColumnSet> List { get { return items; } }
    }

    /// <summary>The column sets of a tree and the one the root nodes use.</summary>
    [Serializable]
    public class UltraTreeColumnSettings
    {
        [NonSerialized] internal UltraTree tree;
        private ColumnSetsCollection columnSets = new ColumnSetsCollection();
        private UltraTreeColumnSet rootColumnSet;
        private NodeLayoutLabelStyle labelStyle;

        internal UltraTreeColumnSettings(UltraTree tree) { this.tree = tree; columnSets.owner = this; AutoGenerateColumnSets = true; RootColumnSetIndex = -1; }

        public ColumnSetsCollection ColumnSets { get { return columnSets; } }
        /// <summary>The set the root nodes use: the one at RootColumnSetIndex, else a set of its own.</summary>
        public UltraTreeColumnSet RootColumnSet
        {
            get
            {
                if (RootColumnSetIndex >= 0 && RootColumnSetIndex < columnSets.Count) return columnSets[RootColumnSetIndex];
                if (rootColumnSet == null) { rootColumnSet = new UltraTreeColumnSet(); rootColumnSet.Relink(this); }
                return rootColumnSet;
            }
            set
            {
                int index = value == null ? -1 : columnSets.IndexOf(value);
                RootColumnSetIndex = index;
                if (index < 0) { rootColumnSet = value; if (value != null) value.Relink(this); }
                Changed();
            }
        }
        public bool AutoGenerateColumnSets { get; set; }
        public int RootColumnSetIndex { get; set; }
        public NodeLayoutLabelStyle LabelStyle { get { return labelStyle; } set { labelStyle = value; Changed(); } }

        internal void Relink(UltraTree owner)
        {
            tree = owner; columnSets.owner = this;
            foreach (UltraTreeColumnSet c in columnSets) c.Relink(this);
            if (rootColumnSet != null) rootColumnSet.Relink(this);
        }
        internal void Changed() { if (tree != null) tree.OnColumnSetChanged(new PropChangeInfo(this, PropertyIds.ColumnSets, null)); }
    }

    /// <summary>The root element of a tree.</summary>
    public class UltraTreeUIElement : ControlUIElementBase
    {
        private readonly UltraTree tree;
        private int positionedNodes = -1;
        public UltraTreeUIElement(UltraTree tree) : base(tree) { this.tree = tree; }
        internal override bool AreChildElementsStale { get { return tree.Nodes.Count != positionedNodes; } }
        protected override void PositionChildElements()
        {
            positionedNodes = tree.Nodes.Count;
            foreach (UIElement child in ChildElements.ToArray()) child.Dispose();
            ChildElements.Clear();
            if (tree.IsColumnView) ColumnLayout.Position(tree, this);
            else
                foreach (TreeNode node in VisibleTreeNodes(tree.Nodes))
                {
                    UltraTreeNode n = node as UltraTreeNode;
                    if (n == null) continue;
                    TreeNodeUIElement e = new TreeNodeUIElement(this, n);
                    e.Rect = node.Bounds;
                    ChildElements.Add(e);
                }
        }
        private static IEnumerable<TreeNode> VisibleTreeNodes(TreeNodesCollection nodes)
        {
            foreach (TreeNode n in nodes)
            {
                yield return n;
                UltraTreeNode u = n as UltraTreeNode;
                if (n.IsExpanded && u != null) foreach (TreeNode c in VisibleTreeNodes(u.Nodes)) yield return c;
            }
        }
        protected override void InitAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
        {
            appearance.BackColor = tree.BackColor;
        }
    }

    /// <summary>The part of a node's element that holds its cells.</summary>
    public class NodeSelectableAreaUIElement : UIElement
    {
        public NodeSelectableAreaUIElement(UIElement parent) : base(parent) { }
    }

    /// <summary>The header above the nodes that holds the labels when they are separate from the cells.</summary>
    public class ColumnHeaderAreaUIElement : UIElement
    {
        private readonly UltraTreeColumnSet columnSet;
        public ColumnHeaderAreaUIElement(UIElement parent, UltraTreeColumnSet columnSet) : base(parent) { this.columnSet = columnSet; }
        public UltraTreeColumnSet ColumnSet { get { return columnSet; } }
        protected override object PrimaryContext { get { return columnSet; } }
    }

    /// <summary>The label of a column (in the header area or in a node).</summary>
    public class UltraTreeNodeColumnHeaderUIElement : UIElement
    {
        private readonly UltraTreeNodeColumn column;
        public UltraTreeNodeColumnHeaderUIElement(NodeSelectableAreaUIElement parent, UltraTreeNodeColumn column) : base(parent) { this.column = column; }
        public UltraTreeNodeColumnHeaderUIElement(ColumnHeaderAreaUIElement parent, UltraTreeNodeColumn column) : base(parent) { this.column = column; }
        public UltraTreeNodeColumn Column { get { return column; } }
        protected override object PrimaryContext { get { return column; } }
        protected virtual UIElementButtonState HeaderState { get { return UIElementButtonState.Normal; } }
        public override bool Adjustable { get { return true; } }
        public override bool PointInAdjustableArea(Point point) { return ColumnLayout.OnEdge(Rect, point); }
        protected override void InitAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
        {
            appearance.BackColor = (HeaderState & UIElementButtonState.Hot) != 0 ? SystemColors.ControlLightLight : SystemColors.Control;
            appearance.ForeColor = SystemColors.ControlText;
        }
        protected override void DrawBorders(ref UIElementDrawParams drawParams)
        {
            ControlPaint.DrawBorder3D(drawParams.Graphics, Rect, (HeaderState & UIElementButtonState.MouseDown) != 0 ? Border3DStyle.SunkenOuter : Border3DStyle.RaisedInner);
        }
        protected override void DrawForeground(ref UIElementDrawParams drawParams) { drawParams.DrawString(Rect, column.TextResolved, false, false); }
    }

    /// <summary>The cell of a column in a node.</summary>
    public class UltraTreeNodeCellUIElement : UIElement
    {
        private readonly UltraTreeNodeColumn column;
        public UltraTreeNodeCellUIElement(NodeSelectableAreaUIElement parent, UltraTreeNodeColumn column) : base(parent) { this.column = column; }
        public UltraTreeNodeColumn Column { get { return column; } }
        protected override object PrimaryContext { get { return column; } }
        public override bool Adjustable { get { return true; } }
        public override bool PointInAdjustableArea(Point point) { return ColumnLayout.OnEdge(Rect, point); }
        protected override void InitAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
        {
            appearance.BackColor = SystemColors.Window;
            appearance.ForeColor = SystemColors.WindowText;
            if (column.ColumnSet != null && column.ColumnSet.BorderStyleCell != UIElementBorderStyle.None) appearance.BorderColor = SystemColors.ControlDark;
        }
        protected override void DrawForeground(ref UIElementDrawParams drawParams)
        {
            UltraTreeNode node = GetContext(typeof(UltraTreeNode), true) as UltraTreeNode;
            if (node != null) drawParams.DrawString(Rect, node.GetCellText(column), false, false);
        }
    }

    /// <summary>Places a column set's columns on the grid of slots and makes their elements.</summary>
    internal static class ColumnLayout
    {
        internal const int UnitWidth = 50, UnitHeight = 20, LabelHeight = 18, LabelWidth = 60, Edge = 3;

        internal static bool OnEdge(Rectangle rect, Point p)
        {
            return Rectangle.Inflate(rect, Edge, Edge).Contains(p) && (Math.Abs(p.X - rect.Right) <= Edge || Math.Abs(p.Y - rect.Bottom) <= Edge);
        }

        internal static NodeLayoutLabelStyle LabelStyle(UltraTreeColumnSet set)
        {
            if (set.LabelStyle != NodeLayoutLabelStyle.Default) return set.LabelStyle;
            if (set.ColumnSettings != null && set.ColumnSettings.LabelStyle != NodeLayoutLabelStyle.Default) return set.ColumnSettings.LabelStyle;
            return NodeLayoutLabelStyle.WithCellData;
        }

        internal static NodeLayoutLabelPosition LabelPosition(UltraTreeNodeColumn column)
        {
            NodeLayoutLabelPosition p = column.LayoutInfo.LabelPosition;
            if (p == NodeLayoutLabelPosition.Default && column.ColumnSet != null) p = column.ColumnSet.LabelPosition;
            return p == NodeLayoutLabelPosition.Default || p == NodeLayoutLabelPosition.AboveCell ? NodeLayoutLabelPosition.Top
                : p == NodeLayoutLabelPosition.BelowCell ? NodeLayoutLabelPosition.Bottom : p;
        }

        /// <summary>The grid slot (in units) of each shown column: given origins are kept, others follow the previous column.</summary>
        internal static Dictionary<UltraTreeNodeColumn, Rectangle> Slots(UltraTreeColumnSet set)
        {
            Dictionary<UltraTreeNodeColumn, Rectangle> slots = new Dictionary<UltraTreeNodeColumn, Rectangle>();
            int nextX = 0, lastY = 0;
            foreach (UltraTreeNodeColumn c in set.Columns)
            {
                if (!c.VisibleResolved) continue;
                UltraTreeNodeLayoutInfo li = c.LayoutInfo;
                int x = li.OriginX >= 0 ? li.OriginX : nextX;
                int y = li.OriginY >= 0 ? li.OriginY : (li.OriginX >= 0 ? 0 : lastY);
                Rectangle r = new Rectangle(x, y, Math.Max(1, li.SpanX), Math.Max(1, li.SpanY));
                slots[c] = r;
                nextX = r.Right; lastY = r.Y;
            }
            return slots;
        }

        /// <summary>Pixel widths of the grid's unit columns (a preferred cell width is shared by the units the cell spans).</summary>
        internal static int[] UnitWidths(Dictionary<UltraTreeNodeColumn, Rectangle> slots, bool labelsBeside)
        {
            int n = 0;
            foreach (Rectangle r in slots.Values) n = Math.Max(n, r.Right);
            int[] w = new int[n];
            for (int i = 0; i < n; i++) w[i] = UnitWidth;
            foreach (KeyValuePair<UltraTreeNodeColumn, Rectangle> kv in slots)
            {
                int want = kv.Key.LayoutInfo.PreferredCellSize.Width;
                if (want <= 0) continue;
                NodeLayoutLabelPosition pos = LabelPosition(kv.Key);
                if (labelsBeside && (pos == NodeLayoutLabelPosition.Left || pos == NodeLayoutLabelPosition.Right)) want += LabelWidth;
                int each = (want + kv.Value.Width - 1) / kv.Value.Width;
                for (int i = kv.Value.X; i < kv.Value.Right; i++) w[i] = Math.Max(w[i] == UnitWidth ? 0 : w[i], each);
            }
            return w;
        }

        internal static void Position(UltraTree tree, UltraTreeUIElement root)
        {
            UltraTreeColumnSet set = tree.ColumnSettings.RootColumnSet;
            Dictionary<UltraTreeNodeColumn, Rectangle> slots = Slots(set);
            bool separate = LabelStyle(set) == NodeLayoutLabelStyle.SeparateElement;
            int[] widths = UnitWidths(slots, !separate);
            int rows = 0;
            foreach (Rectangle r in slots.Values) rows = Math.Max(rows, r.Bottom);
            int unitHeight = separate ? UnitHeight / 2 : UnitHeight;
            foreach (UltraTreeNodeColumn c in slots.Keys)
                if (c.LayoutInfo.PreferredCellSize.Height > 0) unitHeight = Math.Max(unitHeight, c.LayoutInfo.PreferredCellSize.Height / slots[c].Height);
            int top = 0;
            if (separate)
            {
                ColumnHeaderAreaUIElement header = new ColumnHeaderAreaUIElement(root, set);
                header.Rect = new Rectangle(0, 0, Sum(widths, 0, widths.Length), rows * (LabelHeight / 2));
                foreach (KeyValuePair<UltraTreeNodeColumn, Rectangle> kv in slots)
                {
                    if (LabelPosition(kv.Key) == NodeLayoutLabelPosition.None) continue;
                    UltraTreeNodeColumnHeaderUIElement label = new UltraTreeNodeColumnHeaderUIElement(header, kv.Key);
                    label.Rect = new Rectangle(Sum(widths, 0, kv.Value.X), kv.Value.Y * (LabelHeight / 2), Sum(widths, kv.Value.X, kv.Value.Right), kv.Value.Height * (LabelHeight / 2));
                    header.ChildElements.Add(label);
                }
                root.ChildElements.Add(header);
                top = header.Rect.Bottom;
            }
            int nodeHeight = rows * unitHeight;
            foreach (TreeNode tn in tree.Nodes)
            {
                UltraTreeNode node = tn as UltraTreeNode;
                if (node == null) continue;
                TreeNodeUIElement nodeElement = new TreeNodeUIElement(root, node);
                nodeElement.Rect = new Rectangle(0, top, Math.Max(tree.ClientSize.Width, Sum(widths, 0, widths.Length)), nodeHeight);
                NodeSelectableAreaUIElement area = new NodeSelectableAreaUIElement(nodeElement);
                area.Rect = nodeElement.Rect;
                nodeElement.ChildElements.Add(area);
                foreach (KeyValuePair<UltraTreeNodeColumn, Rectangle> kv in slots)
                {
                    Rectangle slot = new Rectangle(Sum(widths, 0, kv.Value.X), top + kv.Value.Y * unitHeight, Sum(widths, kv.Value.X, kv.Value.Right), kv.Value.Height * unitHeight);
                    Rectangle cell = slot;
                    NodeLayoutLabelPosition pos = LabelPosition(kv.Key);
                    if (!separate && pos != NodeLayoutLabelPosition.None)
                    {
                        Rectangle label = slot;
                        int lh = Math.Min(LabelHeight, slot.Height / 2), lw = Math.Min(LabelWidth, slot.Width / 2);
                        switch (pos)
                        {
                            case NodeLayoutLabelPosition.Bottom: label = new Rectangle(slot.X, slot.Bottom - lh, slot.Width, lh); cell.Height -= lh; break;
                            case NodeLayoutLabelPosition.Left: label.Width = lw; cell.X += lw; cell.Width -= lw; break;
                            case NodeLayoutLabelPosition.Right: label = new Rectangle(slot.Right - lw, slot.Y, lw, slot.Height); cell.Width -= lw; break;
                            default: label.Height = lh; cell.Y += lh; cell.Height -= lh; break;
                        }
                        UltraTreeNodeColumnHeaderUIElement labelElement = new UltraTreeNodeColumnHeaderUIElement(area, kv.Key);
                        labelElement.Rect = label;
                        area.ChildElements.Add(labelElement);
                    }
                    UltraTreeNodeCellUIElement cellElement = new UltraTreeNodeCellUIElement(area, kv.Key);
                    cellElement.Rect = cell;
                    area.ChildElements.Add(cellElement);
                }
                root.ChildElements.Add(nodeElement);
                top += nodeHeight;
            }
        }

        internal static int Sum(int[] widths, int from, int to)
        {
            int s = 0;
            for (int i = from; i < to && i < widths.Length; i++) s += widths[i];
            return s;
        }

        /// <summary>The grid unit under a point of the laid-out tree.</summary>
        internal static Point UnitAt(UltraTree tree, Point p)
        {
            UltraTreeColumnSet set = tree.ColumnSettings.RootColumnSet;
            Dictionary<UltraTreeNodeColumn, Rectangle> slots = Slots(set);
            int[] widths = UnitWidths(slots, LabelStyle(set) != NodeLayoutLabelStyle.SeparateElement);
            int x = 0, ux = 0;
            while (ux < widths.Length && x + widths[ux] <= p.X) { x += widths[ux]; ux++; }
            if (ux >= widths.Length) ux += (p.X - x) / UnitWidth;
            UltraTreeNodeCellUIElement anyCell = tree.UIElement.GetDescendant(typeof(UltraTreeNodeCellUIElement)) as UltraTreeNodeCellUIElement;
            TreeNodeUIElement node = tree.UIElement.GetDescendant(typeof(TreeNodeUIElement)) as TreeNodeUIElement;
            int top = node == null ? 0 : node.Rect.Top;
            int unitHeight = anyCell == null || !slots.ContainsKey(anyCell.Column) ? UnitHeight : Math.Max(1, (anyCell.Parent.Rect.Height) / Math.Max(1, Rows(slots)));
            return new Point(ux, Math.Max(0, (p.Y - top) / unitHeight));
        }

        private static int Rows(Dictionary<UltraTreeNodeColumn, Rectangle> slots)
        {
            int rows = 0;
            foreach (Rectangle r in slots.Values) rows = Math.Max(rows, r.Bottom);
            return rows;
        }
    }

    public partial class UltraTreeNode
    {
        private Dictionary<string, object> cellValues;
        /// <summary>The column set of the data the node shows (generated from the tree's data source; none when unbound).</summary>
        internal UltraTreeColumnSet dataColumnSet;
        public UltraTreeColumnSet DataColumnSetResolved { get { return dataColumnSet; } }
        /// <summary>The value the node holds for a column.</summary>
        public void SetCellValue(UltraTreeNodeColumn column, object value)
        {
            if (cellValues == null) cellValues = new Dictionary<string, object>();
            cellValues[column.Key] = value;
        }
        internal string GetCellText(UltraTreeNodeColumn column)
        {
            object v;
            return cellValues != null && cellValues.TryGetValue(column.Key, out v) && v != null ? v.ToString() : "";
        }
    }

    public partial class SelectedNodesCollection
    {
        /// <summary>Unselects the nodes.</summary>
        public void Clear()
        {
            if (items.Count > 0 && items[0].TreeView != null) items[0].TreeView.SelectedNode = null;
            items.Clear();
        }
    }

    public partial class UltraTree : ISelectionManager, ITreeDesignInfo
    {
        private UltraTreeColumnSettings columnSettings;
        private readonly Override treeOverride = new Override();
        private ViewStyle viewStyle;
        private object dataSource;
        private EventHandler beforeDataSourceChanged;
        private UIElement lastEntered, adjusting, pressed;
        private Point pressPoint;
        private ISelectableItem dragItem;
        private bool dragging;
        private System.Windows.Forms.ToolTip elementTip;

        public UltraTreeColumnSettings ColumnSettings { get { if (columnSettings == null) columnSettings = new UltraTreeColumnSettings(this); return columnSettings; } }
        public Override Override { get { return treeOverride; } }
        public IUIElementCreationFilter CreationFilter { get { return UIElement.CreationFilter; } set { UIElement.CreationFilter = value; UIElement.DirtyChildElements(true); } }
        public IUIElementDrawFilter DrawFilter { get { return UIElement.DrawFilter; } set { UIElement.DrawFilter = value; DrawMode = value != null ? TreeViewDrawMode.OwnerDrawText : TreeViewDrawMode.Normal; Invalidate(); } }
        public ViewStyle ViewStyle
        {
            get { return viewStyle; }
            set { viewStyle = value; SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer, IsColumnView); UIElement.DirtyChildElements(true); }
        }
        /// <summary>
        /// Only a DataTable or a DataView's table is used here, each row becoming a root node
        /// without child nodes; the real tree binds other list sources too and builds child nodes
        /// from the data's relations.
        /// </summary>
        public object DataSource
        {
            get { return dataSource; }
            set
            {
                if (dataSource == value) return;
                if (beforeDataSourceChanged != null) beforeDataSourceChanged(this, EventArgs.Empty);
                dataSource = value;
                GenerateDataColumnSet();
            }
        }
        /// <summary>A bound table gets a generated column set of its columns, and a root node per row.</summary>
        private void GenerateDataColumnSet()
        {
            System.Data.DataTable table = dataSource as System.Data.DataTable;
            if (table == null && dataSource is System.Data.DataView) table = ((System.Data.DataView)dataSource).Table;
            if (table == null || !ColumnSettings.AutoGenerateColumnSets || ColumnSettings.ColumnSets[table.TableName] != null) return;
            UltraTreeColumnSet set = new UltraTreeColumnSet(table.TableName) { IsAutoGenerated = true };
            foreach (System.Data.DataColumn c in table.Columns) set.Columns.Add(c.ColumnName);
            ColumnSettings.ColumnSets.Add(set);
            foreach (System.Data.DataRow row in table.Rows)
            {
                UltraTreeNode node = Nodes.Add();
                node.dataColumnSet = set;
                foreach (UltraTreeNodeColumn c in set.Columns) node.SetCellValue(c, row[c.Key]);
            }
        }
        /// <summary>The selection manager that handles the tree's column drags.</summary>
        public ISelectionManager SelectionManager { get { return GetSelectionManager(); } }
        protected virtual ISelectionManager GetSelectionManager() { return this; }

        internal bool IsColumnView { get { return viewStyle == ViewStyle.MultiColumn; } }

        /// <summary>Writes the tree's column settings.</summary>
        public void SaveAsBinary(System.IO.Stream stream)
        {
            new System.Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(stream, ColumnSettings);
        }
        /// <summary>Reads column settings written by SaveAsBinary.</summary>
        public void LoadFromBinary(System.IO.Stream stream)
        {
            columnSettings = (UltraTreeColumnSettings)new System.Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(stream);
            columnSettings.Relink(this);
            UIElement.DirtyChildElements(true);
        }

        event EventHandler ITreeDesignInfo.BeforeDataSourceChanged { add { beforeDataSourceChanged += value; } remove { beforeDataSourceChanged -= value; } }
        bool ITreeDesignInfo.ForceSpanResizeMode { get; set; }
        bool ITreeDesignInfo.PreventColumnOverlap { get; set; }

        internal void OnColumnSetChanged(PropChangeInfo change)
        {
            OnPropertyChanged(new Infragistics.Win.PropertyChangedEventArgs(change));
        }
        protected virtual void OnPropertyChanged(Infragistics.Win.PropertyChangedEventArgs e)
        {
            UIElement.DirtyChildElements(true);
        }

        protected virtual void OnBeforeSelect(BeforeSelectEventArgs e) { }

        protected override void OnSizeChanged(EventArgs e)
        {
            base.OnSizeChanged(e);
            UIElement.Rect = ClientRectangle;
            UIElement.DirtyChildElements(true);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (!IsColumnView) return;
            UIElement.Rect = ClientRectangle;
            e.Graphics.FillRectangle(DrawCache.GetBrush(BackColor), ClientRectangle);
            UIElement.Draw(e.Graphics, e.ClipRectangle, false, AlphaBlendMode.Optimized, false);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            doubleClickPress = presses.Press(e, true);
            base.OnMouseDown(e);
            // A press takes the focus (Mono's grid loses it as its cell editor closes).
            if (!Focused) Focus();
            if (!IsColumnView || e.Button != MouseButtons.Left) return;
            // A second press is a double-click; the view raises it where the base control does not.
            if (e.Clicks == 2 && !(GetStyle(ControlStyles.StandardClick) && GetStyle(ControlStyles.StandardDoubleClick))) { OnDoubleClick(EventArgs.Empty); return; }
            pressPoint = e.Location;
            adjusting = UIElement.AdjustableElementFromPoint(e.Location, UIElementInputType.MouseDown);
            pressed = adjusting == null ? UIElement.ElementFromPoint(e.Location, UIElementInputType.MouseDown) : null;
            if (adjusting != null) { Capture = true; UIElement.SetMouseCapture(true); }
        }

        private readonly Infragistics.Win.DoubleClickPresses presses = new Infragistics.Win.DoubleClickPresses();
        private bool doubleClickPress;

        /// <summary>DoubleClick comes for a real double-click only and, in the tree view, on a node, which it selects first;
        /// the tree lets the mouse go first, so the clicks in a window that DoubleClick opens reach that window.</summary>
        protected override void OnDoubleClick(EventArgs e)
        {
            UltraTreeNode node = IsColumnView ? null : HitTest(presses.LastPoint).Node as UltraTreeNode;
            if (!doubleClickPress || (node == null && !IsColumnView)) return;
            doubleClickPress = false;
            Capture = false;
            if (node != null) SelectedNode = node;
            base.OnDoubleClick(e);
        }

        /// <summary>The mouse over the multi-column view: elements entered, column drags and adjustment cursors.</summary>
        private void ColumnViewMouseMove(MouseEventArgs e)
        {
            UIElement element = UIElement.ElementFromPoint(e.Location, UIElementInputType.MouseMove);
            if (element != lastEntered)
            {
                if (lastEntered != null && MouseLeaveElement != null) MouseLeaveElement(this, new UIElementEventArgs(lastEntered));
                lastEntered = element;
                UIElement.LastElementEntered = element;
                if (element != null && MouseEnterElement != null) MouseEnterElement(this, new UIElementEventArgs(element));
                if (elementTip != null) elementTip.Hide(this);
                ResetMouseEventArgs();
            }
            if (dragging) { MouseMessageInfo info = new MouseMessageInfo(e.Button, MouseMessageType.Move, e.X, e.Y); SelectionManager.OnDragMove(ref info); return; }
            if (pressed != null && e.Button == MouseButtons.Left && (Math.Abs(e.X - pressPoint.X) > 4 || Math.Abs(e.Y - pressPoint.Y) > 4))
            {
                ISelectableItem item = pressed.GetContext(typeof(UltraTreeNodeColumn), true) as ISelectableItem;
                pressed = null;
                if (item != null && SelectionManager.OnDragStart(item, pressPoint)) { dragging = true; Capture = true; UIElement.SetMouseCapture(true); }
                return;
            }
            // A drag that began on a handle resizes (or re-spans) as the mouse moves.
            if (adjusting != null && e.Button == MouseButtons.Left) pressPoint = ApplyAdjustment(pressPoint, e.Location);
            UIElement adjustable = adjusting ?? UIElement.AdjustableElementFromPoint(e.Location, UIElementInputType.MouseMove);
            Cursor cursor = adjustable == null ? null : adjustable.GetAdjustableCursor(e.Location) ?? adjustable.Cursor;
            if (adjustable != null && cursor == null) cursor = NearRight(adjustable, e.Location) ? Cursors.VSplit : Cursors.HSplit;
            Cursor = cursor ?? Cursors.Default;
        }

        protected override void OnMouseHover(EventArgs e)
        {
            base.OnMouseHover(e);
            if (!IsColumnView || lastEntered == null || lastEntered.ToolTipItem == null) return;
            ToolTipInfo info = lastEntered.ToolTipItem.GetToolTipInfo(PointToClient(MousePosition), lastEntered, null, new ToolTipInfo());
            if (info == null || string.IsNullOrEmpty(info.ToolTipText)) return;
            if (elementTip == null) elementTip = new System.Windows.Forms.ToolTip();
            Point p = PointToClient(MousePosition);
            elementTip.Show(info.ToolTipText, this, p.X, p.Y + 20, 5000);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            if (IsColumnView)
            {
                if (dragging) { dragging = false; Capture = false; UIElement.SetMouseCapture(false); SelectionManager.OnDragEnd(false); }
                else if (adjusting != null) { Capture = false; UIElement.SetMouseCapture(false); }
                adjusting = null; pressed = null;
            }
            base.OnMouseUp(e);
        }

        private static bool NearRight(UIElement element, Point p) { return Math.Abs(p.X - element.Rect.Right) <= element.Rect.Width / 2 && element.Rect.Height > element.Rect.Width ? true : Math.Abs(p.X - element.Rect.Right) < Math.Abs(p.Y - element.Rect.Bottom); }

        /// <summary>Resizes (or, in span mode, re-spans by whole units) the cell or label whose right or bottom edge is at the
        /// drag's last point; gives the point the drag has been applied up to.</summary>
        private Point ApplyAdjustment(Point from, Point to)
        {
            UIElement target = null;
            foreach (UIElement e in EdgeElements(UIElement))
                if (ColumnLayout.OnEdge(e.Rect, from) || (e.Rect.Right - from.X <= ColumnLayout.Edge + 2 && from.X - e.Rect.Right <= ColumnLayout.Edge + 2 && from.Y >= e.Rect.Top && from.Y <= e.Rect.Bottom)
                    || (e.Rect.Bottom - from.Y <= ColumnLayout.Edge + 2 && from.Y - e.Rect.Bottom <= ColumnLayout.Edge + 2 && from.X >= e.Rect.Left && from.X <= e.Rect.Right))
                { target = e; break; }
            if (target == null) return from;
            UltraTreeNodeColumn column = target.GetContext(typeof(UltraTreeNodeColumn), true) as UltraTreeNodeColumn;
            if (column == null) return from;
            bool horizontal = Math.Abs(from.X - target.Rect.Right) <= Math.Abs(from.Y - target.Rect.Bottom);
            int delta = horizontal ? to.X - from.X : to.Y - from.Y;
            UltraTreeNodeLayoutInfo li = column.LayoutInfo;
            ITreeDesignInfo info = this;
            if (info.ForceSpanResizeMode)
            {
                int unit = horizontal ? ColumnLayout.UnitWidth : ColumnLayout.UnitHeight;
                int units = (int)Math.Round(delta / (double)unit);
                if (units == 0) return from;
                if (horizontal) li.SpanX = Math.Max(1, li.SpanX + units); else li.SpanY = Math.Max(1, li.SpanY + units);
                return horizontal ? new Point(from.X + units * unit, from.Y) : new Point(from.X, from.Y + units * unit);
            }
            else if (target is UltraTreeNodeColumnHeaderUIElement)
                li.PreferredLabelSize = new Size(Math.Max(8, target.Rect.Width + (horizontal ? delta : 0)), Math.Max(8, target.Rect.Height + (horizontal ? 0 : delta)));
            else
                li.PreferredCellSize = new Size(Math.Max(8, target.Rect.Width + (horizontal ? delta : 0)), Math.Max(8, target.Rect.Height + (horizontal ? 0 : delta)));
            return horizontal ? new Point(to.X, from.Y) : new Point(from.X, to.Y);
        }

        private static IEnumerable<UIElement> EdgeElements(UIElement parent)
        {
            if (!parent.HasChildElements) yield break;
            foreach (UIElement child in parent.ChildElements.ToArray())
            {
                if (child is UltraTreeNodeCellUIElement || child is UltraTreeNodeColumnHeaderUIElement) yield return child;
                foreach (UIElement e in EdgeElements(child)) yield return e;
            }
        }

        // ISelectionManager: the tree drags columns; a drop puts the column in the slot under the pointer.
        bool ISelectionManager.DoesDragNeedScrollVertical(Point mouseLocation, ref int timerInterval) { return false; }
        bool ISelectionManager.DoesDragNeedScrollHorizontal(Point mouseLocation, ref int timerInterval) { return false; }
        void ISelectionManager.DoDragScrollHorizontal(int timerInterval) { }
        void ISelectionManager.DoDragScrollVertical(int timerInterval) { }
        void ISelectionManager.OnMouseUp(ref MouseMessageInfo msginfo) { }
        Control ISelectionManager.GetControl() { return this; }
        bool ISelectionManager.UnselectItem(ISelectableItem item, bool forceToggle) { return false; }
        ISelectableItem ISelectionManager.ItemNearestPoint(Point point, ISelectableItem item) { return item; }
        bool ISelectionManager.IsItemSelectableWithCurrentSelection(ISelectableItem item) { return true; }
        bool ISelectionManager.SelectItem(ISelectableItem item, bool forceToggle) { return false; }
        void ISelectionManager.ClearInitialSelection() { }
        void ISelectionManager.TranslateItem(ref ISelectableItem item) { }
        ISelectableItem ISelectionManager.GetPivotItem(ISelectableItem item) { return null; }
        void ISelectionManager.EnterSnakingMode(ISelectableItem item) { }
        bool ISelectionManager.SelectRange(ISelectableItem item, bool forceToggle) { return false; }
        bool ISelectionManager.ActivateItem(ISelectableItem item) { return false; }
        ISelectionStrategy ISelectionManager.GetSelectionStrategy(ISelectableItem item) { return null; }
        bool ISelectionManager.UnselectRange(ISelectableItem item, bool forceToggle) { return false; }
        void ISelectionManager.SetInitialSelection(ISelectableItem item) { }
        void ISelectionManager.SetPivotItem(ISelectableItem item, bool isRangeSelect) { }
        bool ISelectionManager.IsMaxSelectedItemsExceeded(ISelectableItem item) { return false; }
        bool ISelectionManager.OnDragStart(ISelectableItem item, Point mousePosition) { dragItem = item; return item is UltraTreeNodeColumn; }
        void ISelectionManager.OnDragMove(ref MouseMessageInfo msginfo) { }
        void ISelectionManager.OnDragEnd(bool cancelled)
        {
            UltraTreeNodeColumn column = dragItem as UltraTreeNodeColumn;
            dragItem = null;
            if (cancelled || column == null || !IsHandleCreated) return;
            Point p = PointToClient(MousePosition);
            if (!ClientRectangle.Contains(p)) return;
            Point unit = ColumnLayout.UnitAt(this, p);
            unit = new Point(unit.X - unit.X % 2, unit.Y - unit.Y % 2);
            Dictionary<UltraTreeNodeColumn, Rectangle> slots = ColumnLayout.Slots(ColumnSettings.RootColumnSet);
            Rectangle old;
            bool had = slots.TryGetValue(column, out old);
            foreach (KeyValuePair<UltraTreeNodeColumn, Rectangle> kv in slots)
                if (kv.Key != column && kv.Value.Location == unit)
                {
                    // The column there makes room: it takes the dragged column's place (or the next free slot).
                    int freeX = 0;
                    foreach (Rectangle r in slots.Values) freeX = Math.Max(freeX, r.Right);
                    Point to = had ? old.Location : new Point(freeX, unit.Y);
                    kv.Key.LayoutInfo.OriginX = to.X; kv.Key.LayoutInfo.OriginY = to.Y;
                }
            foreach (KeyValuePair<UltraTreeNodeColumn, Rectangle> kv in slots)
                if (kv.Key.LayoutInfo.OriginX < 0) { kv.Key.LayoutInfo.OriginX = kv.Value.X; kv.Key.LayoutInfo.OriginY = kv.Value.Y; }
            column.LayoutInfo.OriginX = unit.X;
            column.LayoutInfo.OriginY = unit.Y;
            column.Visible = true;
        }
    }
}

// Saving and loading a tree's layout to a file.
namespace Infragistics.Win.UltraWinTree
{
    /// <summary>Loads a tree's layout from a file or saves it to one (SaveAsBinary/LoadFromBinary).</summary>
    public class LoadSaveDialog : Form
    {
        private readonly UltraTree tree;
        public LoadSaveDialog(UltraTree tree)
        {
            this.tree = tree;
            Text = "Load/Save Configuration";
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MinimizeBox = MaximizeBox = false;
            StartPosition = FormStartPosition.CenterParent;
            ClientSize = new Size(280, 48);
            Button load = new Button { Text = "Load...", Location = new Point(10, 12), Width = 80 };
            Button save = new Button { Text = "Save...", Location = new Point(100, 12), Width = 80 };
            Button close = new Button { Text = "Close", Location = new Point(190, 12), Width = 80, DialogResult = DialogResult.Cancel };
            load.Click += delegate { Load(); };
            save.Click += delegate { Save(); };
            Controls.AddRange(new Control[] { load, save, close });
            CancelButton = close;
        }
        private new void Load()
        {
            using (OpenFileDialog d = new OpenFileDialog { Filter = "Tree layout (*.bin)|*.bin|All files (*.*)|*.*" })
                if (d.ShowDialog(this) == DialogResult.OK)
                    using (System.IO.Stream s = System.IO.File.OpenRead(d.FileName)) { tree.LoadFromBinary(s); DialogResult = DialogResult.OK; }
        }
        private void Save()
        {
            using (SaveFileDialog d = new SaveFileDialog { Filter = "Tree layout (*.bin)|*.bin|All files (*.*)|*.*" })
                if (d.ShowDialog(this) == DialogResult.OK)
                    using (System.IO.Stream s = System.IO.File.Create(d.FileName)) tree.SaveAsBinary(s);
        }
    }
}
