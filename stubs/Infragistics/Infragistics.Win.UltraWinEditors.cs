// Stand-in for the UltraWinEditors part of the component suite's run-time (not to be had here):
// UltraTextEditor over the WinForms TextBox.
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinEditors
{
    /// <summary>A text editor (a WinForms TextBox).</summary>
    public partial class UltraTextEditor : TextBox, System.ComponentModel.ISupportInitialize
    {
        private Infragistics.Win.Appearance appearance;
        public Infragistics.Win.Appearance Appearance { get { return appearance; } set { appearance = value; if (value != null) value.ApplyTo(this); } }
        /// <summary>
        /// DisplayStyle and UseOsThemes are only stored in this stub and change nothing that is
        /// drawn, while in the suite they choose how the editor is rendered.
        /// </summary>
        public Infragistics.Win.EmbeddableElementDisplayStyle DisplayStyle { get; set; }
        public bool UseOsThemes { get; set; }
        public object Value { get { return Text; } set { Text = value == null ? "" : value.ToString(); } }
        /// <summary>A TextBox is always editable; kept as set.</summary>
        public bool AlwaysInEditMode { get; set; }
        private Infragistics.Win.UIElementBorderStyle borderStyle;
        public new Infragistics.Win.UIElementBorderStyle BorderStyle
        {
            get { return borderStyle; }
            set { borderStyle = value; base.BorderStyle = value == Infragistics.Win.UIElementBorderStyle.None ? System.Windows.Forms.BorderStyle.None : System.Windows.Forms.BorderStyle.Fixed3D; }
        }
        public ScrollBars Scrollbars { get { return ScrollBars; } set { ScrollBars = value; } }
        public void BeginInit() { }
        public void EndInit() { }
        /// <summary>Raised when the text (the value) changes.</summary>
        public event System.EventHandler ValueChanged;
        protected override void OnTextChanged(System.EventArgs e) { base.OnTextChanged(e); if (ValueChanged != null) ValueChanged(this, e); }
    }
}

namespace Infragistics.Win.UltraWinEditors
{
    using System;
    using System.ComponentModel;
    using System.Drawing;

    /// <summary>A check box (WinForms CheckBox).</summary>
    public class UltraCheckEditor : CheckBox
    {
        public bool UseMnemonics { get; set; }

        public UltraCheckEditor() { AutoCheck = false; }

        private Infragistics.Win.Appearance appearance;
        public new Infragistics.Win.Appearance Appearance { get { return appearance; } set { appearance = value; if (value != null) value.ApplyTo(this); } }
        /// <summary>
        /// Style, SupportThemes and DrawFilter are only kept as set; nothing here reads them,
        /// whereas the suite's check editor draws by its check style and passes its UI elements to
        /// the draw filter.
        /// </summary>
        public Infragistics.Win.EditCheckStyle Style { get; set; }
        public bool SupportThemes { get; set; }
        public Infragistics.Win.IUIElementDrawFilter DrawFilter { get; set; }
        public event System.EventHandler CheckedValueChanged;
        protected override void OnCheckedChanged(System.EventArgs e) { base.OnCheckedChanged(e); if (CheckedValueChanged != null) CheckedValueChanged(this, e); }

        /// <summary>Raised before a click changes the check state; the handler may choose the new state.</summary>
        public event Infragistics.Win.CheckEditor.ValidateCheckStateHandler ValidateCheckState;

        protected override void OnClick(System.EventArgs e)
        {
            CheckState next = CheckState == CheckState.Checked ? CheckState.Unchecked : CheckState.Checked;
            Infragistics.Win.ValidateCheckStateEventArgs args = new Infragistics.Win.ValidateCheckStateEventArgs(CheckState, next);
            if (ValidateCheckState != null) ValidateCheckState(this, args);
            CheckState = args.NewCheckState;
            base.OnClick(e);
        }
    }

    /// <summary>A combo editor (WinForms ComboBox) over a list of value items.</summary>
    public class UltraComboEditor : ComboBox, ISupportInitialize
    {
        private readonly Infragistics.Win.ValueListItemsCollection items = new Infragistics.Win.ValueListItemsCollection();

        public UltraComboEditor()
        {
            items.Changed += delegate
            {
                base.Items.Clear();
                foreach (Infragistics.Win.ValueListItem item in items) base.Items.Add(item);
            };
        }

