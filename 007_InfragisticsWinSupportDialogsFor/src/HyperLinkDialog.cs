/*
 * Shows a modal dialog for editing a hyperlink's URL, display text and tooltip, with a live
 * preview, and produces an anchor tag from them. A host calls Initialize with a Hashtable of
 * optional settings, then ShowDialog, then reads Result, which is another Hashtable. Until the
 * user edits the display text, every URL edit is copied into it. Pack sizes the form from its
 * grid-bag layout managers; if the form is not yet shown, Pack is deferred to the Load handler.
 * Closing with OK and an empty URL asks for confirmation first.
 */
namespace Infragistics.Win.SupportDialogs.FormattedTextEditor
{
	/// <summary>
	/// Dialog for inserting or editing a hyperlink.
	/// </summary>
	public class HyperLinkDialog : System.Windows.Forms.Form, Infragistics.Win.FormattedLinkLabel.ISupportDialog
	{
		private Infragistics.Win.Misc.UltraLabel lblDisplayText;
		private Infragistics.Win.UltraWinEditors.UltraTextEditor txtDisplayText;
		private System.Windows.Forms.Panel pnlButtons;
		private Infragistics.Win.Misc.UltraButton btnOK;
		private Infragistics.Win.Misc.UltraButton btnCancel;
		private Infragistics.Win.UltraWinEditors.UltraTextEditor txtURL;
		private Infragistics.Win.Misc.UltraLabel lblURL;
		private Infragistics.Win.UltraWinEditors.UltraTextEditor txtToolTipText;
		private Infragistics.Win.Misc.UltraLabel lblToolTipText;
		private Infragistics.Win.Misc.UltraGroupBox ugbEdit;
		private System.Windows.Forms.Panel pnlEdit;
		private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _pnlEdit_Toolbars_Dock_Area_Left;
		private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _pnlEdit_Toolbars_Dock_Area_Right;
		private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _pnlEdit_Toolbars_Dock_Area_Top;
		private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _pnlEdit_Toolbars_Dock_Area_Bottom;
		private Infragistics.Win.Misc.UltraGroupBox ugbPreview;
		private System.Windows.Forms.Panel pnlPreview;
		private Infragistics.Win.Misc.UltraGridBagLayoutManager lmPnlEdit;
		private Infragistics.Win.FormattedLinkLabel.UltraFormattedLinkLabel lblPreview;
		private Infragistics.Win.Misc.UltraGridBagLayoutManager lmDialog;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;

		/// <summary>
		/// While false, URL edits are copied into the display text. It is set by typing in the
		/// focused display text box, by Initialize when the given display text differs from the
		/// URL, or by InitializeDisplayText with non-blank text. It also counts toward the
		/// "modified" result.
		/// </summary>
		private bool hasDisplayTextBeenChangedByUser = false;

		/// <summary>
		/// Set when Pack is called before the form is visible and created, so that the Load handler
		/// runs Pack again.
		/// </summary>
		private bool needsToPack = false;

        /// <summary>
        /// Set by the ValueChanged handler and reset at the end of Initialize, so the text that
        /// Initialize assigns does not count as a user change.
        /// </summary>
        private bool urlChanged = false;
        private bool tooltipChanged = false;

		/// <summary>
		/// When true, the anchor tag in Result has no text between its tags, and the display text
		/// controls are hidden.
		/// </summary>
		private bool displayTextHidden = false;	

		#region Initialization

