// Stand-in for the Infragistics.Win.FormattedLinkLabel part of the component suite's run-time (not to be had here):
// the formatted-text label and editor keep their markup as given and show it as text (no rendering of the
// formatting); the markup is checked for well-formedness only; the edit info edits the markup in a TextBox.
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using System.Text;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using System.Xml;

namespace Infragistics.Win.FormattedLinkLabel
{
    public enum FormattedLinkEditorAction { Bold, Italic, Underline, Cut, Copy, Paste, Undo, Redo }
    public enum LineAlignment { Default, Near, Center, Far, Justify }
    public enum TreatValueAs { Auto, FormattedText, URL, Text }
    public enum UnderlineLink { Always, WhenHovered, Never }
    public enum TextSmoothingMode { Default, AntiAlias, ClearType, None }

    [Flags]
    public enum FormattedTextMenuItems { None = 0, Cut = 1, Copy = 2, Paste = 4, Undo = 8, Redo = 16, Font = 32, Hyperlink = 64, All = 127 }

    /// <summary>Lets the run-time open a dialog of another assembly through a string-keyed settings table.</summary>
    public interface ISupportDialog
    {
        void Initialize(Hashtable settings, EventHandler applyCallback);
        Hashtable Result { get; }
        DialogResult ShowDialog(IWin32Window owner);
    }

    public class ParseErrorEventArgs : EventArgs
    {
        private readonly Exception exception;
        public ParseErrorEventArgs(Exception exception) { this.exception = exception; }
        public Exception Exception { get { return exception; } }
    }
    public delegate void ParseErrorEventHandler(object sender, ParseErrorEventArgs e);

    public class EditStateChangedEventArgs : EventArgs { }
    public delegate void EditStateChangedEventHandler(object sender, EditStateChangedEventArgs e);

    /// <summary>Formatted text held as its markup.</summary>
    public class ParsedFormattedTextValue
    {
        public enum ValueType { Xml, Text }

        private readonly string markup;

        public ParsedFormattedTextValue(string markup) { this.markup = markup ?? string.Empty; }

        /// <summary>Checks that the markup is well formed; on failure gives null and sets error.</summary>
        public static ParsedFormattedTextValue Parse(string text, ValueType valueType, ref Exception error)
        {
            if (text == null) text = string.Empty;
            if (valueType == ValueType.Xml)
            {
                try
                {
                    XmlReaderSettings settings = new XmlReaderSettings();
                    settings.ConformanceLevel = ConformanceLevel.Fragment;
                    settings.DtdProcessing = DtdProcessing.Parse;
                    XmlParserContext context = new XmlParserContext(null, null, "f", null, null,
                        "<!ENTITY nbsp '&#160;'>", null, null, XmlSpace.Preserve);
                    using (XmlReader reader = XmlReader.Create(new System.IO.StringReader(text), settings, context))
                        while (reader.Read()) { }
                }
                catch (XmlException ex)
                {
                    error = ex;
                    return null;
                }
            }
            return new ParsedFormattedTextValue(text);
        }

        public override string ToString() { return markup; }
    }

    /// <summary>A font size of a style: unset (default) or a size such as "12pt" or "+2pt".</summary>
    public class FontSize
    {
        private readonly string size;
        public FontSize(string size) { this.size = size == null ? null : size.Trim(); }
        public bool IsDefault { get { return string.IsNullOrEmpty(size); } }
        public override string ToString() { return size ?? string.Empty; }
    }

    /// <summary>The style of formatted text, read from and written as a css style string.</summary>
    public class StyleInfo
    {
        private Appearance appearance = new Appearance();
        private FontSize fontSize = new FontSize(null);

        public StyleInfo() { }

        public StyleInfo(string style)
        {
            if (style == null) return;
            foreach (string part in style.Split(';'))
            {
                int colon = part.IndexOf(':');
                if (colon < 0) continue;
                string name = part.Substring(0, colon).Trim().ToLowerInvariant();
                string value = part.Substring(colon + 1).Trim();
                switch (name)
                {
                    case "font-family": appearance.FontData.Name = value; break;
                    case "font-size": fontSize = new FontSize(value); break;
                    case "color": appearance.ForeColor = ToColor(value); break;
                    case "background-color": appearance.BackColor = ToColor(value); break;
                    case "font-weight": appearance.FontData.Bold = value == "bold" ? DefaultableBoolean.True : DefaultableBoolean.False; break;
                    case "font-style": appearance.FontData.Italic = value == "italic" ? DefaultableBoolean.True : DefaultableBoolean.False; break;
                    case "text-decoration": appearance.FontData.Underline = value == "underline" ? DefaultableBoolean.True : DefaultableBoolean.False; break;
                    case "text-align":
                        switch (value)
                        {
                            case "left": LineAlignment = LineAlignment.Near; break;
                            case "center": LineAlignment = LineAlignment.Center; break;
                            case "right": LineAlignment = LineAlignment.Far; break;
                            case "justify": LineAlignment = LineAlignment.Justify; break;
                        }
                        break;
                }
            }
        }

