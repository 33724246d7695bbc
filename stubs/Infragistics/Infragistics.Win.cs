// Stand-in for the Infragistics.Win part of the component suite's run-time (not to be had here):
// appearances, value lists and the shared enums, as plain classes that keep what is set on them.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win
{
    /// <summary>Tells the second press of a double-click: a left press on the same target within the double-click time and size
    /// of the press before (Mono's grid and tree count two presses while the double-click handler of an earlier pair still runs).</summary>
    internal class DoubleClickPresses
    {
        private DateTime last;
        private Point lastPoint;

        /// <summary>Where the last press was.</summary>
        public Point LastPoint { get { return lastPoint; } }

        /// <summary>Counts a press; true when it is the second of a double-click, which ends the pair.</summary>
        public bool Press(MouseEventArgs e, bool sameTarget)
        {
            bool second = sameTarget && e.Button == MouseButtons.Left && (DateTime.Now - last).TotalMilliseconds <= SystemInformation.DoubleClickTime
                && Math.Abs(e.X - lastPoint.X) <= SystemInformation.DoubleClickSize.Width && Math.Abs(e.Y - lastPoint.Y) <= SystemInformation.DoubleClickSize.Height;
            last = second ? DateTime.MinValue : DateTime.Now;
            lastPoint = e.Location;
            return second;
        }
    }

    /// <summary>The shape of the suite's keyed collections: items reached by index or by key (keys ignore case).</summary>
    public abstract class KeyedList<T> : IEnumerable
    {
        protected readonly List<T> items = new List<T>();
        protected abstract string KeyOf(T item);
        public int Count { get { return items.Count; } }
        public T this[int index] { get { return items[index]; } }
        public T this[string key]
        {
            get
            {
                foreach (T item in items) if (string.Equals(KeyOf(item), key, StringComparison.OrdinalIgnoreCase)) return item;
                throw new KeyNotFoundException("No item with the key '" + key + "'.");
            }
        }
        public bool Exists(string key) { foreach (T item in items) if (string.Equals(KeyOf(item), key, StringComparison.OrdinalIgnoreCase)) return true; return false; }
        public int IndexOf(T item) { return items.IndexOf(item); }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    public enum DefaultableBoolean { Default, True, False }
    public enum Alpha { Default, UseAlphaLevel, Opaque, Transparent }
    public enum GradientAlignment { Default, Element, Client, Container, Form }
    public enum GradientStyle
    {
        Default, None, Vertical, Horizontal, BackwardDiagonal, ForwardDiagonal, Elliptical, Rectangular, Circular,
        VerticalBump, HorizontalBump, GlassTop20, GlassTop37, GlassTop50, GlassBottom20, GlassBottom37, GlassBottom50,
        GlassLeft20, GlassLeft37, GlassLeft50, GlassRight20, GlassRight37, GlassRight50,
        VerticalWithGlassTop50, VerticalWithGlassBottom50, HorizontalWithGlassLeft50, HorizontalWithGlassRight50,
        VerticalBottom, VerticalBottomLight, HorizontalLeftDark, HorizontalRightDark, VerticalTopDark
    }
    public enum EmbeddableElementDisplayStyle { Default, Standard, Office2000, OfficeXP, Office2003, VisualStudio2005, Office2007, WindowsVista }
    public enum HeaderStyle { Default, Standard, XPThemed, WindowsXPCommand, WindowsVista }
    public enum UIElementBorderStyle { Default, None, Dotted, Dashed, Solid, Inset, Raised, InsetSoft, RaisedSoft, Rounded1, Rounded1Etched, Rounded4, Rounded4Thick, TwoColor, Etched, WindowsVista }
    public enum UIElementButtonStyle { Default, Button, Button3D, Flat, FlatBorderless, Borderless, Office2003ToolbarButton, OfficeXPToolbarButton, PopupBorderless, PopupSoft, PopupSoftBorderless, ScenicRibbonButton, VisualStudio2005Button, WindowsVistaButton, Office2007RibbonButton, WindowsXPCommandButton }

    /// <summary>Font settings of an appearance.</summary>
    public class FontData
    {
        public string Name { get; set; }
        public float SizeInPoints { get; set; }
        public DefaultableBoolean Bold { get; set; }
        public string BoldAsString { get { return Bold.ToString(); } set { Bold = (DefaultableBoolean)Enum.Parse(typeof(DefaultableBoolean), value, true); } }
        public DefaultableBoolean Italic { get; set; }
        public DefaultableBoolean Underline { get; set; }
        public DefaultableBoolean Strikeout { get; set; }
        public string ItalicAsString { get { return Italic.ToString(); } set { Italic = (DefaultableBoolean)Enum.Parse(typeof(DefaultableBoolean), value, true); } }
        public string UnderlineAsString { get { return Underline.ToString(); } set { Underline = (DefaultableBoolean)Enum.Parse(typeof(DefaultableBoolean), value, true); } }
        public string StrikeoutAsString { get { return Strikeout.ToString(); } set { Strikeout = (DefaultableBoolean)Enum.Parse(typeof(DefaultableBoolean), value, true); } }

        /// <summary>The font these settings give over a base font.</summary>
        public Font ToFont(Font baseFont)
        {
            if (baseFont == null) baseFont = Control.DefaultFont;
            if (string.IsNullOrEmpty(Name) && SizeInPoints <= 0 && Bold == DefaultableBoolean.Default) return baseFont;
            FontStyle style = baseFont.Style;
            if (Bold == DefaultableBoolean.True) style |= FontStyle.Bold;
            if (Bold == DefaultableBoolean.False) style &= ~FontStyle.Bold;
            return new Font(string.IsNullOrEmpty(Name) ? baseFont.FontFamily.Name : Name, SizeInPoints > 0 ? SizeInPoints : baseFont.SizeInPoints, style);
        }
    }

    /// <summary>A set of appearance settings; the stand-ins apply colours, font and image where a WinForms control has them.</summary>
    public class Appearance
    {
        private FontData fontData = new FontData();
        public Appearance() { }
        public Appearance(string key) { Key = key; }
        public string Key { get; set; }
        public Color BackColor { get; set; }
        public Color BackColor2 { get; set; }
        public GradientStyle BackGradientStyle { get; set; }
        public GradientAlignment BackGradientAlignment { get; set; }
        public Color BorderColor { get; set; }
        public Color BorderColor3DBase { get; set; }
        public Color ForeColor { get; set; }
        public Cursor Cursor { get; set; }
        private object image;
        public virtual object Image { get { return image; } set { image = value; } }
        public Alpha ThemedElementAlpha { get; set; }
        public VAlign TextVAlign { get; set; }
        public HAlign TextHAlign { get; set; }
        public string TextVAlignAsString { get; set; }
        public FontData FontData { get { return fontData; } }

        /// <summary>The image as an Image (it may be kept as an Image or an index).</summary>
        public Image GetImage() { return Image as Image; }

        /// <summary>Applies the colours and font that are set to a WinForms control.</summary>
        public void ApplyTo(Control control)
        {
            if (control == null) return;
            if (!BackColor.IsEmpty) control.BackColor = BackColor;
            if (!ForeColor.IsEmpty) control.ForeColor = ForeColor;
            if (Cursor != null) control.Cursor = Cursor;
            if (!string.IsNullOrEmpty(fontData.Name) || fontData.SizeInPoints > 0 || fontData.Bold != DefaultableBoolean.Default)
                control.Font = fontData.ToFont(control.Font);
        }
    }

    /// <summary>An item of a value list.</summary>
    public class ValueListItem
    {
        public ValueListItem() { }
        public ValueListItem(object dataValue) { DataValue = dataValue; }
        public ValueListItem(object dataValue, string displayText) { DataValue = dataValue; DisplayText = displayText; }
        public object DataValue { get; set; }
        private string displayText;
        public string DisplayText { get { return displayText ?? (DataValue == null ? "" : DataValue.ToString()); } set { displayText = value; } }
        public int Index { get; internal set; }
        private Appearance appearance;
        /// <summary>The item's appearance (its Image may be an image or an index into the owner's image list).</summary>
        public Appearance Appearance { get { return appearance ?? (appearance = new Appearance()); } set { appearance = value; } }
        public override string ToString() { return DisplayText; }
    }

    /// <summary>The items of a value list.</summary>
    public class ValueListItemsCollection : IList
    {
        private readonly List<ValueListItem> items = new List<ValueListItem>();
        internal event EventHandler Changed;
        public int Count { get { return items.Count; } }
        public ValueListItem this[int index] { get { return items[index]; } }
        public ValueListItem Add(ValueListItem item) { item.Index = items.Count; items.Add(item); OnChanged(); return item; }
        public ValueListItem Add(object dataValue) { return Add(new ValueListItem(dataValue)); }
        public ValueListItem Add(object dataValue, string displayText) { return Add(new ValueListItem(dataValue, displayText)); }
        public void AddRange(ValueListItem[] range) { foreach (ValueListItem item in range) { item.Index = items.Count; items.Add(item); } OnChanged(); }
        public void Clear() { items.Clear(); OnChanged(); }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
        private void OnChanged() { if (Changed != null) Changed(this, EventArgs.Empty); }
        public ValueListItem Insert(int index, object dataValue, string displayText)
        {
            ValueListItem item = new ValueListItem(dataValue, displayText);
            items.Insert(index, item);
            for (int i = 0; i < items.Count; i++) items[i].Index = i;
            OnChanged();
            return item;
        }
        // IList: values added as list items
        int IList.Add(object value) { return (value is ValueListItem ? Add((ValueListItem)value) : Add(value)).Index; }
        bool IList.Contains(object value) { return items.Contains(value as ValueListItem); }
        int IList.IndexOf(object value) { return items.IndexOf(value as ValueListItem); }
        void IList.Insert(int index, object value) { Insert(index, value, null); }
        void IList.Remove(object value) { if (items.Remove(value as ValueListItem)) OnChanged(); }
        void IList.RemoveAt(int index) { items.RemoveAt(index); OnChanged(); }
        object IList.this[int index] { get { return items[index]; } set { items[index] = (ValueListItem)value; OnChanged(); } }
        bool IList.IsReadOnly { get { return false; } }
        bool IList.IsFixedSize { get { return false; } }
        void ICollection.CopyTo(Array array, int index) { ((ICollection)items).CopyTo(array, index); }
        object ICollection.SyncRoot { get { return this; } }
        bool ICollection.IsSynchronized { get { return false; } }
    }

    /// <summary>A list of values with display texts (what a combo tool offers).</summary>
    public class ValueList
    {
        private readonly ValueListItemsCollection items = new ValueListItemsCollection();
        public ValueList() { }
        public ValueList(int contextId) { }
        public string Key { get; set; }
        public ValueListItemsCollection ValueListItems { get { return items; } }
    }
}

namespace Infragistics.Win
{
    public enum HAlign { Default, Left, Center, Right }
    public enum VAlign { Default, Top, Middle, Bottom }

    /// <summary>The child elements of an element.</summary>
    public class UIElementsCollection : ArrayList
    {
        public new UIElement this[int index] { get { return (UIElement)base[index]; } set { base[index] = value; } }
    }

    /// <summary>An element of a control's element tree (the stand-ins keep the tree; WinForms does the drawing).</summary>
    public class UIElement : IDisposable
    {
        protected UIElement parentElement;
        private readonly Control control;
        private UIElementsCollection childElements;

        public UIElement(UIElement parent) { parentElement = parent; }
        public UIElement(UIElement parent, Control control) : this(parent) { this.control = control; }

        public UIElement Parent { get { return parentElement; } }
        public virtual Control Control { get { return control ?? (parentElement != null ? parentElement.Control : null); } }
        public UIElementsCollection ChildElements { get { return childElements ?? (childElements = new UIElementsCollection()); } }
        public bool HasChildElements { get { return childElements != null && childElements.Count > 0; } }
        // Moving or resizing an element makes its children be positioned again.
        private Rectangle rect;
        public Rectangle Rect { get { return rect; } set { if (rect != value) { rect = value; childElementsDirty = true; } } }
        public Rectangle RectInsideBorders { get { return Rect; } }

        /// <summary>The first element below this one (depth first) of the given type, or null.</summary>
        public UIElement GetDescendant(Type type)
        {
            if (childElements == null) return null;
            foreach (UIElement child in childElements)
            {
                if (type.IsInstanceOfType(child)) return child;
                UIElement found = child.GetDescendant(type);
                if (found != null) return found;
            }
            return null;
        }

        public virtual void Dispose() { }

        // Layout, hit tests and drawing (the element tree the stand-in controls draw through).
        private bool childElementsDirty = true;
        public IToolTipItem ToolTipItem { get; set; }
        public virtual bool Adjustable { get { return false; } }
        public virtual Cursor Cursor { get { return null; } }

        /// <summary>The object this element shows (a node, a column …); GetContext looks it up.</summary>
        protected virtual object PrimaryContext { get { return null; } }
        public object GetContext(Type type) { return GetContext(type, true); }
        /// <summary>The nearest element above this one of the given type, or null.</summary>
        public UIElement GetAncestor(Type type)
        {
            for (UIElement e = parentElement; e != null; e = e.parentElement) if (type.IsInstanceOfType(e)) return e;
            return null;
        }
        public object GetContext(Type type, bool checkParentElementContexts)
        {
            object context = PrimaryContext;
            if (context != null && (type == null || type.IsInstanceOfType(context))) return context;
            if (checkParentElementContexts && parentElement != null) return parentElement.GetContext(type, true);
            return null;
        }

        public virtual bool Contains(Point point) { return Rect.Contains(point); }
        public bool PointInElement(Point point) { return Contains(point); }
        public bool PointInElement(Point point, bool ignoreClipping, bool ignoreDisabled) { return Contains(point); }
        public virtual bool PointInAdjustableArea(Point point) { return false; }
        public virtual Cursor GetAdjustableCursor(Point point) { return null; }
        protected virtual bool WantsInputNotification(UIElementInputType inputType, Point point) { return true; }

        public UIElement ElementFromPoint(Point point) { return ElementFromPoint(point, false, UIElementInputType.Mouse); }
        public UIElement ElementFromPoint(Point point, UIElementInputType inputType) { return ElementFromPoint(point, false, inputType); }
        /// <summary>The innermost element under the point that wants this kind of input (top-most child first).</summary>
        public UIElement ElementFromPoint(Point point, bool ignoreDisabled, UIElementInputType inputType)
        {
            VerifyChildElements(false);
            if (!Contains(point)) return null;
            if (HasChildElements)
                for (int i = childElements.Count - 1; i >= 0; i--)
                {
                    UIElement found = childElements[i].ElementFromPoint(point, ignoreDisabled, inputType);
                    if (found != null) return found;
                }
            // Mouse asks for the element under the point whatever input it takes.
            return inputType == UIElementInputType.Mouse || WantsInputNotification(inputType, point) ? this : null;
        }

        /// <summary>The innermost adjustable element (a resize handle) whose adjustable area holds the point.</summary>
        public UIElement AdjustableElementFromPoint(Point point, UIElementInputType inputType)
        {
            VerifyChildElements(false);
            if (HasChildElements)
                for (int i = childElements.Count - 1; i >= 0; i--)
                {
                    UIElement found = childElements[i].AdjustableElementFromPoint(point, inputType);
                    if (found != null) return found;
                }
            return Adjustable && PointInAdjustableArea(point) && WantsInputNotification(inputType, point) ? this : null;
        }

        public void DirtyChildElements() { DirtyChildElements(true); }
        public void DirtyChildElements(bool invalidate)
        {
            childElementsDirty = true;
            Control c = Control;
            if (invalidate && c != null && c.IsHandleCreated) c.Invalidate(true);
        }

        /// <summary>Positions the children again when they are dirty (or always, when asked to), through the creation filter.</summary>
        public void VerifyChildElements(bool recursive)
        {
            if (childElementsDirty || recursive || AreChildElementsStale)
            {
                childElementsDirty = false;
                IUIElementCreationFilter filter = CreationFilterResolved;
                if (filter == null || !filter.BeforeCreateChildElements(this))
                    PositionChildElements();
                if (filter != null) filter.AfterCreateChildElements(this);
            }
            if (HasChildElements)
                foreach (UIElement child in childElements.ToArray()) child.VerifyChildElements(recursive);
        }

        /// <summary>True when what the children show changed without the element being told.</summary>
        internal virtual bool AreChildElementsStale { get { return false; } }
        internal virtual IUIElementCreationFilter CreationFilterResolved { get { return parentElement == null ? null : parentElement.CreationFilterResolved; } }
        internal virtual IUIElementDrawFilter DrawFilterResolved { get { return parentElement == null ? null : parentElement.DrawFilterResolved; } }

        protected virtual void PositionChildElements() { }
        protected virtual void InitAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps) { }
        protected virtual void DrawBackColor(ref UIElementDrawParams drawParams)
        {
            if (!drawParams.AppearanceData.BackColor.IsEmpty) drawParams.DrawBackColor(Rect);
        }
        protected virtual void DrawBorders(ref UIElementDrawParams drawParams)
        {
            if (drawParams.AppearanceData.BorderColor.IsEmpty) return;
            Rectangle r = Rect;
            drawParams.Graphics.DrawRectangle(drawParams.GetPen(DrawCache.PenType.Color, drawParams.AppearanceData.BorderColor), r.X, r.Y, r.Width - 1, r.Height - 1);
        }
        protected virtual void DrawForeground(ref UIElementDrawParams drawParams) { }
        protected virtual void DrawFocus(ref UIElementDrawParams drawParams) { }

        /// <summary>Draws the element and its children, phase by phase, asking the draw filter at each phase it wants.</summary>
        public void Draw(Graphics graphics, Rectangle invalidRect, bool doubleBuffer, AlphaBlendMode alphaBlendMode, bool forceDrawAsFocused)
        {
            VerifyChildElements(false);
            if (!Rect.IntersectsWith(invalidRect)) return;
            AppearanceData appearance = new AppearanceData();
            AppearancePropFlags requested = AppearancePropFlags.AllRender;
            InitAppearance(ref appearance, ref requested);
            UIElementDrawParams drawParams = new UIElementDrawParams(this, graphics, invalidRect, appearance);
            IUIElementDrawFilter filter = DrawFilterResolved;
            DrawPhase phases = filter == null ? DrawPhase.None : filter.GetPhasesToFilter(ref drawParams);
            // Asked as the parent draws this child: a filter that draws it in its place skips the element.
            if (DrawFilterPhase(filter, phases, DrawPhase.BeforeDrawParent, ref drawParams)) return;
            if (DrawFilterPhase(filter, phases, DrawPhase.BeforeDrawElement, ref drawParams)) return;
            if (!DrawFilterPhase(filter, phases, DrawPhase.BeforeDrawBackColor, ref drawParams)) DrawBackColor(ref drawParams);
            DrawFilterPhase(filter, phases, DrawPhase.AfterDrawBackColor, ref drawParams);
            Color backColor = drawParams.AppearanceData.BackColor;
            // The image background is where a back colour a filter changed after the back colour phase shows.
            if (!DrawFilterPhase(filter, phases, DrawPhase.BeforeDrawImageBackground, ref drawParams) && drawParams.AppearanceData.BackColor != backColor)
                drawParams.DrawBackColor(Rectangle.Inflate(Rect, -1, -1));
            if (!DrawFilterPhase(filter, phases, DrawPhase.BeforeDrawBorders, ref drawParams)) DrawBorders(ref drawParams);
            if (!DrawFilterPhase(filter, phases, DrawPhase.BeforeDrawForeground, ref drawParams)) DrawForeground(ref drawParams);
            if (!DrawFilterPhase(filter, phases, DrawPhase.BeforeDrawFocus, ref drawParams)) DrawFocus(ref drawParams);
            if (!DrawFilterPhase(filter, phases, DrawPhase.BeforeDrawChildElements, ref drawParams) && HasChildElements)
                foreach (UIElement child in childElements.ToArray())
                    child.Draw(graphics, invalidRect, doubleBuffer, alphaBlendMode, forceDrawAsFocused);
            DrawFilterPhase(filter, phases, DrawPhase.AfterDrawElement, ref drawParams);
        }

        private static bool DrawFilterPhase(IUIElementDrawFilter filter, DrawPhase phases, DrawPhase phase, ref UIElementDrawParams drawParams)
        {
            return filter != null && (phases & phase) != 0 && filter.DrawElement(phase, ref drawParams);
        }
    }

    /// <summary>An element that shows text.</summary>
    public class TextUIElement : UIElement
    {
        public TextUIElement(UIElement parent, string text) : base(parent) { Text = text; }
        public string Text { get; set; }
        public HAlign TextHAlign { get; set; }
        public VAlign TextVAlign { get; set; }
        public bool WrapText { get; set; }
    }

    /// <summary>The base of the editors that controls embed.</summary>
    public class EmbeddableEditorBase
    {
    }

    /// <summary>The element of an embedded editor.</summary>
    public class EmbeddableUIElementBase : UIElement
    {
        private readonly EmbeddableEditorBase editor;
        public EmbeddableUIElementBase(UIElement parent, EmbeddableEditorBase editor) : base(parent) { this.editor = editor; }
        public EmbeddableEditorBase Editor { get { return editor; } }
    }

    /// <summary>Lets a control's user replace the child elements an element creates.</summary>
    public interface IUIElementCreationFilter
    {
        void AfterCreateChildElements(UIElement parent);
        bool BeforeCreateChildElements(UIElement parent);
    }

    public class Utilities
    {
        /// <summary>The run-time hooks its message filter here; WinForms needs none.</summary>
        public static void ForceNativeMessageFilter() { }
        public static System.Windows.Forms.Timer CreateTimer() { return new System.Windows.Forms.Timer(); }
    }

    /// <summary>The base of the suite's control designers.</summary>
    public class UltraControlDesigner : System.Windows.Forms.Design.ControlDesigner
    {
        /// <summary>Set while a designer makes changes it does not want reported.</summary>
        protected bool DesignerChangeNotificationsDisabled { get; set; }
        /// <summary>How the component is inherited (as its attributes say; Mono's ControlDesigner does not answer this).</summary>
        protected override System.ComponentModel.InheritanceAttribute InheritanceAttribute
        {
            get
            {
                System.ComponentModel.InheritanceAttribute a = Component == null ? null : (System.ComponentModel.InheritanceAttribute)TypeDescriptor.GetAttributes(Component)[typeof(System.ComponentModel.InheritanceAttribute)];
                return a ?? System.ComponentModel.InheritanceAttribute.NotInherited;
            }
        }
    }
}

