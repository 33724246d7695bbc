/*
 * Collects the arguments of one calc function in a grid, one row per argument, and turns them into
 * call text through the Function property. On load it restores the window size, position and
 * splitter positions from the current user's registry. It then fills the operand tree through
 * FormulaUITypeEditor and creates the argument rows; a function whose MaxArgs is int.MaxValue also
 * gets an add row so more arguments can be appended. Operands reach a row by drag-and-drop,
 * double-click or Enter, and each is appended to the Value cell as a bracketed reference. On
 * closing it saves the layout and tree state, and after OK it lists empty arguments and lets the
 * user stay in the dialog.
 */
using System;
using System.Text;
using System.Drawing;
using System.Drawing.Imaging;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Shared;
using Microsoft.Win32;
using System.Diagnostics;
using Infragistics.Win.CalcEngine;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTree;
using Infragistics.Win.UltraWinDataSource;

namespace Infragistics.Win.UltraWinCalcManager.FormulaBuilder
{
	public class FunctionBuilderDialog : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Panel panel1;
		private System.Windows.Forms.Panel panel5;
		private Infragistics.Win.Misc.UltraButton OKButton;
		private System.Windows.Forms.Panel panel3;
		private System.Windows.Forms.Panel panel2;
		private Infragistics.Win.Misc.UltraLabel DescriptionLabel;
		private Infragistics.Win.UltraWinEditors.UltraTextEditor ArgumentDescriptionTextBox;
		private Infragistics.Win.UltraWinEditors.UltraTextEditor FunctionDescriptionTextBox;
		private Infragistics.Win.Misc.UltraLabel ArgumentNameLabel;
		private Infragistics.Win.UltraWinDataSource.UltraDataSource ultraDataSource1;
		private Infragistics.Win.UltraWinGrid.UltraGrid functionArgsGrid;
		private Infragistics.Win.UltraWinTree.UltraTree operandsTree;
		private Infragistics.Win.Misc.UltraLabel ultraLabel1;
		private System.Windows.Forms.ImageList OperandsImageList;
		private System.Windows.Forms.ImageList ArgsImageList;
		private System.Windows.Forms.Panel panel4;
		private System.Windows.Forms.Splitter splitterMain;
		private System.Windows.Forms.Splitter splitterArgs;
		private System.Windows.Forms.LinkLabel FunctionHelpLinkLabel;
		private Infragistics.Win.Misc.UltraButton CancelBtn;
		private System.ComponentModel.IContainer components;

		/// <summary>
		/// Null when the provider's CalcManager does not implement IFormulaBuilderInfo; it is only
		/// passed on to PopulateOperandsTree.
		/// </summary>
		private IFormulaBuilderInfo designInfo = null;
		/// <summary>
		/// Registry path, under the current user, for this dialog's position, size and splitter
		/// settings; it is nested under the formula editor's key.
		/// </summary>
		internal static readonly string DESIGNER_REG_KEY = FormulaUITypeEditor.DESIGNER_REG_KEY + "\\FunctionBuilder";
		private Infragistics.Win.CalcEngine.IFormulaProvider formulaProvider = null;
		/// <summary>
		/// The function being edited; MinArgs, MaxArgs, ArgList and ArgDescriptors drive the row
		/// count, names, descriptions and validation.
		/// </summary>
		private UltraCalcFunction function = null;
		private OperandTreeDragHelper operandTreeDragHelper = null;
		/// <summary>
		/// Both bitmaps are created on first use by ArrowBitMap and BlankBitMap and then reused by
		/// every row's name-cell appearance.
		/// </summary>
		private Bitmap arrowBitmap = null;
		private Bitmap blankBitmap = null;
		/// <summary>
		/// Parent dialog; the constructor takes the formula provider from it, and InitializeUI
		/// takes its alias manager.
		/// </summary>
		private FormulaBuilderDialog formulaBuilderDialog = null;

		public FunctionBuilderDialog(FormulaBuilderDialog formulaBuilderDialog, UltraCalcFunction function)
			:
			this(formulaBuilderDialog, function, false)
		{
		}