        public new Infragistics.Win.ValueListItemsCollection Items { get { return items; } }
        public new Infragistics.Win.ValueListItem SelectedItem { get { return base.SelectedItem as Infragistics.Win.ValueListItem; } set { base.SelectedItem = value; } }
        /// <summary>
        /// ImageList and NullText are only stored; this stub shows no item images and no null text,
        /// unlike the suite, which shows NullText while the value is null.
        /// </summary>
        public ImageList ImageList { get; set; }
        public string NullText { get; set; }
        public event System.ComponentModel.CancelEventHandler BeforeEnterEditMode;
        /// <summary>
        /// The handler gets fresh CancelEventArgs and setting Cancel has no effect here, while the
        /// suite's editor stays out of edit mode when the event is cancelled.
        /// </summary>
        protected override void OnEnter(EventArgs e) { base.OnEnter(e); if (BeforeEnterEditMode != null) BeforeEnterEditMode(this, new System.ComponentModel.CancelEventArgs()); }
        public Infragistics.Win.EmbeddableElementDisplayStyle DisplayStyle { get; set; }
        public new Infragistics.Win.DropDownStyle DropDownStyle
        {
            get { return base.DropDownStyle == ComboBoxStyle.DropDownList ? Infragistics.Win.DropDownStyle.DropDownList : Infragistics.Win.DropDownStyle.DropDown; }
            set { base.DropDownStyle = value == Infragistics.Win.DropDownStyle.DropDownList ? ComboBoxStyle.DropDownList : ComboBoxStyle.DropDown; }
        }

        /// <summary>The data value of the selected item, else the text typed.</summary>
        public object Value
        {
            get { Infragistics.Win.ValueListItem item = SelectedItem as Infragistics.Win.ValueListItem; return item != null ? item.DataValue : (Text.Length > 0 ? Text : null); }
            set
            {
                foreach (Infragistics.Win.ValueListItem item in items)
                    if (Equals(item.DataValue, value)) { SelectedItem = item; return; }
                SelectedIndex = -1;
                Text = value == null ? "" : value.ToString();
            }
        }

        public event EventHandler ValueChanged;
        public event EventHandler SelectionChanged;

        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); if (ValueChanged != null) ValueChanged(this, e); }
        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            if (SelectionChanged != null) SelectionChanged(this, e);
            // picking an item of a drop-down list changes the value (the ComboBox raises no TextChanged for it)
            if (base.DropDownStyle == ComboBoxStyle.DropDownList && SelectedIndex >= 0 && ValueChanged != null) ValueChanged(this, e);
        }

        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>A font name editor: a ComboBox of the installed font families.</summary>
    public class UltraFontNameEditor : ComboBox, ISupportInitialize
    {
        public UltraFontNameEditor()
        {
            foreach (FontFamily family in FontFamily.Families) base.Items.Add(family.Name);
        }

        /// <summary>The font name (null when empty).</summary>
        public object Value
        {
            get { return Text.Length > 0 ? Text : null; }
            set { Text = value == null ? "" : value.ToString(); }
        }

        public event EventHandler ValueChanged;
        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); if (ValueChanged != null) ValueChanged(this, e); }

        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>A colour picker: shows the colour and its name; a click opens the colour dialog.</summary>
    public class UltraColorPicker : Control, ISupportInitialize
    {
        private Color color = Color.Empty;

        public UltraColorPicker()
        {
            SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint | ControlStyles.ResizeRedraw, true);
            BackColor = SystemColors.Window;
        }

        public Color Color
        {
            get { return color; }
            set
            {
                if (color == value) return;
                color = value;
                Invalidate();
                if (ColorChanged != null) ColorChanged(this, EventArgs.Empty);
                if (ValueChanged != null) ValueChanged(this, EventArgs.Empty);
            }
        }

        public object Value
        {
            get { return color; }
            set { Color = value is Color ? (Color)value : Color.Empty; }
        }

        /// <summary>The colour's name ("" for no colour); setting it sets the colour of that name.</summary>
        public override string Text
        {
            get { return color.IsEmpty ? "" : new ColorConverter().ConvertToInvariantString(color); }
            set { Color = string.IsNullOrEmpty(value) ? Color.Empty : (Color)new ColorConverter().ConvertFromInvariantString(value); }
        }

        public event EventHandler ColorChanged;
        public event EventHandler ValueChanged;

        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            using (ColorDialog dialog = new ColorDialog())
            {
                dialog.Color = color;
                if (dialog.ShowDialog(FindForm()) == DialogResult.OK) Color = dialog.Color;
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Rectangle swatch = new Rectangle(2, 2, Height - 5, Height - 5);
            if (!color.IsEmpty) using (Brush b = new SolidBrush(color)) e.Graphics.FillRectangle(b, swatch);
            e.Graphics.DrawRectangle(SystemPens.ControlDark, swatch);
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1);
            TextRenderer.DrawText(e.Graphics, Text, Font, new Rectangle(Height, 0, Width - Height, Height), ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.Left);
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}

