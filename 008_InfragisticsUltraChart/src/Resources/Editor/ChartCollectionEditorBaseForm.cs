using System;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.UltraChart.Design;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.Win.UltraWinToolbars;

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// The collection editors' window: the items in a list on the left, the selected item's
	/// properties on the right, and Add (one entry per creatable type) and Remove tools.
	/// </summary>
	public class ChartCollectionEditorBaseForm : Form
	{
		/// <summary>Raises ToolClick for the editor's own Add and Remove tools.</summary>
		private sealed class EditorToolbarsManager : UltraToolbarsManager
		{
			public void PerformClick(ToolBase tool)
			{
				OnToolClick(new ToolClickEventArgs(tool, null));
			}
		}

		private const string RemoveToolKey = "Remove";

		private readonly IChartCollection collection;
		private readonly PropertyDescriptor property;
		protected PropertyGrid propertyGrid;
		protected RoundBorderListBox listBox;
		protected UltraToolbarsManager ultraToolbarsManager1;
		private readonly Panel buttonPanel = new Panel();
		private readonly Button addButton = new Button();
		private readonly Button removeButton = new Button();
		private readonly Button closeButton = new Button();
		private readonly ContextMenuStrip addMenu = new ContextMenuStrip();

		public ChartCollectionEditorBaseForm(IChartCollection collection, PropertyDescriptor property)
		{
			this.collection = collection;
			this.property = property;

			propertyGrid = new PropertyGrid();
			listBox = new RoundBorderListBox();
			ultraToolbarsManager1 = new EditorToolbarsManager();

			propertyGrid.Dock = DockStyle.Fill;
			listBox.Dock = DockStyle.Left;
			listBox.Width = 220;
			addButton.Text = "Add";
			removeButton.Text = RemoveToolKey;
			closeButton.Text = SR.GetString("SR_OK");
			closeButton.DialogResult = DialogResult.OK;
			addButton.Dock = removeButton.Dock = DockStyle.Left;
			closeButton.Dock = DockStyle.Right;
			buttonPanel.Dock = DockStyle.Bottom;
			buttonPanel.Height = 26;
			buttonPanel.Controls.AddRange(new Control[] { removeButton, addButton, closeButton });
			Controls.Add(buttonPanel);
			AcceptButton = closeButton;
			StartPosition = FormStartPosition.CenterParent;
			if (property != null) Text = property.DisplayName;

			listBox.SelectedIndexChanged += new EventHandler(listBox_SelectedIndexChanged);
			addButton.Click += new EventHandler(addButton_Click);
			removeButton.Click += new EventHandler(removeButton_Click);
			ultraToolbarsManager1.ToolClick += new ToolClickEventHandler(OnToolClick);
		}

		protected IChartCollection Collection
		{
			get { return collection; }
		}

		/// <summary>Names of the types the user can add, index for index with ItemTypes.</summary>
		protected virtual string[] TypeNames
		{
			get { return new string[0]; }
		}

		protected virtual Type[] ItemTypes
		{
			get { return new Type[0]; }
		}

		/// <summary>Makes an item of the type and adds it to the collection and the list.</summary>
		protected virtual void AddItem(Type type)
		{
			object item = Activator.CreateInstance(type);
			collection.Add(item);
			listBox.SelectedIndex = listBox.Items.Add(item);
			RefreshChart();
		}

		/// <summary>Runs once the form and its list are loaded.</summary>
		protected virtual void OnLoaded()
		{
		}

		/// <summary>Redraws the chart that owns the collection.</summary>
		protected void RefreshChart()
		{
			Infragistics.UltraChart.Design.Util.RefreshListBox(listBox.L);
			if (collection.ChartComponent != null)
				collection.ChartComponent.Invalidate(Infragistics.UltraChart.Shared.Styles.CacheLevel.Update);
		}

		protected override void OnLoad(EventArgs e)
		{
			base.OnLoad(e);
			buttonPanel.SendToBack(); // docked before the list and the grid the form adds
			listBox.Items.Clear();
			foreach (object item in (IEnumerable)collection)
				listBox.Items.Add(item);
			if (listBox.Items.Count > 0) listBox.SelectedIndex = 0;
			string[] names = TypeNames;
			addMenu.Items.Clear();
			for (int i = 0; i < names.Length; i++)
			{
				ButtonTool tool = new ButtonTool(names[i]);
				addMenu.Items.Add(names[i], null, delegate { ((EditorToolbarsManager)ultraToolbarsManager1).PerformClick(tool); });
			}
			OnLoaded();
		}

		private void OnToolClick(object sender, ToolClickEventArgs e)
		{
			if (e.Tool.Key == RemoveToolKey)
			{
				object item = listBox.SelectedItem;
				if (item != null)
				{
					collection.Remove(item);
					listBox.Items.Remove(item);
					RefreshChart();
				}
				return;
			}
			int index = Array.IndexOf(TypeNames, e.Tool.Key);
			if (index >= 0) AddItem(ItemTypes[index]);
		}

		private void addButton_Click(object sender, EventArgs e)
		{
			addMenu.Show(addButton, 0, addButton.Height);
		}

		private void removeButton_Click(object sender, EventArgs e)
		{
			((EditorToolbarsManager)ultraToolbarsManager1).PerformClick(new ButtonTool(RemoveToolKey));
		}

		private void listBox_SelectedIndexChanged(object sender, EventArgs e)
		{
			propertyGrid.SelectedObject = listBox.SelectedItem;
		}
	}
}
