using System;
using System.Data;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinGrid.Design;
using Infragistics.Win.UltraWinTree;

namespace DesignHost
{
	// Part 009 (the grid designer's feature picker and the finder tool). FeaturePicker: a grid on a form,
	// bound to Customers with their Orders (two bands), opened in the grid designer dialog on its feature
	// picker page; with "--tick" the job ticks nodes as a user would (a column's fixed header in band 0,
	// fixed headers, the filter row, ScrollBounds "fill window"), closes with OK, prints what the grid's
	// layout holds and reopens the dialog (the tree shows them ticked; a node's tooltip is shown). With "--apply"
	// the dialog works in apply mode: on a copy of the grid, whose features reach the grid by "Apply Features" or OK.
	// FinderTool: a form with the tool and a few controls; dragging from the tool onto a control names it.
	internal static partial class Program
	{
		private const string DesignAssembly009 = "Infragistics.Win.UltraWinGrid.v6.3.Design";

		private static DataSet CustomersAndOrders009()
		{
			DataSet ds = new DataSet("Shop");
			DataTable customers = ds.Tables.Add("Customers");
			customers.Columns.Add("CustomerID", typeof(int));
			customers.Columns.Add("Name", typeof(string));
			customers.Columns.Add("City", typeof(string));
			DataTable orders = ds.Tables.Add("Orders");
			orders.Columns.Add("OrderID", typeof(int));
			orders.Columns.Add("CustomerID", typeof(int));
			orders.Columns.Add("Product", typeof(string));
			orders.Columns.Add("Quantity", typeof(int));
			customers.Rows.Add(1, "Asha Kaur", "Amritsar");
			customers.Rows.Add(2, "Ben Miller", "Leeds");
			customers.Rows.Add(3, "Carla Diaz", "Seville");
			orders.Rows.Add(10, 1, "Tea", 3);
			orders.Rows.Add(11, 1, "Rice", 1);
			orders.Rows.Add(12, 3, "Olives", 2);
			ds.Relations.Add("CustomerOrders", customers.Columns["CustomerID"], orders.Columns["CustomerID"]);
			return ds;
		}

		// The designer dialog is internal to the design assembly: the host resolves it by simple name.
		private static Form CreateDesignerDialog009(UltraGridBase grid, bool useApplyMode)
		{
			Type type = Type.GetType("Infragistics.Win.UltraWinGrid.Design.UltraGridDesignerDialog, " + DesignAssembly009, true);
			return (Form)Activator.CreateInstance(type, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public, null, new object[] { grid, useApplyMode }, null);
		}

		private static UltraTree FeatureTree009(Control root)
		{
			foreach (Control c in root.Controls)
			{
				UltraTree tree = c as UltraTree ?? FeatureTree009(c);
				if (tree != null) return tree;
			}
			return null;
		}

		[Job("FeaturePicker")]
		private static void FeaturePicker(string[] args)
		{
			bool tick = Array.IndexOf(args, "--tick") >= 0;
			bool apply = Array.IndexOf(args, "--apply") >= 0;
			Form form = new Form { Text = "Form1 (designed)", ClientSize = new Size(500, 200) };
			UltraGrid grid = new UltraGrid { Dock = DockStyle.Fill, Name = "ultraGrid1" };
			form.Controls.Add(grid);
			grid.DataSource = CustomersAndOrders009();
			form.Show();

			Form dialog = CreateDesignerDialog009(grid, apply);
			if (tick)
				dialog.Shown += delegate
				{
					UltraTree tree = FeatureTree009(dialog);
					// what a click on each node's check box / option button does
					foreach (string key in new[] { "C1", "C2_0_1", "G4_2", "E1_2" })
					{
						UltraTreeNode node = tree.GetNodeByKey(key);
						for (UltraTreeNode p = node.Parent; p != null; p = p.Parent) p.Expanded = true;
						node.CheckedState = CheckState.Checked;
						Console.WriteLine("ticked: " + node.FullPath);
					}
					dialog.DialogResult = DialogResult.OK;
				};
			dialog.ShowDialog();
			Console.WriteLine("dialog: " + dialog.DialogResult + ", dirty: " + dialog.GetType().GetProperty("IsDirty", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(dialog, null));
			UltraGridLayout layout = grid.DisplayLayout;
			Console.WriteLine("layout: UseFixedHeaders=" + layout.UseFixedHeaders + ", Name fixed=" + layout.Bands[0].Columns["Name"].Header.Fixed
				+ ", FilterUIType=" + layout.Override.FilterUIType + ", ScrollBounds=" + layout.ScrollBounds + ", bands=" + layout.Bands.Count);

			if (tick)
			{
				// Reopen: the tree reads the grid's settings again.
				Form again = CreateDesignerDialog009(grid, apply);
				again.Shown += delegate
				{
					UltraTree tree = FeatureTree009(again);
					foreach (string key in new[] { "C1", "C2_0_1", "G4_2", "E1_2" })
					{
						UltraTreeNode node = tree.GetNodeByKey(key);
						Console.WriteLine("reopened: " + (node == null ? key + " missing" : node.FullPath + " = " + node.CheckedState));
					}
					UltraTreeNode fill = tree.GetNodeByKey("E1_2");
					fill.Parent.Parent.Expanded = true; fill.Parent.Expanded = true;
					tree.SelectedNode = fill;
					fill.EnsureVisible();
					Rectangle b = fill.Bounds;
					Point p = tree.PointToScreen(new Point(b.Left + 10, b.Top + b.Height / 2));
					Console.WriteLine("node 'Fill window' at " + p.X + "," + p.Y + " (hover it for its tooltip)");
				};
				again.ShowDialog();
			}
			form.Close();
		}

		[Job("FinderTool")]
		private static void FinderToolJob(string[] args)
		{
			Form form = new Form { Text = "FinderTool", ClientSize = new Size(420, 200) };
			FinderTool finder = new FinderTool { Location = new Point(16, 16) };
			Label info = new Label { Location = new Point(64, 16), Size = new Size(340, 40), Text = "Drag from the finder tool onto a control." };
			Button button = new Button { Name = "buttonOK", Text = "OK", Location = new Point(16, 90), Size = new Size(100, 30) };
			TextBox box = new TextBox { Name = "textName", Text = "some text", Location = new Point(140, 95), Size = new Size(150, 24) };
			form.Controls.AddRange(new Control[] { finder, info, button, box });
			Control captured = null;
			finder.CapturedControl += delegate(object sender, FinderControlEventArgs e)
			{
				captured = e.Control;
				info.Text = e.Control == null ? "(no control)" : "Control: " + e.Control.Name + " (" + e.Control.GetType().Name + ") at " + e.ScreenLocation;
			};
			finder.CaptureEnded += delegate { Console.WriteLine("captured: " + (captured == null ? "(none)" : captured.Name)); };
			Application.Run(form);
		}
	}
}
