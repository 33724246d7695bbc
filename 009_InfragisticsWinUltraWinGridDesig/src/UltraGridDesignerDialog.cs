using System;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;

namespace Infragistics.Win.UltraWinGrid.Design
{
	/// <summary>
	/// The grid designer dialog, as far as this assembly has it: the host of the feature picker
	/// page. It creates the page on the grid being designed, tracks its dirty state, and keeps
	/// the page's settings when it closes.
	/// </summary>
	internal class UltraGridDesignerDialog : Form
	{
		/// <summary>
		/// Registry key (under HKEY_CURRENT_USER) of the designer's saved settings; each page
		/// keeps its own under it.
		/// </summary>
		internal const string DESIGNER_REG_KEY = "Software\\Infragistics\\Designers\\UltraWinGrid";

		private readonly UltraGridBase grid;
		private readonly bool useApplyMode;
		private FeaturePickerPageControl featurePickerPage;
		private Button btnOK;
		private Button btnCancel;
		private bool isDirty;

		internal UltraGridDesignerDialog( UltraGridBase grid, bool useApplyMode )
		{
			this.grid = grid;
			this.useApplyMode = useApplyMode;

			this.Text = "UltraGrid Designer";
			this.ClientSize = new Size( 720, 520 );
			this.StartPosition = FormStartPosition.CenterScreen;
			this.MinimizeBox = false;
			this.ShowInTaskbar = false;

			this.btnOK = new Button( );
			this.btnOK.Text = "OK";
			this.btnOK.DialogResult = DialogResult.OK;
			this.btnOK.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			this.btnOK.SetBounds( 540, 488, 80, 24 );

			this.btnCancel = new Button( );
			this.btnCancel.Text = "Cancel";
			this.btnCancel.DialogResult = DialogResult.Cancel;
			this.btnCancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			this.btnCancel.SetBounds( 628, 488, 80, 24 );

			this.featurePickerPage = new FeaturePickerPageControl( );
			this.featurePickerPage.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			this.featurePickerPage.SetBounds( 0, 0, 720, 480 );

			this.Controls.Add( this.featurePickerPage );
			this.Controls.Add( this.btnOK );
			this.Controls.Add( this.btnCancel );
			this.AcceptButton = this.btnOK;
			this.CancelButton = this.btnCancel;

			this.featurePickerPage.InitializeBegin( grid.GetType( ), grid, useApplyMode );
			this.featurePickerPage.DirtyStateChanged += new EventHandler( this.OnPageDirtyStateChanged );
			this.featurePickerPage.InitializeEnd( );
		}

		/// <summary>
		/// True once the page has changed a setting.
		/// </summary>
		internal bool IsDirty
		{
			get { return this.isDirty; }
		}

		internal FeaturePickerPageControl FeaturePickerPage
		{
			get { return this.featurePickerPage; }
		}

		private void OnPageDirtyStateChanged( object sender, EventArgs e )
		{
			this.isDirty = true;
			this.Text = "UltraGrid Designer *";
		}

		protected override void OnFormClosing( FormClosingEventArgs e )
		{
			// In apply mode the page worked on a copy; its settings reach the designed grid only
			// when the dialog is closed with OK. The preview grid holds the same settings.
			if ( this.useApplyMode && this.isDirty && this.DialogResult == DialogResult.OK )
				Utility.CopyDisplayLayout( this.featurePickerPage.PreviewGrid, this.grid, PropertyCategories.All );

			this.featurePickerPage.SaveSettingsToRegistry( );
			base.OnFormClosing( e );
		}
	}
}