		/// <summary>
		/// The parent dialog must not be null because its formulaProvider is read at once. A true
		/// showHelpLinks can still be overridden later, since InitializeDialogStrings hides the
		/// link when the function has no HelpURL.
		/// </summary>
		public FunctionBuilderDialog(FormulaBuilderDialog formulaBuilderDialog, UltraCalcFunction function, bool showHelpLinks)
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
			this.FunctionHelpLinkLabel.Visible = showHelpLinks;
			this.formulaBuilderDialog = formulaBuilderDialog;
			this.formulaProvider = this.formulaBuilderDialog.formulaProvider;
			this.designInfo = this.formulaProvider.CalcManager as IFormulaBuilderInfo;
			this.function = function;
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if( components != null )
					components.Dispose();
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
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(FunctionBuilderDialog));
			Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
			Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Name");
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Value");
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn1 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Name");
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn2 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Value");
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
			this.operandsTree = new Infragistics.Win.UltraWinTree.UltraTree();
			this.OperandsImageList = new System.Windows.Forms.ImageList(this.components);
			this.splitterMain = new System.Windows.Forms.Splitter();
			this.panel1 = new System.Windows.Forms.Panel();
			this.panel3 = new System.Windows.Forms.Panel();
			this.splitterArgs = new System.Windows.Forms.Splitter();
			this.functionArgsGrid = new Infragistics.Win.UltraWinGrid.UltraGrid();
			this.ultraDataSource1 = new Infragistics.Win.UltraWinDataSource.UltraDataSource();
			this.panel2 = new System.Windows.Forms.Panel();
			this.ArgumentNameLabel = new Infragistics.Win.Misc.UltraLabel();
			this.DescriptionLabel = new Infragistics.Win.Misc.UltraLabel();
			this.ArgumentDescriptionTextBox = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.FunctionDescriptionTextBox = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.FunctionHelpLinkLabel = new System.Windows.Forms.LinkLabel();
			this.panel4 = new System.Windows.Forms.Panel();
			this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
			this.panel5 = new System.Windows.Forms.Panel();
			this.OKButton = new Infragistics.Win.Misc.UltraButton();
			this.CancelBtn = new Infragistics.Win.Misc.UltraButton();
			this.ArgsImageList = new System.Windows.Forms.ImageList(this.components);
			((System.ComponentModel.ISupportInitialize)(this.operandsTree)).BeginInit();
			this.panel1.SuspendLayout();
			this.panel3.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.functionArgsGrid)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraDataSource1)).BeginInit();
			this.panel2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ArgumentDescriptionTextBox)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.FunctionDescriptionTextBox)).BeginInit();
			this.panel4.SuspendLayout();
			this.panel5.SuspendLayout();
			this.SuspendLayout();
			// 
			// operandsTree
			// 
			this.operandsTree.Dock = System.Windows.Forms.DockStyle.Left;
			this.operandsTree.ImageList = this.OperandsImageList;
			this.operandsTree.Name = "operandsTree";
			this.operandsTree.Size = new System.Drawing.Size(160, 286);
			this.operandsTree.TabIndex = 1;
			this.operandsTree.KeyDown += new System.Windows.Forms.KeyEventHandler(this.operandsTree_KeyDown);
			this.operandsTree.DoubleClick += new System.EventHandler(this.operandsTree_DoubleClick);
			// 
			// OperandsImageList
			// 
			this.OperandsImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit;
			this.OperandsImageList.ImageSize = new System.Drawing.Size(16, 16);
			this.OperandsImageList.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("OperandsImageList.ImageStream")));
			this.OperandsImageList.TransparentColor = System.Drawing.Color.White;
			// 
			// splitterMain
			// 
			this.splitterMain.Location = new System.Drawing.Point(160, 0);
			this.splitterMain.Name = "splitterMain";
			this.splitterMain.Size = new System.Drawing.Size(3, 286);
			this.splitterMain.TabIndex = 2;
			this.splitterMain.TabStop = false;
			// 
			// panel1
			// 
			this.panel1.Controls.AddRange(new System.Windows.Forms.Control[] {
																				 this.panel3,
																				 this.panel4,
																				 this.panel5});
			this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel1.Location = new System.Drawing.Point(163, 0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(509, 286);
			this.panel1.TabIndex = 3;
			// 
			// panel3
			// 
			this.panel3.Controls.AddRange(new System.Windows.Forms.Control[] {
																				 this.splitterArgs,
																				 this.functionArgsGrid,
																				 this.panel2});
			this.panel3.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel3.Name = "panel3";
			this.panel3.Size = new System.Drawing.Size(509, 230);
			this.panel3.TabIndex = 29;
			// 
			// splitterArgs
			// 
			this.splitterArgs.Dock = System.Windows.Forms.DockStyle.Right;
			this.splitterArgs.Location = new System.Drawing.Point(258, 0);
			this.splitterArgs.Name = "splitterArgs";
			this.splitterArgs.Size = new System.Drawing.Size(3, 230);
			this.splitterArgs.TabIndex = 14;
			this.splitterArgs.TabStop = false;
			// 
			// functionArgsGrid
			// 
			this.functionArgsGrid.AllowDrop = true;
			this.functionArgsGrid.DataSource = this.ultraDataSource1;
			this.functionArgsGrid.DisplayLayout.AutoFitColumns = true;
			appearance1.BackColor = System.Drawing.SystemColors.Control;
			ultraGridColumn1.CellAppearance = appearance1;
			ultraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
			ultraGridColumn1.Header.Fixed = true;
			ultraGridColumn1.Header.VisiblePosition = 0;
			ultraGridColumn1.Width = 71;
			ultraGridColumn2.Header.VisiblePosition = 1;
			ultraGridColumn2.Width = 188;
			ultraGridBand1.Columns.AddRange(new object[] {
															 ultraGridColumn1,
															 ultraGridColumn2});
			this.functionArgsGrid.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
			this.functionArgsGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes;
			this.functionArgsGrid.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
			this.functionArgsGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
			this.functionArgsGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
			this.functionArgsGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
			this.functionArgsGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
			this.functionArgsGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
			this.functionArgsGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
			this.functionArgsGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
			this.functionArgsGrid.Dock = System.Windows.Forms.DockStyle.Fill;
			this.functionArgsGrid.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.functionArgsGrid.Name = "functionArgsGrid";
			this.functionArgsGrid.Size = new System.Drawing.Size(261, 230);
			this.functionArgsGrid.TabIndex = 13;
			this.functionArgsGrid.Text = "functionArgsGrid";
			this.functionArgsGrid.UpdateMode = Infragistics.Win.UltraWinGrid.UpdateMode.OnCellChangeOrLostFocus;
			this.functionArgsGrid.InitializeRow += new Infragistics.Win.UltraWinGrid.InitializeRowEventHandler(this.functionArgsGrid_InitializeRow);
			this.functionArgsGrid.QueryContinueDrag += new System.Windows.Forms.QueryContinueDragEventHandler(this.functionArgsGrid_QueryContinueDrag);
			this.functionArgsGrid.AfterRowActivate += new System.EventHandler(this.functionArgsGrid_AfterRowActivate);
			this.functionArgsGrid.BeforeRowDeactivate += new System.ComponentModel.CancelEventHandler(this.functionArgsGrid_BeforeRowDeactivate);
			this.functionArgsGrid.DragDrop += new System.Windows.Forms.DragEventHandler(this.functionArgsGrid_DragDrop);
			this.functionArgsGrid.BeforeCellActivate += new Infragistics.Win.UltraWinGrid.CancelableCellEventHandler(this.functionArgsGrid_BeforeCellActivate);
			this.functionArgsGrid.DragOver += new System.Windows.Forms.DragEventHandler(this.functionArgsGrid_DragOver);
			this.functionArgsGrid.InitializeTemplateAddRow += new Infragistics.Win.UltraWinGrid.InitializeTemplateAddRowEventHandler(this.functionArgsGrid_InitializeTemplateAddRow);
			this.functionArgsGrid.InitializeLayout += new Infragistics.Win.UltraWinGrid.InitializeLayoutEventHandler(this.functionArgsGrid_InitializeLayout);
			// 
			// ultraDataSource1
			// 
			this.ultraDataSource1.Band.Columns.AddRange(new object[] {
																		 ultraDataColumn1,
																		 ultraDataColumn2});
			// 
			// panel2
			// 
			this.panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.panel2.Controls.AddRange(new System.Windows.Forms.Control[] {
																				 this.ArgumentNameLabel,
																				 this.DescriptionLabel,
																				 this.ArgumentDescriptionTextBox,
																				 this.FunctionDescriptionTextBox,
																				 this.FunctionHelpLinkLabel});
			this.panel2.Dock = System.Windows.Forms.DockStyle.Right;
			this.panel2.Location = new System.Drawing.Point(261, 0);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(248, 230);
			this.panel2.TabIndex = 12;
			// 
			// ArgumentNameLabel
			// 
			this.ArgumentNameLabel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right));
			appearance2.FontData.SizeInPoints = 10F;
			appearance2.ForeColor = System.Drawing.SystemColors.HotTrack;
			this.ArgumentNameLabel.Appearance = appearance2;
			this.ArgumentNameLabel.Location = new System.Drawing.Point(0, 104);
			this.ArgumentNameLabel.Name = "ArgumentNameLabel";
			this.ArgumentNameLabel.Size = new System.Drawing.Size(240, 24);
			this.ArgumentNameLabel.TabIndex = 11;
			this.ArgumentNameLabel.Text = "Number1";
			// 
			// DescriptionLabel
			// 
			this.DescriptionLabel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right));
			appearance3.FontData.SizeInPoints = 10F;
			appearance3.ForeColor = System.Drawing.SystemColors.HotTrack;
			this.DescriptionLabel.Appearance = appearance3;
			this.DescriptionLabel.Name = "DescriptionLabel";
			this.DescriptionLabel.Size = new System.Drawing.Size(236, 24);
			this.DescriptionLabel.TabIndex = 10;
			this.DescriptionLabel.Text = "Description";
			// 
			// ArgumentDescriptionTextBox
			// 
			this.ArgumentDescriptionTextBox.AlwaysInEditMode = true;
			this.ArgumentDescriptionTextBox.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right));
			appearance4.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent;
			this.ArgumentDescriptionTextBox.Appearance = appearance4;
			this.ArgumentDescriptionTextBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
			this.ArgumentDescriptionTextBox.Location = new System.Drawing.Point(0, 128);
			this.ArgumentDescriptionTextBox.Multiline = true;
			this.ArgumentDescriptionTextBox.Name = "ArgumentDescriptionTextBox";
			this.ArgumentDescriptionTextBox.ReadOnly = true;
			this.ArgumentDescriptionTextBox.Scrollbars = System.Windows.Forms.ScrollBars.Vertical;
			this.ArgumentDescriptionTextBox.Size = new System.Drawing.Size(240, 64);
			this.ArgumentDescriptionTextBox.TabIndex = 3;
			this.ArgumentDescriptionTextBox.TabStop = false;
			this.ArgumentDescriptionTextBox.Text = "number1, number2,... are 1 to 30 numeric arguments for which you want the average" +
				".";
			// 
			// FunctionDescriptionTextBox
			// 
			this.FunctionDescriptionTextBox.AlwaysInEditMode = true;
			this.FunctionDescriptionTextBox.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right));
			appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent;
			this.FunctionDescriptionTextBox.Appearance = appearance5;
			this.FunctionDescriptionTextBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
			this.FunctionDescriptionTextBox.Location = new System.Drawing.Point(0, 24);
			this.FunctionDescriptionTextBox.Multiline = true;
			this.FunctionDescriptionTextBox.Name = "FunctionDescriptionTextBox";
			this.FunctionDescriptionTextBox.ReadOnly = true;
			this.FunctionDescriptionTextBox.Scrollbars = System.Windows.Forms.ScrollBars.Vertical;
			this.FunctionDescriptionTextBox.Size = new System.Drawing.Size(240, 72);
			this.FunctionDescriptionTextBox.TabIndex = 2;
			this.FunctionDescriptionTextBox.TabStop = false;
			this.FunctionDescriptionTextBox.Text = "Returns the average (arithmetic mean) of its arguments, which can be numbers or n" +
				"ames, arrays, or references that contain numbers.";
			// 
			// FunctionHelpLinkLabel
			// 
			this.FunctionHelpLinkLabel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
			this.FunctionHelpLinkLabel.Location = new System.Drawing.Point(0, 200);
			this.FunctionHelpLinkLabel.Name = "FunctionHelpLinkLabel";
			this.FunctionHelpLinkLabel.Size = new System.Drawing.Size(112, 24);
			this.FunctionHelpLinkLabel.TabIndex = 9;
			this.FunctionHelpLinkLabel.TabStop = true;
			this.FunctionHelpLinkLabel.Text = "Help on this function";
			this.FunctionHelpLinkLabel.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.FunctionHelpLinkLabel_LinkClicked);
			// 
			// panel4
			// 
			this.panel4.Controls.AddRange(new System.Windows.Forms.Control[] {
																				 this.ultraLabel1});
			this.panel4.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panel4.Location = new System.Drawing.Point(0, 230);
			this.panel4.Name = "panel4";
			this.panel4.Size = new System.Drawing.Size(509, 32);
			this.panel4.TabIndex = 31;
			// 
			// ultraLabel1
			// 
			this.ultraLabel1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right));
			appearance6.FontData.SizeInPoints = 10F;
			appearance6.ForeColor = System.Drawing.SystemColors.HotTrack;
			this.ultraLabel1.Appearance = appearance6;
			this.ultraLabel1.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.ultraLabel1.Name = "ultraLabel1";
			this.ultraLabel1.Size = new System.Drawing.Size(509, 16);
			this.ultraLabel1.TabIndex = 30;
			this.ultraLabel1.Text = "<-- Double-click or drag items from the tree on the arguments above";
			// 
			// panel5
			// 
			this.panel5.Controls.AddRange(new System.Windows.Forms.Control[] {
																				 this.OKButton,
																				 this.CancelBtn});
			this.panel5.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panel5.Location = new System.Drawing.Point(0, 262);
			this.panel5.Name = "panel5";
			this.panel5.Size = new System.Drawing.Size(509, 24);
			this.panel5.TabIndex = 28;
			// 
			// OKButton
			// 
			this.OKButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.OKButton.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.OKButton.Location = new System.Drawing.Point(288, 0);
			this.OKButton.Name = "OKButton";
			this.OKButton.Size = new System.Drawing.Size(104, 23);
			this.OKButton.TabIndex = 26;
			this.OKButton.Text = "OK";
			this.OKButton.Click += new System.EventHandler(this.OKButton_Click);
			// 
			// CancelBtn
			// 
			this.CancelBtn.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.CancelBtn.Location = new System.Drawing.Point(400, 0);
			this.CancelBtn.Name = "CancelBtn";
			this.CancelBtn.Size = new System.Drawing.Size(104, 23);
			this.CancelBtn.TabIndex = 25;
			this.CancelBtn.Text = "Cancel";
			// 
			// ArgsImageList
			// 
			this.ArgsImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit;
			this.ArgsImageList.ImageSize = new System.Drawing.Size(16, 16);
			this.ArgsImageList.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("ArgsImageList.ImageStream")));
			this.ArgsImageList.TransparentColor = System.Drawing.Color.Transparent;
			// 
			// FunctionBuilderDialog
			// 
			this.AcceptButton = this.OKButton;
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 14);
			this.ClientSize = new System.Drawing.Size(672, 286);
			this.ControlBox = false;
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.panel1,
																		  this.splitterMain,
																		  this.operandsTree});
			this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.MinimizeBox = false;
			this.Name = "FunctionBuilderDialog";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Function Builder";
			this.Closing += new System.ComponentModel.CancelEventHandler(this.FunctionBuilderDialog_Closing);
			this.Load += new System.EventHandler(this.Form1_Load);
			((System.ComponentModel.ISupportInitialize)(this.operandsTree)).EndInit();
			this.panel1.ResumeLayout(false);
			this.panel3.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.functionArgsGrid)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraDataSource1)).EndInit();
			this.panel2.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ArgumentDescriptionTextBox)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.FunctionDescriptionTextBox)).EndInit();
			this.panel4.ResumeLayout(false);
			this.panel5.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Builds text of the form Name( arg1 , arg2 ), with one space after each argument. Values
		/// already wrapped in quotes or brackets are kept as typed. A value that is empty, or that
		/// fails to convert to a double and contains no "(", is escaped and quoted. For example,
		/// the values 3.5 and abc give Name( 3.5 , "abc" ).
		/// </summary>
		public string Function
		{
			get
			{
				StringBuilder sb = new StringBuilder();
				sb.Append(this.function.Name);
				sb.Append("( ");
				// Picks how many rows to emit. Variable-argument functions stop at the last
				// non-empty row. A fixed function with no optional argument filled stops at
				// MinArgs-1; otherwise all MaxArgs rows are emitted, empty ones as "". With
				// MinArgs 2, MaxArgs 3 and the third left blank, only two arguments appear.
				int maxGridRowIndexToUse = 0;
				if (this.HasVariableNumberOfArgs == true)
				{
					maxGridRowIndexToUse = GetLastValidGridRowIndex();
				}
				else
				{
					if ( this.HasFixedOptionalArgs == true && this.AreNoOptionalArgsFilledIn() == true )
						maxGridRowIndexToUse = this.function.MinArgs - 1;
					else
						maxGridRowIndexToUse = this.function.MaxArgs - 1;
				}
				for (int index = 0; index <= maxGridRowIndexToUse; index++)
				{
					string argValue = GetArgValue(index);
					if (index != 0)
					{
						sb.Append(", ");
					}
					if (argValue == null)
						argValue = string.Empty;
					// The quote check and the bracket check each need both ends; a value like "abc
					// with no closing quote falls through to the conversion test and is quoted
					// again.
					if ( !argValue.StartsWith("\"") || !argValue.EndsWith("\"") )
					{
						if ( !argValue.StartsWith("[") || !argValue.EndsWith("]") )
						{
							double result = 0;
							if ( argValue.Length == 0 || ( new UltraCalcValue(argValue).ToDouble(ref result) == false && argValue.IndexOf("(") < 0 ) )
							{
								argValue = RefParser.EscapeString(argValue, true);
								argValue = "\"" + argValue + "\"";
							}
						}
					}
					
					sb.Append(argValue);
					sb.Append(" ");
				}
				sb.Append(")");
				return sb.ToString();
			}
		}

		/// <summary>
		/// int.MaxValue in MaxArgs marks a function that takes any number of arguments; every other
		/// branch in this class depends on this test.
		/// </summary>
		private bool HasVariableNumberOfArgs
		{
			get
			{
				return (this.function.MaxArgs == int.MaxValue);
			}
		}

		/// <summary>
		/// True for a fixed-arity function with optional trailing arguments, for example MinArgs 1
		/// and MaxArgs 3, where indices 1 and 2 are optional.
		/// </summary>
		private bool HasFixedOptionalArgs
		{
			get
			{
				return (this.HasVariableNumberOfArgs == false && this.function.MaxArgs > this.function.MinArgs);
			}
		}

		// Returns true if the function doesn't have any optional args or if all of them are filled in good
		private bool AreAllOptionalArgsFilledIn()
		{
			if ( this.HasFixedOptionalArgs == false )
				return true;

			bool allFilled = true;
 
			// Checks only the optional range MinArgs..MaxArgs-1; every row in it exists because
			// PopulateInitialArgs creates MaxArgs rows for fixed functions.
			for ( int index = this.function.MinArgs; index < this.function.MaxArgs; ++index )
			{
				string argValue = GetArgValue(index);
				if ( argValue == null || argValue.Length == 0 )
					allFilled = false;
			}

			return allFilled;
		}

		// Returns true if the function doesn't have any optional args or none of them are filled in
		private bool AreNoOptionalArgsFilledIn()
		{
			if ( this.HasFixedOptionalArgs == false )
				return true;

			// Despite its name, this flag ends up true only when every optional value is empty.
			bool allFilled = true;
 
			for ( int index = this.function.MinArgs; index < this.function.MaxArgs; ++index )
			{
				string argValue = GetArgValue(index);
				if ( argValue != null && argValue.Length > 0 )
					allFilled = false;
			}

			return allFilled;
		}

		private Bitmap ArrowBitMap
		{
			get
			{
				// Remaps black to SystemColors.ControlText when copying the first ArgsImageList
				// image, so the arrow follows the system text color.
				if (this.arrowBitmap == null)
				{
					ColorMap colorMap = new ColorMap();
					colorMap.OldColor = Color.Black;
					colorMap.NewColor = SystemColors.ControlText;
					ColorMap[] colorMapTable = new ColorMap[]{colorMap};
					ImageAttributes imgAttributes = new ImageAttributes();
					imgAttributes.SetRemapTable(colorMapTable);
					
					this.arrowBitmap = (Bitmap)DrawUtility.CopyImage(this.ArgsImageList.Images[0], imgAttributes);
				}
				return this.arrowBitmap;
			}
		}

		private Bitmap BlankBitMap
		{
			get
			{
				if ( this.blankBitmap == null )
				{
					// A fully transparent 16x16 image, the same size as the arrow, used for rows
					// that are not active.
					this.blankBitmap = new Bitmap(16, 16);
					Graphics g = Graphics.FromImage(this.blankBitmap);
					g.Clear(Color.Transparent);
					g.Dispose();
				}
				return this.blankBitmap;
			}
		}

		#region UI initialization
		private void Form1_Load(object sender, System.EventArgs e)
		{
			// Settings are applied before InitializeUI, so the stored size and splitter positions
			// are in place before the tree and grid are filled.
			this.ApplySettingsFromRegistry();
			this.InitializeUI();
		}

		private void InitializeUI()
		{
			this.functionArgsGrid.Text = this.function.Name;
			this.FunctionDescriptionTextBox.Text = this.function.Description;
			
			// The operand tree must be populated before the drag helper is attached and before
			// ReStoreTreeSettings, which restores state onto the nodes created here.
			FormulaUITypeEditor.PopulateOperandsTree(this.operandsTree, this.designInfo, this.formulaProvider, this.formulaBuilderDialog.aliasManager);

			this.operandTreeDragHelper = new OperandTreeDragHelper(this.operandsTree);

			this.PopulateInitialArgs();

			this.InitializeDialogStrings();
			
			this.ReStoreTreeSettings();
		}

		private void InitializeDialogStrings()
		{
			this.ultraLabel1.Text = SR.GetString("FunctionBuilderDialog_HelpText1");
			this.OKButton.Text = SR.GetString("FunctionBuilderDialog_OK");
			this.CancelBtn.Text = SR.GetString("FunctionBuilderDialog_Cancel");
			this.Text = SR.GetString("FunctionBuilderDialog_Title");
			
			this.DescriptionLabel.Text = SR.GetString("FunctionBuilderDialog_Description_Label");
			
			// An empty or missing HelpURL hides the link even when the constructor asked for help
			// links. Otherwise the whole link text carries the URL as LinkData for the click
			// handler.
			string helpURL = function.HelpURL;
			if ( helpURL == null || helpURL.Length == 0 )
			{
				this.FunctionHelpLinkLabel.Visible = false;
				return;
			}

			this.FunctionHelpLinkLabel.Text = SR.GetString("FunctionBuilderDialog_HelpOnFunctionLink");
			this.FunctionHelpLinkLabel.Links.Add (0, this.FunctionHelpLinkLabel.Text.Length, helpURL);
		}
		#endregion

		private void PopulateInitialArgs()
		{
			this.ultraDataSource1.Rows.Clear();

			// Fixed functions get MaxArgs rows. Variable functions get MinArgs-1 rows, and the add
			// row supplies the next one; with MinArgs 1 there are no rows, so the add row is
			// activated instead.
			int range = this.HasVariableNumberOfArgs ? this.function.MinArgs - 1 : this.function.MaxArgs;
			for ( int index = 0; index < range; index++)
			{
				UltraDataRow newArgsRow = ultraDataSource1.Rows.Add();
				newArgsRow["Name"] = this.GetArgName(index);
			}

			if( this.functionArgsGrid.Rows.Count > 0 )
				this.functionArgsGrid.Rows[0].Activate();
			else
				if ( this.functionArgsGrid.Rows.TemplateAddRow != null )
				this.functionArgsGrid.Rows.TemplateAddRow.Activate();

			// Refreshes the add row so InitializeRow runs on it and its name cell gets the
			// inactive indicator like the other rows.
			if ( this.HasVariableNumberOfArgs == true )
				this.functionArgsGrid.Rows.TemplateAddRow.Refresh(RefreshRow.FireInitializeRow);
		}

		private string GetArgName(int index)
		{
			string name = null;
			int lastArgIndex = this.function.ArgDescriptors.Length - 1;

			// Every index at or past the last entry of a variable function reuses the last name,
			// formatted with the offset from it. With three entries (last index 2) and a last name
			// containing {0}, index 4 uses offset 2.
			if ( HasVariableNumberOfArgs && index >= lastArgIndex)
				// Last arg name for function having variable number of args
			{
				name = this.function.ArgList[lastArgIndex];
				if ( name != null && name.Length > 0 && name.IndexOf("{0}") >= 0 )
				{
					int rep = index - lastArgIndex;
					name = string.Format(name, rep);
				}
			}
			else
				name = this.function.ArgList[index];

			// A missing name falls back to "Arg" plus the zero-based index, for example Arg3.
			if (name == null || name.Length == 0)
				return "Arg" + index.ToString();
			else
				return name;
		}

		/// <summary>
		/// Uses the same indexing and {0} substitution as GetArgName, but reads ArgDescriptors for
		/// the description shown beside the grid.
		/// </summary>
		private string GetArgDescription(int index)
		{
			string desc = null;
			int lastArgIndex = this.function.ArgDescriptors.Length - 1;

			if ( HasVariableNumberOfArgs && index >= lastArgIndex)
				// Last arg name for function having variable number of args
			{
				desc = this.function.ArgDescriptors[lastArgIndex];
				if ( desc != null && desc.Length > 0 && desc.IndexOf("{0}") >= 0 )
				{
					int rep = index - lastArgIndex;
					desc = string.Format(desc, rep);
				}
			}
			else
				desc = this.function.ArgDescriptors[index];

			if (desc == null || desc.Length == 0)
				return "Arg" + index.ToString();
			else
				return desc;
		}

		private bool InsertReferenceNameIntoCurrentArg(string referenceName)
		{
			if ( this.functionArgsGrid.ActiveRow == null )
			{
				MessageBox.Show(this, "No active Argument. Choose a function argument by click on it's row in the list", "Error");
				return false;
			}
			else
				return this.InsertReferenceNameIntoArg(this.functionArgsGrid.ActiveRow, referenceName);
		}
		
		/// <summary>
		/// Rejects a name equal to the formula's own absolute name. Otherwise it appends "[name]"
		/// to whatever the Value cell already holds, so repeated drops concatenate, and then
		/// commits the row to the data source with Update.
		/// </summary>
		private bool InsertReferenceNameIntoArg(UltraGridRow row, string referenceName)
		{
			if (referenceName == this.formulaProvider.Reference.AbsoluteName)
			{
				MessageBox.Show(this, "A formula should never reference itself. This will create a circular reference.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning);
				return false;
			}

			row.Activate();
			UltraGridCell cell = row.Cells["Value"];
			cell.Value += string.Format("[{0}]", referenceName);
			row.Update();
			return true;
		}

		private string GetArgValue(int index)
		{
			// Reads the grid row at that index, so the index must be below Rows.Count; the result
			// is trimmed.
			UltraGridRow row = this.functionArgsGrid.Rows[index];
			return row.Cells["Value"].Value.ToString().Trim();
		}

		/// <summary>
		/// True only for a variable-argument function whose last row is at or past MinArgs and
		/// holds no text.
		/// </summary>
		private bool IgnoreLastArg
		{
			// Returns true if the function has a variable number of args and the last arg in the list is empty.
			get
			{
				if ( this.HasVariableNumberOfArgs == false )
					return false;

				int last = this.functionArgsGrid.Rows.Count - 1;
				if ( last < this.function.MinArgs )
					return false;

				string strVal = GetArgValue(last);
				bool lastArgIsEmpty = ( strVal == null || strVal.Length == 0 );
				return lastArgIsEmpty;

			}
		}

		private int GetLastValidGridRowIndex()
		{
			int last = this.functionArgsGrid.Rows.Count - 1;
			
			// Scan for the last valid argument
			if ( this.HasVariableNumberOfArgs == false )
				return last;

			// Scans down from the last row but never below MinArgs, because required rows are
			// counted whatever they contain. With MinArgs 1 and values only in rows 0 and 1 of
			// four rows, it returns 1. When no row from MinArgs up has text, it returns the last
			// index instead.
			for ( int lastValidGridRowIndex = last; lastValidGridRowIndex >= this.function.MinArgs; --lastValidGridRowIndex )
			{
				string argVal = this.functionArgsGrid.Rows[lastValidGridRowIndex].Cells["Value"].Value.ToString().Trim();
				if ( argVal != null && argVal.Length > 0 )
				{
					return lastValidGridRowIndex;
				}
			}

			return last;
		}

		// Verifies that the function arguments are all filled in, returned string contains error messages
		private string ValidateArgs()
		{
			// If we are in the add row, make sure that we don't consider the text typed as the value:
			if( this.functionArgsGrid.ActiveRow != null &&
				this.functionArgsGrid.ActiveRow.IsAddRow == true )
			{
				// A blank add row is cancelled before UpdateData, so an empty argument row is not
				// committed and then reported as missing.
				if( this.functionArgsGrid.ActiveRow.Cells[1].Value == DBNull.Value ||
					this.functionArgsGrid.ActiveRow.Cells[1].Value == null ||
					this.functionArgsGrid.ActiveRow.Cells[1].Value.ToString().Trim().Length == 0 )
				{
					this.functionArgsGrid.ActiveRow.CancelUpdate();
				}
			}
			// Commits any pending cell edit so GetArgValue below reads what the user typed.
			this.functionArgsGrid.UpdateData();

			int last;

			// Variable functions check every row up to the last non-empty one. Fixed functions
			// check only the required rows 0..MinArgs-1.
			if ( this.HasVariableNumberOfArgs == true )
			{
				last = this.GetLastValidGridRowIndex();
			}
			else
				last = this.function.MinArgs - 1;

			StringBuilder msg = new StringBuilder();
			// Append error messages if any arguments are empty
			for ( int i = 0; i <= last; i++)
			{
				string val = GetArgValue(i);

				if (val == null || val.Length == 0)
				{
					if (msg.Length != 0)
						msg.Append(Environment.NewLine);
					msg.AppendFormat(SR.GetString("FunctionBuilderDialog_OK_ArgumentNotFilledIn"), this.GetArgName(i));
				}
			}

			// Optional arguments are all or nothing: when only some are filled, each empty
			// optional row is reported too.
			if ( this.AreAllOptionalArgsFilledIn() == false && this.AreNoOptionalArgsFilledIn() == false )
			{
				for ( int i = this.function.MinArgs; i < this.function.MaxArgs; i++)
				{
					string val = GetArgValue(i);
					if (val == null || val.Length == 0)
					{
						if (msg.Length != 0)
							msg.Append(Environment.NewLine);
						msg.AppendFormat(SR.GetString("FunctionBuilderDialog_OK_ArgumentNotFilledIn"), this.GetArgName(i));
					}
				}
			}
			
			return msg.ToString();
		}

		#region Events and helper methods
		// Do some validation to see if the function builder is complete
		private void FunctionBuilderDialog_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// Layout and tree state are saved before the Cancel check, so they persist whichever
			// way the dialog closes.
			this.SaveSettingsToRegistry();
			this.StoreTreeSettings();

			if ( this.DialogResult == DialogResult.Cancel )
				return;

			string msg = ValidateArgs();
			
			if( msg != null && msg.Length > 0 )
			{
				// Choosing Cancel in the warning sets e.Cancel, which keeps the dialog open so the
				// arguments can be finished; OK closes it despite the warnings.
				DialogResult result = MessageBox.Show(this, SR.GetString("FunctionBuilderDialog_OK_Function_Errors_Warning", msg), SR.GetString("FunctionBuilderDialog_Confirm"), MessageBoxButtons.OKCancel);
				if( result == DialogResult.Cancel )
				{
					e.Cancel = true;
					return;
				}	
			} 
		}

		private void functionArgsGrid_InitializeLayout(object sender, Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs e)
		{
			e.Layout.Bands[0].Columns["Name"].Header.Caption = SR.GetString("FunctionBuilderDialog_ArgumentColumnTitle_Name");
			e.Layout.Bands[0].Columns["Value"].Header.Caption = SR.GetString("FunctionBuilderDialog_ArgumentColumnTitle_Value");

			// Defines four named appearances that VerifyActiveRowIndicator chooses between: active
			// rows show the arrow, inactive rows the blank image, and required rows are bold.
			if (!e.Layout.Appearances.Exists("Active"))
			{
				Infragistics.Win.Appearance activeAppearance = e.Layout.Appearances.Add("Active");
				activeAppearance.BackColor = SystemColors.Control;
				activeAppearance.Image = this.ArrowBitMap;
			}
			if (!e.Layout.Appearances.Exists("Inactive"))
			{
				Infragistics.Win.Appearance inactiveAppearance = e.Layout.Appearances.Add("Inactive");
				inactiveAppearance.BackColor = SystemColors.Control;
				inactiveAppearance.Image = this.BlankBitMap;
			}
			if ( !e.Layout.Appearances.Exists("ActiveRequired") )
			{
				Infragistics.Win.Appearance activeAppearanceReq = e.Layout.Appearances.Add("ActiveRequired");
				activeAppearanceReq.FontData.Bold = DefaultableBoolean.True;
				activeAppearanceReq.BackColor = SystemColors.Control;
				activeAppearanceReq.Image = this.ArrowBitMap;
			}
			if ( !e.Layout.Appearances.Exists("InactiveRequired") )
			{
				Infragistics.Win.Appearance inactiveAppearanceReq = e.Layout.Appearances.Add("InactiveRequired");
				inactiveAppearanceReq.FontData.Bold = DefaultableBoolean.True;
				inactiveAppearanceReq.BackColor = SystemColors.Control;
				inactiveAppearanceReq.Image = this.BlankBitMap;
			}

			e.Layout.Bands[0].Columns["Name"].TabStop = false;
			e.Layout.Bands[0].Columns["Name"].CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;

			// If the function has variable number of arguments make the grid only add on Add row
			if( this.HasVariableNumberOfArgs == true )
			{
				// Variable functions get a fixed add row at the top for appending arguments,
				// instead of the Yes setting applied in the designer.
				e.Layout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.FixedAddRowOnTop;
			}
		}

		private void functionArgsGrid_InitializeRow(object sender, Infragistics.Win.UltraWinGrid.InitializeRowEventArgs e)
		{
			// Sets the inactive indicator only on the first initialization of a row, so later
			// refreshes do not overwrite it.
			if (e.ReInitialize == false)
			{
				this.VerifyActiveRowIndicator(e.Row, false);
			}
		}

		private void functionArgsGrid_AfterRowActivate(object sender, System.EventArgs e)
		{
			UltraGrid grid = sender as UltraGrid;
			this.ArgumentNameLabel.Text = grid.ActiveRow.Cells["Name"].Value.ToString();
			// The description is looked up by the row's list index, which matches the argument
			// index because rows are added in argument order.
			this.ArgumentDescriptionTextBox.Text = GetArgDescription(grid.ActiveRow.ListIndex);
			this.VerifyActiveRowIndicator(grid.ActiveRow, true);
		}

		private void functionArgsGrid_BeforeRowDeactivate(object sender, System.ComponentModel.CancelEventArgs e)
		{
			UltraGrid grid = sender as UltraGrid;
			this.VerifyActiveRowIndicator(grid.ActiveRow, false);
		}

		private void functionArgsGrid_BeforeCellActivate(object sender, Infragistics.Win.UltraWinGrid.CancelableCellEventArgs e)
		{
			// Name cells are labels; cancelling activation keeps focus and editing on the Value
			// column.
			if (e.Cell.Column.Key == "Name")
				e.Cancel = true;
		}

		private void functionArgsGrid_QueryContinueDrag(object sender, QueryContinueDragEventArgs e)
		{
			if (e.EscapePressed == true)
				e.Action = DragAction.Cancel;
		}

		private void functionArgsGrid_DragOver(object sender, System.Windows.Forms.DragEventArgs e)
		{
			// Dropping is allowed only for string data over a data row; headers and empty space
			// keep the None effect.
			e.Effect = DragDropEffects.None;

			bool hasString = e.Data.GetDataPresent (typeof(System.String));

			if (hasString == false)
				return;
			else
			{
				UltraGrid grid = sender as UltraGrid;
				UltraGridRow dropRow = this.GetDropRow(grid, e.X, e.Y);
				
				if ( dropRow != null )
				{
					e.Effect = DragDropEffects.Copy;
				}
			}
		}

		private void functionArgsGrid_DragDrop(object sender, System.Windows.Forms.DragEventArgs e)
		{
			string referenceName = e.Data.GetData(typeof(System.String)) as string;
			UltraGrid grid = sender as UltraGrid;
			UltraGridRow dropRow = this.GetDropRow(grid, e.X, e.Y);

			if ( dropRow != null )
			{
				this.InsertReferenceNameIntoArg(dropRow, referenceName);
			}
		}

		private void functionArgsGrid_InitializeTemplateAddRow(object sender, Infragistics.Win.UltraWinGrid.InitializeTemplateAddRowEventArgs e)
		{
			// Names the add row after the next argument index, which equals the number of
			// committed rows.
			e.TemplateAddRow.Cells["Name"].Value = this.GetArgName(ultraDataSource1.Rows.Count);
		}

		private void operandsTree_DoubleClick(object sender, System.EventArgs e)
		{
			UltraTree tree = this.operandsTree;
			// Takes the node under the last element the mouse entered, so double-clicks on
			// anything other than a ReferenceTreeNode are ignored.
			ReferenceTreeNode node = tree.UIElement.LastElementEntered.GetContext(typeof(UltraTreeNode)) as ReferenceTreeNode;

			if ( node == null )
				return;

			OnOperandChosen(node);
		}

		private void operandsTree_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Enter)
			{
				UltraTree tree = this.operandsTree;
				if ( tree.SelectedNodes.Count == 0 )
					return;

				ReferenceTreeNode node = tree.SelectedNodes[0] as ReferenceTreeNode;

				if ( node == null )
					return;

				OnOperandChosen(node);
			}
		}

		private void OKButton_Click(object sender, System.EventArgs e)
		{
			// Sets the result explicitly before Close so the Closing handler runs its validation.
			this.DialogResult = DialogResult.OK;
			this.Close();
		}

		private void FunctionHelpLinkLabel_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
			FunctionHelpLinkLabel.Links[FunctionHelpLinkLabel.Links.IndexOf(e.Link)].Visited = true;
			// Opens the function's HelpURL, stored as LinkData by InitializeDialogStrings, with
			// the shell's default handler.
			Process.Start(e.Link.LinkData.ToString());
		}

		// The appearance of the name cell of a row is synchronized with the row's state. An arrow indicates what the active row is.
		private void VerifyActiveRowIndicator(UltraGridRow row, bool active)
		{
			string desiredIndicator = null;

			if ( active )
				desiredIndicator = "Active";
			else
				desiredIndicator = "Inactive";

			// Rows below MinArgs are required and get the bold variant. With MinArgs 2, active row
			// 0 uses "ActiveRequired" and inactive row 2 uses "Inactive".
			if (row.Index < this.function.MinArgs)
				desiredIndicator += "Required";

			row.Cells["Name"].Appearance = this.functionArgsGrid.DisplayLayout.Appearances[desiredIndicator];
		}

		// Method called when one of the operands is chosen, either by double clicking
		// or by pressing "enter" while it is selected.
		private void OnOperandChosen(ReferenceTreeNode node)
		{
			bool success = this.InsertReferenceNameIntoCurrentArg(node.RelativeName);
			
			// Put the focus in the edit portion of the next field
			if ( success == true )
			{
				// After a successful insert, focus moves to the next visible row's Value cell in
				// edit mode, so choosing operands one after another fills the arguments in turn.
				// Nothing moves past the last row.
				UltraGridRow nextRow = this.functionArgsGrid.Rows.GetRowAtVisibleIndexOffset(this.functionArgsGrid.ActiveRow, 1);
				if ( nextRow != null )
				{
					this.functionArgsGrid.ActiveRow = nextRow;
					this.functionArgsGrid.ActiveCell = this.functionArgsGrid.ActiveRow.Cells["Value"];
					this.functionArgsGrid.Focus();
					
					this.functionArgsGrid.PerformAction(UltraGridAction.EnterEditMode);
				}
			}
		}

		private UltraGridRow GetDropRow(UltraGrid grid, int X, int Y)
		{
			if (grid == null || grid.DisplayLayout == null || grid.DisplayLayout.UIElement == null )
				return null;

			// Drag coordinates arrive in screen space and are converted to grid client coordinates
			// before hit testing.
			Point pt = grid.PointToClient (
				new Point (X, Y) );

			UIElement mouseElem = grid.DisplayLayout.UIElement.ElementFromPoint(pt);
			if ( mouseElem == null )
				return null;

			// Drops on a column header, or on any element inside one, yield no row.
			if ( mouseElem is Infragistics.Win.HeaderUIElementBase || mouseElem.GetAncestor (typeof(Infragistics.Win.HeaderUIElementBase)) != null )
				return null;

			UltraGridRow row = mouseElem.GetContext (typeof(UltraGridRow)) as UltraGridRow;
			if ( row != null )
				return row;

			return null;
		}
		#endregion

		#region Registry
		private void ApplySettingsFromRegistry()
		{
			RegistryKey regKey = null;

			try
			{
				// CreateSubKey opens the key or creates it. Each value defaults to the current
				// setting when it has not been stored yet.
				regKey = Registry.CurrentUser.CreateSubKey(DESIGNER_REG_KEY);

				if (regKey != null)
				{
					#region Load persisted values
					int left = Convert.ToInt32(regKey.GetValue("DialogX", this.Left));
					int top = Convert.ToInt32(regKey.GetValue("DialogY", this.Top));

					Point newLocation = new Point(left, top);
					
					Screen screen = Screen.FromPoint(newLocation);
					
					// A stored position that lies on no screen's bounds resets the dialog to
					// (0,0), so it cannot reopen out of view.
					if (screen.Bounds.Contains(newLocation))
					{
						this.Location = newLocation;
					}
					else
					{
						this.Location = new Point(0,0);
					}

					
					int width = Convert.ToInt32(regKey.GetValue("DialogWidth", this.Width));
					int height = Convert.ToInt32(regKey.GetValue("DialogHeight", this.Height));
					
					this.ClientSize = new Size (width, height);

					int position = Convert.ToInt32(regKey.GetValue("SplitterMainPosition", this.splitterMain.SplitPosition));
					this.splitterMain.SplitPosition = position;
					
					position = Convert.ToInt32(regKey.GetValue("SplitterArgsPosition", this.splitterArgs.SplitPosition));
					this.splitterArgs.SplitPosition = position;
					#endregion
				}
			}
			finally
			{
				if (regKey != null)
				{
					regKey.Close();
				}
			}
		}
		private void SaveSettingsToRegistry()
		{
			RegistryKey regKey = null;

			try
			{
				// Writes the same six values that ApplySettingsFromRegistry reads; the key is
				// closed in finally even if a write throws.
				regKey = Registry.CurrentUser.CreateSubKey(DESIGNER_REG_KEY);
				if (regKey != null)
				{
					regKey.SetValue("DialogX", this.Location.X);
					regKey.SetValue("DialogY", this.Location.Y);
					regKey.SetValue("DialogWidth", this.ClientSize.Width);
					regKey.SetValue("DialogHeight", this.ClientSize.Height);
					
					regKey.SetValue("SplitterMainPosition", this.splitterMain.SplitPosition);
					regKey.SetValue("SplitterArgsPosition", this.splitterArgs.SplitPosition);
				}
			}
			finally
			{
				if (regKey != null)
				{
					regKey.Close();
				}
			}
		}
		#endregion Registry

		private void StoreTreeSettings()
		{
			// The tree state manager is static on FormulaUITypeEditor, so the operand tree's state
			// carries over to the next instance of this dialog. It is created on the first store.
			if ( FormulaUITypeEditor.functionBuilderOperandsTreeStateManager == null )
				FormulaUITypeEditor.functionBuilderOperandsTreeStateManager = new TreeStateManager();
			
			FormulaUITypeEditor.functionBuilderOperandsTreeStateManager.Store(this.operandsTree);
		}

		private void ReStoreTreeSettings()
		{
			// Nothing is restored before the first dialog has closed, because the manager does not
			// exist until then.
			if ( FormulaUITypeEditor.functionBuilderOperandsTreeStateManager != null)
				FormulaUITypeEditor.functionBuilderOperandsTreeStateManager.ReStore(this.operandsTree);
		}
	}
}
