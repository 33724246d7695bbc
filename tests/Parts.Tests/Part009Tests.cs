/*
 * Exercises the grid designer's feature picker page, both hosted in the designer dialog and built
 * on its own with Page, and the finder tool's drag that captures a control. Shop builds a
 * two-table DataSet joined by a customer-to-orders relation, so the grid has a parent band and a
 * child band. Grid binds a new grid to that data. Features are switched on by checking tree nodes
 * found by key. The tests read the outcome on the grid, on the page's preview grid and on the node
 * states of a page opened again.
 */
using System;
using System.Data;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinGrid.Design;
using Infragistics.Win.UltraWinTree;
using Xunit;

namespace Parts.Tests
{
	/// <summary>The grid designer's feature picker page (through its dialog host) and the finder tool.</summary>
	public class Part009Tests
	{
		private const BindingFlags Any = BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public;

		private static DataSet Shop()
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
			customers.Rows.Add(1, "Asha", "Amritsar");
			orders.Rows.Add(10, 1, "Tea");
			// The relation puts Orders under Customers as band 1, the band that node A1_1's card
			// view changes.
			ds.Relations.Add("CustomerOrders", customers.Columns["CustomerID"], orders.Columns["CustomerID"]);
			return ds;
		}

		private static UltraGrid Grid()
		{
			UltraGrid grid = new UltraGrid();
			grid.DataSource = Shop();
			return grid;
		}

		private static UltraTree Tree(FeaturePickerPageControl page) { return (UltraTree)typeof(FeaturePickerPageControl).GetField("treeFeatures", Any).GetValue(page); }

		/// <summary>
		/// The page is set up between InitializeBegin and InitializeEnd against the grid's own
		/// type, with false as the third argument; ticks on such a page change the grid directly,
		/// as the later tests show.
		/// </summary>
		private static FeaturePickerPageControl Page(UltraGridBase grid)
		{
			FeaturePickerPageControl page = new FeaturePickerPageControl();
			page.InitializeBegin(grid.GetType(), grid, false);
			page.InitializeEnd();
			return page;
		}

		/// <summary>
		/// Setting a node's CheckedState is what applies its feature; no mouse click is simulated.
		/// </summary>
		private static void Tick(FeaturePickerPageControl page, string key) { Tree(page).GetNodeByKey(key).CheckedState = CheckState.Checked; }
		private static CheckState State(FeaturePickerPageControl page, string key) { return Tree(page).GetNodeByKey(key).CheckedState; }