        public Appearance Appearance { get { return appearance; } set { appearance = value ?? new Appearance(); } }
        public FontSize FontSize { get { return fontSize; } set { fontSize = value; } }
        public LineAlignment LineAlignment { get; set; }

        private static Color ToColor(string value)
        {
            try { return (Color)new ColorConverter().ConvertFromInvariantString(value); }
            catch (Exception) { return Color.Empty; }
        }

        private static string ToString(Color color)
        {
            return new ColorConverter().ConvertToInvariantString(color);
        }

        private static string ToString(DefaultableBoolean value, string onText, string offText)
        {
            return value == DefaultableBoolean.True ? onText : offText;
        }

        /// <summary>The css style string of the settings that are set.</summary>
        public override string ToString()
        {
            StringBuilder sb = new StringBuilder();
            FontData fd = appearance.FontData;
            if (!string.IsNullOrEmpty(fd.Name)) sb.AppendFormat("font-family:{0}; ", fd.Name);
            if (fontSize != null && !fontSize.IsDefault) sb.AppendFormat("font-size:{0}; ", fontSize);
            if (!appearance.ForeColor.IsEmpty) sb.AppendFormat("color:{0}; ", ToString(appearance.ForeColor));
            if (!appearance.BackColor.IsEmpty) sb.AppendFormat("background-color:{0}; ", ToString(appearance.BackColor));
            if (fd.Bold != DefaultableBoolean.Default) sb.AppendFormat("font-weight:{0}; ", ToString(fd.Bold, "bold", "normal"));
            if (fd.Italic != DefaultableBoolean.Default) sb.AppendFormat("font-style:{0}; ", ToString(fd.Italic, "italic", "normal"));
            if (fd.Underline != DefaultableBoolean.Default) sb.AppendFormat("text-decoration:{0}; ", ToString(fd.Underline, "underline", "none"));
            switch (LineAlignment)
            {
                case LineAlignment.Near: sb.Append("text-align:left; "); break;
                case LineAlignment.Center: sb.Append("text-align:center; "); break;
                case LineAlignment.Far: sb.Append("text-align:right; "); break;
                case LineAlignment.Justify: sb.Append("text-align:justify; "); break;
            }
            return sb.ToString().Trim();
        }
    }

    /// <summary>The embeddable editor of a formatted-text control; it carries the control's display settings.</summary>
    public class FormattedLinkEditor : EmbeddableEditorBase
    {
        private readonly UltraFormattedTextEditorBase owner;
        public FormattedLinkEditor(UltraFormattedTextEditorBase owner) { this.owner = owner; }
        public TreatValueAs TreatValueAs { get { return owner.TreatValueAs; } }
        public string BaseURL { get { return owner.BaseURL; } }
        public UnderlineLink UnderlineLinks { get { return owner.UnderlineLinks; } }
    }

    /// <summary>The base of the formatted-text controls: keeps the markup (Value) and the display settings.</summary>
    public abstract class UltraFormattedTextEditorBase : Control
    {
        private object value;
        private Appearance appearance = new Appearance();
        private Appearance linkAppearance = new Appearance();
        private Appearance hotTrackLinkAppearance = new Appearance();
        private readonly FormattedLinkEditor editor;
        private UIElement uiElement;

        protected UltraFormattedTextEditorBase()
        {
            editor = new FormattedLinkEditor(this);
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true);
        }

        public event EventHandler ValueChanged;

        [Editor("Infragistics.Win.FormattedLinkLabel.Design.FormattedTextUITypeEditor, Infragistics.Win.v6.3.Design", typeof(UITypeEditor))]
        public object Value
        {
            get { return value; }
            set
            {
                if (object.Equals(this.value, value)) return;
                this.value = value;
                OnValueChanged();
            }
        }

        /// <summary>The markup as text.</summary>
        public override string Text
        {
            get { return value != null ? value.ToString() : string.Empty; }
            set { Value = value; }
        }

