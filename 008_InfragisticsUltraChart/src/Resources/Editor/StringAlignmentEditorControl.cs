/*
 * Shows a 3x3 grid of radio-style check editors in which each cell stands for one pairing of
 * horizontal and vertical text alignment. When a cell becomes checked, editors_CheckedChanged
 * clears every other cell, raises ValueChanged, updates both labels and restyles the chosen cell.
 * The HorizontalAlign and VerticalAlign getters read the alignment back from whichever cell is
 * checked. SetValue goes the other way and checks the cell that matches a given ITextAlignment.
 * While _SuspendValidation is false, validation forces each click to end in Checked, so a user can
 * only move the selection, not clear it.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Core;
using Infragistics.UltraChart.Core.Primitives;
using Infragistics.UltraChart.Core.Layout;

namespace Infragistics.UltraChart.Resources.Editor
{
	public class StringAlignmentEditorControl : ChartEditorControlBase, ITextAlignment
	{

		private Infragistics.Win.UltraWinEditors.UltraCheckEditor	topLeft;
		/// <summary>
		/// One shared filter instance, attached only to the cell that is currently selected.
		/// </summary>
		private StringAlignmentEditorControl.StateButtonDrawFilter  _StateButtonDrawFilter = new StateButtonDrawFilter();

		private Infragistics.Win.UltraWinEditors.UltraCheckEditor	middleLeft;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor	bottomLeft;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor	middleMiddle;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor	topMiddle;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor	bottomMiddle;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor	middleRight;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor	bottomRight;
		private Infragistics.Win.Misc.UltraLabel						hAlignLabel;
		private Infragistics.Win.Misc.UltraLabel						vAlignLabel;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor	topRight;
		/// <summary>
		/// True only while the exclusion loop unchecks other cells, so that
		/// editors_ValidateCheckState does not force them back to Checked.
		/// </summary>
		private bool	_SuspendValidation = false;

		private EventHandler mValueChanged;
		
		/// <summary>
		/// Asks for the AfterDrawElement phase alone and returns true from DrawElement without
		/// drawing anything itself.
		/// </summary>
		internal class StateButtonDrawFilter : Infragistics.Win.IUIElementDrawFilter
		{
			public Infragistics.Win.DrawPhase GetPhasesToFilter(ref Infragistics.Win.UIElementDrawParams drawParams)
			{
				return Infragistics.Win.DrawPhase.AfterDrawElement;
			}
			public bool DrawElement(Infragistics.Win.DrawPhase drawPhase, ref Infragistics.Win.UIElementDrawParams drawParams)
			{
				return true;
			}
		}

		public StringAlignmentEditorControl()
		{
			InitializeComponent();
		}

		private void InitializeComponent()
		{
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
			this.vAlignLabel = new Infragistics.Win.Misc.UltraLabel();
			this.topLeft = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.middleLeft = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.bottomLeft = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.middleMiddle = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.topMiddle = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.bottomMiddle = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.middleRight = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.bottomRight = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.topRight = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.hAlignLabel = new Infragistics.Win.Misc.UltraLabel();
			this.SuspendLayout();
			// 
			// vAlignLabel
			// 
			this.vAlignLabel.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.vAlignLabel.Font = new System.Drawing.Font("Tahoma", 7.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.vAlignLabel.Location = new System.Drawing.Point(0, 120);
			this.vAlignLabel.Name = "vAlignLabel";
			this.vAlignLabel.Size = new System.Drawing.Size(100, 16);
			this.vAlignLabel.TabIndex = 0;
			this.vAlignLabel.Text = "VerticalAlign:";
			// 
			// topLeft
			// 
			this.topLeft.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
			appearance1.BackColor = System.Drawing.SystemColors.InactiveCaption;
			this.topLeft.Appearance = appearance1;
			this.topLeft.Location = new System.Drawing.Point(-2, 0);
			this.topLeft.Name = "topLeft";
			this.topLeft.Size = new System.Drawing.Size(30, 30);
			this.topLeft.Style = Infragistics.Win.EditCheckStyle.RadioButton;
			this.topLeft.TabIndex = 1;
			this.topLeft.ValidateCheckState += new Infragistics.Win.CheckEditor.ValidateCheckStateHandler(this.editors_ValidateCheckState);
			this.topLeft.CheckedChanged += new System.EventHandler(this.editors_CheckedChanged);
			// 
			// middleLeft
			// 
			this.middleLeft.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
			appearance4.BackColor = System.Drawing.SystemColors.InactiveCaption;
			this.middleLeft.Appearance = appearance4;
			this.middleLeft.Location = new System.Drawing.Point(-2, 34);
			this.middleLeft.Name = "middleLeft";
			this.middleLeft.Size = new System.Drawing.Size(30, 30);
			this.middleLeft.Style = Infragistics.Win.EditCheckStyle.RadioButton;
			this.middleLeft.TabIndex = 1;
			this.middleLeft.ValidateCheckState += new Infragistics.Win.CheckEditor.ValidateCheckStateHandler(this.editors_ValidateCheckState);
			this.middleLeft.CheckedChanged += new System.EventHandler(this.editors_CheckedChanged);
			// 
			// bottomLeft
			// 
			this.bottomLeft.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
			appearance7.BackColor = System.Drawing.SystemColors.InactiveCaption;
			this.bottomLeft.Appearance = appearance7;
			this.bottomLeft.Location = new System.Drawing.Point(-2, 70);
			this.bottomLeft.Name = "bottomLeft";
			this.bottomLeft.Size = new System.Drawing.Size(30, 30);
			this.bottomLeft.Style = Infragistics.Win.EditCheckStyle.RadioButton;
			this.bottomLeft.TabIndex = 1;
			this.bottomLeft.ValidateCheckState += new Infragistics.Win.CheckEditor.ValidateCheckStateHandler(this.editors_ValidateCheckState);
			this.bottomLeft.CheckedChanged += new System.EventHandler(this.editors_CheckedChanged);
			// 
			// middleMiddle
			// 
			this.middleMiddle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
			appearance11.BackColor = System.Drawing.SystemColors.InactiveCaption;
			this.middleMiddle.Appearance = appearance11;
			this.middleMiddle.Location = new System.Drawing.Point(33, 35);
			this.middleMiddle.Name = "middleMiddle";
			this.middleMiddle.Size = new System.Drawing.Size(30, 30);
			this.middleMiddle.Style = Infragistics.Win.EditCheckStyle.RadioButton;
			this.middleMiddle.TabIndex = 1;
			this.middleMiddle.ValidateCheckState += new Infragistics.Win.CheckEditor.ValidateCheckStateHandler(this.editors_ValidateCheckState);
			this.middleMiddle.CheckedChanged += new System.EventHandler(this.editors_CheckedChanged);
			// 
			// topMiddle
			// 
			this.topMiddle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
			appearance13.BackColor = System.Drawing.SystemColors.InactiveCaption;
			this.topMiddle.Appearance = appearance13;
			this.topMiddle.Location = new System.Drawing.Point(33, 0);
			this.topMiddle.Name = "topMiddle";
			this.topMiddle.Size = new System.Drawing.Size(30, 30);
			this.topMiddle.Style = Infragistics.Win.EditCheckStyle.RadioButton;
			this.topMiddle.TabIndex = 1;
			this.topMiddle.ValidateCheckState += new Infragistics.Win.CheckEditor.ValidateCheckStateHandler(this.editors_ValidateCheckState);
			this.topMiddle.CheckedChanged += new System.EventHandler(this.editors_CheckedChanged);
			// 
			// bottomMiddle
			// 
			this.bottomMiddle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
			appearance14.BackColor = System.Drawing.SystemColors.InactiveCaption;
			this.bottomMiddle.Appearance = appearance14;
			this.bottomMiddle.Location = new System.Drawing.Point(33, 70);
			this.bottomMiddle.Name = "bottomMiddle";
			this.bottomMiddle.Size = new System.Drawing.Size(30, 30);
			this.bottomMiddle.Style = Infragistics.Win.EditCheckStyle.RadioButton;
			this.bottomMiddle.TabIndex = 1;
			this.bottomMiddle.ValidateCheckState += new Infragistics.Win.CheckEditor.ValidateCheckStateHandler(this.editors_ValidateCheckState);
			this.bottomMiddle.CheckedChanged += new System.EventHandler(this.editors_CheckedChanged);
			// 
			// middleRight
			// 
			this.middleRight.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
			appearance18.BackColor = System.Drawing.SystemColors.InactiveCaption;
			this.middleRight.Appearance = appearance18;
			this.middleRight.Location = new System.Drawing.Point(68, 35);
			this.middleRight.Name = "middleRight";
			this.middleRight.Size = new System.Drawing.Size(30, 30);
			this.middleRight.Style = Infragistics.Win.EditCheckStyle.RadioButton;
			this.middleRight.TabIndex = 1;
			this.middleRight.ValidateCheckState += new Infragistics.Win.CheckEditor.ValidateCheckStateHandler(this.editors_ValidateCheckState);
			this.middleRight.CheckedChanged += new System.EventHandler(this.editors_CheckedChanged);
			// 
			// bottomRight
			// 
			this.bottomRight.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
			appearance22.BackColor = System.Drawing.SystemColors.InactiveCaption;
			this.bottomRight.Appearance = appearance22;
			this.bottomRight.Location = new System.Drawing.Point(68, 70);
			this.bottomRight.Name = "bottomRight";
			this.bottomRight.Size = new System.Drawing.Size(30, 30);
			this.bottomRight.Style = Infragistics.Win.EditCheckStyle.RadioButton;
			this.bottomRight.TabIndex = 1;
			this.bottomRight.ValidateCheckState += new Infragistics.Win.CheckEditor.ValidateCheckStateHandler(this.editors_ValidateCheckState);
			this.bottomRight.CheckedChanged += new System.EventHandler(this.editors_CheckedChanged);
			// 
			// topRight
			// 
			this.topRight.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
			appearance23.BackColor = System.Drawing.SystemColors.InactiveCaption;
			this.topRight.Appearance = appearance23;
			this.topRight.Location = new System.Drawing.Point(68, 0);
			this.topRight.Name = "topRight";
			this.topRight.Size = new System.Drawing.Size(30, 30);
			this.topRight.Style = Infragistics.Win.EditCheckStyle.RadioButton;
			this.topRight.TabIndex = 1;
			this.topRight.ValidateCheckState += new Infragistics.Win.CheckEditor.ValidateCheckStateHandler(this.editors_ValidateCheckState);
			this.topRight.CheckedChanged += new System.EventHandler(this.editors_CheckedChanged);
			// 
			// hAlignLabel
			// 
			this.hAlignLabel.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.hAlignLabel.Font = new System.Drawing.Font("Tahoma", 7.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.hAlignLabel.Location = new System.Drawing.Point(0, 104);
			this.hAlignLabel.Name = "hAlignLabel";
			this.hAlignLabel.Size = new System.Drawing.Size(100, 16);
			this.hAlignLabel.TabIndex = 2;
			this.hAlignLabel.Text = "HorizontalAlign: ";
			// 
			// StringAlignmentEditorControl
			// 
			this.Controls.Add(this.hAlignLabel);
			this.Controls.Add(this.vAlignLabel);
			this.Controls.Add(this.topLeft);
			this.Controls.Add(this.middleLeft);
			this.Controls.Add(this.bottomLeft);
			this.Controls.Add(this.middleMiddle);
			this.Controls.Add(this.topMiddle);
			this.Controls.Add(this.bottomMiddle);
			this.Controls.Add(this.middleRight);
			this.Controls.Add(this.bottomRight);
			this.Controls.Add(this.topRight);
			this.Name = "StringAlignmentEditorControl";
			this.Size = new System.Drawing.Size(100, 136);
			this.Load += new System.EventHandler(this.StringAlignmentEditorControl_Load);
			this.ResumeLayout(false);
		}

		private void editors_CheckedChanged(object sender, EventArgs e)
		{
			Infragistics.Win.UltraWinEditors.UltraCheckEditor editor = sender as Infragistics.Win.UltraWinEditors.UltraCheckEditor;

			// Unchecking a cell also raises this event, including from the loop below; such events
			// are skipped here.
			if (editor != null && editor.Checked == true)
			{
				try
				{
					_SuspendValidation = true;
					// The labels fail the cast and are ignored. Any other checked editor is
					// cleared, and its theming and default drawing are restored.
					foreach (Control control in this.Controls)
					{
						Infragistics.Win.UltraWinEditors.UltraCheckEditor uce = control as Infragistics.Win.UltraWinEditors.UltraCheckEditor;
						if (uce != null && uce.Checked == true && uce != sender)
						{
							uce.Checked = false;
							uce.SupportThemes = true;
							uce.DrawFilter = null;
						}
					}
				}
				finally
				{
					// Runs in finally so validation resumes even if clearing a cell throws.
					_SuspendValidation = false;
				}
				
				
				// Raised only after the other cells are cleared, so handlers that read
				// HorizontalAlign or VerticalAlign see a single checked cell.
				if (mValueChanged != null)
					mValueChanged(this, EventArgs.Empty);

				hAlignLabel.Text = "HorizontalAlign: " + this.HorizontalAlign;
				vAlignLabel.Text = "VerticalAlign: " + this.VerticalAlign;

				// Marks the new selection by turning off its theming and attaching the shared draw
				// filter.
				editor.SupportThemes = false;
				editor.DrawFilter = _StateButtonDrawFilter;
			}
		}

		private void editors_ValidateCheckState(object sender, Infragistics.Win.ValidateCheckStateEventArgs e)
		{			
			if (!_SuspendValidation)
				e.NewCheckState = CheckState.Checked; // explicitly set the checked state of the editor
		}

		#region ITextAlignment Members

		public virtual StringAlignment HorizontalAlign
		{
			get
			{
				// The column decides the value. For example, with middleRight checked neither of
				// the first two tests match, so the result is Far. With no cell checked, this
				// getter and VerticalAlign both return Far.
				if (topLeft.Checked || middleLeft.Checked || bottomLeft.Checked)
					return StringAlignment.Near;
				if (topMiddle.Checked || middleMiddle.Checked || bottomMiddle.Checked)
					return StringAlignment.Center;
				return StringAlignment.Far;
			}
			set
			{
				// Assignments through the interface have no effect; use SetValue to select a cell
				// instead.
				return; // The only way the values are changed is by checking the appropriate editor.
			}
		}

		public virtual StringAlignment VerticalAlign
		{
			get
			{
				// The row decides the value: the top row gives Near, the middle row gives Center,
				// and the bottom row gives Far.
				if (topLeft.Checked || topMiddle.Checked || topRight.Checked)
					return StringAlignment.Near;
				if (middleLeft.Checked || middleMiddle.Checked || middleRight.Checked)
					return StringAlignment.Center;
				return StringAlignment.Far;
			}
			set
			{
				return; // The only way the values are changed is by checking the appropriate editor.
			}

		}

		#endregion

		/// <summary>
		/// Checking the matching cell goes through editors_CheckedChanged whenever its state
		/// changes, which clears the old selection and raises ValueChanged. A null argument, or an
		/// alignment value outside the three handled cases, leaves the grid as it is.
		/// </summary>
		public virtual void SetValue(ITextAlignment textAlign)
		{
			if (textAlign != null)
			{
				switch (textAlign.HorizontalAlign)
				{
					case StringAlignment.Near:
						switch (textAlign.VerticalAlign)
						{
							case StringAlignment.Near:
								topLeft.Checked = true;
								break;
							case StringAlignment.Center:
								middleLeft.Checked = true;
								break;
							case StringAlignment.Far:
								bottomLeft.Checked = true;
								break;
							default:
								break;
						}
						break;
					case StringAlignment.Center:
						switch (textAlign.VerticalAlign)
						{
							case StringAlignment.Near:
								topMiddle.Checked = true;
								break;
							case StringAlignment.Center:
								middleMiddle.Checked = true;
								break;
							case StringAlignment.Far:
								bottomMiddle.Checked = true;
								break;
							default:
								break;
						}
						break;
					case StringAlignment.Far:
						switch (textAlign.VerticalAlign)
						{
							case StringAlignment.Near:
								topRight.Checked = true;
								break;
							case StringAlignment.Center:
								middleRight.Checked = true;
								break;
							case StringAlignment.Far:
								bottomRight.Checked = true;
								break;
							default:
								break;
						}
						break;
					default:
						break;
				}
			}
		}

		private void StringAlignmentEditorControl_Load(object sender, EventArgs e)
		{
		
		}
		
		/// <summary>
		/// Both accessors are synchronized on the instance, so adding and removing handlers from
		/// several threads do not interleave.
		/// </summary>
		public virtual event EventHandler ValueChanged
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				mValueChanged += value;
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				mValueChanged -= value;
			}
		}

	} // end of StringAlignmentEditorControl class


} // end of Infragistics.UltraChart.Resources.Editor namespace