		[Fact]
		public void FeaturePicker_TicksReachGridAndPreview_ShowTickedOnReopen_TooltipHasSnippet()
		{
			UltraGrid grid = Grid();
			using (UltraGridDesignerDialog dialog = new UltraGridDesignerDialog(grid, false))
			{
				dialog.Show();
				Application.DoEvents();
				FeaturePickerPageControl page = dialog.FeaturePickerPage;
				Assert.Equal(CheckState.Checked, State(page, "E1_1"));          // the grid's ScrollBounds (last row) as found
				foreach (string key in new[] { "C1", "C2_0_1", "G4_2", "E1_2" }) // fixed headers, Name's fixed header, filter row, fill window
					Tick(page, key);
				Tick(page, "C2_0_2");                                            // City's fixed header too
				// Any tick marks the dialog dirty.
				Assert.True(dialog.IsDirty);

				// Each feature is checked on the real grid and on the page's preview grid alike.
				foreach (UltraGridBase g in new UltraGridBase[] { grid, page.PreviewGrid })
				{
					Assert.True(g.DisplayLayout.UseFixedHeaders);
					Assert.True(g.DisplayLayout.Bands[0].Columns["Name"].Header.Fixed);
					Assert.Equal(FilterUIType.FilterRow, g.DisplayLayout.Override.FilterUIType);
					Assert.Equal(ScrollBounds.ScrollToFill, g.DisplayLayout.ScrollBounds);
					DataGridViewColumnCollection columns = ((DataGridView)g).Columns;  // fixed columns first, in their order
					Assert.Equal(new[] { 0, 1, 2 }, new[] { columns["Name"].DisplayIndex, columns["City"].DisplayIndex, columns["CustomerID"].DisplayIndex });
				}
				Assert.True(((DataGridView)page.PreviewGrid).Columns["Name"].Frozen);

				UltraTreeNode fill = Tree(page).GetNodeByKey("E1_2");
				// Asks the page, as the tree's tooltip provider, for the fill-window node's
				// tooltip; the text carries the code line that sets ScrollBounds.
				ToolTipInfo tip = ((IToolTipItem)page).GetToolTipInfo(Point.Empty, new TreeNodeUIElement(fill, Tree(page)), null, new ToolTipInfo());
				Assert.Contains("DisplayLayout.ScrollBounds = ScrollBounds.ScrollToFill", tip.ToolTipText);
				dialog.Close();
			}

			// A new dialog on the same grid reads node states from the grid: the four ticked
			// features show checked, and E1_1 is unchecked because fill window took its place in
			// the same option group.
			using (UltraGridDesignerDialog again = new UltraGridDesignerDialog(grid, false))
			{
				foreach (string key in new[] { "C1", "C2_0_1", "G4_2", "E1_2" })
					Assert.Equal(CheckState.Checked, State(again.FeaturePickerPage, key));
				Assert.Equal(CheckState.Unchecked, State(again.FeaturePickerPage, "E1_1"));
			}
		}

		[Fact]
		public void FeaturePicker_ApplyMode_WorksOnACopyUntilOK()
		{
			UltraGrid grid = Grid();
			// With true as the second argument the dialog edits a copy, so the tick leaves the
			// grid unchanged until the dialog closes with OK.
			using (UltraGridDesignerDialog dialog = new UltraGridDesignerDialog(grid, true))
			{
				dialog.Show();
				Tick(dialog.FeaturePickerPage, "C1");
				Assert.False(grid.DisplayLayout.UseFixedHeaders);
				dialog.DialogResult = DialogResult.OK;
				dialog.Close();
			}
			Assert.True(grid.DisplayLayout.UseFixedHeaders);
		}

		[Fact]
		public void FeaturePicker_ApplyFeatures_PutsThePickedFeaturesOnTheGrid()
		{
			UltraGrid grid = Grid();
			using (UltraGridDesignerDialog dialog = new UltraGridDesignerDialog(grid, true))
			{
				dialog.Show();
				Tick(dialog.FeaturePickerPage, "C1");
				Tick(dialog.FeaturePickerPage, "E1_2");
				((Button)typeof(FeaturePickerPageControl).GetField("cmdApplyFeatures", Any).GetValue(dialog.FeaturePickerPage)).PerformClick();
				// Pressing the apply-features button has already put both picked features on the
				// grid, with the dialog still open.
				Assert.True(grid.DisplayLayout.UseFixedHeaders);
				Assert.Equal(ScrollBounds.ScrollToFill, grid.DisplayLayout.ScrollBounds);
			}
		}

		[Fact]
		public void TreeToGridAndBack_CheckBox_OptionGroups_PerBandNode()
		{
			UltraGrid grid = Grid();
			FeaturePickerPageControl page = Page(grid);

			Tick(page, "C1");                      // check box: fixed headers
			Assert.True(grid.DisplayLayout.UseFixedHeaders);
			Tick(page, "E1_2");                    // ScrollBounds "fill window"
			Tick(page, "E1_1");                    // ScrollBounds "last row"; the option group unticks "fill window"
			Assert.Equal(ScrollBounds.ScrollToLastItem, grid.DisplayLayout.ScrollBounds);
			Assert.Equal(CheckState.Unchecked, State(page, "E1_2"));
			Tick(page, "A1_1");                    // card view of the Orders band
			Assert.True(grid.DisplayLayout.Bands[1].CardView);
			Assert.False(grid.DisplayLayout.Bands[0].CardView);

			// This grid is configured in code before its page is built, so its band-1 card view
			// shows as A1_1 checked and A1_0 unchecked.
			UltraGrid other = Grid();
			other.DisplayLayout.Bands[1].CardView = true;
			FeaturePickerPageControl read = Page(other);
			Assert.Equal(CheckState.Checked, State(read, "A1_1"));
			Assert.Equal(CheckState.Unchecked, State(read, "A1_0"));
		}