// UI elements: the element tree through which the stand-in controls lay out, draw and hit-test what they show.
namespace Infragistics.Win
{
    [Flags]
    public enum AppearancePropFlags { None = 0, BackColor = 1, BackColor2 = 2, BackGradientStyle = 4, ForeColor = 8, BorderColor = 16, AllRender = 31 }

    [Flags]
    public enum DrawPhase
    {
        None = 0, BeforeDrawElement = 1, BeforeDrawBackColor = 2, AfterDrawBackColor = 4, BeforeDrawImageBackground = 8,
        BeforeDrawBorders = 16, BeforeDrawForeground = 32, BeforeDrawFocus = 64, BeforeDrawChildElements = 128,
        AfterDrawElement = 256, BeforeDrawParent = 512
    }

    public enum UIElementInputType { Mouse, MouseEnter, MouseLeave, MouseDown, MouseUp, MouseMove, MouseDoubleClick, DoubleClick, DragEnter, DragLeave }

    [Flags]
    public enum UIElementButtonState { Normal = 0, MouseDown = 1, StateButtonDown = 2, Hot = 4 }

    public enum AlphaBlendMode { Disabled, Optimized, Standard }
    public enum DropDownStyle { Default, DropDown, DropDownList }

    /// <summary>Resolved colours of an element; a property counts as set once it is assigned.</summary>
    public struct AppearanceData
    {
        private AppearancePropFlags setProps;
        private Color backColor, backColor2, foreColor, borderColor;
        private GradientStyle backGradientStyle;
        public Color BackColor { get { return backColor; } set { backColor = value; setProps |= AppearancePropFlags.BackColor; } }
        public Color BackColor2 { get { return backColor2; } set { backColor2 = value; setProps |= AppearancePropFlags.BackColor2; } }
        public GradientStyle BackGradientStyle { get { return backGradientStyle; } set { backGradientStyle = value; setProps |= AppearancePropFlags.BackGradientStyle; } }
        public Color ForeColor { get { return foreColor; } set { foreColor = value; setProps |= AppearancePropFlags.ForeColor; } }
        public Color BorderColor { get { return borderColor; } set { borderColor = value; setProps |= AppearancePropFlags.BorderColor; } }
        public bool HasPropertyBeenSet(AppearancePropFlags props) { return (setProps & props) == props && props != 0; }
    }