		public HyperLinkDialog()
		{
			// InitializeComponent must run first, because InitializeUI sets text and appearance on
			// the controls it creates.
			this.InitializeComponent();
			this.InitializeUI();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(this.components != null)
				{
					this.components.Dispose();
				}

			}
			base.Dispose( disposing );
		}

		

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Layout.GridBagConstraint gridBagConstraint1 = new Infragistics.Win.Layout.GridBagConstraint();
			Infragistics.Win.Layout.GridBagConstraint gridBagConstraint2 = new Infragistics.Win.Layout.GridBagConstraint();
			Infragistics.Win.Layout.GridBagConstraint gridBagConstraint3 = new Infragistics.Win.Layout.GridBagConstraint();
			Infragistics.Win.Layout.GridBagConstraint gridBagConstraint4 = new Infragistics.Win.Layout.GridBagConstraint();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Layout.GridBagConstraint gridBagConstraint5 = new Infragistics.Win.Layout.GridBagConstraint();
			Infragistics.Win.Layout.GridBagConstraint gridBagConstraint6 = new Infragistics.Win.Layout.GridBagConstraint();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.Layout.GridBagConstraint gridBagConstraint7 = new Infragistics.Win.Layout.GridBagConstraint();
			Infragistics.Win.Layout.GridBagConstraint gridBagConstraint8 = new Infragistics.Win.Layout.GridBagConstraint();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Layout.GridBagConstraint gridBagConstraint9 = new Infragistics.Win.Layout.GridBagConstraint();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			this.lblDisplayText = new Infragistics.Win.Misc.UltraLabel();
			this.txtDisplayText = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.pnlButtons = new System.Windows.Forms.Panel();
			this.btnOK = new Infragistics.Win.Misc.UltraButton();
			this.btnCancel = new Infragistics.Win.Misc.UltraButton();
			this.txtURL = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.lblURL = new Infragistics.Win.Misc.UltraLabel();
			this.txtToolTipText = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.lblToolTipText = new Infragistics.Win.Misc.UltraLabel();
			this.ugbEdit = new Infragistics.Win.Misc.UltraGroupBox();
			this.pnlEdit = new System.Windows.Forms.Panel();
			this._pnlEdit_Toolbars_Dock_Area_Left = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
			this._pnlEdit_Toolbars_Dock_Area_Right = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
			this._pnlEdit_Toolbars_Dock_Area_Top = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
			this._pnlEdit_Toolbars_Dock_Area_Bottom = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
			this.ugbPreview = new Infragistics.Win.Misc.UltraGroupBox();
			this.pnlPreview = new System.Windows.Forms.Panel();
			this.lblPreview = new Infragistics.Win.FormattedLinkLabel.UltraFormattedLinkLabel();
			this.lmPnlEdit = new Infragistics.Win.Misc.UltraGridBagLayoutManager(this.components);
			this.lmDialog = new Infragistics.Win.Misc.UltraGridBagLayoutManager(this.components);
			((System.ComponentModel.ISupportInitialize)(this.txtDisplayText)).BeginInit();
			this.pnlButtons.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.txtURL)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.txtToolTipText)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ugbEdit)).BeginInit();
			this.ugbEdit.SuspendLayout();
			this.pnlEdit.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ugbPreview)).BeginInit();
			this.ugbPreview.SuspendLayout();
			this.pnlPreview.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.lmPnlEdit)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.lmDialog)).BeginInit();
			this.SuspendLayout();
			// 
			// lblDisplayText
			// 
			appearance1.TextVAlignAsString = "Middle";
			this.lblDisplayText.Appearance = appearance1;

			gridBagConstraint1.Insets.Bottom = 2;
			gridBagConstraint1.Insets.Left = 5;
			gridBagConstraint1.Insets.Right = 2;
			gridBagConstraint1.Insets.Top = 2;
			gridBagConstraint1.OriginX = 0;
			gridBagConstraint1.OriginY = 1;

			this.lmPnlEdit.SetGridBagConstraint(this.lblDisplayText, gridBagConstraint1);
			this.lblDisplayText.Location = new System.Drawing.Point(10, 32);
			this.lblDisplayText.Name = "lblDisplayText";
			this.lblDisplayText.Size = new System.Drawing.Size(92, 22);
			this.lblDisplayText.TabIndex = 2;
			this.lblDisplayText.Text = "&Display Text";
			// 
			// txtDisplayText
			// 
			this.txtDisplayText.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));

			gridBagConstraint2.Fill = Infragistics.Win.Layout.FillType.Both;
			gridBagConstraint2.Insets.Bottom = 2;
			gridBagConstraint2.Insets.Left = 2;
			gridBagConstraint2.Insets.Right = 5;
			gridBagConstraint2.Insets.Top = 2;
			gridBagConstraint2.OriginX = 1;
			gridBagConstraint2.OriginY = 1;
			gridBagConstraint2.WeightX = 1F;

			this.lmPnlEdit.SetGridBagConstraint(this.txtDisplayText, gridBagConstraint2);

			this.txtDisplayText.Location = new System.Drawing.Point(106, 32);
			this.txtDisplayText.Name = "txtDisplayText";

			this.lmPnlEdit.SetPreferredSize(this.txtDisplayText, new System.Drawing.Size(381, 21));
			this.txtDisplayText.Size = new System.Drawing.Size(292, 21);
			this.txtDisplayText.TabIndex = 3;
			this.txtDisplayText.ValueChanged += new System.EventHandler(this.UltraTextEditor_ValueChanged);
			// 
			// pnlButtons
			// 
			this.pnlButtons.Controls.AddRange(new System.Windows.Forms.Control[] {
																					 this.btnOK,
																					 this.btnCancel});

			gridBagConstraint3.Fill = Infragistics.Win.Layout.FillType.Both;
			gridBagConstraint3.OriginX = 0;
			gridBagConstraint3.OriginY = 2;

			this.lmDialog.SetGridBagConstraint(this.pnlButtons, gridBagConstraint3);

			this.pnlButtons.Location = new System.Drawing.Point(0, 186);
			this.pnlButtons.Name = "pnlButtons";

			this.lmDialog.SetPreferredSize(this.pnlButtons, new System.Drawing.Size(498, 45));
			this.pnlButtons.Size = new System.Drawing.Size(410, 45);
			this.pnlButtons.TabIndex = 2;
			// 
			// btnOK
			// 
			this.btnOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.btnOK.Location = new System.Drawing.Point(198, 8);
			this.btnOK.Name = "btnOK";
			this.btnOK.Size = new System.Drawing.Size(87, 27);
			this.btnOK.TabIndex = 0;
			this.btnOK.Text = "&Ok";
			// 
			// btnCancel
			// 
			this.btnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.btnCancel.Location = new System.Drawing.Point(307, 8);
			this.btnCancel.Name = "btnCancel";
			this.btnCancel.Size = new System.Drawing.Size(88, 27);
			this.btnCancel.TabIndex = 1;
			this.btnCancel.Text = "&Cancel";
			// 
			// txtURL
			// 
			this.txtURL.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));

			gridBagConstraint4.Fill = Infragistics.Win.Layout.FillType.Both;
			gridBagConstraint4.Insets.Bottom = 2;
			gridBagConstraint4.Insets.Left = 2;
			gridBagConstraint4.Insets.Right = 5;
			gridBagConstraint4.Insets.Top = 2;
			gridBagConstraint4.OriginX = 1;
			gridBagConstraint4.OriginY = 0;
			gridBagConstraint4.WeightX = 1F;

			this.lmPnlEdit.SetGridBagConstraint(this.txtURL, gridBagConstraint4);

			this.txtURL.Location = new System.Drawing.Point(106, 7);
			this.txtURL.Name = "txtURL";

			this.lmPnlEdit.SetPreferredSize(this.txtURL, new System.Drawing.Size(381, 21));
			this.txtURL.Size = new System.Drawing.Size(292, 21);
			this.txtURL.TabIndex = 1;
			this.txtURL.ValueChanged += new System.EventHandler(this.UltraTextEditor_ValueChanged);
			// 
			// lblURL
			// 
			appearance2.TextVAlignAsString = "Middle";
			this.lblURL.Appearance = appearance2;

			gridBagConstraint5.Insets.Bottom = 2;
			gridBagConstraint5.Insets.Left = 5;
			gridBagConstraint5.Insets.Right = 2;
			gridBagConstraint5.Insets.Top = 2;
			gridBagConstraint5.OriginX = 0;
			gridBagConstraint5.OriginY = 0;

			this.lmPnlEdit.SetGridBagConstraint(this.lblURL, gridBagConstraint5);

			this.lblURL.Location = new System.Drawing.Point(10, 7);
			this.lblURL.Name = "lblURL";
			this.lblURL.Size = new System.Drawing.Size(92, 21);
			this.lblURL.TabIndex = 0;
			this.lblURL.Text = "&URL";
			// 
			// txtToolTipText
			// 
			this.txtToolTipText.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));

			gridBagConstraint6.Fill = Infragistics.Win.Layout.FillType.Both;
			gridBagConstraint6.Insets.Bottom = 2;
			gridBagConstraint6.Insets.Left = 2;
			gridBagConstraint6.Insets.Right = 5;
			gridBagConstraint6.Insets.Top = 2;
			gridBagConstraint6.OriginX = 1;
			gridBagConstraint6.OriginY = 2;
			gridBagConstraint6.WeightX = 1F;

			this.lmPnlEdit.SetGridBagConstraint(this.txtToolTipText, gridBagConstraint6);

            this.txtToolTipText.Location = new System.Drawing.Point(106, 58);
			this.txtToolTipText.Name = "txtToolTipText";

			this.lmPnlEdit.SetPreferredSize(this.txtToolTipText, new System.Drawing.Size(381, 21));
			this.txtToolTipText.Size = new System.Drawing.Size(292, 21);

			this.txtToolTipText.TabIndex = 5;
			this.txtToolTipText.ValueChanged += new System.EventHandler(this.UltraTextEditor_ValueChanged);
			// 
			// lblToolTipText
			// 
			appearance3.TextVAlignAsString = "Middle";
			this.lblToolTipText.Appearance = appearance3;

			gridBagConstraint7.Insets.Bottom = 2;
			gridBagConstraint7.Insets.Left = 5;
			gridBagConstraint7.Insets.Right = 2;
			gridBagConstraint7.Insets.Top = 2;
			gridBagConstraint7.OriginX = 0;
			gridBagConstraint7.OriginY = 2;

			this.lmPnlEdit.SetGridBagConstraint(this.lblToolTipText, gridBagConstraint7);

			this.lblToolTipText.Location = new System.Drawing.Point(10, 58);
			this.lblToolTipText.Name = "lblToolTipText";
			this.lblToolTipText.Size = new System.Drawing.Size(92, 22);
			this.lblToolTipText.TabIndex = 4;
			this.lblToolTipText.Text = "&Tooltip Text";
			// 
			// ugbEdit
			// 
			this.ugbEdit.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.UltraFlat;
			this.ugbEdit.Controls.AddRange(new System.Windows.Forms.Control[] {
																				   this.pnlEdit});

			gridBagConstraint8.Fill = Infragistics.Win.Layout.FillType.Both;
			gridBagConstraint8.OriginX = 0;
			gridBagConstraint8.OriginY = 0;

			this.lmDialog.SetGridBagConstraint(this.ugbEdit, gridBagConstraint8);

			appearance4.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(192)), ((System.Byte)(192)), ((System.Byte)(255)));
			appearance4.BackColor2 = System.Drawing.Color.Blue;
			appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
			appearance4.ForeColor = System.Drawing.Color.White;
			this.ugbEdit.HeaderAppearance = appearance4;
			this.ugbEdit.Name = "ugbEdit";

			this.lmDialog.SetPreferredSize(this.ugbEdit, new System.Drawing.Size(498, 104));
			this.ugbEdit.Size = new System.Drawing.Size(410, 104);
			this.ugbEdit.TabIndex = 0;
			this.ugbEdit.Text = "Edit the HyperLink here";
			// 
			// pnlEdit
			// 
			this.pnlEdit.Controls.AddRange(new System.Windows.Forms.Control[] {
																				  this._pnlEdit_Toolbars_Dock_Area_Left,
																				  this._pnlEdit_Toolbars_Dock_Area_Right,
																				  this._pnlEdit_Toolbars_Dock_Area_Top,
																				  this._pnlEdit_Toolbars_Dock_Area_Bottom,
																				  this.lblURL,
																				  this.txtURL,
																				  this.lblToolTipText,
																				  this.lblDisplayText,
																				  this.txtToolTipText,
																				  this.txtDisplayText});
			this.pnlEdit.Dock = System.Windows.Forms.DockStyle.Fill;
			this.pnlEdit.Location = new System.Drawing.Point(1, 16);
			this.pnlEdit.Name = "pnlEdit";
			this.pnlEdit.Size = new System.Drawing.Size(408, 87);
			this.pnlEdit.TabIndex = 0;
			// 
			// _pnlEdit_Toolbars_Dock_Area_Left
			// 
			this._pnlEdit_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._pnlEdit_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(158)), ((System.Byte)(190)), ((System.Byte)(245)));
			this._pnlEdit_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left;
			this._pnlEdit_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText;
			this._pnlEdit_Toolbars_Dock_Area_Left.Name = "_pnlEdit_Toolbars_Dock_Area_Left";
			this._pnlEdit_Toolbars_Dock_Area_Left.Size = new System.Drawing.Size(0, 87);
			// 
			// _pnlEdit_Toolbars_Dock_Area_Right
			// 
			this._pnlEdit_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._pnlEdit_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(158)), ((System.Byte)(190)), ((System.Byte)(245)));
			this._pnlEdit_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right;
			this._pnlEdit_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText;
			this._pnlEdit_Toolbars_Dock_Area_Right.Location = new System.Drawing.Point(408, 0);
			this._pnlEdit_Toolbars_Dock_Area_Right.Name = "_pnlEdit_Toolbars_Dock_Area_Right";
			this._pnlEdit_Toolbars_Dock_Area_Right.Size = new System.Drawing.Size(0, 87);
			// 
			// _pnlEdit_Toolbars_Dock_Area_Top
			// 
			this._pnlEdit_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._pnlEdit_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(158)), ((System.Byte)(190)), ((System.Byte)(245)));
			this._pnlEdit_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top;
			this._pnlEdit_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText;
			this._pnlEdit_Toolbars_Dock_Area_Top.Name = "_pnlEdit_Toolbars_Dock_Area_Top";
			this._pnlEdit_Toolbars_Dock_Area_Top.Size = new System.Drawing.Size(408, 0);
			// 
			// _pnlEdit_Toolbars_Dock_Area_Bottom
			// 
			this._pnlEdit_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._pnlEdit_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(158)), ((System.Byte)(190)), ((System.Byte)(245)));
			this._pnlEdit_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom;
			this._pnlEdit_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText;
			this._pnlEdit_Toolbars_Dock_Area_Bottom.Location = new System.Drawing.Point(0, 87);
			this._pnlEdit_Toolbars_Dock_Area_Bottom.Name = "_pnlEdit_Toolbars_Dock_Area_Bottom";
			this._pnlEdit_Toolbars_Dock_Area_Bottom.Size = new System.Drawing.Size(408, 0);
			// 
			// ugbPreview
			// 
			this.ugbPreview.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.UltraFlat;
			this.ugbPreview.Controls.AddRange(new System.Windows.Forms.Control[] {
																					 this.pnlPreview});

			gridBagConstraint9.Fill = Infragistics.Win.Layout.FillType.Vertical;
			gridBagConstraint9.OriginX = 0;
			gridBagConstraint9.OriginY = 1;
			gridBagConstraint9.WeightY = 1F;

			this.lmDialog.SetGridBagConstraint(this.ugbPreview, gridBagConstraint9);

			appearance5.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(192)), ((System.Byte)(192)), ((System.Byte)(255)));
			appearance5.BackColor2 = System.Drawing.Color.Blue;
			appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
			appearance5.ForeColor = System.Drawing.Color.White;

			this.ugbPreview.HeaderAppearance = appearance5;
			this.ugbPreview.Location = new System.Drawing.Point(0, 104);
			this.ugbPreview.Name = "ugbPreview";

			this.lmDialog.SetPreferredSize(this.ugbPreview, new System.Drawing.Size(498, 74));
			this.ugbPreview.Size = new System.Drawing.Size(410, 82);
			this.ugbPreview.TabIndex = 1;
			this.ugbPreview.Text = "Preview";
			// 
			// pnlPreview
			// 
			this.pnlPreview.Controls.AddRange(new System.Windows.Forms.Control[] {
																					  this.lblPreview});
			this.pnlPreview.Dock = System.Windows.Forms.DockStyle.Fill;
			this.pnlPreview.Location = new System.Drawing.Point(1, 16);
			this.pnlPreview.Name = "pnlPreview";
			this.pnlPreview.Size = new System.Drawing.Size(408, 65);
			this.pnlPreview.TabIndex = 0;
			// 
			// lblPreview
			// 
			this.lblPreview.Dock = System.Windows.Forms.DockStyle.Fill;
			this.lblPreview.Name = "lblPreview";
			this.lblPreview.ScrollBarDisplayStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarDisplayStyle.Never;
			this.lblPreview.Size = new System.Drawing.Size(408, 65);
			this.lblPreview.TabIndex = 0;
			this.lblPreview.TabStop = true;
			this.lblPreview.Value = new Infragistics.Win.FormattedLinkLabel.ParsedFormattedTextValue("<p style=\"margin:0px 2px;\"> <p style=\"margin:0px 2px;\"/> </p>");



            // set some common margins
            //
            this.lmPnlEdit.ContainerControl = this.pnlEdit;
            this.lmPnlEdit.Margins.Bottom = 5;
            this.lmPnlEdit.Margins.Left = 5;
            this.lmPnlEdit.Margins.Right = 5;
            this.lmPnlEdit.Margins.Top = 5;

            // let the display expand in both directions if necessary
            // 
            this.lmDialog.ContainerControl = this;
            this.lmDialog.ExpandToFitHeight = true;
            this.lmDialog.ExpandToFitWidth = true;

			// 
			// HyperLinkDialog
			// 
			this.AcceptButton = this.btnOK;
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.SystemColors.Window;
			this.CancelButton = this.btnCancel;
			this.ClientSize = new System.Drawing.Size(410, 231);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.ugbPreview,
																		  this.ugbEdit,
																		  this.pnlButtons});
			this.ForeColor = System.Drawing.SystemColors.WindowText;
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
			this.Name = "HyperLinkDialog";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Insert Hyperlink";
			this.Closing += new System.ComponentModel.CancelEventHandler(this.HyperLinkDialog_Closing);
			this.Load += new System.EventHandler(this.HyperLinkDialog_Load);
			((System.ComponentModel.ISupportInitialize)(this.txtDisplayText)).EndInit();
			this.pnlButtons.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.txtURL)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.txtToolTipText)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ugbEdit)).EndInit();
			this.ugbEdit.ResumeLayout(false);
			this.pnlEdit.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ugbPreview)).EndInit();
			this.ugbPreview.ResumeLayout(false);
			this.pnlPreview.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.lmPnlEdit)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.lmDialog)).EndInit();
			this.ResumeLayout(false);

		}
		#endregion

		#endregion

        // We do this so the dialog grows to accomodate the slightly larger fonts
        // that might be in use when a size other than 96 DPI is chosen in Display Properties.
        // Aside from that, this dynamic sizing seems to be a better way to go anyway
        // since it allows us to localize the dialog and handle internationalization
		// issues better.
		//
		private void Pack()
		{
            // If the dialog is not currently Visible or Created, then we cannot
            // perform the logic here. Otherwise, the Load event handler will
            // take care of performing the logic again.
            if (!this.Visible || !this.Created)
            {
                // Initialize calls Pack before the dialog is shown, so it normally lands here and
                // the actual sizing happens in the Load handler.
                this.needsToPack = true;
                return;
            }
            
            // First fix up the edit group box. We do this explicitly because
            // we use this call to keep the group box from clipping its contents
            // because of its explicity placement uring WinForms width/height layout
            // (based on the results of the layout managers that laid out and positioned the contents).
            //
            // Before we can do that, we have to tell it's layout manager to perform layout first 
            // in order to set the preferrd size of the groupbox.
            //
			this.lmPnlEdit.PerformLayout(true);
			// Sizes the group box's client area to what its layout manager needs, so the editor
			// rows are not clipped.
			this.ugbEdit.ClientSize = this.lmPnlEdit.PreferredSize;

           
            // make sure the dialog's layout manager knows the size of the group box after resizing it
			this.lmDialog.SetPreferredSize(this.ugbEdit, this.ugbEdit.Size);



            // before we can get the prefered size of dialog, we need to have its layout manager perform layout
            //
            this.lmDialog.PerformLayout(true);

            // now that all the size data is available
            // size up the dialog
			//
			this.ClientSize = this.lmDialog.PreferredSize;

            this.needsToPack = false;
		}

		#region ISupportDialog Members
		/// <summary>
		/// Reads each key only if present and of the expected type; absent keys leave the designer
		/// defaults. The URL is assigned before the display text, so the comparison below sees the
		/// new URL. Each assignment raises ValueChanged, which updates the preview.
		/// </summary>
		void Infragistics.Win.FormattedLinkLabel.ISupportDialog.Initialize(System.Collections.Hashtable settings, 
			System.EventHandler applyCallback)
		{
			// A value that is missing or not a FormattedLinkEditor is ignored, and the preview
			// label keeps its defaults.
			Infragistics.Win.FormattedLinkLabel.FormattedLinkEditor linkEditor = settings["source_editor"] 
				as Infragistics.Win.FormattedLinkLabel.FormattedLinkEditor;
			if (linkEditor != null)
				InitializeWithSourceEditor(linkEditor);

			if (settings["preview_visible"] is bool)
				this.ugbPreview.Visible = (bool)settings["preview_visible"];

			if (settings["display_text_visible"] is bool)
			{
				this.displayTextHidden = !(bool)settings["display_text_visible"];
				this.lblDisplayText.Visible = !this.displayTextHidden;
				this.txtDisplayText.Visible = !this.displayTextHidden;
			}

			if (settings["url"] != null)
				this.txtURL.Text = settings["url"].ToString();

            if (settings["display_text"] != null)
			{
				this.txtDisplayText.Text = settings["display_text"].ToString();
				// Example: url "a" with display_text "a" leaves the flag false, so later URL edits
				// keep syncing. With display_text "Home", the flag becomes true and later URL
				// edits leave the display text alone.
				this.hasDisplayTextBeenChangedByUser = (this.txtURL.Text != this.txtDisplayText.Text);
			}

			if (settings["tooltip_text"] != null)
				this.txtToolTipText.Text = settings["tooltip_text"].ToString();

            // Assigning txtURL and txtToolTipText above fired ValueChanged and set these flags;
            // clearing them means only edits made inside the dialog mark the result as modified.
            this.urlChanged = false;
            this.tooltipChanged = false;

			Pack();
		}

        System.Collections.Hashtable Infragistics.Win.FormattedLinkLabel.ISupportDialog.Result
        {
            get
            {
                System.Collections.Hashtable result = new System.Collections.Hashtable();
                // True if the URL or tooltip was edited, or if the display text is treated as
                // user-set.
                result["modified"] = this.urlChanged || this.tooltipChanged || this.hasDisplayTextBeenChangedByUser;
                // Built from the current text boxes, so the tag reflects the state at the time
                // Result is read.
                result["anchor_tag"] = this.GetHyperlink(!this.displayTextHidden);
                result["url"] = this.txtURL.Text;
                result["tooltip_text"] = this.txtToolTipText.Text;
                result["display_text"] = this.txtDisplayText.Text;

                return result;
            }
        }



		internal string Prefix
		{
			get
			{
				System.Text.StringBuilder prefix = new System.Text.StringBuilder();
				
				// Example: URL "x" and tooltip "y" give <a href="x" title="y">. The title
				// attribute is left out when the tooltip is empty or only whitespace.
				prefix.AppendFormat("<a href=\"{0}\"", this.txtURL.Text);

                string title = this.txtToolTipText.Text;
                if (title.Trim().Length > 0)
                    prefix.AppendFormat(" title=\"{0}\"", title);

				prefix.AppendFormat(">");

				return prefix.ToString();
			}
		}

		internal string PostFix
		{
			get
			{
				return "</a>";
			}
		}

		/// <summary>
		/// Example: with the prefix above and display text "Go", the result is &lt;a href="x"
		/// title="y"&gt;Go&lt;/a&gt;. With includeDisplayText false, it is &lt;a href="x"
		/// title="y"&gt;&lt;/a&gt;.
		/// </summary>
		internal string GetHyperlink(bool includeDisplayText)
		{
			return string.Format("{0}{1}{2}",
                this.Prefix, 
				includeDisplayText ? this.txtDisplayText.Text : string.Empty, 
				this.PostFix );
		}

		/// <summary>
		/// The flag is set before the text is assigned, so the ValueChanged that the assignment
		/// raises already sees it. Null or blank text leaves the flag unchanged, so URL syncing
		/// continues.
		/// </summary>
		internal void InitializeDisplayText(string displayText)
		{
			if (displayText != null && displayText.Trim().Length > 0)
				this.hasDisplayTextBeenChangedByUser = true;
			this.txtDisplayText.Text = displayText;
		}

		/// <summary>
		/// Replaces the designer's literal strings with resource strings and applies the gradient
		/// style to both group headers.
		/// </summary>
		private void InitializeUI()
		{
			Infragistics.Win.Design.DesignerUtilities.ApplyOffice2003Gradient(this.ugbEdit.HeaderAppearance);
			Infragistics.Win.Design.DesignerUtilities.ApplyOffice2003Gradient(this.ugbPreview.HeaderAppearance);

			this.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_HyperLinkDialog_Dialog_Title");
            this.ugbEdit.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_HyperLinkDialog_GroupHeader_Edit");
            this.ugbPreview.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_HyperLinkDialog_GroupHeader_Preview");
			
			this.lblURL.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_HyperLinkDialog_URL");
			this.lblDisplayText.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_HyperLinkDialog_DisplayText");
			this.lblToolTipText.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_HyperLinkDialog_ToolTipText");
		}

		internal void InitializeWithSourceEditor(Infragistics.Win.FormattedLinkLabel.FormattedLinkEditor linkEditor)
		{
			Infragistics.Win.Design.DesignerUtilities.InitializePreviewLabel(this.lblPreview, linkEditor);
		}

		private void UltraTextEditor_ValueChanged(object sender, System.EventArgs e)
		{
			Infragistics.Win.UltraWinEditors.UltraTextEditor te = sender as Infragistics.Win.UltraWinEditors.UltraTextEditor;
			// The focus check separates typing from programmatic assignments, such as the copy
			// from the URL below, which happens while focus is in txtURL.
			if (te == this.txtDisplayText)
			{
				if (te.ContainsFocus)
					this.hasDisplayTextBeenChangedByUser = true;
			}
			
            if (te == this.txtURL)
			{
                this.urlChanged = true;

				if (!this.hasDisplayTextBeenChangedByUser)
				{
					// This assignment re-enters the handler for txtDisplayText; because that box
					// lacks focus, the flag stays false.
					this.txtDisplayText.Text = this.txtURL.Text;
				}
			}

			if (te == this.txtToolTipText )
			{
                this.tooltipChanged = true;
            }

			// The preview always includes the display text, even when it is hidden in the result.
			this.lblPreview.Value = this.GetHyperlink(true);
		}

		private void HyperLinkDialog_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// Only the OK path is checked; a URL made only of whitespace counts as empty.
			if (System.Windows.Forms.DialogResult.OK == this.DialogResult)
			{
				string url = this.txtURL.Text.Trim();
				if (url.Length == 0)
				{
					System.Windows.Forms.DialogResult auxResult = System.Windows.Forms.MessageBox.Show(
						this, 
						"URL is not specified. An empty hyper-link will be created. Continue?",
						"No URL", 
						System.Windows.Forms.MessageBoxButtons.OKCancel, 
						System.Windows.Forms.MessageBoxIcon.Exclamation);

					if (auxResult != System.Windows.Forms.DialogResult.OK)
					{
						// Cancelling the close keeps the dialog open so a URL can be entered.
						base.DialogResult = System.Windows.Forms.DialogResult.Cancel;
						e.Cancel = true;
					}
				}
			}
		}

		/// <summary>
		/// Runs the Pack that was deferred while the form was not yet visible or created.
		/// </summary>
		private void HyperLinkDialog_Load(object sender, System.EventArgs e)
		{
			// Instead of letting the Grid BagLayout managers layout
			// twice at initialization time we simply allow the designer to do
			// whatever layout it wants at design-time. That way we can do only
			// layout and packing once at runtime. Two layouts during forms load
			// cause the form to move around in an obnoxious way.
			//
			if (this.needsToPack)
				this.Pack();
		}

        /// <summary>
        /// Forwards the interface call to Form.ShowDialog, so the host gets a modal dialog and its
        /// DialogResult.
        /// </summary>
        System.Windows.Forms.DialogResult Infragistics.Win.FormattedLinkLabel.ISupportDialog.ShowDialog(System.Windows.Forms.IWin32Window owner)
        {
            return this.ShowDialog(owner);
        }

		#endregion

	}
}
