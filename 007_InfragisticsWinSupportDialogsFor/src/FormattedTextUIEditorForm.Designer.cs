namespace Infragistics.Win.SupportDialogs.FormattedTextEditor
{
	using System;
	using System.Windows.Forms;
	using Infragistics.Shared;
	using Infragistics.Win;
	using Infragistics.Win.Misc;
	using Infragistics.Win.UltraWinToolbars;
	using Infragistics.Win.FormattedLinkLabel;
	using System.Runtime.InteropServices;
	using Infragistics.Win.SupportDialogs.FormattedTextEditor;
	using Infragistics.Win.UltraWinTabControl;
	using System.Text;
	using Infragistics.Win.Design;

	public class FormattedTextUIEditorForm : System.Windows.Forms.Form
	{

		#region Win32 Functions
		[DllImport("user32", CharSet=CharSet.Auto)]
		private static extern int SendMessage(IntPtr hwnd, int message, int wParam, [MarshalAs(UnmanagedType.LPTStr)] string lParam);
		#endregion

		static FormattedTextUIEditorForm()
		{
			Infragistics.Win.Utilities.ForceNativeMessageFilter();
		}

		public FormattedTextUIEditorForm() : this( null )
		{
		}

		public FormattedTextUIEditorForm(UltraFormattedTextEditorBase formattedTextControl)
		{
			InitializeComponent();

			this.InitializeUI();

			if (formattedTextControl != null)
				this.Initialize(formattedTextControl);
		}

		private bool needsToSynchronizeValueWithFormattedTextEditor = false;
		private bool needsToSynchronizeValueWithXMLTextEditor = false;
        private object lastValidValue = null;
        private bool txtXmlValueTextModified = false;

		private Infragistics.Win.FormattedLinkLabel.UltraFormattedLinkLabel formattedLabel = null;

		private System.ComponentModel.IContainer components;
		private Infragistics.Win.Misc.UltraGroupBox ugValue;
		private Infragistics.Win.Misc.UltraButton btnOK;
		private Infragistics.Win.Misc.UltraButton btnCancel;
		private System.Windows.Forms.Panel pnlButtons;
		private Infragistics.Win.UltraWinToolbars.UltraToolbarsManager ultraToolbarsManager1;
		private System.Windows.Forms.ImageList imageList1;
		private System.Windows.Forms.FontDialog fontDialog1;
		private UltraToolbarsDockArea _FormattedTextUIEditorForm_Toolbars_Dock_Area_Left;
		private UltraToolbarsDockArea _FormattedTextUIEditorForm_Toolbars_Dock_Area_Right;
		private UltraToolbarsDockArea _FormattedTextUIEditorForm_Toolbars_Dock_Area_Top;
		private UltraToolbarsDockArea _FormattedTextUIEditorForm_Toolbars_Dock_Area_Bottom;
		private Infragistics.Win.Misc.UltraGroupBox ugbEdit;
		private System.Windows.Forms.TextBox txtXMLValue;
		private Infragistics.Win.Misc.UltraGroupBox ugbPreview;
		private System.Windows.Forms.Panel pnlPreview;
		private Infragistics.Win.Misc.UltraGroupBox ugbStatus;
		private System.Windows.Forms.Panel pnlStatus;
		private Infragistics.Win.Misc.UltraLabel lblStatus;
		private System.Windows.Forms.Panel panel1;
		private System.Windows.Forms.Splitter splitter2;
		private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
		private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
		private Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor ultraFormattedTextEditor1;

		private const string TAB_RAW_TEXT = "RawText";
		private const string TAB_VALUE = "Value";

        #region Constants

        private const int EM_REPLACESEL = 194;

        #endregion //Constants

        #region Initialize

        private bool inUpdateToolbarStates_ValueTab = false;
		private bool inUpdateStateButtonToolStates = false;

        internal void Initialize(UltraFormattedTextEditorBase source)
        {
            CopySettings(this.FormattedLabel, source);
            CopySettings(this.ultraFormattedTextEditor1, source);
        }

        private void CopySettings(UltraFormattedTextEditorBase dest, UltraFormattedTextEditorBase source)
        {
            dest.TreatValueAs = source.TreatValueAs;
            dest.ShowTitleToolTips = source.ShowTitleToolTips;

            dest.TextSmoothingMode = source.TextSmoothingMode;

            dest.Appearance = source.Appearance;
            dest.LinkAppearance = source.LinkAppearance;
            dest.HotTrackLinkAppearance = source.HotTrackLinkAppearance;
            dest.ImageTransparentColor = source.ImageTransparentColor;

            dest.BaseURL = source.BaseURL;
            dest.UnderlineLinks = source.UnderlineLinks;
        }

        private void InitializeUI()
        {
            DesignerUtilities.ApplyOffice2003Gradient(this.ugbEdit.HeaderAppearance);
            DesignerUtilities.ApplyOffice2003Gradient(this.ugbPreview.HeaderAppearance);
            DesignerUtilities.ApplyOffice2003Gradient(this.ugbStatus.HeaderAppearance);

            DesignerUtilities.ApplyOffice2003Gradient(this.ugValue.HeaderAppearance);

            // localize the titles
            this.Text = SR.GetString("FormattedLinkLabelEditor_Dialog_Title");
            this.ugbEdit.Text = SR.GetString("FormattedLinkLabelEditor_GroupHeader_Edit");
            this.ugbPreview.Text = SR.GetString("FormattedLinkLabelEditor_GroupHeader_Preview");
            this.ugbStatus.Text = SR.GetString("FormattedLinkLabelEditor_GroupHeader_Status_OK");

            // localize the toolbar tooltips
            foreach (ToolBase tool in this.ultraToolbarsManager1.Tools)
            {
                string key = tool.Key;
                key = key.Replace(' ', '_');
                string localizedKey = string.Format("FormattedLinkLabelEditor_Tool_{0}", key);
                tool.SharedProps.ToolTipText = SR.GetString(localizedKey);

                if (tool.Key != null)
                    tool.SharedProps.AppearancesSmall.Appearance.Image = DesignerUtilities.GetImageFromResourse("FormattedTextEditor.Images." + tool.Key.ToLower() + ".png");
            }

            this.btnOK.Text = SR.GetString("Button_OK");
            this.btnCancel.Text = SR.GetString("Button_Cancel");

        }

        #endregion //Initialize

        #region Private Methods

        private void InsertTag(string prefix, string postfix)
        {
            int prevSelLen = ( this.txtXMLValue.SelectedText != null ) ? this.txtXMLValue.SelectedText.Length : 0;

            string newText = string.Format("{0}{1}{2}", prefix, this.txtXMLValue.SelectedText, postfix);

            this.SetSelectedText(newText);

            if ( 0 == prevSelLen) this.txtXMLValue.SelectionStart -= postfix.Length;
            else
            {
					this.txtXMLValue.SelectionStart -= postfix.Length + prevSelLen;
					this.txtXMLValue.SelectionLength = prevSelLen ;
            }
        }

        private void InsertSimpleTag(string tagText)
        {
            string prefix = string.Format("<{0}>", tagText);
            string postfix = string.Format("</{0}>", tagText);

            this.InsertTag(prefix, postfix);
        }
        private void InsertParagraphTag(ParagraphTagType paragraphTagType)
        {
            StringBuilder attr = new StringBuilder();

            string align = null;
            switch (paragraphTagType)
            {
                default: break;
                case Infragistics.Win.SupportDialogs.FormattedTextEditor.ParagraphTagType.Left: align = "left"; break;
                case Infragistics.Win.SupportDialogs.FormattedTextEditor.ParagraphTagType.Center: align = "center"; break;
                case Infragistics.Win.SupportDialogs.FormattedTextEditor.ParagraphTagType.Right: align = "right"; break;
                case Infragistics.Win.SupportDialogs.FormattedTextEditor.ParagraphTagType.Justify: align = "justify"; break;
            }

            string prefix = string.Format("<p align=\"{0}\" wraptext=\"true\">", align);
            string postfix = "</p>";

            this.InsertTag(prefix, postfix);

        }

        private void SetError(string msg)
        {
            if (msg == null || msg.Length == 0)
            {
                this.ugbStatus.Text = SR.GetString("FormattedLinkLabelEditor_GroupHeader_Status_OK");
                this.lblStatus.Text = string.Empty;
            }
            else
            {
                this.ugbStatus.Text = SR.GetString("FormattedLinkLabelEditor_GroupHeader_Status_Error");
                this.lblStatus.Text = msg;
            }
        }

        private void SetSelectedText(string newText)
        {
            // EM_REPLACESEL sent through user32 does nothing under Mono; the TextBox's own SelectedText
            // setter replaces the selection the same way (undoable) on every platform.
            this.txtXMLValue.SelectedText = newText;
        }

        private Infragistics.Win.FormattedLinkLabel.FormattedLinkEditor LinkEditor
        {
            get
            {
                EmbeddableUIElementBase txtElem = (EmbeddableUIElementBase)this.ultraFormattedTextEditor1.UIElement.GetDescendant(typeof(EmbeddableUIElementBase));
                if (txtElem == null)
                    return null;

                return txtElem.Editor as Infragistics.Win.FormattedLinkLabel.FormattedLinkEditor;
            }
        }

        private void ShowFontDialog()
        {
			FormattedTextEditInfo info = this.EditInfo;

            FontDialog dlg = new FontDialog();
            dlg.InitializeWithSourceEditor(this.LinkEditor);

            if (this.IsRawTextTabSelected)
                dlg.InitializeDisplayText(this.txtXMLValue.SelectedText);
            else if (this.IsValueTabSelected)
                dlg.InitializeDisplayText(info.GetSelectedValueAsString(true));
            else
                return;

            DialogResult res = dlg.ShowDialog(this);

            if (res == DialogResult.OK)
            {
                if (this.IsRawTextTabSelected)
                    this.InsertTag(dlg.Prefix, dlg.PostFix);
                else if (this.IsValueTabSelected)
                    info.ApplyStyle(dlg.GetStyleString(), false);
            }

            dlg.Dispose();
        }

        private void ShowHyperLinkDialog_RawText()
        {
            HyperLinkDialog dlg = new HyperLinkDialog();
            dlg.InitializeWithSourceEditor(this.LinkEditor);

            dlg.InitializeDisplayText(this.txtXMLValue.SelectedText);

            DialogResult res = dlg.ShowDialog(this);

            if (res == DialogResult.OK)
            {
                string linkTag = dlg.GetHyperlink(true);
                this.SetSelectedText(linkTag);

                this.txtXMLValue.SelectionStart -= linkTag.Length;
                this.txtXMLValue.SelectionLength = linkTag.Length;
            }

            dlg.Dispose();
        }

        private string ShowImageDialog()
        {
            ImageDialog dlg = new ImageDialog();
            dlg.InitializeWithSourceEditor(this.LinkEditor);

            DialogResult res = dlg.ShowDialog();

            string result = null;

            if (res == DialogResult.OK && dlg.imageTag != null && dlg.imageTag.Length > 0)
                result = dlg.imageTag;

            dlg.Dispose();

            return result;
        }

        private string[] GetSupportedTools(string tab)
        {
            string[] specificTools = null;
            // commands specific to the selected tab
            switch (tab)
            {
                case TAB_RAW_TEXT:
                    specificTools = new string[] {
                                                     "Font", "Less than", "Greater than", "Line Break", "Ampersand"};
                    break;
                case TAB_VALUE:
                    specificTools = new string[] { 
                                                     "Redo", "Font List", "Font Size", "Text Color", "Back Color"};
                    break;
                default: 
                    return null;
            }

            // commands that exist in both tabs
            string[] sharedTools = new string[] { 
                                                    "Bold", "Italics", "Underline", "Left Align", "Right Align", "Center", "Justify", "Hyperlink", 
                                                    "Cut", "Copy", "Paste", "Undo", "Image", "Horizontal Line"};

            System.Collections.ArrayList list = new System.Collections.ArrayList();
            list.AddRange(sharedTools);
            list.AddRange(specificTools);

            return (string[])list.ToArray(typeof(string));
        }

        private void SetVisibleOnTools(string[] toolKeys, bool visible)
        {
            foreach (string toolKey in toolKeys)
                if (this.ultraToolbarsManager1.Tools.Exists(toolKey))
                    this.ultraToolbarsManager1.Tools[toolKey].SharedProps.Visible = visible;
        }

        private void ShowAllTools()
        {
            foreach (ToolBase tool in this.ultraToolbarsManager1.Tools)
                tool.SharedProps.Visible = true;
        }

        private void ShowTools(string[] toolsToShow)
        {
            foreach (string toolKey in toolsToShow)
                this.ultraToolbarsManager1.Tools[toolKey].SharedProps.Visible = true;
        }

        private void HideTools(string[] exceptions)
        {
            foreach (ToolBase tool in this.ultraToolbarsManager1.Tools)
                if (exceptions == null || System.Array.IndexOf(exceptions, tool.Key) < 0)
                    tool.SharedProps.Visible = false;
        }

        private void UpdateToolBarButtonEnabledStates()
        {
            ToolsCollectionBase tools = this.ultraToolbarsManager1.Tools;

            string[] tabSpecificTools = GetSupportedTools(this.IsRawTextTabSelected ? TAB_RAW_TEXT : TAB_VALUE);
            this.HideTools(tabSpecificTools);
            this.ShowTools(tabSpecificTools);

            if (this.IsRawTextTabSelected)
            {
                Control ctrl = this.ActiveControl;

                this.UpdateToolbarStates_RawText();
            }
            else if (this.IsValueTabSelected)
                this.UpdateToolbarStates_ValueTab();
        }

        private void UpdateToolbarStates_RawText()
        {
            ToolsCollectionBase tools = this.ultraToolbarsManager1.Tools;
            bool txtFocused = this.txtXMLValue.ContainsFocus;

            tools["Cut"].SharedProps.Enabled = txtFocused;
            tools["Copy"].SharedProps.Enabled = txtFocused;
            tools["Paste"].SharedProps.Enabled = txtFocused;

            tools["Undo"].SharedProps.Enabled = (txtFocused && this.txtXMLValue.CanUndo);

            this.UpdateStateButtonToolStates(null);
        }

        private void UpdateToolbarStates_ValueTab()
        {
            this.inUpdateToolbarStates_ValueTab = true;
            try
            {
                ToolsCollectionBase tools = this.ultraToolbarsManager1.Tools;

                UltraFormattedTextEditor editor = this.ultraFormattedTextEditor1;
                FormattedTextEditInfo info = (editor != null) ? editor.EditInfo : null;

                if (editor == null || info == null)
                    return;

                StyleInfo state = info.GetCurrentStyle();
                bool hasSelectedText = info.SelectionLength > 0;

                tools["Cut"].SharedProps.Enabled = info.CanPerformAction(FormattedLinkEditorAction.Cut);
                tools["Copy"].SharedProps.Enabled = info.CanPerformAction(FormattedLinkEditorAction.Copy);
                tools["Paste"].SharedProps.Enabled = info.CanPerformAction(FormattedLinkEditorAction.Paste);
                tools["Undo"].SharedProps.Enabled = info.CanPerformAction(FormattedLinkEditorAction.Undo);
                tools["Redo"].SharedProps.Enabled = info.CanPerformAction(FormattedLinkEditorAction.Redo);

                tools["Bold"].SharedProps.Enabled = info.CanPerformAction(FormattedLinkEditorAction.Bold);
                tools["Italics"].SharedProps.Enabled = info.CanPerformAction(FormattedLinkEditorAction.Italic);
                tools["Underline"].SharedProps.Enabled = info.CanPerformAction(FormattedLinkEditorAction.Underline);

                tools["Image"].SharedProps.Enabled = !hasSelectedText;
                tools["Horizontal Line"].SharedProps.Enabled = !hasSelectedText;
                tools["Hyperlink"].SharedProps.Enabled = true;

                tools["Paragraph"].SharedProps.Enabled = true;

                this.UpdateStateButtonToolStates(state);
            }
            finally
            {
                this.inUpdateToolbarStates_ValueTab = false;
            }
        }

        #endregion //Private Methods

        #region private events

        private void FormattedTextUIEditorForm_Load(object sender, System.EventArgs e)
        {
            this.pnlPreview.Controls.Add(this.FormattedLabel);
            this.FormattedLabel.Dock = System.Windows.Forms.DockStyle.Fill;

            // delay until the form is visible...
            this.BeginInvoke(new System.Windows.Forms.MethodInvoker(this.DelayedProcessFormLoad));
		}

        private void LoadFontSizes(ComboBoxTool fontSizeTool)
        {
            ValueListItemsCollection list = fontSizeTool.ValueList.ValueListItems;
            list.Clear();

            int[] standardSizes = new int[] { 6, 7, 8, 9, 10, 11, 12, 14, 16, 18, 20, 22, 24, 26, 28, 36, 48, 72 };

            // add the "Default" which is a null
            list.Add(DBNull.Value, "[Default]");

            // add some "relative" sizes first
            for (int i = -10; i <= 10; i++)
            {
                if (i == 0)
                    continue;

                string sizeStr = i.ToString();
                if (i > 0)
                    sizeStr = "+" + sizeStr;
                
                list.Add(sizeStr + "pt", sizeStr);
            }

            // add some "standard" (point) sizes
            foreach (int size in standardSizes)
                list.Add(size.ToString() + "pt", size.ToString());
        }

        private void DelayedProcessFormLoad()
        {
			RootToolsCollection tools = this.ultraToolbarsManager1.Tools;

            ComboBoxTool ct = tools["Font Size"] as ComboBoxTool;
            if (ct != null)
                this.LoadFontSizes(ct);
            
			// init our focus
			this.ultraFormattedTextEditor1.Focus();

			this.UpdateToolBarButtonEnabledStates();
		}

		private void FormattedLabel_ParseError(object sender, Infragistics.Win.FormattedLinkLabel.ParseErrorEventArgs e)
		{
			SetError(e.Exception != null ? e.Exception.Message : "Unknown");
		}

		private void txtXMLValue_Enter(object sender, System.EventArgs e)
		{
			this.UpdateToolBarButtonEnabledStates();
		}

		private void txtXMLValue_Leave(object sender, System.EventArgs e)
		{
			this.UpdateToolBarButtonEnabledStates();
		}

		private void textBox1_TextChanged(object sender, System.EventArgs e)
		{
            this.ProcessTxtXMLValueChanged();
		}

        private void ProcessTxtXMLValueChanged()
        {
            this.txtXmlValueTextModified = true;

            this.needsToSynchronizeValueWithFormattedTextEditor = true;

            string strVal = this.txtXMLValue.Text;

            Exception error = null;
            ParsedFormattedTextValue parsedVal = ParsedFormattedTextValue.Parse(strVal, ParsedFormattedTextValue.ValueType.Xml, ref error);

            if (error == null && parsedVal != null)
                this.lastValidValue = parsedVal;

            this.SetError(string.Empty);
            this.FormattedLabel.Value = strVal;
            this.UpdateToolBarButtonEnabledStates();
        }


        private void ultraToolbarsManager1_ToolClick(object sender, ToolClickEventArgs e)
        {
            if (this.inUpdateToolbarStates_ValueTab || this.inUpdateStateButtonToolStates)
                return;

            if (this.IsRawTextTabSelected)
                this.ToolBar_ToolClick_RawText(sender, e);
            else if (this.IsValueTabSelected)
                this.ToolBar_ToolClick_FormattedValue(sender, e);
        }

        private void ToolBar_ToolClick_RawText(object sender, ToolClickEventArgs e)
        {
            switch (e.Tool.Key)
            {
                case "Line Break": this.SetSelectedText("<br/>"); break;
                case "Bold": this.InsertSimpleTag("b"); break;
                case "Italics": this.InsertSimpleTag("i"); break;
                case "Underline": this.InsertSimpleTag("u"); break;
                case "Left Align": this.InsertParagraphTag(ParagraphTagType.Left); break;
                case "Center": this.InsertParagraphTag(ParagraphTagType.Center); break;
                case "Right Align": this.InsertParagraphTag(ParagraphTagType.Right); break;
                case "Justify": this.InsertParagraphTag(ParagraphTagType.Justify); break;
                case "Cut": this.txtXMLValue.Cut(); break;
                case "Copy": this.txtXMLValue.Copy(); break;
                case "Paste": this.txtXMLValue.Paste(); break;
                case "Undo": this.txtXMLValue.Undo(); break;
                case "Less than": this.SetSelectedText("&lt;"); break;
                case "Greater than": this.SetSelectedText("&gt;"); break;
                case "Hyperlink": this.ShowHyperLinkDialog_RawText(); break;
                case "Font": this.ShowFontDialog(); break;
                case "Image":
                    string img = this.ShowImageDialog();
                    if (img != null && img.Length > 0)
                        this.SetSelectedText(img);
                    break;
                case "Horizontal Line": this.SetSelectedText("<hr/>"); break;
                case "Ampersand": this.SetSelectedText("&amp;"); break;
            }
        }

        private void UpdateStateButtonToolStates(StyleInfo currentState)
        {
            inUpdateStateButtonToolStates = true;
            try
            {
                string[] toolKeys = new string[] { 
                                                     "Bold", "Italics", "Underline", "Left Align", "Right Align", "Center", "Justify", 
                                                     "Font List", "Font Size", "Text Color", "Back Color"};

                bool enableChecks = this.IsValueTabSelected;

                foreach (string toolKey in toolKeys)
                {
                    bool boolState = false;
                    ToolBase tool = this.ultraToolbarsManager1.Tools[toolKey];

                    if (enableChecks)
                    {
                        switch (toolKey)
                        {
                            case "Bold": boolState = DefaultableBoolean.True == currentState.Appearance.FontData.Bold; break;
                            case "Italics": boolState = DefaultableBoolean.True == currentState.Appearance.FontData.Italic; break;
                            case "Underline": boolState = DefaultableBoolean.True == currentState.Appearance.FontData.Underline; break;
                            case "Left Align": boolState = LineAlignment.Near == currentState.LineAlignment; break;
                            case "Center": boolState = LineAlignment.Center == currentState.LineAlignment; break;
                            case "Right Align": boolState = LineAlignment.Far == currentState.LineAlignment; break;
                            case "Justify": boolState = LineAlignment.Justify == currentState.LineAlignment; break;
                            case "Font List":
                                FontListTool fontListTool = (FontListTool)tool;
                                string fontName = currentState.Appearance.FontData.Name;
                                if (fontName != null && fontName.Length > 0)
                                    fontListTool.Value = fontName;
                                else
                                    fontListTool.SelectedIndex = 0;

                                break;
                            case "Font Size":
                                ComboBoxTool fontSizeTool = (ComboBoxTool)tool;
                                fontSizeTool.Value = currentState.FontSize.IsDefault ? System.DBNull.Value : (object)(currentState.FontSize.ToString());
                                break;

                            case "Text Color":
                                PopupColorPickerTool fgColorTool = (PopupColorPickerTool)tool;
                                System.Drawing.Color fgColor = currentState.Appearance.ForeColor;
                                fgColorTool.SelectedColor = fgColor;
                                break;

                            case "Back Color":
                                PopupColorPickerTool bgColorTool = (PopupColorPickerTool)tool;
                                System.Drawing.Color bgColor = currentState.Appearance.BackColor;
                                bgColorTool.SelectedColor = bgColor;
                                break;
                        }
                    }

                    if (tool is StateButtonTool)
                    {
                        StateButtonTool ballTool = tool as StateButtonTool;
                        ballTool.Checked = boolState;
                    }
                }
            }
            finally
            {
                this.inUpdateStateButtonToolStates = false;
            }
        }

        private void ToolBar_ToolClick_FormattedValue(object sender, ToolClickEventArgs e)
        {
			UltraFormattedTextEditor editor = this.ultraFormattedTextEditor1;
			FormattedTextEditInfo info = (editor != null) ? editor.EditInfo : null;

			if (editor == null || info == null)
				return;

            StateButtonTool stateTool = e.Tool as StateButtonTool;

            switch (e.Tool.Key)
            {
                case "Bold": info.PerformAction(FormattedLinkEditorAction.Bold); break;
                case "Italics": info.PerformAction(FormattedLinkEditorAction.Italic); break;
                case "Underline": info.PerformAction(FormattedLinkEditorAction.Underline); break;

                case "Left Align":
                case "Center":
                case "Right Align":
                case "Justify":
	                if (stateTool.Checked)
					{
						// use a css style for the alignment
						string alignment;
						switch (e.Tool.Key)
						{
							default:
							case "Left Align": alignment = "left"; break;
							case "Center": alignment = "center"; break;
							case "Right Align": alignment = "right"; break;
							case "Justify": alignment = "justify"; break;
						}
						info.ApplyStyle("text-align: " + alignment, true);
					}
					else
						info.ClearStyleAttributes(new string[]{ "text-align" }, true);

                    break;


                case "Cut": info.PerformAction(FormattedLinkEditorAction.Cut); break;
                case "Copy": info.PerformAction(FormattedLinkEditorAction.Copy); break;
                case "Paste": info.PerformAction(FormattedLinkEditorAction.Paste); break;
                case "Undo": info.PerformAction(FormattedLinkEditorAction.Undo); break;
                case "Redo": info.PerformAction(FormattedLinkEditorAction.Redo); break;

                case "Hyperlink": info.ShowLinkDialog(); break;
                case "Font": info.ShowFontDialog(); break;
                case "Image": info.ShowImageDialog(); break;
                case "Horizontal Line": info.InsertValue("<hr/>"); break;
            }
        }


        // prevent dropdown lists from being displayed
		private void ultraToolbarsManager1_BeforeToolbarListDropdown(object sender, Infragistics.Win.UltraWinToolbars.BeforeToolbarListDropdownEventArgs e)
		{
			// we don't allow this!
			e.Cancel = true;
		}

		private void ultraTabControl1_SelectedTabChanged(object sender, SelectedTabChangedEventArgs e)
        {
			this.UpdateToolBarButtonEnabledStates();

            if (this.IsValueTabSelected)
                this.ultraFormattedTextEditor1.Focus();
            else if (this.IsRawTextTabSelected)
                this.txtXMLValue.Focus();
        }

        private void ValidateXMLTextValue(out bool cancel, bool fromFormClosing)
        {
            cancel = false;

            Exception error = null;
            ParsedFormattedTextValue.Parse(this.txtXMLValue.Text, ParsedFormattedTextValue.ValueType.Xml, ref error);

            if (error != null)
            {
                if (lastValidValue == null)
                    lastValidValue = this.ultraFormattedTextEditor1.Value;

                if (lastValidValue != null)
                {
                    bool revertToLastVal;

                    if (fromFormClosing)
                    {
                        string msg = string.Format("Error parsing the formatted text:\n{0}\n\nIf you continue the value will revert back to the last valid value.", error.Message);
                        DialogResult res = MessageBox.Show(this, msg, "Invalid Formatted Text", MessageBoxButtons.OKCancel, MessageBoxIcon.Error);
                        revertToLastVal = DialogResult.OK == res;
                    }
                    else
                    {
                        string msg = string.Format("Error parsing the formatted text:\n{0}\n\nDo you want to revert back to the last valid value?", error.Message);
                        DialogResult res = MessageBox.Show(this, msg, "Invalid Formatted Text", MessageBoxButtons.YesNo, MessageBoxIcon.Error);
                        revertToLastVal = DialogResult.Yes == res;
                    }

                    if (revertToLastVal)
                    {
                        this.txtXMLValue.Text = lastValidValue.ToString();
                    }
                    else
                    {

                        cancel = true;
                    }
                }
                else
                {
                    cancel = true;
                }
            }
        }

        private void ultraTabControl1_SelectedTabChanging(object sender, SelectedTabChangingEventArgs e)
        {
            bool cancel = false;
            if (this.IsRawTextTabSelected)
            {

                this.ValidateXMLTextValue(out cancel, false);

                if (!cancel)
                    this.EnsureValueSyncrhonizedWithFormattedTextEditor();
            }
            

            if (!cancel)
            {
                if (this.IsValueTabSelected)
                    this.EnsureValueSynchronizedWithXMLTextEditor();
            }

            if (cancel)
                e.Cancel = true;
        }

        internal void EnsureValueSynchronizedWithXMLTextEditor()
        {
            if (this.needsToSynchronizeValueWithXMLTextEditor)
            {
                this.txtXMLValue.Text = this.ultraFormattedTextEditor1.Value.ToString();
                this.needsToSynchronizeValueWithXMLTextEditor = false;
            }
        }

        internal void EnsureValueSyncrhonizedWithFormattedTextEditor()
        {
            if (this.needsToSynchronizeValueWithFormattedTextEditor)
            {
                this.ultraFormattedTextEditor1.Value = this.txtXMLValue.Text;
                this.needsToSynchronizeValueWithFormattedTextEditor = false;
            }
        }
    
        private void ultraFormattedTextEditor1_ValueChanged(object sender, EventArgs e)
        {
            this.needsToSynchronizeValueWithXMLTextEditor = true;
            this.lastValidValue = null;
        }

        internal bool IsValueTabSelected { get { UltraTab tab = this.ultraTabControl1.SelectedTab; return tab != null && TAB_VALUE == tab.Key; } }

        internal bool IsRawTextTabSelected { get { UltraTab tab = this.ultraTabControl1.SelectedTab; return tab != null && TAB_RAW_TEXT == tab.Key; } }
		

		private void FormattedTextUIEditorForm_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {
            if (DialogResult.OK == this.DialogResult)
            {
                bool cancel = false;

                if (this.IsRawTextTabSelected && this.txtXmlValueTextModified)
                {
                    this.ValidateXMLTextValue(out cancel, true);
                }

                if (cancel)
                    e.Cancel = true;

                if (!e.Cancel && this.IsRawTextTabSelected)
                {
                    EnsureValueSyncrhonizedWithFormattedTextEditor();
                }
            }
		}

		#region ToolValueChanged

		private string ToString(System.Drawing.Color color)
		{
			System.ComponentModel.TypeConverter conv = new System.Drawing.ColorConverter();
			return conv.ConvertTo(color, typeof(string)).ToString();
		}


        private void ultraToolbarsManager1_ToolValueChanged(object sender, ToolEventArgs e)
		{
			FormattedTextEditInfo info = this.EditInfo;

			if (info == null || this.inUpdateStateButtonToolStates)
				return;

			if (this.IsRawTextTabSelected)
			{
				StateButtonTool sbt = e.Tool as StateButtonTool;
				if (sbt != null)
					sbt.Checked = false;

				return;
			}

			switch (e.Tool.Key)
			{
				// PopupColorPickers
				case "Text Color":
					PopupColorPickerTool fgColorTool = (PopupColorPickerTool)e.Tool;
					System.Drawing.Color fgColor = fgColorTool.SelectedColor;
					bool fgIsDefault = fgColor.IsSystemColor && fgColor == System.Drawing.SystemColors.WindowText;

					if (fgIsDefault)
						info.ClearStyleAttributes(new string[]{ "color" });
					else
						info.ApplyStyle("color:" + ToString(fgColor), false);

					break;

				case "Back Color":
					PopupColorPickerTool bgColorTool = (PopupColorPickerTool)e.Tool;
					System.Drawing.Color bgColor = bgColorTool.SelectedColor;
					bool bgIsDefault = bgColor.IsSystemColor && bgColor == System.Drawing.SystemColors.Window;

					if (bgIsDefault)
						info.ClearStyleAttributes(new string[]{ "background-color" });
					else
						info.ApplyStyle("background-color:" + ToString(bgColor), false);

					break;

				// Font combo
				case "Font List":
					FontListTool fontListTool = (FontListTool)e.Tool;
					string fontName = (fontListTool.Value != null) ? fontListTool.Value.ToString() : null;

					if (fontName != null && fontName.Length > 0)
						info.ApplyStyle("font-family:" + fontName, false);

					break;

				// Size combo
				case "Font Size":
					ComboBoxTool fontSizeTool = (ComboBoxTool)e.Tool;
					int selectedIndex = fontSizeTool.SelectedIndex;

					ValueListItem vli = selectedIndex >= 0 ? fontSizeTool.ValueList.ValueListItems[selectedIndex] : null;
					if (vli != null && vli.DataValue != null)
					{
						string sizeStr = vli.DataValue.ToString();
						if (sizeStr != null && sizeStr.Length > 0)
							info.ApplyStyle("font-size:" + sizeStr, false);
						else
							info.ClearStyleAttributes(new string[]{ "font-size" });
					}
					break;
			}
		}
		#endregion //ToolValueChanged

		private void ultraFormattedTextEditor1_EditStateChanged(object sender, EditStateChangedEventArgs e)
		{
			// update the toolbars
            if (!this.isDelayedUpdateToolbarStates_ValueTabInProgress)
            {
                this.BeginInvoke(new System.Windows.Forms.MethodInvoker(this.DelayedUpdateToolbarStates_ValueTab));
                this.isDelayedUpdateToolbarStates_ValueTabInProgress = true;
            }

		}

        private bool isDelayedUpdateToolbarStates_ValueTabInProgress = false;
        private void DelayedUpdateToolbarStates_ValueTab()
        {
            try
            {
                if (this.IsValueTabSelected)
                    this.UpdateToolbarStates_ValueTab();
            }
            finally
            {
                this.isDelayedUpdateToolbarStates_ValueTabInProgress = false;
            }
        }

        private void ultraToolbarsManager1_AfterToolCloseup(object sender, ToolDropdownEventArgs e)
        {
            if (this.IsValueTabSelected)
                this.ultraFormattedTextEditor1.Focus();
            else if (this.IsRawTextTabSelected)
                this.txtXMLValue.Focus();
        }

        #endregion

        #region Properties

        private Infragistics.Win.FormattedLinkLabel.UltraFormattedLinkLabel FormattedLabel
		{
			get
			{
				if (this.formattedLabel == null)
				{
					this.formattedLabel = new Infragistics.Win.FormattedLinkLabel.UltraFormattedLinkLabel();
                    this.formattedLabel.ScrollBarDisplayStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarDisplayStyle.Never;

					this.formattedLabel.ParseError += new Infragistics.Win.FormattedLinkLabel.ParseErrorEventHandler(this.FormattedLabel_ParseError);
				}

				return this.formattedLabel;
			}
		}

		private Infragistics.Win.FormattedLinkLabel.FormattedTextEditInfo EditInfo
		{
			get
			{
				if (this.ultraFormattedTextEditor1 == null)
					return null;

				return this.ultraFormattedTextEditor1.EditInfo;
			}
		}

        #endregion //Properties

        #region Public Props

		/// <summary>
		/// Gets or sets the value of the editor.
		/// </summary>
		public object Value
		{
			get
			{
				return this.ultraFormattedTextEditor1.Value;
			}
			set
			{
				this.ultraFormattedTextEditor1.Value = value;
				this.txtXMLValue.Text = value != null ? value.ToString() : string.Empty;
			}
		}

        #endregion Public Props

        #region Dispose

        /// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#endregion 
        
        #region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			Infragistics.Win.UltraWinToolbars.UltraToolbar Main_Value = new Infragistics.Win.UltraWinToolbars.UltraToolbar("Main_Value");
			Infragistics.Win.UltraWinToolbars.FontListTool fontListTool1 = new Infragistics.Win.UltraWinToolbars.FontListTool("Font List");
			Infragistics.Win.UltraWinToolbars.ComboBoxTool fontSizeTool = new Infragistics.Win.UltraWinToolbars.ComboBoxTool("Font Size");
			Infragistics.Win.UltraWinToolbars.StateButtonTool boldTool = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Bold", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool italicsTool = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Italics", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool underlineTool = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Underline", "");
			Infragistics.Win.UltraWinToolbars.ButtonTool fontTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Font");
			Infragistics.Win.UltraWinToolbars.PopupColorPickerTool backColorTool = new Infragistics.Win.UltraWinToolbars.PopupColorPickerTool("Back Color");
			Infragistics.Win.UltraWinToolbars.PopupColorPickerTool textColorTool = new Infragistics.Win.UltraWinToolbars.PopupColorPickerTool("Text Color");
			Infragistics.Win.UltraWinToolbars.StateButtonTool leftAlignTool = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Left Align", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool centerTool = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Center", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool rightAlignTool = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Right Align", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool justifyTool = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Justify", "");
			Infragistics.Win.UltraWinToolbars.ButtonTool hyperlinkTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Hyperlink");
			Infragistics.Win.UltraWinToolbars.ButtonTool imageTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Image");
			Infragistics.Win.UltraWinToolbars.ButtonTool horizontalLineTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Horizontal Line");
			Infragistics.Win.UltraWinToolbars.ButtonTool paragraphTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Paragraph");
			Infragistics.Win.UltraWinToolbars.ButtonTool lineBreakTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Line Break");
			Infragistics.Win.UltraWinToolbars.ButtonTool lessThanTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Less than");
			Infragistics.Win.UltraWinToolbars.ButtonTool greaterThanTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Greater than");
			Infragistics.Win.UltraWinToolbars.ButtonTool ampersandTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Ampersand");
			Infragistics.Win.UltraWinToolbars.UltraToolbar Edit_Value = new Infragistics.Win.UltraWinToolbars.UltraToolbar("Edit_Value");
			Infragistics.Win.UltraWinToolbars.ButtonTool cutTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Cut");
			Infragistics.Win.UltraWinToolbars.ButtonTool copyTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Copy");
			Infragistics.Win.UltraWinToolbars.ButtonTool pasteTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Paste");
			Infragistics.Win.UltraWinToolbars.ButtonTool undoTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Undo");
			Infragistics.Win.UltraWinToolbars.ButtonTool redoTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Redo");
			Infragistics.Win.UltraWinToolbars.ButtonTool fontRawTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Font");
			Infragistics.Win.UltraWinToolbars.ButtonTool hyperlinkRawTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Hyperlink");
			Infragistics.Win.UltraWinToolbars.ButtonTool cutRawTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Cut");
			Infragistics.Win.UltraWinToolbars.ButtonTool copyRawTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Copy");
			Infragistics.Win.UltraWinToolbars.ButtonTool pasteRawTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Paste");
			Infragistics.Win.UltraWinToolbars.ButtonTool undoRawTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Undo");
			Infragistics.Win.UltraWinToolbars.ButtonTool lessThanRawTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Less than");
			Infragistics.Win.UltraWinToolbars.ButtonTool greaterThanRawTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Greater than");
			Infragistics.Win.UltraWinToolbars.ButtonTool lineBreakRawTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Line Break");
			Infragistics.Win.UltraWinToolbars.PopupMenuTool valueContextMenuTool = new Infragistics.Win.UltraWinToolbars.PopupMenuTool("Value Context Menu");
			Infragistics.Win.UltraWinToolbars.ButtonTool cutRaw2Tool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Cut");
			Infragistics.Win.UltraWinToolbars.ButtonTool copyRaw2Tool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Copy");
			Infragistics.Win.UltraWinToolbars.ButtonTool pasteRaw2Tool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Paste");
			Infragistics.Win.UltraWinToolbars.ButtonTool undoRaw2Tool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Undo");
			Infragistics.Win.UltraWinToolbars.StateButtonTool boldRawTool = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Bold", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool italicsRawTool = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Italics", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool underlineRawTool = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Underline", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool leftAlignRawTool = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Left Align", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool centerRawTool = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Center", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool rightAlignRawTool = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Right Align", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool justifyRawTool = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Justify", "");
			Infragistics.Win.UltraWinToolbars.ButtonTool hyperlinkRaw2Tool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Hyperlink");
			Infragistics.Win.UltraWinToolbars.ButtonTool imageRaw2Tool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Image");
			Infragistics.Win.UltraWinToolbars.ButtonTool horizontalLineRaw2Tool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Horizontal Line");
			Infragistics.Win.UltraWinToolbars.ButtonTool lineBreakRaw2Tool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Line Break");
			Infragistics.Win.UltraWinToolbars.ButtonTool lessThanRaw2Tool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Less than");
			Infragistics.Win.UltraWinToolbars.ButtonTool greaterThanRaw2Tool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Greater than");
			Infragistics.Win.UltraWinToolbars.ButtonTool imageRawTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Image");
			Infragistics.Win.UltraWinToolbars.ButtonTool horizontalLineRawTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Horizontal Line");
			Infragistics.Win.UltraWinToolbars.ButtonTool redoRawTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Redo");
			Infragistics.Win.UltraWinToolbars.ButtonTool ampersandRawTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Ampersand");
			Infragistics.Win.UltraWinToolbars.ButtonTool paragraphRawTool = new Infragistics.Win.UltraWinToolbars.ButtonTool("Paragraph");
			Infragistics.Win.UltraWinToolbars.FontListTool fontListToolRaw = new Infragistics.Win.UltraWinToolbars.FontListTool("Font List");
			Infragistics.Win.UltraWinToolbars.ComboBoxTool fontSizeToolRaw = new Infragistics.Win.UltraWinToolbars.ComboBoxTool("Font Size");
            Infragistics.Win.ValueList valueList = new ValueList (0);
			Infragistics.Win.UltraWinToolbars.PopupColorPickerTool textColorToolRaw = new Infragistics.Win.UltraWinToolbars.PopupColorPickerTool("Text Color");
			Infragistics.Win.UltraWinToolbars.StateButtonTool boldToolRaw = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Bold", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool italicsToolRaw = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Italics", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool underlineToolRaw = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Underline", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool justifyToolRaw = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Justify", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool rightAlignToolRaw = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Right Align", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool centerToolRaw = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Center", "");
			Infragistics.Win.UltraWinToolbars.StateButtonTool leftAlignToolRaw = new Infragistics.Win.UltraWinToolbars.StateButtonTool("Left Align", "");
			Infragistics.Win.UltraWinToolbars.PopupColorPickerTool popupColorPickerTool1 = new Infragistics.Win.UltraWinToolbars.PopupColorPickerTool("Back Color");
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(FormattedTextUIEditorForm));
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
			this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.ugValue = new Infragistics.Win.Misc.UltraGroupBox();
			this.ultraFormattedTextEditor1 = new Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor();
			this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.panel1 = new System.Windows.Forms.Panel();
			this.ugbPreview = new Infragistics.Win.Misc.UltraGroupBox();
			this.pnlPreview = new System.Windows.Forms.Panel();
			this.splitter2 = new System.Windows.Forms.Splitter();
			this.ugbStatus = new Infragistics.Win.Misc.UltraGroupBox();
			this.pnlStatus = new System.Windows.Forms.Panel();
			this.lblStatus = new Infragistics.Win.Misc.UltraLabel();
			this.ugbEdit = new Infragistics.Win.Misc.UltraGroupBox();
			this.txtXMLValue = new System.Windows.Forms.TextBox();
			this.btnOK = new Infragistics.Win.Misc.UltraButton();
			this.btnCancel = new Infragistics.Win.Misc.UltraButton();
			this.ultraToolbarsManager1 = new Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(this.components);
			this.imageList1 = new System.Windows.Forms.ImageList(this.components);
			this.pnlButtons = new System.Windows.Forms.Panel();
			this.fontDialog1 = new System.Windows.Forms.FontDialog();
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Left = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Right = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Top = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Bottom = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
			this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
			this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
			this.ultraTabPageControl2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ugValue)).BeginInit();
			this.ugValue.SuspendLayout();
			this.ultraTabPageControl1.SuspendLayout();
			this.panel1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ugbPreview)).BeginInit();
			this.ugbPreview.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ugbStatus)).BeginInit();
			this.ugbStatus.SuspendLayout();
			this.pnlStatus.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ugbEdit)).BeginInit();
			this.ugbEdit.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ultraToolbarsManager1)).BeginInit();
			this.pnlButtons.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
			this.ultraTabControl1.SuspendLayout();
			this.SuspendLayout();
			// 
			// ultraTabPageControl2
			// 
			this.ultraTabPageControl2.Controls.Add(this.ugValue);
			this.ultraTabPageControl2.Location = new System.Drawing.Point(1, 23);
			this.ultraTabPageControl2.Name = "ultraTabPageControl2";
			this.ultraTabPageControl2.Size = new System.Drawing.Size(812, 344);
			// 
			// ugValue
			// 
			this.ugValue.BackColorInternal = System.Drawing.SystemColors.Window;
			this.ugValue.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangularSolid;
			this.ugValue.Controls.Add(this.ultraFormattedTextEditor1);
			this.ugValue.Dock = System.Windows.Forms.DockStyle.Fill;
			this.ugValue.ForeColor = System.Drawing.SystemColors.WindowText;
			appearance2.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(192)), ((System.Byte)(192)), ((System.Byte)(255)));
			appearance2.BackColor2 = System.Drawing.Color.Blue;
			appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
			appearance2.ForeColor = System.Drawing.Color.White;
			this.ugValue.HeaderAppearance = appearance2;
			this.ugValue.Name = "ugValue";
			this.ugValue.Size = new System.Drawing.Size(812, 344);
			this.ugValue.TabIndex = 3;
			this.ugValue.Text = "Edit the value here";
			// 
			// ultraFormattedTextEditor1
			// 
			this.ultraFormattedTextEditor1.ContextMenuItems = Infragistics.Win.FormattedLinkLabel.FormattedTextMenuItems.All;
			this.ultraFormattedTextEditor1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.ultraFormattedTextEditor1.HideSelection = false;
			this.ultraFormattedTextEditor1.Location = new System.Drawing.Point(1, 16);
			this.ultraFormattedTextEditor1.Name = "ultraFormattedTextEditor1";
			this.ultraFormattedTextEditor1.Size = new System.Drawing.Size(810, 327);
			this.ultraFormattedTextEditor1.TabIndex = 5;
			this.ultraFormattedTextEditor1.Value = "";
			this.ultraFormattedTextEditor1.EditStateChanged += new Infragistics.Win.FormattedLinkLabel.EditStateChangedEventHandler(this.ultraFormattedTextEditor1_EditStateChanged);
			this.ultraFormattedTextEditor1.ValueChanged += new System.EventHandler(this.ultraFormattedTextEditor1_ValueChanged);
			// 
			// ultraTabPageControl1
			// 
			this.ultraTabPageControl1.Controls.Add(this.panel1);
			this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000, -10000);
			this.ultraTabPageControl1.Name = "ultraTabPageControl1";
			this.ultraTabPageControl1.Size = new System.Drawing.Size(812, 370);
			// 
			// panel1
			// 
			this.panel1.BackColor = System.Drawing.SystemColors.Window;
			this.panel1.Controls.Add(this.ugbPreview);
			this.panel1.Controls.Add(this.splitter2);
			this.panel1.Controls.Add(this.ugbStatus);
			this.panel1.Controls.Add(this.ugbEdit);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel1.ForeColor = System.Drawing.SystemColors.WindowText;
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(812, 370);
			this.panel1.TabIndex = 15;
			// 
			// ugbPreview
			// 
			this.ugbPreview.BackColorInternal = System.Drawing.SystemColors.Window;
			this.ugbPreview.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangularSolid;
			this.ugbPreview.Controls.Add(this.pnlPreview);
			this.ugbPreview.Dock = System.Windows.Forms.DockStyle.Fill;
			this.ugbPreview.ForeColor = System.Drawing.SystemColors.WindowText;
			appearance3.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(192)), ((System.Byte)(192)), ((System.Byte)(255)));
			appearance3.BackColor2 = System.Drawing.Color.Blue;
			appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
			appearance3.ForeColor = System.Drawing.Color.White;
			this.ugbPreview.HeaderAppearance = appearance3;
			this.ugbPreview.Location = new System.Drawing.Point(0, 167);
			this.ugbPreview.Name = "ugbPreview";
			this.ugbPreview.Size = new System.Drawing.Size(812, 150);
			this.ugbPreview.TabIndex = 1;
			this.ugbPreview.Text = "Preview";
			// 
			// pnlPreview
			// 
			this.pnlPreview.Dock = System.Windows.Forms.DockStyle.Fill;
			this.pnlPreview.Location = new System.Drawing.Point(1, 16);
			this.pnlPreview.Name = "pnlPreview";
			this.pnlPreview.Size = new System.Drawing.Size(810, 133);
			this.pnlPreview.TabIndex = 0;
			// 
			// splitter2
			// 
			this.splitter2.Dock = System.Windows.Forms.DockStyle.Top;
			this.splitter2.Location = new System.Drawing.Point(0, 159);
			this.splitter2.Name = "splitter2";
			this.splitter2.Size = new System.Drawing.Size(812, 8);
			this.splitter2.TabIndex = 4;
			this.splitter2.TabStop = false;
			// 
			// ugbStatus
			// 
			this.ugbStatus.BackColorInternal = System.Drawing.SystemColors.Window;
			this.ugbStatus.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangularSolid;
			this.ugbStatus.Controls.Add(this.pnlStatus);
			this.ugbStatus.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.ugbStatus.ForeColor = System.Drawing.SystemColors.WindowText;
			appearance4.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(192)), ((System.Byte)(192)), ((System.Byte)(255)));
			appearance4.BackColor2 = System.Drawing.Color.Blue;
			appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
			appearance4.ForeColor = System.Drawing.Color.White;
			this.ugbStatus.HeaderAppearance = appearance4;
			this.ugbStatus.Location = new System.Drawing.Point(0, 317);
			this.ugbStatus.Name = "ugbStatus";
			this.ugbStatus.Size = new System.Drawing.Size(812, 53);
			this.ugbStatus.TabIndex = 2;
			this.ugbStatus.Text = "Status";
			// 
			// pnlStatus
			// 
			this.pnlStatus.Controls.Add(this.lblStatus);
			this.pnlStatus.Location = new System.Drawing.Point(1, 18);
			this.pnlStatus.Name = "pnlStatus";
			this.pnlStatus.Size = new System.Drawing.Size(488, 110);
			this.pnlStatus.TabIndex = 0;
			// 
			// lblStatus
			// 
			this.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill;
			this.lblStatus.Name = "lblStatus";
			this.lblStatus.Size = new System.Drawing.Size(488, 110);
			this.lblStatus.TabIndex = 0;
			// 
			// ugbEdit
			// 
			this.ugbEdit.BackColorInternal = System.Drawing.SystemColors.Window;
			this.ugbEdit.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangularSolid;
			this.ugbEdit.Controls.Add(this.txtXMLValue);
			this.ugbEdit.Dock = System.Windows.Forms.DockStyle.Top;
			this.ugbEdit.ForeColor = System.Drawing.SystemColors.WindowText;
			appearance5.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(192)), ((System.Byte)(192)), ((System.Byte)(255)));
			appearance5.BackColor2 = System.Drawing.Color.Blue;
			appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
			appearance5.ForeColor = System.Drawing.Color.White;
			this.ugbEdit.HeaderAppearance = appearance5;
			this.ugbEdit.Name = "ugbEdit";
			this.ugbEdit.Size = new System.Drawing.Size(812, 159);
			this.ugbEdit.TabIndex = 0;
			this.ugbEdit.Text = "Edit the value here as raw text";
			// 
			// txtXMLValue
			// 
			this.txtXMLValue.AcceptsReturn = true;
			this.ultraToolbarsManager1.SetContextMenuUltra(this.txtXMLValue, "Value Context Menu");
			this.txtXMLValue.Dock = System.Windows.Forms.DockStyle.Fill;
			this.txtXMLValue.HideSelection = false;
			this.txtXMLValue.Location = new System.Drawing.Point(1, 16);
			this.txtXMLValue.Multiline = true;
			this.txtXMLValue.Name = "txtXMLValue";
			this.txtXMLValue.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
			this.txtXMLValue.Size = new System.Drawing.Size(810, 142);
			this.txtXMLValue.TabIndex = 0;
			this.txtXMLValue.Text = "";
			this.txtXMLValue.TextChanged += new System.EventHandler(this.textBox1_TextChanged);
			this.txtXMLValue.Leave += new System.EventHandler(this.txtXMLValue_Leave);
			this.txtXMLValue.Enter += new System.EventHandler(this.txtXMLValue_Enter);
			// 
			// btnOK
			// 
			this.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
			this.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.btnOK.Location = new System.Drawing.Point(604, 8);
			this.btnOK.Name = "btnOK";
			this.btnOK.Size = new System.Drawing.Size(88, 27);
			this.btnOK.TabIndex = 0;
			this.btnOK.Text = "&Ok";
			// 
			// btnCancel
			// 
			this.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
			this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.btnCancel.Location = new System.Drawing.Point(714, 8);
			this.btnCancel.Name = "btnCancel";
			this.btnCancel.Size = new System.Drawing.Size(87, 27);
			this.btnCancel.TabIndex = 1;
			this.btnCancel.Text = "&Cancel";
			// 
			// ultraToolbarsManager1
			// 
			this.ultraToolbarsManager1.DesignerFlags = 1;
			this.ultraToolbarsManager1.DockWithinContainer = this;
			this.ultraToolbarsManager1.ImageTransparentColor = System.Drawing.Color.Magenta;
			this.ultraToolbarsManager1.LockToolbars = true;
			this.ultraToolbarsManager1.RuntimeCustomizationOptions = Infragistics.Win.UltraWinToolbars.RuntimeCustomizationOptions.None;
			this.ultraToolbarsManager1.ShowFullMenusDelay = 500;
			this.ultraToolbarsManager1.ShowQuickCustomizeButton = false;
			this.ultraToolbarsManager1.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.OfficeXP;
			Main_Value.DockedColumn = 0;
			Main_Value.DockedRow = 0;
			Main_Value.FloatingLocation = new System.Drawing.Point(61, 237);
			Main_Value.FloatingSize = new System.Drawing.Size(196, 24);
			Main_Value.Text = "Main_Value";
			fontListTool1.InstanceProps.IsFirstInGroup = true;
			boldTool.InstanceProps.IsFirstInGroup = true;
			backColorTool.InstanceProps.IsFirstInGroup = true;
			leftAlignTool.InstanceProps.IsFirstInGroup = true;
			hyperlinkTool.InstanceProps.IsFirstInGroup = true;
			lineBreakTool.InstanceProps.IsFirstInGroup = true;
			Main_Value.Tools.AddRange(new Infragistics.Win.UltraWinToolbars.ToolBase[] {
																						   fontListTool1,
																						   fontSizeTool,
																						   boldTool,
																						   italicsTool,
																						   underlineTool,
																						   fontTool,
																						   backColorTool,
																						   textColorTool,
																						   leftAlignTool,
																						   centerTool,
																						   rightAlignTool,
																						   justifyTool,
																						   hyperlinkTool,
																						   imageTool,
																						   horizontalLineTool,
																						   paragraphTool,
																						   lineBreakTool,
																						   lessThanTool,
																						   greaterThanTool,
																						   ampersandTool});
			Edit_Value.DockedColumn = 0;
			Edit_Value.DockedRow = 1;
			Edit_Value.FloatingLocation = new System.Drawing.Point(45, 248);
			Edit_Value.FloatingSize = new System.Drawing.Size(108, 22);
			Edit_Value.Text = "Edit_Value";
			undoTool.InstanceProps.IsFirstInGroup = true;
			Edit_Value.Tools.AddRange(new Infragistics.Win.UltraWinToolbars.ToolBase[] {
																						  cutTool,
																						  copyTool,
																						  pasteTool,
																						  undoTool,
																						  redoTool});
			this.ultraToolbarsManager1.Toolbars.AddRange(new Infragistics.Win.UltraWinToolbars.UltraToolbar[] {
																												 Main_Value,
																												 Edit_Value});
			fontRawTool.SharedProps.Caption = "Font";
			fontRawTool.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftF;
			hyperlinkRawTool.SharedProps.Caption = "Hyperlink";
			hyperlinkRawTool.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlK;
			cutRawTool.SharedProps.Caption = "Cut";
			cutRawTool.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlX;
			copyRawTool.SharedProps.Caption = "Copy";
			copyRawTool.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlC;
			pasteRawTool.SharedProps.Caption = "Paste";
			pasteRawTool.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlV;
			undoRawTool.SharedProps.Caption = "Undo";
			undoRawTool.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlZ;
			lessThanRawTool.SharedProps.Caption = "<";
			lessThanRawTool.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText;
			lessThanRawTool.SharedProps.ToolTipText = "Insert a \'less than\' symbol";
			greaterThanRawTool.SharedProps.Caption = ">";
			greaterThanRawTool.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText;
			greaterThanRawTool.SharedProps.ToolTipText = "Insert a \'greater than\' symbol";
			lineBreakRawTool.SharedProps.Caption = "BR";
			lineBreakRawTool.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText;
			lineBreakRawTool.SharedProps.ToolTipText = "Insert a line break";
			valueContextMenuTool.SharedProps.Caption = "Value Context Menu";
			undoRaw2Tool.InstanceProps.IsFirstInGroup = true;
			boldRawTool.InstanceProps.IsFirstInGroup = true;
			leftAlignRawTool.InstanceProps.IsFirstInGroup = true;
			hyperlinkRaw2Tool.InstanceProps.IsFirstInGroup = true;
			lineBreakRaw2Tool.InstanceProps.IsFirstInGroup = true;
			lessThanRaw2Tool.InstanceProps.IsFirstInGroup = true;
			valueContextMenuTool.Tools.AddRange(new Infragistics.Win.UltraWinToolbars.ToolBase[] {
																									 cutRaw2Tool,
																									 copyRaw2Tool,
																									 pasteRaw2Tool,
																									 undoRaw2Tool,
																									 boldRawTool,
																									 italicsRawTool,
																									 underlineRawTool,
																									 leftAlignRawTool,
																									 centerRawTool,
																									 rightAlignRawTool,
																									 justifyRawTool,
																									 hyperlinkRaw2Tool,
																									 imageRaw2Tool,
																									 horizontalLineRaw2Tool,
																									 lineBreakRaw2Tool,
																									 lessThanRaw2Tool,
																									 greaterThanRaw2Tool});
			imageRawTool.SharedProps.Caption = "Image";
			imageRawTool.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars;
			horizontalLineRawTool.SharedProps.Caption = "Horizontal Line";
			horizontalLineRawTool.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars;
			redoRawTool.SharedProps.Caption = "Redo";
			redoRawTool.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars;
			ampersandRawTool.SharedProps.Caption = "&&";
			ampersandRawTool.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText;
			ampersandRawTool.SharedProps.ToolTipText = "Insert a \'&\' symbol";
			paragraphRawTool.SharedProps.Caption = "Paragraph";
			paragraphRawTool.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars;
			fontListToolRaw.SharedProps.Caption = "Font";
			fontSizeToolRaw.DropDownStyle = Infragistics.Win.DropDownStyle.Default;
			fontSizeToolRaw.SharedProps.Caption = "Font Size";
			fontSizeToolRaw.SharedProps.Width = 80;
            fontSizeToolRaw.ValueList = valueList;
			textColorToolRaw.ReplaceableColor = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(51)), ((System.Byte)(153)));
			textColorToolRaw.SharedProps.Caption = "Text Color";
			boldToolRaw.SharedProps.Caption = "Bold";
			boldToolRaw.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlB;
			italicsToolRaw.SharedProps.Caption = "Italics";
			italicsToolRaw.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlI;
			underlineToolRaw.SharedProps.Caption = "Underline";
			underlineToolRaw.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlU;
			justifyToolRaw.SharedProps.Caption = "Justify";
			justifyToolRaw.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlJ;
			rightAlignToolRaw.SharedProps.Caption = "Right Align";
			rightAlignToolRaw.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlR;
			centerToolRaw.SharedProps.Caption = "Center";
			centerToolRaw.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlE;
			leftAlignToolRaw.SharedProps.Caption = "Left Align";
			leftAlignToolRaw.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlL;
			popupColorPickerTool1.ReplaceableColor = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(51)), ((System.Byte)(153)));
			popupColorPickerTool1.SharedProps.Caption = "BackColor";
			this.ultraToolbarsManager1.Tools.AddRange(new Infragistics.Win.UltraWinToolbars.ToolBase[] {
																										 fontRawTool,
																										 hyperlinkRawTool,
																										 cutRawTool,
																										 copyRawTool,
																										 pasteRawTool,
																										 undoRawTool,
																										 lessThanRawTool,
																										 greaterThanRawTool,
																										 lineBreakRawTool,
																										 valueContextMenuTool,
																										 imageRawTool,
																										 horizontalLineRawTool,
																										 redoRawTool,
																										 ampersandRawTool,
																										 paragraphRawTool,
																										 fontListToolRaw,
																										 fontSizeToolRaw,
																										 textColorToolRaw,
																										 boldToolRaw,
																										 italicsToolRaw,
																										 underlineToolRaw,
																										 justifyToolRaw,
																										 rightAlignToolRaw,
																										 centerToolRaw,
																										 leftAlignToolRaw,
																										 popupColorPickerTool1});
			this.ultraToolbarsManager1.BeforeToolbarListDropdown += new Infragistics.Win.UltraWinToolbars.BeforeToolbarListDropdownEventHandler(this.ultraToolbarsManager1_BeforeToolbarListDropdown);
			this.ultraToolbarsManager1.ToolValueChanged += new Infragistics.Win.UltraWinToolbars.ToolEventHandler(this.ultraToolbarsManager1_ToolValueChanged);
			this.ultraToolbarsManager1.ToolClick += new Infragistics.Win.UltraWinToolbars.ToolClickEventHandler(this.ultraToolbarsManager1_ToolClick);
			this.ultraToolbarsManager1.AfterToolCloseup += new Infragistics.Win.UltraWinToolbars.ToolDropdownEventHandler(this.ultraToolbarsManager1_AfterToolCloseup);
			// 
			// imageList1
			// 
			this.imageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit;
			this.imageList1.ImageSize = new System.Drawing.Size(16, 16);
			this.imageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList1.ImageStream")));
			this.imageList1.TransparentColor = System.Drawing.Color.Transparent;
			// 
			// pnlButtons
			// 
			this.pnlButtons.Controls.Add(this.btnOK);
			this.pnlButtons.Controls.Add(this.btnCancel);
			this.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.pnlButtons.Location = new System.Drawing.Point(0, 448);
			this.pnlButtons.Name = "pnlButtons";
			this.pnlButtons.Size = new System.Drawing.Size(816, 45);
			this.pnlButtons.TabIndex = 10;
			// 
			// fontDialog1
			// 
			this.fontDialog1.AllowScriptChange = false;
			this.fontDialog1.AllowVectorFonts = false;
			this.fontDialog1.AllowVerticalFonts = false;
			this.fontDialog1.ShowEffects = false;
			// 
			// _FormattedTextUIEditorForm_Toolbars_Dock_Area_Left
			// 
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grip;
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(158)), ((System.Byte)(190)), ((System.Byte)(245)));
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left;
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.WindowText;
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Left.Location = new System.Drawing.Point(0, 78);
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Left.Name = "_FormattedTextUIEditorForm_Toolbars_Dock_Area_Left";
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Left.Size = new System.Drawing.Size(0, 415);
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Left.ToolbarsManager = this.ultraToolbarsManager1;
			// 
			// _FormattedTextUIEditorForm_Toolbars_Dock_Area_Right
			// 
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grip;
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(158)), ((System.Byte)(190)), ((System.Byte)(245)));
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right;
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.WindowText;
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Right.Location = new System.Drawing.Point(816, 78);
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Right.Name = "_FormattedTextUIEditorForm_Toolbars_Dock_Area_Right";
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Right.Size = new System.Drawing.Size(0, 415);
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Right.ToolbarsManager = this.ultraToolbarsManager1;
			// 
			// _FormattedTextUIEditorForm_Toolbars_Dock_Area_Top
			// 
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grip;
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(158)), ((System.Byte)(190)), ((System.Byte)(245)));
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top;
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.WindowText;
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Top.Name = "_FormattedTextUIEditorForm_Toolbars_Dock_Area_Top";
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Top.Size = new System.Drawing.Size(816, 78);
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Top.ToolbarsManager = this.ultraToolbarsManager1;
			// 
			// _FormattedTextUIEditorForm_Toolbars_Dock_Area_Bottom
			// 
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grip;
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(158)), ((System.Byte)(190)), ((System.Byte)(245)));
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom;
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.WindowText;
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Bottom.Location = new System.Drawing.Point(0, 493);
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Bottom.Name = "_FormattedTextUIEditorForm_Toolbars_Dock_Area_Bottom";
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Bottom.Size = new System.Drawing.Size(816, 0);
			this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Bottom.ToolbarsManager = this.ultraToolbarsManager1;
			// 
			// ultraTabControl1
			// 
			this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
			this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
			this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
			this.ultraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.ultraTabControl1.Location = new System.Drawing.Point(0, 78);
			this.ultraTabControl1.Name = "ultraTabControl1";
			this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
			this.ultraTabControl1.Size = new System.Drawing.Size(816, 370);
			this.ultraTabControl1.TabIndex = 20;
			ultraTab1.Key = "Value";
			ultraTab1.TabPage = this.ultraTabPageControl2;
			ultraTab1.Text = "Edit Value as Formatted Text";
			ultraTab2.Key = "RawText";
			ultraTab2.TabPage = this.ultraTabPageControl1;
			ultraTab2.Text = "Edit Value as Raw Text";
			this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
																									   ultraTab1,
																									   ultraTab2});
			this.ultraTabControl1.SelectedTabChanged += new Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventHandler(this.ultraTabControl1_SelectedTabChanged);
			this.ultraTabControl1.SelectedTabChanging += new Infragistics.Win.UltraWinTabControl.SelectedTabChangingEventHandler(this.ultraTabControl1_SelectedTabChanging);
			// 
			// ultraTabSharedControlsPage1
			// 
			this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
			this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
			this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(812, 344);
			// 
			// FormattedTextUIEditorForm
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.SystemColors.Window;
			this.ClientSize = new System.Drawing.Size(816, 493);
			this.Controls.Add(this.ultraTabControl1);
			this.Controls.Add(this.pnlButtons);
			this.Controls.Add(this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Left);
			this.Controls.Add(this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Right);
			this.Controls.Add(this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Top);
			this.Controls.Add(this._FormattedTextUIEditorForm_Toolbars_Dock_Area_Bottom);
			this.ForeColor = System.Drawing.SystemColors.WindowText;
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow;
			this.Name = "FormattedTextUIEditorForm";
			this.Text = "Edit Formatted Text";
			this.Closing += new System.ComponentModel.CancelEventHandler(this.FormattedTextUIEditorForm_Closing);
			this.Load += new System.EventHandler(this.FormattedTextUIEditorForm_Load);
			this.ultraTabPageControl2.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ugValue)).EndInit();
			this.ugValue.ResumeLayout(false);
			this.ultraTabPageControl1.ResumeLayout(false);
			this.panel1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ugbPreview)).EndInit();
			this.ugbPreview.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ugbStatus)).EndInit();
			this.ugbStatus.ResumeLayout(false);
			this.pnlStatus.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ugbEdit)).EndInit();
			this.ugbEdit.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ultraToolbarsManager1)).EndInit();
			this.pnlButtons.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
			this.ultraTabControl1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion


	}
}