    /// <summary>Pens and brushes kept for drawing.</summary>
    public class DrawCache
    {
        public enum PenType { Color }
        private static readonly Dictionary<Color, Pen> pens = new Dictionary<Color, Pen>();
        private static readonly Dictionary<Color, SolidBrush> brushes = new Dictionary<Color, SolidBrush>();
        internal static Pen GetPen(Color color) { Pen p; if (!pens.TryGetValue(color, out p)) pens[color] = p = new Pen(color); return p; }
        internal static SolidBrush GetBrush(Color color) { SolidBrush b; if (!brushes.TryGetValue(color, out b)) brushes[color] = b = new SolidBrush(color); return b; }
    }

    /// <summary>What an element is drawn with; draw filters may change the appearance between phases.</summary>
    public struct UIElementDrawParams
    {
        public AppearanceData AppearanceData;
        private UIElement element;
        private Graphics graphics;
        private Rectangle invalidRect;
        internal UIElementDrawParams(UIElement element, Graphics graphics, Rectangle invalidRect, AppearanceData appearance)
        {
            this.element = element; this.graphics = graphics; this.invalidRect = invalidRect; AppearanceData = appearance;
        }
        public UIElement Element { get { return element; } }
        public ControlUIElementBase ControlElement { get { UIElement e = element; while (e != null && !(e is ControlUIElementBase)) e = e.Parent; return e as ControlUIElementBase; } }
        public Graphics Graphics { get { return graphics; } }
        public Rectangle InvalidRect { get { return invalidRect; } }
        public Brush BackBrush { get { return DrawCache.GetBrush(AppearanceData.BackColor.IsEmpty ? SystemColors.Window : AppearanceData.BackColor); } }
        public Pen GetPen(DrawCache.PenType penType, Color color) { return DrawCache.GetPen(color.IsEmpty ? SystemColors.ControlDark : color); }
        public void DrawBackColor(Rectangle rect) { graphics.FillRectangle(BackBrush, rect); }
        public void DrawString(Rectangle rect, string text, bool wrap, bool vertical)
        {
            using (StringFormat format = new StringFormat { LineAlignment = StringAlignment.Center, Trimming = StringTrimming.EllipsisCharacter })
            {
                if (!wrap) format.FormatFlags |= StringFormatFlags.NoWrap;
                if (vertical) format.FormatFlags |= StringFormatFlags.DirectionVertical;
                Color fore = AppearanceData.ForeColor.IsEmpty ? SystemColors.WindowText : AppearanceData.ForeColor;
                Control control = element == null ? null : element.Control;
                graphics.DrawString(text ?? "", control == null ? Control.DefaultFont : control.Font, DrawCache.GetBrush(fore), Rectangle.Inflate(rect, -2, 0), format);
            }
        }
    }