// Buttons of the text editor and the numeric editor.
namespace Infragistics.Win.UltraWinEditors
{
    using System;
    using System.Collections;
    using System.Windows.Forms;

    /// <summary>A button shown at the edge of an editor (a small WinForms Button).</summary>
    public class EditorButton
    {
        internal readonly Button Control = new Button();
        public EditorButton(string key) { Key = key; Control.Text = "..."; Control.Width = 22; Control.Dock = DockStyle.Right; Control.Cursor = Cursors.Default; }
        public string Key { get; set; }
        public bool Visible { get { return Control.Visible; } set { Control.Visible = value; } }
        public string Text { get { return Control.Text; } set { Control.Text = value; } }
    }

    public class EditorButtonEventArgs : EventArgs
    {
        public EditorButtonEventArgs(EditorButton button) { Button = button; }
        public EditorButton Button { get; private set; }
    }

    public delegate void EditorButtonEventHandler(object sender, EditorButtonEventArgs e);

    /// <summary>The buttons of an editor, by index or key; adding one places it in the editor.</summary>
    public class EditorButtonsCollection : IEnumerable
    {
        private readonly ArrayList items = new ArrayList();
        private readonly UltraTextEditor owner;
        internal EditorButtonsCollection(UltraTextEditor owner) { this.owner = owner; }
        public int Count { get { return items.Count; } }
        public EditorButton this[int index] { get { return (EditorButton)items[index]; } }
        public EditorButton this[string key] { get { foreach (EditorButton b in items) if (b.Key == key) return b; return null; } }
        public int Add(EditorButton button)
        {
            button.Control.Click += delegate { owner.OnEditorButtonClick(new EditorButtonEventArgs(button)); };
            owner.Controls.Add(button.Control);
            return items.Add(button);
        }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    public partial class UltraTextEditor
    {
        private EditorButtonsCollection buttonsRight;
        public EditorButtonsCollection ButtonsRight { get { return buttonsRight ?? (buttonsRight = new EditorButtonsCollection(this)); } }
        public event EditorButtonEventHandler EditorButtonClick;
        public event System.ComponentModel.CancelEventHandler BeforeEnterEditMode;
        public event EventHandler AfterExitEditMode;
        /// <summary>
        /// As in the combo editor, Cancel set by a BeforeEnterEditMode handler is ignored in this
        /// stub, whereas the suite does not enter edit mode when it is set.
        /// </summary>
        protected override void OnEnter(EventArgs e) { base.OnEnter(e); if (BeforeEnterEditMode != null) BeforeEnterEditMode(this, new System.ComponentModel.CancelEventArgs()); }
        protected override void OnLeave(EventArgs e) { base.OnLeave(e); if (AfterExitEditMode != null) AfterExitEditMode(this, e); }
        protected internal virtual void OnEditorButtonClick(EditorButtonEventArgs e) { if (EditorButtonClick != null) EditorButtonClick(this, e); }
    }

    /// <summary>A numeric editor (a WinForms NumericUpDown).</summary>
    public class UltraNumericEditor : NumericUpDown, System.ComponentModel.ISupportInitialize
    {
        public UltraNumericEditor() { Minimum = decimal.MinValue; Maximum = decimal.MaxValue; DecimalPlaces = 0; }
        public new object Value { get { return (int)base.Value; } set { base.Value = Convert.ToDecimal(value); } }
        public object MinValue { get { return (int)Minimum; } set { Minimum = Convert.ToDecimal(value); } }
        public object MaxValue { get { return (int)Maximum; } set { Maximum = Convert.ToDecimal(value); } }
        /// <summary>
        /// Only stored; the NumericUpDown always shows its spin buttons here, while the suite shows
        /// or hides them by this style.
        /// </summary>
        public Infragistics.Win.ButtonDisplayStyle SpinButtonDisplayStyle { get; set; }
        public void SelectAll() { Select(0, Text.Length); }
        public event EventHandler AfterEnterEditMode;
        protected override void OnEnter(EventArgs e) { base.OnEnter(e); if (AfterEnterEditMode != null) AfterEnterEditMode(this, e); }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
