/*
 * Preferences dialog for the chart wizard. On load it takes ChartWizard.Settings, loading them
 * from the ChartDesignerSettings store when none are cached, and fills two check boxes and a
 * preset-path editor. An empty path is shown as a bracketed placeholder: the edit-mode handlers
 * clear it on entry and restore it on exit, and OK turns it back into an empty path before saving
 * under the same key. When no settings can be loaded, the editors are disabled and OK just closes.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using System.Windows.Forms;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Shared;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinGrid;

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// Summary description for ChartWizardPreferencesForm.
	/// </summary>
	public class ChartWizardPreferencesForm : System.Windows.Forms.Form
	{
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor ultraCheckEditor1;
		private Infragistics.Win.Misc.UltraButton okButton;
		private Infragistics.Win.Misc.UltraButton cancelButton;
		private Infragistics.Win.UltraWinEditors.UltraTextEditor defaultPresetPathEditor;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor ultraCheckEditor2;
		private Panel panel1;
		private Panel panel2;
		private Panel panel3;
		private System.ComponentModel.Container components = null;
		/// <summary>
		/// Placeholder standing for an empty preset path; comparisons against it decide what OK
		/// saves and whether the reset button shows.
		/// </summary>
		private string _InfragisticsDefaultString = "[" + SR.GetString("SR_INFRAGISTICS_DEFAULT")  + "]";

		public ChartWizardPreferencesForm()
		{
			InitializeComponent();
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code
		private void InitializeComponent()
		{
			this.defaultPresetPathEditor = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.ultraCheckEditor1 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.okButton = new Infragistics.Win.Misc.UltraButton();
			this.cancelButton = new Infragistics.Win.Misc.UltraButton();
			this.ultraCheckEditor2 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.panel1 = new Panel();
			this.panel2 = new Panel();
			this.panel3 = new Panel();
			((System.ComponentModel.ISupportInitialize)(this.defaultPresetPathEditor)).BeginInit();
			this.panel1.SuspendLayout();
			this.panel2.SuspendLayout();
			this.SuspendLayout();
			// 
			// defaultPresetPathEditor
			// 
			this.defaultPresetPathEditor.Dock = DockStyle.Fill;
			this.defaultPresetPathEditor.Location = new System.Drawing.Point(200, 0);
			this.defaultPresetPathEditor.Name = "defaultPresetPathEditor";
			this.defaultPresetPathEditor.Size = new System.Drawing.Size(200, 21);
			this.defaultPresetPathEditor.TabIndex = 0;
			this.defaultPresetPathEditor.BeforeEnterEditMode += new CancelEventHandler(defaultPresetPathEditor_BeforeEnterEditMode);
			this.defaultPresetPathEditor.EditorButtonClick += new EditorButtonEventHandler(defaultPresetPathEditor_EditorButtonClick);
			this.defaultPresetPathEditor.AfterExitEditMode += new EventHandler(defaultPresetPathEditor_AfterExitEditMode);
			// 
			// ultraCheckEditor1
			// 
			this.ultraCheckEditor1.Checked = true;
			this.ultraCheckEditor1.CheckState = System.Windows.Forms.CheckState.Checked;
			this.ultraCheckEditor1.Dock = DockStyle.Top;
			this.ultraCheckEditor1.Name = "ultraCheckEditor1";
			this.ultraCheckEditor1.Size = new System.Drawing.Size(400, 40);
			this.ultraCheckEditor1.TabIndex = 3;
			
			// 
			// okButton
			// 
			this.okButton.Dock = DockStyle.Right;
			this.okButton.Location = new System.Drawing.Point(234, 0);
			this.okButton.Name = "okButton";
			this.okButton.Size = new System.Drawing.Size(75, 24);
			this.okButton.TabIndex = 1;
			this.okButton.Click += new System.EventHandler(this.okButton_Click);
			// 
			// cancelButton
			// 
			this.cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.cancelButton.Dock = DockStyle.Right;
			this.cancelButton.Location = new System.Drawing.Point(309, 0);
			this.cancelButton.Name = "cancelButton";
			this.cancelButton.Size = new System.Drawing.Size(75, 24);
			this.cancelButton.TabIndex = 2;
			this.cancelButton.Click += new System.EventHandler(this.cancelButton_Click);
			// 
			// ultraCheckEditor2
			// 
			this.ultraCheckEditor2.Checked = true;
			this.ultraCheckEditor2.CheckState = System.Windows.Forms.CheckState.Checked;
			this.ultraCheckEditor2.Dock = DockStyle.Left;
			this.ultraCheckEditor2.Name = "ultraCheckEditor2";
			this.ultraCheckEditor2.Size = new System.Drawing.Size(200, 24);
			this.ultraCheckEditor2.TabIndex = 4;
			// 
			// panel1
			// 
			this.panel1.Controls.AddRange(new Control[] {this.defaultPresetPathEditor, this.ultraCheckEditor2});
			this.panel1.Dock = DockStyle.Top;
			this.panel1.Location = new System.Drawing.Point(0, 40);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(400, 24);
			this.panel1.TabIndex = 5;
			// 
			// panel2
			// 
			this.panel2.Controls.AddRange(new Control[] {this.okButton, this.cancelButton, this.panel3});
			this.panel2.Dock = DockStyle.Bottom;
			this.panel2.Location = new System.Drawing.Point(0, 70);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(400, 24);
			this.panel2.TabIndex = 6;
			// 
			// panel3
			// 
			this.panel3.Dock = DockStyle.Right;
			this.panel3.Location = new System.Drawing.Point(384, 0);
			this.panel3.Name = "panel3";
			this.panel3.Size = new System.Drawing.Size(16, 24);
			this.panel3.TabIndex = 3;
			// 
			// ChartWizardPreferencesForm
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.SystemColors.Window;
			this.ClientSize = new System.Drawing.Size(400, 94);
			this.Controls.AddRange(new Control[] {this.panel2, this.panel1,this.ultraCheckEditor1});
			this.Name = "ChartWizardPreferencesForm";
			this.Load += new System.EventHandler(this.ChartWizardPreferencesForm_Load);
			((System.ComponentModel.ISupportInitialize)(this.defaultPresetPathEditor)).EndInit();
			this.panel1.ResumeLayout(false);
			this.panel2.ResumeLayout(false);
			this.ResumeLayout(false);
		}
		#endregion

		private void cancelButton_Click(object sender, System.EventArgs e)
		{
			this.Close();
		}

		private void okButton_Click(object sender, System.EventArgs e)
		{
			// With no settings object, OK only closes, matching the editors that Load disabled in
			// that case.
			if (ChartWizard.Settings != null)
			{
				ChartWizard.Settings.LaunchOnce = this.ultraCheckEditor1.Checked;				
				ChartWizard.Settings.UseDefaultPreset = this.ultraCheckEditor2.Checked;
				// Null, empty or placeholder text all save as an empty path, which Load later
				// shows as the placeholder again.
				if ((this.defaultPresetPathEditor.Text != null)
					&& ( this.defaultPresetPathEditor.Text.Length > 0 )
					&& (this.defaultPresetPathEditor.Text != this._InfragisticsDefaultString) 
					)
					ChartWizard.Settings.DefaultPresetPath = this.defaultPresetPathEditor.Text;
				else
					ChartWizard.Settings.DefaultPresetPath = "";
				MessageBox msgBox = new MessageBox();
				msgBox.MessageBoxShow(SR.GetString("SR_CHANGESWILLTAKEEFFECT"), "");
				// Saved under the same key that Load reads from.
				ChartWizard.Settings.Save("ChartDesignerSettings");
			}
			this.Close();
		}

		private void ChartWizardPreferencesForm_Load(object sender, System.EventArgs e)
		{
			#region Set the text
			this.ultraCheckEditor1.Text = SR.GetString("SR_AUTOSHOWCHARTWIZARD");
			this.okButton.Text = SR.GetString("SR_OK");
			this.cancelButton.Text = SR.GetString("SR_Cancel");
			this.ultraCheckEditor2.Text = SR.GetString("SR_USEDEFAULTPRESETFILE");
			this.Text = SR.GetString("SR_Preferences");
			#endregion
			#region Customize the integrated editor

			//add in a button to the right side that will allow us to browse for the value.
			EditorButton MyButton = new EditorButton("browse");
			EditorButton MyButton2 = new EditorButton("reset");
			MyButton.Key = "browse";
			MyButton2.Key = "reset";
			MyButton.Text = "...";
			MyButton2.Text = SR.GetString("Button_Reset_Text");
			
			this.defaultPresetPathEditor.ButtonsRight.Add(MyButton);
			this.defaultPresetPathEditor.ButtonsRight.Add(MyButton2);
			this.Width += 1;
			this.defaultPresetPathEditor.Invalidate();
			#endregion

			// The loaded settings stay in ChartWizard.Settings, so later opens reuse them instead
			// of loading again.
			if (ChartWizard.Settings == null) ChartWizard.Settings = DesignerSettings.Load("ChartDesignerSettings");
			if (ChartWizard.Settings != null)
			{
				this.ultraCheckEditor1.Checked = ChartWizard.Settings.LaunchOnce;
				this.ultraCheckEditor2.Checked = ChartWizard.Settings.UseDefaultPreset;
				if (ChartWizard.Settings.DefaultPresetPath != null 
					&& ChartWizard.Settings.DefaultPresetPath.Length > 0)
					this.defaultPresetPathEditor.Text = ChartWizard.Settings.DefaultPresetPath;
				else
					this.defaultPresetPathEditor.Text = this._InfragisticsDefaultString;
			}
			else
			{
				this.defaultPresetPathEditor.Enabled=
				this.ultraCheckEditor2.Enabled=
				this.ultraCheckEditor1.Enabled=false;
			}
			// The reset button shows only when a real path is set.
			this.defaultPresetPathEditor.ButtonsRight["reset"].Visible = this.defaultPresetPathEditor.Text != this._InfragisticsDefaultString;
		}

		private void defaultPresetPathEditor_EditorButtonClick(object sender, EditorButtonEventArgs e)
		{
			switch( e.Button.Key )
			{
				case "browse":
				{
					//set the textbox to the result of the dialog being shown.
					OpenFileDialog fd = new OpenFileDialog();
					// XML files are the first filter; cancelling the dialog keeps the current
					// text.
					fd.Filter = "XML Files (*.xml)|*.xml|All Files (*.*)|*.*";
					if (fd.ShowDialog()!= System.Windows.Forms.DialogResult.Cancel)
						this.defaultPresetPathEditor.Text = fd.FileName;
					this.defaultPresetPathEditor.ButtonsRight["reset"].Visible = this.defaultPresetPathEditor.Text != this._InfragisticsDefaultString;
					break;
				}
				case "reset":
					// Reset restores the placeholder, so OK would then save an empty path.
					this.defaultPresetPathEditor.Text = this._InfragisticsDefaultString;
					break;
				default:
					return;
			}
		}

		private void defaultPresetPathEditor_BeforeEnterEditMode(object sender, CancelEventArgs e)
		{
			// Clears the placeholder when editing begins, so the user types into an empty box.
			if (this.defaultPresetPathEditor.Text == this._InfragisticsDefaultString)
				this.defaultPresetPathEditor.Text = "";
		}

		private void defaultPresetPathEditor_AfterExitEditMode(object sender, EventArgs e)
		{
			// Leaving the editor empty puts the placeholder back instead of showing a blank box.
			if ((this.defaultPresetPathEditor.Text == null)
				|| ( this.defaultPresetPathEditor.Text.Length == 0 ))
				this.defaultPresetPathEditor.Text = this._InfragisticsDefaultString;
		}



	}
}