    public interface IUIElementDrawFilter
    {
        DrawPhase GetPhasesToFilter(ref UIElementDrawParams drawParams);
        bool DrawElement(DrawPhase drawPhase, ref UIElementDrawParams drawParams);
    }

    /// <summary>The tooltip an element shows.</summary>
    public class ToolTipInfo
    {
        public string ToolTipText { get; set; }
    }

    public interface IToolTipItem
    {
        ToolTipInfo GetToolTipInfo(Point mousePosition, UIElement element, UIElement previousToolTipElement, ToolTipInfo toolTipInfoDefault);
    }

    public class UIElementEventArgs : EventArgs
    {
        public UIElementEventArgs(UIElement element) { Element = element; }
        public UIElement Element { get; private set; }
    }

    public delegate void UIElementEventHandler(object sender, UIElementEventArgs e);

    /// <summary>The root element of a control.</summary>
    public class ControlUIElementBase : UIElement
    {
        private readonly Control control;
        private static ControlUIElementBase withCapture;
        public ControlUIElementBase(Control control) : base(null) { this.control = control; }
        public override Control Control { get { return control; } }
        /// <summary>The root element whose control holds the mouse (during a drag or resize), or null.</summary>
        public static ControlUIElementBase ControlElementWithMouseCapture
        {
            get { return withCapture != null && withCapture.control != null && withCapture.control.Capture ? withCapture : null; }
        }
        internal void SetMouseCapture(bool capture) { withCapture = capture ? this : (withCapture == this ? null : withCapture); }
        /// <summary>The element the mouse last entered.</summary>
        public UIElement LastElementEntered { get; internal set; }
        public IUIElementCreationFilter CreationFilter { get; set; }
        public IUIElementDrawFilter DrawFilter { get; set; }
        internal override IUIElementCreationFilter CreationFilterResolved { get { return CreationFilter; } }
        internal override IUIElementDrawFilter DrawFilterResolved { get { return DrawFilter; } }
    }

