/*
 * Collects an image source and builds an img tag from it for a formatted text editor. Each edit of
 * the source text rebuilds the tag and shows it in a preview label, whose display settings come
 * from the source editor handed in through ISupportDialog.Initialize. When the form closes,
 * imageTag keeps the tag only after OK, and the Result table reports it together with a flag
 * saying whether a tag was made.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using Infragistics.Win.FormattedLinkLabel;

namespace Infragistics.Win.SupportDialogs.FormattedTextEditor
{
	/// <summary>
	/// Asks for an image source and builds the &lt;img&gt; tag for it.
	/// </summary>
	public class ImageDialog : System.Windows.Forms.Form, Infragistics.Win.FormattedLinkLabel.ISupportDialog
	{
		private Infragistics.Win.Misc.UltraGroupBox ugbEdit;
		private Infragistics.Win.Misc.UltraLabel lblSource;
		private Infragistics.Win.UltraWinEditors.UltraTextEditor txtSource;
		private Infragistics.Win.Misc.UltraGroupBox ugbPreview;
		private Infragistics.Win.FormattedLinkLabel.UltraFormattedLinkLabel lblPreview;
		private System.Windows.Forms.Panel pnlButtons;
		private Infragistics.Win.Misc.UltraButton btnOK;
		private Infragistics.Win.Misc.UltraButton btnCancel;

		/// <summary>
		/// The tag built when the dialog is closed with OK; null otherwise.
		/// </summary>
		internal string imageTag = null;

		public ImageDialog()
		{
			this.InitializeComponent();

			Infragistics.Win.Design.DesignerUtilities.ApplyOffice2003Gradient(this.ugbEdit.HeaderAppearance);
			Infragistics.Win.Design.DesignerUtilities.ApplyOffice2003Gradient(this.ugbPreview.HeaderAppearance);

			this.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_ImageDialog_Dialog_Title");
			this.ugbEdit.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_ImageDialog_GroupHeader_Edit");
			this.ugbPreview.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_ImageDialog_GroupHeader_Preview");
			this.lblSource.Text = Infragistics.Shared.SR.GetString("FormattedLinkLabelEditor_ImageDialog_Source");
			this.btnOK.Text = Infragistics.Shared.SR.GetString("Button_OK");
			this.btnCancel.Text = Infragistics.Shared.SR.GetString("Button_Cancel");
		}

		private void InitializeComponent()
		{
			this.ugbEdit = new Infragistics.Win.Misc.UltraGroupBox();
			this.lblSource = new Infragistics.Win.Misc.UltraLabel();
			this.txtSource = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.ugbPreview = new Infragistics.Win.Misc.UltraGroupBox();
			this.lblPreview = new Infragistics.Win.FormattedLinkLabel.UltraFormattedLinkLabel();
			this.pnlButtons = new System.Windows.Forms.Panel();
			this.btnOK = new Infragistics.Win.Misc.UltraButton();
			this.btnCancel = new Infragistics.Win.Misc.UltraButton();

			this.lblSource.Location = new System.Drawing.Point(8, 24);
			this.lblSource.Size = new System.Drawing.Size(90, 21);
			this.txtSource.Location = new System.Drawing.Point(100, 22);
			this.txtSource.Size = new System.Drawing.Size(300, 21);
			this.txtSource.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
			this.txtSource.ValueChanged += new EventHandler(this.txtSource_ValueChanged);
			this.ugbEdit.Dock = DockStyle.Top;
			this.ugbEdit.Size = new System.Drawing.Size(410, 56);
			this.ugbEdit.Controls.Add(this.lblSource);
			this.ugbEdit.Controls.Add(this.txtSource);

			this.lblPreview.Dock = DockStyle.Fill;
			this.lblPreview.ScrollBarDisplayStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarDisplayStyle.Never;
			this.lblPreview.Value = "";
			this.ugbPreview.Controls.Add(this.lblPreview);
			this.ugbPreview.Dock = DockStyle.Fill;

			this.btnOK.DialogResult = DialogResult.OK;
			this.btnOK.Location = new System.Drawing.Point(214, 8);
			this.btnOK.Size = new System.Drawing.Size(88, 27);
			this.btnOK.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			this.btnCancel.DialogResult = DialogResult.Cancel;
			this.btnCancel.Location = new System.Drawing.Point(312, 8);
			this.btnCancel.Size = new System.Drawing.Size(88, 27);
			this.btnCancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			this.pnlButtons.Dock = DockStyle.Bottom;
			this.pnlButtons.Size = new System.Drawing.Size(410, 45);
			this.pnlButtons.Controls.Add(this.btnOK);
			this.pnlButtons.Controls.Add(this.btnCancel);

			this.AcceptButton = this.btnOK;
			this.CancelButton = this.btnCancel;
			this.BackColor = System.Drawing.SystemColors.Window;
			this.ClientSize = new System.Drawing.Size(410, 200);
			this.Controls.Add(this.ugbPreview);
			this.Controls.Add(this.ugbEdit);
			this.Controls.Add(this.pnlButtons);
			this.FormBorderStyle = FormBorderStyle.FixedToolWindow;
			this.StartPosition = FormStartPosition.CenterParent;
			this.Name = "ImageDialog";
			this.Text = "Insert Image";
			this.Closing += new System.ComponentModel.CancelEventHandler(this.ImageDialog_Closing);
		}

		internal void InitializeWithSourceEditor(FormattedLinkEditor linkEditor)
		{
			Infragistics.Win.Design.DesignerUtilities.InitializePreviewLabel(this.lblPreview, linkEditor);
		}

		private string ImageTag
		{
			get
			{
				// Surrounding blanks are trimmed, so "  pic.png " gives <img src="pic.png"/>,
				// while a source of only blanks gives null.
				string src = this.txtSource.Text.Trim();
				return src.Length > 0 ? string.Format("<img src=\"{0}\"/>", src) : null;
			}
		}

		private void txtSource_ValueChanged(object sender, EventArgs e)
		{
			string tag = this.ImageTag;
			// A blank source clears the preview rather than showing the previous tag.
			this.lblPreview.Value = tag != null ? tag : string.Empty;
		}

		private void ImageDialog_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// After Cancel, or after OK with a blank source, imageTag stays null.
			this.imageTag = DialogResult.OK == this.DialogResult ? this.ImageTag : null;
		}

		#region ISupportDialog Members

		void ISupportDialog.Initialize(Hashtable settings, EventHandler applyCallback)
		{
			// With no settings the preview keeps its default display settings.
			if (settings == null)
				return;

			// Only a FormattedLinkEditor under the source_editor key is used; any other value
			// there is ignored.
			FormattedLinkEditor linkEditor = settings["source_editor"] as FormattedLinkEditor;
			if (linkEditor != null)
				this.InitializeWithSourceEditor(linkEditor);
		}

		Hashtable ISupportDialog.Result
		{
			get
			{
				Hashtable result = new Hashtable();
				// modified is false both after Cancel and after OK with a blank source, and
				// image_tag is then null.
				result["modified"] = this.imageTag != null;
				result["image_tag"] = this.imageTag;
				return result;
			}
		}

		DialogResult ISupportDialog.ShowDialog(IWin32Window owner)
		{
			// The modal result comes from the DialogResult of the button that closed the form, OK
			// or Cancel.
			return this.ShowDialog(owner);
		}

		#endregion
	}
}
