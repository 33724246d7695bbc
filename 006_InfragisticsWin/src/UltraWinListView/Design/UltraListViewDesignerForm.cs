/*
 * Shows a designer dialog with a property grid over the list view's own properties beside a grid
 * of its item texts. The constructor copies each item's index and text into a DataTable and
 * accepts those rows as unchanged, so a later edit in the grid counts as a change. When the form
 * closes with OK and the table holds changes, the closed handler writes each row's text back to
 * the item at the stored index, between the designer's change notifications.
 */
namespace Infragistics.Win.UltraWinListView.Design
{
	using System;
	using System.ComponentModel;
	using System.ComponentModel.Design;
	using System.Data;
	using System.Windows.Forms;
	using Infragistics.Shared;
	using Infragistics.Win.UltraWinGrid;

	/// <summary>
	/// The form the list view designer's verb opens: the list view's own properties and its items.
	/// </summary>
	internal class UltraListViewDesignerForm : System.Windows.Forms.Form
	{
		private UltraListViewDesigner designer;
		private UltraListView listView;
		/// <summary>
		/// One row per list view item, holding the item's index and its text.
		/// </summary>
		private DataTable itemsTable;

		private System.Windows.Forms.PropertyGrid propertyGrid;
		private Infragistics.Win.UltraWinGrid.UltraGrid gridItems;
		private System.Windows.Forms.Splitter splitter;
		private System.Windows.Forms.Panel pnlButtons;
		private Infragistics.Win.Misc.UltraButton btnOK;
		private Infragistics.Win.Misc.UltraButton btnCancel;

		internal UltraListViewDesignerForm(UltraListViewDesigner designer, UltraListView listView)
		{
			this.designer = designer;
			this.listView = listView;

			this.InitializeComponent();

			this.Text = SR.GetString("ListViewDesigner_Form_Title");
			this.btnOK.Text = SR.GetString("ListViewDesigner_Form_OK");
			this.btnCancel.Text = SR.GetString("ListViewDesigner_Form_Cancel");

			// the property browser sees only the list view's own properties
			this.propertyGrid.SelectedObject = new ListViewCustomTypeDescriptor(listView);

			// the items, keyed by a column no data source can have
			this.itemsTable = new DataTable();
			// The hidden int column keeps each item's position in Items, which the closed handler
			// uses to find the item a row belongs to.
			this.itemsTable.Columns.Add(ColumnKeys.KeyColumn, typeof(int)).ColumnMapping = MappingType.Hidden;
			this.itemsTable.Columns.Add(SR.GetString("ListViewDesigner_Form_ItemText"), typeof(string));
			for (int i = 0; i < listView.Items.Count; i++)
				this.itemsTable.Rows.Add(i, listView.Items[i].Text);
			// Accepting the loaded rows makes GetChanges return null when nothing was edited, so
			// OK then writes nothing back.
			this.itemsTable.AcceptChanges();

			// with no items the grid shows why instead of an empty grid
			this.gridItems.CreationFilter = new GridWarningMessageCreationFilter(SR.GetString("ListViewDesigner_Form_NoItems"));
			this.gridItems.Tag = listView.Items.Count == 0;
			this.gridItems.DataSource = this.itemsTable;
		}

		private void InitializeComponent()
		{
			this.propertyGrid = new System.Windows.Forms.PropertyGrid();
			this.gridItems = new Infragistics.Win.UltraWinGrid.UltraGrid();
			this.splitter = new System.Windows.Forms.Splitter();
			this.pnlButtons = new System.Windows.Forms.Panel();
			this.btnOK = new Infragistics.Win.Misc.UltraButton();
			this.btnCancel = new Infragistics.Win.Misc.UltraButton();

			this.propertyGrid.Dock = DockStyle.Left;
			this.propertyGrid.Width = 300;
			this.propertyGrid.Name = "propertyGrid";
			this.splitter.Dock = DockStyle.Left;
			this.gridItems.Dock = DockStyle.Fill;
			this.gridItems.Name = "gridItems";

			this.pnlButtons.Dock = DockStyle.Bottom;
			this.pnlButtons.Size = new System.Drawing.Size(690, 45);
			this.btnOK.DialogResult = DialogResult.OK;
			this.btnOK.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			this.btnOK.Location = new System.Drawing.Point(494, 8);
			this.btnOK.Size = new System.Drawing.Size(88, 27);
			this.btnCancel.DialogResult = DialogResult.Cancel;
			this.btnCancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			this.btnCancel.Location = new System.Drawing.Point(592, 8);
			this.btnCancel.Size = new System.Drawing.Size(88, 27);
			this.pnlButtons.Controls.Add(this.btnOK);
			this.pnlButtons.Controls.Add(this.btnCancel);

			this.AcceptButton = this.btnOK;
			this.CancelButton = this.btnCancel;
			this.ClientSize = new System.Drawing.Size(690, 400);
			this.Controls.Add(this.gridItems);
			this.Controls.Add(this.splitter);
			this.Controls.Add(this.propertyGrid);
			this.Controls.Add(this.pnlButtons);
			this.FormBorderStyle = FormBorderStyle.SizableToolWindow;
			this.StartPosition = FormStartPosition.CenterParent;
			this.Name = "UltraListViewDesignerForm";
			this.Closed += new EventHandler(this.UltraListViewDesignerForm_Closed);
		}

		/// <summary>On OK the edited item texts go back to the list view, reported as one change of Items.</summary>
		private void UltraListViewDesignerForm_Closed(object sender, EventArgs e)
		{
			if (this.DialogResult != DialogResult.OK || this.itemsTable.GetChanges() == null)
				return;

			IComponentChangeService changeService = this.designer.InternalGetService(typeof(IComponentChangeService)) as IComponentChangeService;
			PropertyDescriptor itemsProperty = TypeDescriptor.GetProperties(this.listView)["Items"];

			// Without the service the item texts are still written, only without the change
			// notifications.
			if (changeService != null)
				changeService.OnComponentChanging(this.listView, itemsProperty);

			// Every row is written, edited or not; a DBNull cell, such as a cleared text, becomes
			// an empty string because the as cast gives null.
			foreach (DataRow row in this.itemsTable.Rows)
				this.listView.Items[(int)row[ColumnKeys.KeyColumn]].Text = row[1] as string ?? string.Empty;

			// Pairing this call with OnComponentChanging before the edits lets the designer host
			// treat the whole write as one change of Items.
			if (changeService != null)
				changeService.OnComponentChanged(this.listView, itemsProperty, null, null);
		}
	}
}