    public delegate void PropertyChangedEventHandler(object sender, PropertyChangedEventArgs e);

    public class PropertyChangedEventArgs : EventArgs
    {
        public PropertyChangedEventArgs(Infragistics.Shared.PropChangeInfo changeInfo) { ChangeInfo = changeInfo; }
        public Infragistics.Shared.PropChangeInfo ChangeInfo { get; private set; }
    }

    public enum MouseMessageType { Down, Move, Up }

    /// <summary>A mouse message passed to a selection manager.</summary>
    public struct MouseMessageInfo
    {
        public MouseMessageInfo(MouseButtons button, MouseMessageType type, int x, int y) : this() { Button = button; Type = type; X = x; Y = y; }
        public MouseButtons Button { get; private set; }
        public MouseMessageType Type { get; private set; }
        public int X { get; private set; }
        public int Y { get; private set; }
    }

    /// <summary>How items are selected (the strategy a selection manager hands out).</summary>
    public interface ISelectionStrategy
    {
        bool IsMultiSelect { get; }
    }

    /// <summary>Selection, activation and dragging of a control's selectable items.</summary>
    public interface ISelectionManager
    {
        bool DoesDragNeedScrollVertical(Point mouseLocation, ref int timerInterval);
        void DoDragScrollHorizontal(int timerInterval);
        void OnMouseUp(ref MouseMessageInfo msginfo);
        Control GetControl();
        bool UnselectItem(Infragistics.Shared.ISelectableItem item, bool forceToggle);
        Infragistics.Shared.ISelectableItem ItemNearestPoint(Point point, Infragistics.Shared.ISelectableItem item);
        bool IsItemSelectableWithCurrentSelection(Infragistics.Shared.ISelectableItem item);
        bool SelectItem(Infragistics.Shared.ISelectableItem item, bool forceToggle);
        void ClearInitialSelection();
        void TranslateItem(ref Infragistics.Shared.ISelectableItem item);
        Infragistics.Shared.ISelectableItem GetPivotItem(Infragistics.Shared.ISelectableItem item);
        void EnterSnakingMode(Infragistics.Shared.ISelectableItem item);
        bool SelectRange(Infragistics.Shared.ISelectableItem item, bool forceToggle);
        bool ActivateItem(Infragistics.Shared.ISelectableItem item);
        ISelectionStrategy GetSelectionStrategy(Infragistics.Shared.ISelectableItem item);
        bool UnselectRange(Infragistics.Shared.ISelectableItem item, bool forceToggle);
        void OnDragEnd(bool cancelled);
        void SetInitialSelection(Infragistics.Shared.ISelectableItem item);
        void SetPivotItem(Infragistics.Shared.ISelectableItem item, bool isRangeSelect);
        void DoDragScrollVertical(int timerInterval);
        bool OnDragStart(Infragistics.Shared.ISelectableItem item, Point mousePosition);
        void OnDragMove(ref MouseMessageInfo msginfo);
        bool IsMaxSelectedItemsExceeded(Infragistics.Shared.ISelectableItem item);
        bool DoesDragNeedScrollHorizontal(Point mouseLocation, ref int timerInterval);
    }

