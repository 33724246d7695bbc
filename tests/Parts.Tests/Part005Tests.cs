/*
 * Tests the tree's column-set layout designer, its column list and the tree designer. The layout
 * designer works on a copy of the column set, shown in its own ColumnSetLayoutTree, and only
 * UpdateColumnSet writes the edits back to the real set. Tree builds a tree whose root column set
 * holds the given keys, and Find searches a control's children depth first for the first control
 * of a type. Field reads a private instance field by name, and Mouse feeds button and move
 * messages straight into a control's WndProc, so the tests can drive the designer's inner controls
 * directly.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.UltraWinTree;
using Infragistics.Win.UltraWinTree.Design;
using Xunit;

namespace Parts.Tests
{
	public class Part005Tests
	{
		private static UltraTree Tree(params string[] keys)
		{
			UltraTree tree = new UltraTree();
			// Columns are added in the order given, which fixes their index order.
			foreach (string key in keys) tree.ColumnSettings.RootColumnSet.Columns.Add(key);
			return tree;
		}

		private static T Find<T>(Control root) where T : Control
		{
			foreach (Control c in root.Controls)
			{
				// Each child is tested before its own children are searched, so the first match in
				// depth-first order wins. A null result means no control of the type exists
				// anywhere below root.
				if (c is T) return (T)c;
				T found = Find<T>(c);
				if (found != null) return found;
			}
			return null;
		}

		private static object Field(object o, string name)
		{
			// An unknown field name makes GetField return null, and GetValue on it then throws
			// NullReferenceException.
			return o.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(o);
		}

		[Fact]
		public void Part005_LayoutDesigner_HideShowReflow_ReachTheColumnSetOnUpdate()
		{
			UltraTree tree = Tree("Name", "City", "Phone", "Email");
			UltraTreeColumnSet real = tree.ColumnSettings.RootColumnSet;
			using (Form form = new Form())
			using (ColumnSetLayoutDesigner designer = new ColumnSetLayoutDesigner())
			{
				form.Controls.Add(tree);
				form.Controls.Add(designer);
				form.Show();
				// Setting ColumnSet fills the designer's layout tree with a copy of real.
				designer.ColumnSet = real;
				ColumnSetLayoutTree layout = Find<ColumnSetLayoutTree>(designer);
				UltraTreeColumnSet copy = layout.ColumnSettings.RootColumnSet;

				// Hide City (what a double-click on it does), show it again and hide Phone: the list of hidden columns follows.
				copy.Columns["City"].Visible = false;
				ListBox hidden = Find<ListBox>(designer);
				// The designer's list box holds the copy's hidden columns, here only City.
				Assert.Single(hidden.Items.Cast<object>());
				copy.Columns["City"].Visible = true;
				copy.Columns["Phone"].Visible = false;
				Assert.Single(hidden.Items.Cast<object>());
				// The copy now hides Phone, but the real column set stays unchanged until
				// UpdateColumnSet runs.
				Assert.True(real.Columns["Phone"].Visible);

				// Two columns per row: the visible columns are packed row by row in two-unit slots.
				Find<NumericUpDown>(designer).Value = 2;
				((Button)Field(designer, "cmdReflowLayout")).PerformClick();
				designer.UpdateColumnSet();

				Assert.False(real.Columns["Phone"].Visible);
				// Name, City and Email are the three visible columns. Name takes (0, 0) and City
				// (2, 0), which fills the row, so Email starts the next row at (0, 2).
				Assert.Equal(new[] { 0, 2, 0 }, new[] { "Name", "City", "Email" }.Select(k => real.Columns[k].LayoutInfo.OriginX).ToArray());
				Assert.Equal(new[] { 0, 0, 2 }, new[] { "Name", "City", "Email" }.Select(k => real.Columns[k].LayoutInfo.OriginY).ToArray());
			}
		}

		/// <summary>The layout designer filling a shown form beside the tree, on the tree's root column set.</summary>
		private static ColumnSetLayoutDesigner ShownOn(Form form, UltraTree tree)
		{
			ColumnSetLayoutDesigner designer = new ColumnSetLayoutDesigner { Dock = DockStyle.Fill };
			form.Controls.Add(tree);
			form.Controls.Add(designer);
			form.Show();
			designer.ColumnSet = tree.ColumnSettings.RootColumnSet;
			return designer;
		}

		private static void Mouse(Control c, int msg, System.Drawing.Point p)
		{
			// Moves the real cursor to the same point that the message carries.
			Cursor.Position = c.PointToScreen(p);
			// Message ids 0x201, 0x200 and 0x202 are the Windows left-button down, mouse move and
			// left-button up messages. A wParam of 1 is the left-button flag, cleared on button
			// up, and lParam packs y into the high word and x into the low word.
			Message m = Message.Create(c.Handle, msg, (IntPtr)(msg == 0x202 ? 0 : 1), (IntPtr)((p.Y << 16) | (p.X & 0xFFFF)));
			// WndProc is protected, so it is called through reflection, which handles the message
			// at once instead of posting it.
			typeof(Control).GetMethod("WndProc", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(c, new object[] { m });
		}

		[Fact]
		public void Part005_LayoutTree_HandlesResizeAndSpanTheCellTheyAdorn()
		{
			UltraTree tree = Tree("Name", "City");
			using (Form form = new Form { ClientSize = new System.Drawing.Size(700, 400) })
			using (ColumnSetLayoutDesigner designer = ShownOn(form, tree))
			{
				ColumnSetLayoutTree layout = Find<ColumnSetLayoutTree>(designer);
				UltraTreeColumnSet copy = layout.ColumnSettings.RootColumnSet;
				// Name's cell is 100 wide (two 50-pixel units) under an 18-pixel label; its right edge is at x 100.
				Mouse(layout, 0x201, new System.Drawing.Point(99, 30));
				Mouse(layout, 0x200, new System.Drawing.Point(139, 30));
				Mouse(layout, 0x202, new System.Drawing.Point(139, 30));
				// Dragging the right edge 40 pixels, from 99 to 139, widens the cell from 100 to
				// 140.
				Assert.Equal(140, copy.Columns["Name"].LayoutInfo.PreferredCellSize.Width);

				// City's cell now ends at x 240 (units of 70 and 50); its span handle sits below the edge's middle.
				Mouse(layout, 0x201, new System.Drawing.Point(239, 34));
				Mouse(layout, 0x200, new System.Drawing.Point(339, 34));
				Mouse(layout, 0x202, new System.Drawing.Point(339, 34));
				// A 100-pixel drag is two 50-pixel units, so the span grows from 2 to 4.
				Assert.Equal(4, copy.Columns["City"].LayoutInfo.SpanX);
				// Changing the span clears the preferred cell size.
				Assert.True(copy.Columns["City"].LayoutInfo.PreferredCellSize.IsEmpty);
			}
		}

		[Fact]
		public void Part005_LayoutOptionsTree_ClickOnAValueSetsItOnTheColumnSet()
		{
			UltraTree tree = Tree("Name", "City");
			using (Form form = new Form { ClientSize = new System.Drawing.Size(700, 400) })
			using (ColumnSetLayoutDesigner designer = ShownOn(form, tree))
			{
				UltraTree options = (UltraTree)Field(designer, "treePropertyList");
				UltraTreeNode labelStyle = options.Nodes["LabelStyle"];
				labelStyle.Expanded = true;
				EnumPropertyValueNode separate = (EnumPropertyValueNode)labelStyle.Nodes["SeparateElement"];
				// The click lands 5 pixels into the node, halfway down its height.
				System.Drawing.Point p = new System.Drawing.Point(separate.Bounds.X + 5, separate.Bounds.Y + separate.Bounds.Height / 2);
				Mouse(options, 0x201, p);
				Mouse(options, 0x202, p);
				// The click makes SeparateElement the current value in the options tree, and the
				// column set receives it only on UpdateColumnSet.
				Assert.True(separate.IsCurrentValue);

				designer.UpdateColumnSet();
				Assert.Equal(NodeLayoutLabelStyle.SeparateElement, tree.ColumnSettings.RootColumnSet.LabelStyle);
			}
		}

		[Fact]
		public void Part005_LayoutDesigner_LabelPositionList_ParsesTheItemKeyNotItsCaption()
		{
			UltraTree tree = Tree("A", "B");
			using (ColumnSetLayoutDesigner designer = new ColumnSetLayoutDesigner(tree.ColumnSettings.RootColumnSet))
			{
				MethodInfo init = typeof(ColumnSetLayoutDesigner).GetMethod("InitializeLabelPositionListTool", BindingFlags.Instance | BindingFlags.NonPublic);
				// The private initializer is called with Left as the current label position.
				init.Invoke(designer, new object[] { NodeLayoutLabelPosition.Left });
				UltraToolbarsManager menu = (UltraToolbarsManager)Field(designer, "toolbarsManagerMenu");
				ListTool list = (ListTool)menu.Tools["LabelPositionList"];
				// Items are indexed by the enum's value and keyed by its name, and the caption
				// adds spaces, as in Above Cell.
				Assert.Equal("Above Cell", list.ListToolItems[(int)NodeLayoutLabelPosition.AboveCell].Text);
				Assert.Equal("Left", list.ListToolItems[list.SelectedItemIndex].Key);
				// Labels are with the cells (the default style): the positions that need a separate label row are off.
				Assert.False(list.ListToolItems[(int)NodeLayoutLabelPosition.AboveCell].Enabled);
				Assert.True(list.ListToolItems[(int)NodeLayoutLabelPosition.Top].Enabled);
			}
		}

		[Fact]
		public void Part005_ColumnList_SortsByIndexOrCaption_AndShowsAll()
		{
			UltraTree tree = Tree("Zeta", "Alpha", "Mid");
			UltraTreeColumnSet set = tree.ColumnSettings.RootColumnSet;
			// Every column starts hidden, and the list shows hidden columns in index order.
			foreach (UltraTreeNodeColumn c in set.Columns) c.Visible = false;
			using (Form form = new Form())
			using (ColumnSetColumnList list = new ColumnSetColumnList())
			{
				form.Controls.Add(tree);
				form.Controls.Add(list);
				form.Show();
				list.ColumnSet = set;
				ListBox box = Find<ListBox>(list);
				Func<string[]> shown = () => box.Items.Cast<object>().Select(i => ((UltraTreeNodeColumnHeaderUIElement)i).Column.Key).ToArray();
				Assert.Equal(new[] { "Zeta", "Alpha", "Mid" }, shown());

				ToolStrip strip = Find<ToolStrip>(list);
				strip.Items["sortColumns"].PerformClick();
				// Sorting orders the columns by caption: Alpha, Mid, Zeta.
				Assert.Equal(new[] { "Alpha", "Mid", "Zeta" }, shown());

				strip.Items["showAllColumns"].PerformClick();
				// Showing all makes every column visible, so no hidden column is left to list.
				Assert.Empty(shown());
				Assert.True(set.Columns.Cast<UltraTreeNodeColumn>().All(c => c.Visible));
			}
		}

		[Fact]
		public void Part005_TreeDesigner_HidesNodesOnlyWhenBound()
		{
			using (DesignSurface surface = new DesignSurface(typeof(Form)))
			{
				IDesignerHost host = (IDesignerHost)surface.GetService(typeof(IDesignerHost));
				UltraTree tree = (UltraTree)host.CreateComponent(typeof(UltraTree), "tree1");
				UltraTreeDesigner designer = new UltraTreeDesigner();
				designer.Initialize(tree);
				// Only the keys matter to these assertions, and the same table is filtered again
				// after binding.
				Hashtable properties = new Hashtable { { "Nodes", null }, { "DataSource", null } };
				((IDesignerFilter)designer).PostFilterProperties(properties);
				Assert.True(properties.ContainsKey("Nodes"));

				tree.DataSource = new DataTable();
				((IDesignerFilter)designer).PostFilterProperties(properties);
				// Once the tree has a data source the Nodes property is removed, while DataSource
				// stays.
				Assert.False(properties.ContainsKey("Nodes"));
				Assert.True(properties.ContainsKey("DataSource"));
			}
		}
	}
}