        public TreatValueAs TreatValueAs { get; set; }
        /// <summary>
        /// In this stub ShowTitleToolTips, TextSmoothingMode, LinkAppearance,
        /// HotTrackLinkAppearance, ImageTransparentColor and ScrollBarDisplayStyle are only stored,
        /// and nothing here reads them when the control paints or scrolls. In the suite, these
        /// settings change how the text, its links, its tool tips and its scroll bars are shown.
        /// </summary>
        public bool ShowTitleToolTips { get; set; }
        public TextSmoothingMode TextSmoothingMode { get; set; }
        public new Appearance Appearance { get { return appearance; } set { appearance = value ?? new Appearance(); appearance.ApplyTo(this); } }
        public Appearance LinkAppearance { get { return linkAppearance; } set { linkAppearance = value ?? new Appearance(); } }
        public Appearance HotTrackLinkAppearance { get { return hotTrackLinkAppearance; } set { hotTrackLinkAppearance = value ?? new Appearance(); } }
        public Color ImageTransparentColor { get; set; }
        public string BaseURL { get; set; }
        public UnderlineLink UnderlineLinks { get; set; }
        public Infragistics.Win.UltraWinScrollBar.ScrollBarDisplayStyle ScrollBarDisplayStyle { get; set; }

        [Browsable(true), DefaultValue(false)]
        public override bool AutoSize { get { return base.AutoSize; } set { base.AutoSize = value; } }

        /// <summary>The control's element; its embeddable element holds the editor.</summary>
        public UIElement UIElement
        {
            get
            {
                if (uiElement == null)
                {
                    uiElement = new UIElement(null, this);
                    uiElement.ChildElements.Add(new EmbeddableUIElementBase(uiElement, editor));
                }
                uiElement.Rect = ClientRectangle;
                return uiElement;
            }
        }