    /// <summary>Base of the suite's components.</summary>
    public class UltraComponentBase : Component
    {
    }

    /// <summary>A panel (the suite's light-weight container).</summary>
    public class IGPanel : Panel
    {
    }

    /// <summary>The Office 2003 colour scheme.</summary>
    public static class Office2003Colors
    {
        public static Color OutlookNavPaneCurrentGroupHeaderGradientLight { get { return Color.FromArgb(255, 219, 156); } }
        public static Color OutlookNavPaneCurrentGroupHeaderGradientDark { get { return Color.FromArgb(247, 192, 91); } }
        public static Color OutlookNavPaneCurrentGroupHeaderForecolor { get { return Color.Black; } }
        public static Color OutlookNavPaneGroupHeaderGradientLight { get { return Color.FromArgb(227, 239, 255); } }
        public static Color OutlookNavPaneGroupHeaderGradientDark { get { return Color.FromArgb(123, 164, 224); } }
        public static Color OutlookNavPaneGroupHeaderForecolor { get { return Color.Black; } }
    }

    /// <summary>A tooltip window shown for a control (over the WinForms ToolTip).</summary>
    public class ToolTip : Infragistics.Shared.DisposableObject
    {
        private readonly Control owningControl;
        private readonly System.Windows.Forms.ToolTip tip = new System.Windows.Forms.ToolTip();
        public ToolTip(Control owningControl) { this.owningControl = owningControl; }
        public Control OwningControl { get { return owningControl; } }
        public Form Owner { get; set; }
        public string ToolTipText { get; set; }
        public void Show()
        {
            if (owningControl == null || !owningControl.IsHandleCreated || string.IsNullOrEmpty(ToolTipText)) return;
            Point p = owningControl.PointToClient(Control.MousePosition);
            tip.Show(ToolTipText, owningControl, p.X, p.Y + 20);
        }
        public void Hide() { if (owningControl != null && owningControl.IsHandleCreated) tip.Hide(owningControl); }
        protected override void OnDispose() { tip.Dispose(); }
    }
}