		[Fact]
		public void PreviewChange_FlowsBackToGrid_WithoutDirtySubscriber()
		{
			UltraGrid grid = Grid();
			using (Form form = new Form())
			{
				FeaturePickerPageControl page = Page(grid);
				form.Controls.Add(page);
				form.Show();
				Application.DoEvents();
				// The preview is changed in a shown form with messages pumped, and the change
				// reaches the real grid even though nothing is subscribed to the dirty
				// notification.
				page.PreviewGrid.DisplayLayout.Override.AllowUpdate = DefaultableBoolean.False;
				Application.DoEvents();
				Assert.Equal(DefaultableBoolean.False, grid.DisplayLayout.Override.AllowUpdate);
			}
		}

		[Fact]
		public void SaveSettingsToRegistry_KeepsTheSplitter()
		{
			// The position saved by SaveSettingsToRegistry on one page is expected on a new page
			// shown in a form of the same client size.
			FieldInfo splitter = typeof(FeaturePickerPageControl).GetField("splitterVert", Any);
			using (Form form = new Form { ClientSize = new Size(700, 400) })
			{
				FeaturePickerPageControl page = Page(Grid());
				form.Controls.Add(page);
				form.Show();
				((Splitter)splitter.GetValue(page)).SplitPosition = 230;
				page.SaveSettingsToRegistry();
			}
			using (Form form = new Form { ClientSize = new Size(700, 400) })
			{
				FeaturePickerPageControl page = Page(Grid());
				form.Controls.Add(page);
				form.Show();
				Assert.Equal(230, ((Splitter)splitter.GetValue(page)).SplitPosition);
			}
		}

		/// <summary>
		/// Calls the protected mouse handlers in press, move and release order; the event
		/// coordinates stay at 5,5, and only Cursor.Position, set before the move, points at the
		/// target.
		/// </summary>
		private sealed class DraggedFinder : FinderTool
		{
			public void Drag(Point screenPoint)
			{
				OnMouseDown(new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0));
				Cursor.Position = screenPoint;
				OnMouseMove(new MouseEventArgs(MouseButtons.Left, 0, 5, 5, 0));
				OnMouseUp(new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0));
			}
		}

		[Fact]
		public void FinderTool_DraggedOntoAControl_CapturesIt()
		{
			// A manual start position and a fixed location keep the form, and so the button, at a
			// known place on screen.
			using (Form form = new Form { StartPosition = FormStartPosition.Manual, Location = new Point(50, 50), ClientSize = new Size(300, 150) })
			{
				DraggedFinder finder = new DraggedFinder { Location = new Point(10, 10) };
				Button button = new Button { Location = new Point(100, 60), Size = new Size(100, 40) };
				form.Controls.AddRange(new Control[] { finder, button });
				form.Show();
				Application.DoEvents();
				FinderControlEventArgs captured = null;
				finder.CapturedControl += delegate(object sender, FinderControlEventArgs e) { captured = e; };

				// The point 50,20 lies inside the button's 100 by 40 bounds and is converted to
				// screen coordinates, which the captured ScreenLocation must equal.
				Point target = button.PointToScreen(new Point(50, 20));
				finder.Drag(target);

				Assert.NotNull(captured);
				Assert.Same(button, captured.Control);
				Assert.Equal(target, captured.ScreenLocation);
				Assert.Equal(button.RectangleToScreen(button.ClientRectangle), captured.DisplayRectangle);
				Assert.Equal(new Size(32, 32), finder.Size);
			}
		}
	}
}