        protected virtual void OnValueChanged()
        {
            Invalidate();
            if (ValueChanged != null) ValueChanged(this, EventArgs.Empty);
            OnTextChanged(EventArgs.Empty);
        }
    }

    /// <summary>A label that shows formatted text (here: its markup as text) and reports markup it cannot parse.</summary>
    [Designer("Infragistics.Win.FormattedLinkLabel.Design.UltraFormattedLinkLabelDesigner, Infragistics.Win.v6.3.Design")]
    public class UltraFormattedLinkLabel : UltraFormattedTextEditorBase
    {
        public event ParseErrorEventHandler ParseError;

        public UltraFormattedLinkLabel() { SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint, true); }

        protected override void OnValueChanged()
        {
            base.OnValueChanged();
            if (Value is string)
            {
                Exception error = null;
                ParsedFormattedTextValue.Parse((string)Value, ParsedFormattedTextValue.ValueType.Xml, ref error);
                if (error != null && ParseError != null) ParseError(this, new ParseErrorEventArgs(error));
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor,
                TextFormatFlags.WordBreak | TextFormatFlags.NoPrefix | TextFormatFlags.Left | TextFormatFlags.Top);
        }
    }

    /// <summary>An editor of formatted text: here a multi-line TextBox that edits the markup itself.</summary>
    [Designer("Infragistics.Win.FormattedLinkLabel.Design.UltraFormattedTextEditorDesigner, Infragistics.Win.v6.3.Design")]
    public class UltraFormattedTextEditor : UltraFormattedTextEditorBase
    {
        private readonly TextBox textBox = new TextBox();
        private readonly FormattedTextEditInfo editInfo;
        private bool inSync;

        public event EditStateChangedEventHandler EditStateChanged;

        public UltraFormattedTextEditor()
        {
            editInfo = new FormattedTextEditInfo(this, textBox);
            textBox.Multiline = true;
            textBox.AcceptsReturn = true;
            textBox.ScrollBars = ScrollBars.Vertical;
            textBox.BorderStyle = BorderStyle.None;
            textBox.Dock = DockStyle.Fill;
            textBox.TextChanged += delegate
            {
                if (inSync) return;
                inSync = true;
                try { Value = textBox.Text; } finally { inSync = false; }
                OnEditStateChanged();
            };
            textBox.KeyUp += delegate { OnEditStateChanged(); };
            textBox.MouseUp += delegate { OnEditStateChanged(); };
            Controls.Add(textBox);
        }

        public FormattedTextEditInfo EditInfo { get { return editInfo; } }
        /// <summary>
        /// In this stub ContextMenuItems is only stored, so the inner TextBox keeps its own
        /// standard edit menu. The suite's editor builds its context menu from these flags.
        /// </summary>
        public FormattedTextMenuItems ContextMenuItems { get; set; }
        public bool HideSelection { get { return textBox.HideSelection; } set { textBox.HideSelection = value; } }

        protected override void OnValueChanged()
        {
            if (!inSync)
            {
                inSync = true;
                try { textBox.Text = Text; } finally { inSync = false; }
            }
            base.OnValueChanged();
        }

        protected override void OnGotFocus(EventArgs e)
        {
            base.OnGotFocus(e);
            textBox.Focus();
        }

        protected virtual void OnEditStateChanged()
        {
            if (EditStateChanged != null) EditStateChanged(this, new EditStateChangedEventArgs());
        }
    }

    /// <summary>Edits the markup of an UltraFormattedTextEditor at its selection.</summary>
    public class FormattedTextEditInfo
    {
        private const string DialogAssembly = ", Infragistics.Win.SupportDialogs.v6.3";
        private readonly UltraFormattedTextEditor owner;
        private readonly TextBox textBox;
        private readonly Stack redo = new Stack();
        private bool replaying;

        internal FormattedTextEditInfo(UltraFormattedTextEditor owner, TextBox textBox)
        {
            this.owner = owner;
            this.textBox = textBox;
            // What Undo took away can be redone until a new edit.
            textBox.TextChanged += delegate { if (!replaying) redo.Clear(); };
        }

        public int SelectionLength { get { return textBox.SelectionLength; } }

        public bool CanPerformAction(FormattedLinkEditorAction action)
        {
            switch (action)
            {
                case FormattedLinkEditorAction.Cut:
                case FormattedLinkEditorAction.Copy: return textBox.SelectionLength > 0;
                case FormattedLinkEditorAction.Undo: return textBox.CanUndo;
                case FormattedLinkEditorAction.Redo: return redo.Count > 0;
                default: return true;
            }
        }

        public bool PerformAction(FormattedLinkEditorAction action)
        {
            switch (action)
            {
                case FormattedLinkEditorAction.Bold: Wrap("<b>", "</b>"); break;
                case FormattedLinkEditorAction.Italic: Wrap("<i>", "</i>"); break;
                case FormattedLinkEditorAction.Underline: Wrap("<u>", "</u>"); break;
                case FormattedLinkEditorAction.Cut: textBox.Cut(); break;
                case FormattedLinkEditorAction.Copy: textBox.Copy(); break;
                case FormattedLinkEditorAction.Paste: textBox.Paste(); break;
                case FormattedLinkEditorAction.Undo:
                    string undone = textBox.Text;
                    replaying = true;
                    try { textBox.Undo(); } finally { replaying = false; }
                    if (textBox.Text != undone) redo.Push(undone);
                    break;
                case FormattedLinkEditorAction.Redo:
                    if (redo.Count == 0) return false;
                    replaying = true;
                    try { textBox.SelectAll(); textBox.SelectedText = (string)redo.Pop(); } finally { replaying = false; }
                    break;
                default: return false;
            }
            return true;
        }

        /// <summary>Applies a css style to the selection (to its paragraph when applyToParagraph); where the selection
        /// is the whole content of such an element, the style goes into that element's style.</summary>
        public void ApplyStyle(string style, bool applyToParagraph)
        {
            if (style == null || style.Trim().Length == 0) return;
            string tag = applyToParagraph ? "p" : "span";
            int start = textBox.SelectionStart, length = textBox.SelectionLength;
            Match element = Regex.Match(textBox.Text.Substring(0, start), "<" + tag + " style=\"([^\"]*)\">$");
            if (element.Success && string.CompareOrdinal(textBox.Text, start + length, "</" + tag + ">", 0, tag.Length + 3) == 0)
            {
                string kept = element.Groups[1].Value;
                foreach (Match attribute in Regex.Matches(style, @"([\w-]+)\s*:"))
                    kept = Regex.Replace(kept, @"(?<![\w-])" + Regex.Escape(attribute.Groups[1].Value) + @"\s*:[^;]*;?\s*", string.Empty);
                string merged = string.Format("<{0} style=\"{1}\">", tag, (kept.Trim().TrimEnd(';') + "; " + style.Trim()).TrimStart(';', ' '));
                textBox.Select(element.Index, element.Length);
                textBox.SelectedText = merged;
                textBox.Select(element.Index + merged.Length, length);
                return;
            }
            Wrap(string.Format("<{0} style=\"{1}\">", tag, style.Trim()), string.Format("</{0}>", tag));
        }

        public void ClearStyleAttributes(string[] attributes) { ClearStyleAttributes(attributes, false); }

        /// <summary>Removes the named css attributes from the style attributes in the selected markup.</summary>
        public void ClearStyleAttributes(string[] attributes, bool applyToParagraph)
        {
            if (attributes == null || textBox.SelectionLength == 0) return;
            string text = textBox.SelectedText;
            foreach (string attribute in attributes)
                text = Regex.Replace(text, @"(?<=style=""[^""]*)\b" + Regex.Escape(attribute) + @"\s*:[^;""]*;?\s*", string.Empty);
            InsertValue(text);
        }

        /// <summary>The style at the caret: the css styles of the elements still open before it (inner ones win),
        /// and bold, italic and underline from the tags still open before it.</summary>
        public StyleInfo GetCurrentStyle()
        {
            string before = textBox.Text.Substring(0, Math.Min(textBox.SelectionStart, textBox.TextLength));
            ArrayList open = new ArrayList();
            foreach (Match tag in Regex.Matches(before, @"<(/?)(\w+)([^>]*?)(/?)>"))
            {
                if (tag.Groups[4].Value.Length > 0) continue;
                if (tag.Groups[1].Value.Length == 0) { open.Add(tag); continue; }
                for (int i = open.Count - 1; i >= 0; i--)
                    if (((Match)open[i]).Groups[2].Value == tag.Groups[2].Value) { open.RemoveAt(i); break; }
            }
            StringBuilder css = new StringBuilder();
            foreach (Match tag in open) css.Append(Regex.Match(tag.Groups[3].Value, "style=\"([^\"]*)\"").Groups[1].Value).Append(';');
            StyleInfo style = new StyleInfo(css.ToString());
            if (IsOpen(before, "b")) style.Appearance.FontData.Bold = DefaultableBoolean.True;
            if (IsOpen(before, "i")) style.Appearance.FontData.Italic = DefaultableBoolean.True;
            if (IsOpen(before, "u")) style.Appearance.FontData.Underline = DefaultableBoolean.True;
            return style;
        }

        private static bool IsOpen(string text, string tag)
        {
            return Regex.Matches(text, "<" + tag + "[ >]").Count > Regex.Matches(text, "</" + tag + ">").Count;
        }

        /// <summary>
        /// In this stub asRawText is ignored, so the selected markup comes back unchanged either
        /// way. In the suite, true gives the selection as plain text without its formatting tags.
        /// </summary>
        public string GetSelectedValueAsString(bool asRawText) { return textBox.SelectedText; }

        public void InsertValue(string value)
        {
            textBox.SelectedText = value ?? string.Empty;
        }

        private void Wrap(string prefix, string postfix)
        {
            int start = textBox.SelectionStart;
            string selected = textBox.SelectedText;
            textBox.SelectedText = prefix + selected + postfix;
            textBox.Select(start + prefix.Length, selected.Length);
        }

        private ISupportDialog CreateDialog(string typeName, Hashtable settings)
        {
            Type type = Type.GetType(typeName + DialogAssembly, true);
            ISupportDialog dialog = (ISupportDialog)Activator.CreateInstance(type);
            settings["source_editor"] = ((EmbeddableUIElementBase)owner.UIElement.GetDescendant(typeof(EmbeddableUIElementBase))).Editor;
            dialog.Initialize(settings, null);
            return dialog;
        }

        private Hashtable ShowDialog(string typeName, Hashtable settings)
        {
            ISupportDialog dialog = CreateDialog(typeName, settings);
            try
            {
                if (dialog.ShowDialog(owner.FindForm()) != DialogResult.OK) return null;
                Hashtable result = dialog.Result;
                return result != null && true.Equals(result["modified"]) ? result : null;
            }
            finally
            {
                IDisposable disposable = dialog as IDisposable;
                if (disposable != null) disposable.Dispose();
            }
        }

        public void ShowFontDialog()
        {
            Hashtable settings = new Hashtable();
            settings["preview_text"] = textBox.SelectedText;
            settings["preview_visible"] = true;
            settings["style"] = GetCurrentStyle();
            Hashtable result = ShowDialog("Infragistics.Win.SupportDialogs.FormattedTextEditor.FontDialog", settings);
            if (result == null) return;
            string[] clear = result["clear_style_attributes"] as string[];
            if (clear != null) ClearStyleAttributes(clear);
            ApplyStyle(result["style"] as string, false);
        }

        public void ShowLinkDialog()
        {
            Hashtable settings = new Hashtable();
            settings["preview_visible"] = true;
            settings["display_text_visible"] = true;
            settings["display_text"] = textBox.SelectedText;
            Hashtable result = ShowDialog("Infragistics.Win.SupportDialogs.FormattedTextEditor.HyperLinkDialog", settings);
            if (result != null) InsertValue(result["anchor_tag"] as string);
        }

        public void ShowImageDialog()
        {
            Hashtable result = ShowDialog("Infragistics.Win.SupportDialogs.FormattedTextEditor.ImageDialog", new Hashtable());
            if (result != null) InsertValue(result["image_tag"] as string);
        }
    }
}