namespace Infragistics.Win.ThemedHeader
{
    public enum HeaderItemType { Normal }

    /// <summary>Draws header items (column headers) in their button state.</summary>
    public static class Header
    {
        public static void DrawHeaderItem(HeaderItemType itemType, ref UIElementDrawParams drawParams, Rectangle rect, Rectangle invalidRect, UIElementButtonState state)
        {
            bool pressed = (state & (UIElementButtonState.MouseDown | UIElementButtonState.StateButtonDown)) != 0;
            drawParams.Graphics.FillRectangle(pressed ? SystemBrushes.ControlDark : SystemBrushes.Control, rect);
            ControlPaint.DrawBorder3D(drawParams.Graphics, rect, pressed ? Border3DStyle.SunkenOuter : Border3DStyle.RaisedInner);
        }
    }
}

namespace Infragistics.Win.XPThemes
{
    // The namespace part 005's using line names; nothing in it is called.
    internal class NamespaceHolder { }
}

// Elements that the formula builder and the AppStylist draw filters test for, and the image copy they use.
namespace Infragistics.Win
{
    /// <summary>The base of header elements (a grid's column header); its context is what it heads.</summary>
    public class HeaderUIElementBase : UIElement
    {
        private readonly object context;
        public HeaderUIElementBase(UIElement parent, object context) : base(parent) { this.context = context; }
        protected override object PrimaryContext { get { return context; } }
    }

