/*
 * Runs a modal font dialog that collects a face, point size, text and background colors and
 * bold/italic/underline, and renders them as CSS-like style text and a <font> tag wrapper for
 * formatted link label markup. A host calls ISupportDialog.Initialize with a settings Hashtable,
 * then ShowDialog, then reads Result. Most control change handlers set a per-field changed flag
 * and call UpdatePreview, which wraps the preview text in a span styled by GetStyleString. Reset
 * buttons blank a field and record the click, so Result can list attributes to clear. Pack sizes
 * the form from its two layout managers and is deferred to Load when the form is not yet created
 * and visible.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Text;

using Infragistics.Win.Layout;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.FormattedLinkLabel;

namespace Infragistics.Win.SupportDialogs.FormattedTextEditor
{
	public class FontDialog : System.Windows.Forms.Form, Infragistics.Win.FormattedLinkLabel.ISupportDialog
	{
		#region Private Variables

		private System.Windows.Forms.Panel pnlButtons;
		private Infragistics.Win.Misc.UltraButton btnOK;
		private Infragistics.Win.Misc.UltraButton btnCancel;
		private Infragistics.Win.Misc.UltraGroupBox ugbEdit;
		private System.Windows.Forms.Panel pnlEdit;
		private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _pnlEdit_Toolbars_Dock_Area_Left;
		private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _pnlEdit_Toolbars_Dock_Area_Right;
		private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _pnlEdit_Toolbars_Dock_Area_Top;
		private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _pnlEdit_Toolbars_Dock_Area_Bottom;
		private Infragistics.Win.UltraWinEditors.UltraColorPicker cpForeColor;
		private Infragistics.Win.Misc.UltraLabel lblForeColor;
		private Infragistics.Win.Misc.UltraLabel lblBackColor;
		private Infragistics.Win.UltraWinEditors.UltraColorPicker cpBackColor;
		private Infragistics.Win.Misc.UltraButton btnResetFontForeColor;
		private Infragistics.Win.Misc.UltraButton btnResetFontBackColor;
		private Infragistics.Win.Misc.UltraGroupBox ugbPreview;
		private Infragistics.Win.FormattedLinkLabel.UltraFormattedLinkLabel lblPreview;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBold;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkItalic;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkUnderline;
		private Infragistics.Win.Misc.UltraButton btnResetFontSize;
		private Infragistics.Win.Misc.UltraButton btnResetFontName;
		private Infragistics.Win.UltraWinEditors.UltraComboEditor cbSize;
		private Infragistics.Win.Misc.UltraLabel lblSize;
		private Infragistics.Win.UltraWinEditors.UltraFontNameEditor ufneName;
		private Infragistics.Win.Misc.UltraLabel lblFontName;
		private System.Windows.Forms.Panel pnlCheckBoxes;
		private System.Windows.Forms.Panel pnlColors;
		private System.Windows.Forms.Panel pnlFontName;
		private Infragistics.Win.Misc.UltraGridBagLayoutManager lbPnlEdit;

		/// <summary>
		/// Text placed between Prefix and PostFix by FontTag; it is set only through
		/// InitializeDisplayText, and when it is null string.Format outputs just the tags.
		/// </summary>
		private string displayText = null;
		/// <summary>
		/// Comes from the "preview_text" setting; when it is null or empty, UpdatePreview uses the
		/// localized sample text instead.
		/// </summary>
		private string previewText = null;

		private Infragistics.Win.Misc.UltraGridBagLayoutManager lmDialog;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;

		/// <summary>
		/// Set by the control event handlers and cleared at the end of Initialize; Result ORs them
		/// into "modified". The bold, italic and underline flags also decide whether GetStyleString
		/// writes those properties at all.
		/// </summary>
		private bool nameChanged = false;
		private bool sizeChanged = false;
		private bool foreColorChanged = false;
		private bool backColorChanged = false;
		private bool boldChanged = false;
		private bool italicChanged = false;
		private bool underlineChanged = false;

		/// <summary>
		/// Set by the reset buttons; Result uses each one only while its field is still empty, to
		/// report that attribute as one to clear.
		/// </summary>
		private bool resetNameClicked = false;
		private bool resetSizeClicked = false;
		private bool resetForeColorClicked = false;
		private bool resetBackColorClicked = false;

		/// <summary>
		/// Records a Pack request made before the form was created and visible, so FontDialog_Load
		/// can run it then.
		/// </summary>
		private bool needsToPack = false;

		#endregion //Private Variables

		#region Constructor

		public FontDialog() :
		base()
		{
			// Must come first, because the following calls use controls that InitializeComponent
			// creates.
			InitializeComponent();

			Design.DesignerUtilities.ApplyOffice2003Gradient(this.ugbEdit.HeaderAppearance);
			Design.DesignerUtilities.ApplyOffice2003Gradient(this.ugbPreview.HeaderAppearance);

			InitializeWithResourceStrings();
			// Runs after the resource strings are loaded; it fills the size list and blanks every
			// field.
			InitializeControls();
		}

		#endregion //Constructor

		#region Dispose

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#endregion //Dispose

		#region Component Designer generated code

		#region Control Definitions
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			this.pnlButtons = new System.Windows.Forms.Panel();
			this.btnOK = new Infragistics.Win.Misc.UltraButton();
			this.btnCancel = new Infragistics.Win.Misc.UltraButton();
			this.ugbEdit = new Infragistics.Win.Misc.UltraGroupBox();
			this.pnlEdit = new System.Windows.Forms.Panel();
			this.pnlColors = new System.Windows.Forms.Panel();
			this.btnResetFontForeColor = new Infragistics.Win.Misc.UltraButton();
			this.btnResetFontBackColor = new Infragistics.Win.Misc.UltraButton();
			this.cpForeColor = new Infragistics.Win.UltraWinEditors.UltraColorPicker();
			this.lblBackColor = new Infragistics.Win.Misc.UltraLabel();
			this.cpBackColor = new Infragistics.Win.UltraWinEditors.UltraColorPicker();
			this.lblForeColor = new Infragistics.Win.Misc.UltraLabel();
			this.pnlCheckBoxes = new System.Windows.Forms.Panel();
			this.chkBold = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkItalic = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkUnderline = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this._pnlEdit_Toolbars_Dock_Area_Left = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
			this._pnlEdit_Toolbars_Dock_Area_Right = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
			this._pnlEdit_Toolbars_Dock_Area_Top = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
			this._pnlEdit_Toolbars_Dock_Area_Bottom = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
			this.pnlFontName = new System.Windows.Forms.Panel();
			this.btnResetFontSize = new Infragistics.Win.Misc.UltraButton();
			this.btnResetFontName = new Infragistics.Win.Misc.UltraButton();
			this.cbSize = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.lblSize = new Infragistics.Win.Misc.UltraLabel();
			this.ufneName = new Infragistics.Win.UltraWinEditors.UltraFontNameEditor();
			this.lblFontName = new Infragistics.Win.Misc.UltraLabel();
			this.lmDialog = new Infragistics.Win.Misc.UltraGridBagLayoutManager(this.components);
			this.ugbPreview = new Infragistics.Win.Misc.UltraGroupBox();
			this.lblPreview = new Infragistics.Win.FormattedLinkLabel.UltraFormattedLinkLabel();
			this.lbPnlEdit = new Infragistics.Win.Misc.UltraGridBagLayoutManager(this.components);
			this.pnlButtons.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ugbEdit)).BeginInit();
			this.ugbEdit.SuspendLayout();
			this.pnlEdit.SuspendLayout();
			this.pnlColors.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.cpForeColor)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.cpBackColor)).BeginInit();
			this.pnlCheckBoxes.SuspendLayout();
			this.pnlFontName.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.cbSize)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ufneName)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.lmDialog)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ugbPreview)).BeginInit();
			this.ugbPreview.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.lbPnlEdit)).BeginInit();
			this.SuspendLayout();
			// 
			// pnlButtons
			// 
			this.pnlButtons.Controls.Add(this.btnOK);
			this.pnlButtons.Controls.Add(this.btnCancel);
			GridBagConstraint gridBagConstraint1 = new GridBagConstraint();
			gridBagConstraint1.Fill = Infragistics.Win.Layout.FillType.Horizontal;
			gridBagConstraint1.OriginX = 0;
			gridBagConstraint1.OriginY = 2;
			this.lmDialog.SetGridBagConstraint(this.pnlButtons, gridBagConstraint1);
			this.pnlButtons.Location = new System.Drawing.Point(0, 273);
			this.pnlButtons.Name = "pnlButtons";
			this.lmDialog.SetPreferredSize(this.pnlButtons, new System.Drawing.Size(418, 46));
			this.pnlButtons.Size = new System.Drawing.Size(426, 46);
			this.pnlButtons.TabIndex = 2;
			// 
			// btnOK
			// 
			this.btnOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.btnOK.Location = new System.Drawing.Point(214, 8);
			this.btnOK.Name = "btnOK";
			this.btnOK.Size = new System.Drawing.Size(88, 27);
			this.btnOK.TabIndex = 0;
			this.btnOK.Text = "&Ok";
			// 
			// btnCancel
			// 
			this.btnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.btnCancel.Location = new System.Drawing.Point(324, 8);
			this.btnCancel.Name = "btnCancel";
			this.btnCancel.Size = new System.Drawing.Size(88, 27);
			this.btnCancel.TabIndex = 1;
			this.btnCancel.Text = "&Cancel";
			// 
			// ugbEdit
			// 
			this.ugbEdit.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSoftFlat;
			this.ugbEdit.Controls.Add(this.pnlEdit);
			GridBagConstraint gridBagConstraint2 = new GridBagConstraint();
			gridBagConstraint2.Fill = Infragistics.Win.Layout.FillType.Horizontal;
			gridBagConstraint2.OriginX = 0;
			gridBagConstraint2.OriginY = 0;
			this.lmDialog.SetGridBagConstraint(this.ugbEdit, gridBagConstraint2);
			appearance1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(192)), ((System.Byte)(192)), ((System.Byte)(255)));
			appearance1.BackColor2 = System.Drawing.Color.Blue;
			appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
			appearance1.ForeColor = System.Drawing.Color.White;
			this.ugbEdit.HeaderAppearance = appearance1;
			this.ugbEdit.Name = "ugbEdit";
			this.ugbEdit.Size = new System.Drawing.Size(426, 168);
			this.ugbEdit.TabIndex = 0;
			this.ugbEdit.Text = "Edit Font information here";
			// 
			// pnlEdit
			// 
			this.pnlEdit.Controls.Add(this.pnlColors);
			this.pnlEdit.Controls.Add(this.pnlCheckBoxes);
			this.pnlEdit.Controls.Add(this._pnlEdit_Toolbars_Dock_Area_Left);
			this.pnlEdit.Controls.Add(this._pnlEdit_Toolbars_Dock_Area_Right);
			this.pnlEdit.Controls.Add(this._pnlEdit_Toolbars_Dock_Area_Top);
			this.pnlEdit.Controls.Add(this._pnlEdit_Toolbars_Dock_Area_Bottom);
			this.pnlEdit.Controls.Add(this.pnlFontName);
			this.pnlEdit.Dock = System.Windows.Forms.DockStyle.Fill;
			this.pnlEdit.Location = new System.Drawing.Point(1, 16);
			this.pnlEdit.Name = "pnlEdit";
			this.pnlEdit.Size = new System.Drawing.Size(424, 151);
			this.pnlEdit.TabIndex = 0;
			// 
			// pnlColors
			// 
			this.pnlColors.Controls.Add(this.btnResetFontForeColor);
			this.pnlColors.Controls.Add(this.btnResetFontBackColor);
			this.pnlColors.Controls.Add(this.cpForeColor);
			this.pnlColors.Controls.Add(this.lblBackColor);
			this.pnlColors.Controls.Add(this.cpBackColor);
			this.pnlColors.Controls.Add(this.lblForeColor);
			GridBagConstraint gridBagConstraint3 = new GridBagConstraint();
			gridBagConstraint3.OriginX = 0;
			gridBagConstraint3.OriginY = 2;
			this.lbPnlEdit.SetGridBagConstraint(this.pnlColors, gridBagConstraint3);
			this.pnlColors.Location = new System.Drawing.Point(0, 88);
			this.pnlColors.Name = "pnlColors";
			this.pnlColors.Size = new System.Drawing.Size(424, 64);
			this.pnlColors.TabIndex = 28;
			// 
			// btnResetFontForeColor
			// 
			this.btnResetFontForeColor.Location = new System.Drawing.Point(144, 32);
			this.btnResetFontForeColor.Name = "btnResetFontForeColor";
			this.btnResetFontForeColor.Size = new System.Drawing.Size(58, 23);
			this.btnResetFontForeColor.TabIndex = 18;
			this.btnResetFontForeColor.Text = "Reset";
			this.btnResetFontForeColor.Click += new System.EventHandler(this.btnResetFontForeColor_Click);
			// 
			// btnResetFontBackColor
			// 
			this.btnResetFontBackColor.Location = new System.Drawing.Point(360, 32);
			this.btnResetFontBackColor.Name = "btnResetFontBackColor";
			this.btnResetFontBackColor.Size = new System.Drawing.Size(58, 23);
			this.btnResetFontBackColor.TabIndex = 19;
			this.btnResetFontBackColor.Text = "Reset";
			this.btnResetFontBackColor.Click += new System.EventHandler(this.btnResetFontBackColor_Click);
			// 
			// cpForeColor
			// 
			this.cpForeColor.Location = new System.Drawing.Point(8, 32);
			this.cpForeColor.Name = "cpForeColor";
			this.cpForeColor.Size = new System.Drawing.Size(132, 21);
			this.cpForeColor.TabIndex = 12;
			this.cpForeColor.Text = "Control";
			this.cpForeColor.ColorChanged += new System.EventHandler(this.cpForeColor_ColorChanged);
			this.cpForeColor.ValueChanged += new System.EventHandler(this.control_ValueChanged);
			// 
			// lblBackColor
			// 
			appearance2.TextVAlignAsString = "Middle";
			this.lblBackColor.Appearance = appearance2;
			this.lblBackColor.Location = new System.Drawing.Point(223, 8);
			this.lblBackColor.Name = "lblBackColor";
			this.lblBackColor.Size = new System.Drawing.Size(190, 22);
			this.lblBackColor.TabIndex = 15;
			this.lblBackColor.Text = "Back&ground Color";
			// 
			// cpBackColor
			// 
			this.cpBackColor.Location = new System.Drawing.Point(223, 32);
			this.cpBackColor.Name = "cpBackColor";
			this.cpBackColor.Size = new System.Drawing.Size(132, 21);
			this.cpBackColor.TabIndex = 14;
			this.cpBackColor.Text = "Control";
			this.cpBackColor.ColorChanged += new System.EventHandler(this.cpBackColor_ColorChanged);
			this.cpBackColor.ValueChanged += new System.EventHandler(this.control_ValueChanged);
			// 
			// lblForeColor
			// 
			appearance3.TextVAlignAsString = "Middle";
			this.lblForeColor.Appearance = appearance3;
			this.lblForeColor.Location = new System.Drawing.Point(8, 8);
			this.lblForeColor.Name = "lblForeColor";
			this.lblForeColor.Size = new System.Drawing.Size(190, 22);
			this.lblForeColor.TabIndex = 13;
			this.lblForeColor.Text = "Text &Color";
			// 
			// pnlCheckBoxes
			// 
			this.pnlCheckBoxes.Controls.Add(this.chkBold);
			this.pnlCheckBoxes.Controls.Add(this.chkItalic);
			this.pnlCheckBoxes.Controls.Add(this.chkUnderline);
			GridBagConstraint gridBagConstraint4 = new GridBagConstraint();
			gridBagConstraint4.OriginX = 0;
			gridBagConstraint4.OriginY = 1;
			this.lbPnlEdit.SetGridBagConstraint(this.pnlCheckBoxes, gridBagConstraint4);
			this.pnlCheckBoxes.Location = new System.Drawing.Point(0, 56);
			this.pnlCheckBoxes.Name = "pnlCheckBoxes";
			this.pnlCheckBoxes.Size = new System.Drawing.Size(424, 32);
			this.pnlCheckBoxes.TabIndex = 27;
			// 
			// chkBold
			// 
			this.chkBold.Location = new System.Drawing.Point(16, 8);
			this.chkBold.Name = "chkBold";
			this.chkBold.Size = new System.Drawing.Size(72, 20);
			this.chkBold.TabIndex = 24;
			this.chkBold.Text = "&Bold";
			this.chkBold.UseMnemonics = true;
			this.chkBold.CheckedChanged += new System.EventHandler(this.chkBold_CheckedChanged);
			// 
			// chkItalic
			// 
			this.chkItalic.Location = new System.Drawing.Point(104, 8);
			this.chkItalic.Name = "chkItalic";
			this.chkItalic.Size = new System.Drawing.Size(72, 20);
			this.chkItalic.TabIndex = 25;
			this.chkItalic.Text = "&Italic";
			this.chkItalic.UseMnemonics = true;
			this.chkItalic.CheckedChanged += new System.EventHandler(this.chkItalic_CheckedChanged);
			// 
			// chkUnderline
			// 
			this.chkUnderline.Location = new System.Drawing.Point(184, 8);
			this.chkUnderline.Name = "chkUnderline";
			this.chkUnderline.Size = new System.Drawing.Size(96, 20);
			this.chkUnderline.TabIndex = 26;
			this.chkUnderline.Text = "&Underline";
			this.chkUnderline.UseMnemonics = true;
			this.chkUnderline.CheckedChanged += new System.EventHandler(this.chkUnderline_CheckedChanged);
			// 
			// _pnlEdit_Toolbars_Dock_Area_Left
			// 
			this._pnlEdit_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._pnlEdit_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(158)), ((System.Byte)(190)), ((System.Byte)(245)));
			this._pnlEdit_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left;
			this._pnlEdit_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText;
			this._pnlEdit_Toolbars_Dock_Area_Left.Name = "_pnlEdit_Toolbars_Dock_Area_Left";
			this._pnlEdit_Toolbars_Dock_Area_Left.Size = new System.Drawing.Size(0, 151);
			// 
			// _pnlEdit_Toolbars_Dock_Area_Right
			// 
			this._pnlEdit_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._pnlEdit_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(158)), ((System.Byte)(190)), ((System.Byte)(245)));
			this._pnlEdit_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right;
			this._pnlEdit_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText;
			this._pnlEdit_Toolbars_Dock_Area_Right.Location = new System.Drawing.Point(424, 0);
			this._pnlEdit_Toolbars_Dock_Area_Right.Name = "_pnlEdit_Toolbars_Dock_Area_Right";
			this._pnlEdit_Toolbars_Dock_Area_Right.Size = new System.Drawing.Size(0, 151);
			// 
			// _pnlEdit_Toolbars_Dock_Area_Top
			// 
			this._pnlEdit_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._pnlEdit_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(158)), ((System.Byte)(190)), ((System.Byte)(245)));
			this._pnlEdit_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top;
			this._pnlEdit_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText;
			this._pnlEdit_Toolbars_Dock_Area_Top.Name = "_pnlEdit_Toolbars_Dock_Area_Top";
			this._pnlEdit_Toolbars_Dock_Area_Top.Size = new System.Drawing.Size(424, 0);
			// 
			// _pnlEdit_Toolbars_Dock_Area_Bottom
			// 
			this._pnlEdit_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._pnlEdit_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(158)), ((System.Byte)(190)), ((System.Byte)(245)));
			this._pnlEdit_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom;
			this._pnlEdit_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText;
			this._pnlEdit_Toolbars_Dock_Area_Bottom.Location = new System.Drawing.Point(0, 151);
			this._pnlEdit_Toolbars_Dock_Area_Bottom.Name = "_pnlEdit_Toolbars_Dock_Area_Bottom";
			this._pnlEdit_Toolbars_Dock_Area_Bottom.Size = new System.Drawing.Size(424, 0);
			// 
			// pnlFontName
			// 
			this.pnlFontName.Controls.Add(this.btnResetFontSize);
			this.pnlFontName.Controls.Add(this.btnResetFontName);
			this.pnlFontName.Controls.Add(this.cbSize);
			this.pnlFontName.Controls.Add(this.lblSize);
			this.pnlFontName.Controls.Add(this.ufneName);
			this.pnlFontName.Controls.Add(this.lblFontName);
			GridBagConstraint gridBagConstraint5 = new GridBagConstraint();
			gridBagConstraint5.OriginX = 0;
			gridBagConstraint5.OriginY = 0;
			this.lbPnlEdit.SetGridBagConstraint(this.pnlFontName, gridBagConstraint5);
			this.pnlFontName.Name = "pnlFontName";
			this.pnlFontName.Size = new System.Drawing.Size(424, 56);
			this.pnlFontName.TabIndex = 2;
			// 
			// btnResetFontSize
			// 
			this.btnResetFontSize.Location = new System.Drawing.Point(360, 28);
			this.btnResetFontSize.Name = "btnResetFontSize";
			this.btnResetFontSize.Size = new System.Drawing.Size(58, 23);
			this.btnResetFontSize.TabIndex = 23;
			this.btnResetFontSize.Text = "Reset";
			this.btnResetFontSize.Click += new System.EventHandler(this.btnResetFontSize_Click);
			// 
			// btnResetFontName
			// 
			this.btnResetFontName.Location = new System.Drawing.Point(144, 28);
			this.btnResetFontName.Name = "btnResetFontName";
			this.btnResetFontName.Size = new System.Drawing.Size(58, 23);
			this.btnResetFontName.TabIndex = 22;
			this.btnResetFontName.Text = "Reset";
			this.btnResetFontName.Click += new System.EventHandler(this.btnResetFontName_Click);
			// 
			// cbSize
			// 
			this.cbSize.Location = new System.Drawing.Point(223, 28);
			this.cbSize.Name = "cbSize";
			this.cbSize.Size = new System.Drawing.Size(132, 21);
			this.cbSize.TabIndex = 21;
			this.cbSize.ValueChanged += new System.EventHandler(this.cbSize_ValueChanged);
			// 
			// lblSize
			// 
			appearance4.TextVAlignAsString = "Middle";
			this.lblSize.Appearance = appearance4;
			this.lblSize.Location = new System.Drawing.Point(223, 6);
			this.lblSize.Name = "lblSize";
			this.lblSize.Size = new System.Drawing.Size(190, 21);
			this.lblSize.TabIndex = 20;
			this.lblSize.Text = "&Size";
			// 
			// ufneName
			// 
			this.ufneName.Location = new System.Drawing.Point(8, 28);
			this.ufneName.Name = "ufneName";
			this.ufneName.Size = new System.Drawing.Size(132, 21);
			this.ufneName.TabIndex = 19;
			this.ufneName.ValueChanged += new System.EventHandler(this.ufneName_ValueChanged);
			// 
			// lblFontName
			// 
			appearance5.TextVAlignAsString = "Middle";
			this.lblFontName.Appearance = appearance5;
			this.lblFontName.Location = new System.Drawing.Point(11, 6);
			this.lblFontName.Name = "lblFontName";
			this.lblFontName.Size = new System.Drawing.Size(190, 21);
			this.lblFontName.TabIndex = 18;
			this.lblFontName.Text = "Font &Name";
			// 
			// lmDialog
			// 
			this.lmDialog.ContainerControl = this;
			this.lmDialog.ExpandToFitHeight = true;
			this.lmDialog.ExpandToFitWidth = true;
			// 
			// ugbPreview
			// 
			this.ugbPreview.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSoftFlat;
			this.ugbPreview.Controls.Add(this.lblPreview);
			GridBagConstraint gridBagConstraint6 = new GridBagConstraint();
			gridBagConstraint6.Fill = Infragistics.Win.Layout.FillType.Both;
			gridBagConstraint6.OriginX = 0;
			gridBagConstraint6.OriginY = 1;
			gridBagConstraint6.WeightX = 1;
			gridBagConstraint6.WeightY = 1;
			this.lmDialog.SetGridBagConstraint(this.ugbPreview, gridBagConstraint6);
			appearance1 = new Infragistics.Win.Appearance();
			appearance1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(192)), ((System.Byte)(192)), ((System.Byte)(255)));
			appearance1.BackColor2 = System.Drawing.Color.Blue;
			appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
			appearance1.ForeColor = System.Drawing.Color.White;
			this.ugbPreview.HeaderAppearance = appearance1;
			this.ugbPreview.Location = new System.Drawing.Point(0, 168);
			this.ugbPreview.Name = "ugbPreview";
			this.ugbPreview.Size = new System.Drawing.Size(426, 105);
			this.ugbPreview.TabIndex = 3;
			this.ugbPreview.Text = "Preview";
			// 
			// lblPreview
			// 
			this.lblPreview.Dock = System.Windows.Forms.DockStyle.Fill;
			this.lblPreview.Location = new System.Drawing.Point(1, 16);
			this.lblPreview.Name = "lblPreview";
			this.lblPreview.ScrollBarDisplayStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarDisplayStyle.Never;
			this.lblPreview.Size = new System.Drawing.Size(424, 88);
			this.lblPreview.TabIndex = 0;
			this.lblPreview.TabStop = true;
			this.lblPreview.Value = "";
			// 
			// lbPnlEdit
			// 
			this.lbPnlEdit.ContainerControl = this.pnlEdit;
			this.lbPnlEdit.ExpandToFitHeight = true;
			this.lbPnlEdit.ExpandToFitWidth = true;
			// 
			// FontDialog
			// 
			this.AcceptButton = this.btnOK;
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.SystemColors.Window;
			this.CancelButton = this.btnCancel;
			this.ClientSize = new System.Drawing.Size(426, 319);
			this.Controls.Add(this.ugbPreview);
			this.Controls.Add(this.ugbEdit);
			this.Controls.Add(this.pnlButtons);
			this.ForeColor = System.Drawing.SystemColors.WindowText;
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
			this.Name = "FontDialog";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Font";
			this.Load += new System.EventHandler(this.FontDialog_Load);
			this.pnlButtons.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ugbEdit)).EndInit();
			this.ugbEdit.ResumeLayout(false);
			this.pnlEdit.ResumeLayout(false);
			this.pnlColors.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.cpForeColor)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.cpBackColor)).EndInit();
			this.pnlCheckBoxes.ResumeLayout(false);
			this.pnlFontName.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.cbSize)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ufneName)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.lmDialog)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ugbPreview)).EndInit();
			this.ugbPreview.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.lbPnlEdit)).EndInit();
			this.ResumeLayout(false);

		}
		#endregion //Control Definitions

		#region Private Properties

		private string DisplayText
		{
			get
			{
				return displayText;
			}
		}

		/// <summary>
		/// A name counts as set only when the editor text holds a non-whitespace character.
		/// </summary>
		private bool IsNameSet
		{
			get
			{
				return !IsStringEmpty(this.ufneName.Text);
			}
		}

		private bool IsSizeSet
		{
			get
			{
				return !IsStringEmpty(this.cbSize.Text);
			}
		}

		/// <summary>
		/// Both Empty and Transparent mean no color, so a blank picker adds no color declaration.
		/// </summary>
		private bool IsForeColorSet
		{
			get
			{
				return !cpForeColor.Color.IsEmpty && cpForeColor.Color != Color.Transparent;
			}
		}

		private bool IsBackColorSet
		{
			get 
			{
				return !cpBackColor.Color.IsEmpty && cpBackColor.Color != Color.Transparent;
			}
		}

		/// <summary>
		/// The style parts test the changed flags rather than the checked state, so a box toggled
		/// on and back off still counts and produces a "normal" declaration.
		/// </summary>
		private bool IsAnythingSet
		{
			get 
			{
				return IsNameSet || IsSizeSet || IsForeColorSet || IsBackColorSet || boldChanged || italicChanged || underlineChanged;
			}
		}


		#endregion //Private Properties

		#region Internal Properties

		/// <summary>
		/// Builds the opening tag from face, size and color attributes plus a style attribute for
		/// the rest. For example, name Arial and size 12 begin the tag as &lt;font face="Arial"
		/// size="12pt". An empty string is returned when nothing is set, matching PostFix.
		/// </summary>
		internal string Prefix
		{
			get 
			{
				
				if (!this.IsAnythingSet) return string.Empty;

				StringBuilder sb = new StringBuilder();
				sb.Append("<font");

				if (IsNameSet)
					sb.AppendFormat(" face=\"{0}\"", this.ufneName.Text);

				if (IsSizeSet)
					sb.AppendFormat(" size=\"{0}pt\"", this.cbSize.Text);

				if (IsForeColorSet)
					sb.AppendFormat(" color=\"{0}\"", this.cpForeColor.Text);


				// The style string is parsed into a StyleInfo, and its name, size and fore color
				// are cleared, so those three are not repeated in the style attribute after being
				// written as tag attributes; background color and bold, italic and underline
				// remain.
				string styleString = GetStyleString();
				StyleInfo styleInfo = new StyleInfo(styleString);
				styleInfo.Appearance.FontData.Name = null;
				styleInfo.FontSize = null;
				styleInfo.Appearance.ForeColor = Color.Empty;
				styleString = styleInfo.ToString();

				if (styleString != null && styleString.Length > 0)
					sb.Append(" style=\"" + styleString + "\"");


				sb.Append(">");

				return sb.ToString();
			}
		}

		/// <summary>
		/// Uses the same IsAnythingSet test as Prefix, so the opening and closing tags are always
		/// both present or both empty.
		/// </summary>
		internal string PostFix
		{
			get
			{
				if (this.IsAnythingSet)
					return "</font>";
				return string.Empty;
			}
		}

		internal string FontTag
		{
			get 
			{
				return string.Format("{0}{1}{2}",
					Prefix,
					this.displayText,
					PostFix);
			}
		}
		#endregion //Internal Properties
		#endregion //Component Designer generated code

		#region Internal Methods

		internal void InitializeDisplayText(string displayText)
		{
			this.displayText = displayText;
		}

		/// <summary>
		/// Lets the preview label take on settings from the editor the dialog was opened for.
		/// </summary>
		internal void InitializeWithSourceEditor(FormattedLinkEditor linkEditor)
		{
			Design.DesignerUtilities.InitializePreviewLabel(this.lblPreview, linkEditor);
		}

		#endregion //Internal Methods

		#region Private Methods


		/// <summary>
		/// Replaces the designer texts with localized resource strings; all four reset buttons
		/// share one string.
		/// </summary>
		private void InitializeWithResourceStrings()
		{
			this.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_FontDialog_Dialog_Title");
			this.ugbEdit.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_FontDialog_GroupHeader_Edit");
			this.ugbPreview.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_FontDialog_GroupHeader_Preview");
			this.lblFontName.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_FontDialog_FontName");
			this.lblSize.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_FontDialog_Size");
			this.lblForeColor.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_FontDialog_ForeColor");
			this.lblBackColor.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_FontDialog_BackColor");
			this.chkBold.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_FontDialog_Bold");
			this.chkItalic.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_FontDialog_Italic");
			this.chkUnderline.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_FontDialog_Underline");
			this.btnResetFontBackColor.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_FontDialog_Reset_Button");
			this.btnResetFontForeColor.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_FontDialog_Reset_Button");
			this.btnResetFontName.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_FontDialog_Reset_Button");
			this.btnResetFontSize.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_FontDialog_Reset_Button");
		}

		/// <summary>
		/// The size list is a fixed set of point sizes, but the combo text is what is read, so any
		/// typed value is also used. The preview is built before the fields are blanked, while
		/// previewText is still null, so it shows the sample text.
		/// </summary>
		private void InitializeControls()
		{

			this.cbSize.Items.Clear();
			this.cbSize.Items.Add("8");
			this.cbSize.Items.Add("9");
			this.cbSize.Items.Add("10");
			this.cbSize.Items.Add("11");
			this.cbSize.Items.Add("12");
			this.cbSize.Items.Add("14");
			this.cbSize.Items.Add("16");
			this.cbSize.Items.Add("18");
			this.cbSize.Items.Add("20");
			this.cbSize.Items.Add("22");
			this.cbSize.Items.Add("24");
			this.cbSize.Items.Add("26");
			this.cbSize.Items.Add("28");
			this.cbSize.Items.Add("36");
			this.cbSize.Items.Add("48");
			this.cbSize.Items.Add("72");

			UpdatePreview();
			ResetControlValuesToDefaults();
		}

		#endregion //Private Methods

		#region ISupportDialog Members

		/// <summary>
		/// A null settings table returns at once, leaving the defaults in place and skipping Pack.
		/// Keys read are "source_editor", "preview_text", "preview_visible" (applied only when it
		/// is a bool) and "style".
		/// </summary>
		void ISupportDialog.Initialize(Hashtable settings, EventHandler applyCallback)
		{
			if (settings == null) return;

			FormattedLinkEditor linkEditor = settings["source_editor"] as FormattedLinkEditor;
			if (linkEditor != null)
				InitializeWithSourceEditor(linkEditor);

			string linkText = settings["preview_text"] != null ? settings["preview_text"].ToString() : null;
			previewText = linkText;

			if (settings["preview_visible"] is bool)
				ugbPreview.Visible = (bool)settings["preview_visible"];

			InitializeWithStyle(settings["style"] as StyleInfo);

			// Update the preview control with the new settings
			UpdatePreview();

			// The handlers may fire while InitializeWithStyle loads values; clearing every flag
			// here means only the user's later edits count as changes. As a result, a bold, italic
			// or underline state loaded from the style is not written by GetStyleString until that
			// box is toggled.
			this.boldChanged = this.italicChanged = this.underlineChanged = false;
			this.nameChanged = false;
			this.sizeChanged = false;
			this.foreColorChanged = false;
			this.backColorChanged = false;
			this.resetNameClicked = false;
			this.resetSizeClicked = false;
			this.resetForeColorClicked = false;
			this.resetBackColorClicked = false;

			Pack();
		}

		/// <summary>
		/// Removes a trailing "pt", so "12pt" becomes "12"; null and other strings are returned
		/// unchanged.
		/// </summary>
		private string StipEndingPT(string s)
		{
			if (s != null && s.EndsWith("pt"))
				return s.Substring(0, s.Length - 2);

			return s;
		}

		private void InitializeWithStyle(StyleInfo style)
		{
			// A missing style is replaced by a fresh StyleInfo, so every control takes that
			// object's default values.
			if (style == null)
				style = new StyleInfo();

			this.ufneName.Value = style.Appearance.FontData.Name;
			this.cbSize.Value = StipEndingPT(style.FontSize.ToString());
			this.cpForeColor.Value = style.Appearance.ForeColor;
			this.cpBackColor.Value = style.Appearance.BackColor;
			this.chkBold.Checked = DefaultableBoolean.True == style.Appearance.FontData.Bold;
			this.chkItalic.Checked = DefaultableBoolean.True == style.Appearance.FontData.Italic;
			this.chkUnderline.Checked = DefaultableBoolean.True == style.Appearance.FontData.Underline;
		}

		/// <summary>
		/// Returns "style" (the GetStyleString output, null when nothing is set), "modified", and,
		/// when present, "clear_style_attributes" as a string array. For example, clicking Reset on
		/// the background color and picking no new color yields ["background-color"] and forces
		/// modified to true.
		/// </summary>
		Hashtable ISupportDialog.Result
		{
			get
			{
				Hashtable results = new Hashtable();
				results["style"] = GetStyleString();

				bool modified = nameChanged || sizeChanged || boldChanged || italicChanged || underlineChanged || foreColorChanged || backColorChanged;

				ArrayList clearStyleAttributes = new ArrayList();
				if (!IsForeColorSet && this.resetForeColorClicked)
					clearStyleAttributes.Add("color");

				if (!IsBackColorSet && this.resetBackColorClicked)
					clearStyleAttributes.Add("background-color");

				if (!IsNameSet && this.resetNameClicked)
					clearStyleAttributes.Add("font-family");

				if (!IsSizeSet && this.resetSizeClicked)
					clearStyleAttributes.Add("font-size");

				if (clearStyleAttributes.Count > 0)
				{
					results["clear_style_attributes"] = clearStyleAttributes.ToArray(typeof(string));
					modified = true;
				}

				results["modified"] = modified;

				return results;
			}
		}

		#endregion

		#region Quick Method Definitions

		private void ResetControlValuesToDefaults()
		{
			this.ResetFontName();
			this.ResetFontSize();
			this.ResetFontForeColor();
			this.ResetFontBackColor();
			this.ResetBold();
			this.ResetItalic();
			this.ResetUnderline();
		}

		private void ResetBold()
		{
			this.chkBold.CheckState = CheckState.Unchecked;
		}

		private void ResetItalic()
		{
			this.chkItalic.CheckState = CheckState.Unchecked;
		}

		private void ResetUnderline()
		{
			this.chkUnderline.CheckState = CheckState.Unchecked;
		}

		private void ResetFontName()
		{
			this.ufneName.Text = string.Empty;
		}

		private void ResetFontSize()
		{
			this.cbSize.Text = string.Empty;
		}

		private void ResetFontForeColor()
		{
			// Nullable color
			cpForeColor.Color = System.Drawing.Color.Empty;
		}

		private void ResetFontBackColor()
		{
			// Nullable color
			cpBackColor.Color = System.Drawing.Color.Empty;
		}



		/// <summary>
		/// A string of only whitespace counts as empty, the same as null.
		/// </summary>
		private static bool IsStringEmpty(string s)
		{
			return s == null || s.Trim().Length == 0;
		}

		#endregion //Quick Method Definitions

		#region EventHandlers
		/// <summary>
		/// Bound only to the color pickers' ValueChanged, it just refreshes the preview; their
		/// changed flags are set by the ColorChanged handlers.
		/// </summary>
		private void control_ValueChanged(object sender, System.EventArgs e)
		{
			this.UpdatePreview();
		}

		/// <summary>
		/// Records the click as well as blanking the field, so Result can tell a deliberate clear
		/// from a field that was never filled.
		/// </summary>
		private void btnResetFontName_Click(object sender, System.EventArgs e)
		{
			this.ResetFontName();
			this.resetNameClicked = true;
		}

		private void btnResetFontSize_Click(object sender, System.EventArgs e)
		{
			this.ResetFontSize();
			this.resetSizeClicked = true;
		}

		private void btnResetFontForeColor_Click(object sender, System.EventArgs e)
		{
			this.ResetFontForeColor();
			this.resetForeColorClicked = true;
		}

		private void btnResetFontBackColor_Click(object sender, System.EventArgs e)
		{
			this.ResetFontBackColor();
			this.resetBackColorClicked = true;
		}

		/// <summary>
		/// When nothing is set, GetStyleString returns null, which string.Format renders as an
		/// empty style attribute.
		/// </summary>
		private void UpdatePreview()
		{
			string text = this.previewText;

			if (text == null || text.Length == 0)
				text = Shared.SR.GetString("FormattedLinkLabelEditor_FontDialog_PreviewText");

			this.lblPreview.Value = string.Format("<span style=\"{0}\">{1}</span>", this.GetStyleString(), text);
		}

		/// <summary>
		/// Returns null when nothing is set; otherwise each declaration is written with a leading
		/// space and a trailing semicolon.
		/// </summary>
		internal string GetStyleString()
		{
			if (!this.IsAnythingSet)
				return null;

			StringBuilder sb = new StringBuilder();	

			if (IsNameSet)
			{
				sb.AppendFormat(" font-family:{0};", this.ufneName.Text);
			}

			if (IsSizeSet)
			{
				// Plain numbers get a pt unit, while a leading + or - is left as written: "12"
				// gives " font-size:12pt;", and "+2" gives " font-size:+2;".
				string size = this.cbSize.Text.Trim();
				if (size.Length > 0 && !size.StartsWith("+") && !size.StartsWith("-"))
					size += "pt";
				sb.AppendFormat(" font-size:{0};", size);
			}

			if (IsForeColorSet)
				sb.AppendFormat(" color:{0};", this.cpForeColor.Text);

			if (IsBackColorSet)
				sb.AppendFormat(" background-color:{0};", this.cpBackColor.Text);

			// Only a changed box is written; Checked and Unchecked each produce a declaration, and
			// an indeterminate state produces none.
			if (this.boldChanged)
			{
				switch (this.chkBold.CheckState)
				{
					case CheckState.Checked:
						sb.Append(" font-weight:bold;");
						break;
					
					// Constrain content so that it does not display as bold
					case CheckState.Unchecked:
						sb.Append(" font-weight:normal;");
						break;

					// Unspecified, so do nothing
				}
			}

			if (this.italicChanged)
			{
				switch (this.chkItalic.CheckState)
				{
					case CheckState.Checked:
						sb.Append(" font-style:italic;");
						break;
					
					// Constrain content so that it does not display as italic
					case CheckState.Unchecked:
						sb.Append(" font-style:normal;");
						break;

					// Unspecified, so do nothing
				}
			}

			if (this.underlineChanged)
			{
				switch (this.chkUnderline.CheckState)
				{
					case CheckState.Checked:
						sb.Append(" text-decoration:underline;");
						break;
					
					// Constrain content so that it does not display as underline
					case CheckState.Unchecked:
						sb.Append(" text-decoration:none;");
						break;

					// Unspecified, so do nothing
				}
			}

			return sb.ToString();
		}

		/// <summary>
		/// Before the form is created and shown, layout sizes cannot be computed here, so the
		/// request is only flagged for Load.
		/// </summary>
		private void Pack()
		{
			if (!this.Visible || !this.Created)
			{
				this.needsToPack = true;
				return;
			}

			// The inner panel is laid out first, because its preferred size sets the edit group
			// box size, which the dialog layout then uses to size the whole form.
			this.lbPnlEdit.PerformLayout(true);
			this.ugbEdit.ClientSize = this.lbPnlEdit.PreferredSize;

			this.lmDialog.SetPreferredSize(this.ugbEdit, this.ugbEdit.Size);
			this.lmDialog.PerformLayout( true );
			this.ClientSize = this.lmDialog.PreferredSize;

			this.needsToPack = false;
		}

		#endregion //EventHandlers

		private void chkBold_CheckedChanged(object sender, System.EventArgs e)
		{
			this.boldChanged = true;
			this.UpdatePreview();
		}

		private void chkItalic_CheckedChanged(object sender, System.EventArgs e)
		{
			this.italicChanged = true;
			this.UpdatePreview();
		}

		private void chkUnderline_CheckedChanged(object sender, System.EventArgs e)
		{
			this.underlineChanged = true;
			this.UpdatePreview();
		}

		/// <summary>
		/// Completes a Pack that Initialize requested before the form existed.
		/// </summary>
		private void FontDialog_Load(object sender, System.EventArgs e)
		{
			if (this.needsToPack)
				this.Pack();
		}

		private void ufneName_ValueChanged(object sender, System.EventArgs e)
		{
			this.nameChanged = true;
			this.UpdatePreview();
		}

		private void cbSize_ValueChanged(object sender, System.EventArgs e)
		{
			this.sizeChanged = true;
			this.UpdatePreview();
		}

		private void cpForeColor_ColorChanged(object sender, System.EventArgs e)
		{
			this.foreColorChanged = true;
			this.UpdatePreview();
		}

		private void cpBackColor_ColorChanged(object sender, System.EventArgs e)
		{
			this.backColorChanged = true;
			this.UpdatePreview();
		}

		/// <summary>
		/// Shows the form modally over the given owner and returns the button's DialogResult, which
		/// is OK or Cancel from the designer settings.
		/// </summary>
		DialogResult ISupportDialog.ShowDialog(IWin32Window parentControl)
		{
			return this.ShowDialog(parentControl);
		}
	}
}