    /// <summary>The base of elements that show an image (drawn into the element's rectangle).</summary>
    public class ImageUIElementBase : UIElement
    {
        public ImageUIElementBase(UIElement parent, Image image) : base(parent) { Image = image; }
        public Image Image { get; set; }
        protected override void DrawForeground(ref UIElementDrawParams drawParams)
        {
            if (Image != null) drawParams.Graphics.DrawImage(Image, Rect);
        }
    }

    /// <summary>An element that shows an image.</summary>
    public class ImageUIElement : ImageUIElementBase
    {
        public ImageUIElement(UIElement parent, Image image) : base(parent, image) { }
    }

    public class DrawUtility
    {
        /// <summary>A copy of the image drawn through the attributes (e.g. a colour remap table).</summary>
        public static Image CopyImage(Image image, System.Drawing.Imaging.ImageAttributes attributes)
        {
            Bitmap copy = new Bitmap(image.Width, image.Height);
            using (Graphics g = Graphics.FromImage(copy))
                g.DrawImage(image, new Rectangle(0, 0, image.Width, image.Height), 0, 0, image.Width, image.Height, GraphicsUnit.Pixel, attributes);
            return copy;
        }
    }
}


// The check editor's validation of a new check state.
namespace Infragistics.Win
{
    using System;
    using System.Windows.Forms;

    public enum ButtonDisplayStyle { Always, Never, OnMouseEnter, OnMouseEnterOnEditMode, OnFocus }

    public enum EditCheckStyle { Default, Check, Button, Custom, RadioButton }

    public class ValidateCheckStateEventArgs : EventArgs
    {
        public ValidateCheckStateEventArgs(CheckState currentCheckState, CheckState newCheckState) { CurrentCheckState = currentCheckState; NewCheckState = newCheckState; }
        public CheckState CurrentCheckState { get; private set; }
        public CheckState NewCheckState { get; set; }
    }

    /// <summary>The editor behind the check editor control; holds its validation delegate.</summary>
    public class CheckEditor
    {
        public delegate void ValidateCheckStateHandler(object sender, ValidateCheckStateEventArgs e);
    }
}
