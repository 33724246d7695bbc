/*
 * Places an UltraTree with four columns and one filled node on a Windows Forms design surface and
 * invokes its designer's column-set verb. A timer then plays a queue of scripted steps against the
 * layout dialog, one step per tick, by finding its child controls and sending them mouse messages.
 * The run prints the designer transaction's outcome and each column's visibility, origin and label
 * position. The mouse helpers place the cursor first, then deliver the messages straight to the
 * control's window procedure.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.UltraWinTree;

namespace DesignHost
{
	// Part 005 (the UltraTree designer): an UltraTree with a column set of four columns on a design surface;
	// its designer's column-set verb opens the layout designer, where a scripted user hides a column, shows it
	// again from the available columns, arranges two columns per row, sets a label position and presses OK
	// (or Cancel: "tree-columnset cancel"). Pass "hold" to keep the dialog open a few seconds (for a screenshot).
	internal static partial class Program
	{
		[Job("tree-columnset")]
		private static void TreeColumnSet005(string[] args)
		{
			bool hold = args.Contains("hold"), cancel = args.Contains("cancel");
			// Type names in [Designer] strings name the design assembly; the host resolves them by simple name.
			AppDomain.CurrentDomain.AssemblyResolve += (s, e) =>
			{
				// A requested name such as "X, Version=..., PublicKeyToken=..." becomes X.dll in
				// the base directory; returning null when no such file exists lets resolution fail
				// as it would without this handler.
				string path = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, new AssemblyName(e.Name).Name + ".dll");
				return File.Exists(path) ? Assembly.LoadFrom(path) : null;
			};
			DesignSurface surface = new DesignSurface(typeof(Form));
			IDesignerHost host = (IDesignerHost)surface.GetService(typeof(IDesignerHost));
			UltraTree tree = (UltraTree)host.CreateComponent(typeof(UltraTree), "ultraTree1");
			UltraTreeColumnSet columnSet = tree.ColumnSettings.RootColumnSet;
			string[] keys = { "Name", "City", "Phone", "Email" };
			foreach (string key in keys) columnSet.Columns.Add(key);
			tree.ViewStyle = ViewStyle.MultiColumn;
			UltraTreeNode node = tree.Nodes.Add();
			string[] values = { "Ada", "London", "555-0101", "ada@example.org" };
			// Values go in by index, so they must keep the order of keys.
			for (int i = 0; i < keys.Length; i++) node.SetCellValue(columnSet.Columns[i], values[i]);
			tree.Dock = DockStyle.Fill;
			((Form)host.RootComponent).Controls.Add(tree);

			IDesigner designer = host.GetDesigner(tree);
			Console.WriteLine("designer: " + designer.GetType().FullName);
			// Set when a transaction opens and read when it closes, so the printed line names the
			// transaction that just ended.
			string transaction = null;
			DesignerTransactionCloseEventHandler closed = (s, e) => Console.WriteLine("transaction \"{0}\" {1}", transaction, e.TransactionCommitted ? "committed" : "cancelled");
			host.TransactionOpened += (s, e) => transaction = host.TransactionDescription;
			host.TransactionClosed += closed;

			Form window = new Form { Text = "Part 005: UltraTree designer", ClientSize = new Size(520, 200), StartPosition = FormStartPosition.CenterScreen };
			Control view = (Control)surface.View;
			view.Dock = DockStyle.Fill;
			window.Controls.Add(view);

			// Each step gets the dialog form that the timer found; the order matters, since later
			// steps act on the state the earlier ones leave.
			Queue<Action<Form>> steps = new Queue<Action<Form>>();
			steps.Enqueue(d => DoubleClick005(Tree005(d), Cell005(Tree005(d), "City")));
			steps.Enqueue(d => DoubleClick005(Find005<ListBox>(d), Point.Empty));
			steps.Enqueue(d => { Find005<NumericUpDown>(d).UpButton(); ButtonWithText005(d, "Arrange Columns").PerformClick(); });
			steps.Enqueue(d => RightClick005(Tree005(d), Cell005(Tree005(d), "Email")));
			steps.Enqueue(d => MenuItem005("Left").PerformClick());
			// This step only takes up one tick, so OK or Cancel comes one interval (1.5 s with
			// hold) later and the finished layout stays visible.
			if (hold) steps.Enqueue(d => System.Threading.Thread.Sleep(100));
			steps.Enqueue(d => ButtonWithText005(d, cancel ? "Cancel" : "OK").PerformClick());

			Timer user = new Timer { Interval = hold ? 1500 : 400 };
			user.Tick += (s, e) =>
			{
				Form dialog = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.GetType().Name == "ColumnSetDesignerDialog" && f.Visible);
				// Ticks do nothing until the dialog is visible and after the queue is empty.
				if (dialog == null || steps.Count == 0) return;
				steps.Dequeue()(dialog);
			};
			window.Shown += (s, e) =>
			{
				Application.DoEvents();
				// First throws if no verb's text starts with "ColumnSet".
				DesignerVerb verb = designer.Verbs.Cast<DesignerVerb>().First(v => v.Text.StartsWith("ColumnSet"));
				Console.WriteLine("verb: " + verb.Text);
				user.Start();
				// If the verb shows the dialog modally, Invoke returns only after the last step
				// closes it, so the timer's ticks run inside that dialog's message loop.
				verb.Invoke();
				user.Stop();
				foreach (UltraTreeNodeColumn c in columnSet.Columns)
					Console.WriteLine("  {0}: visible={1} origin=({2},{3}) label={4}", c.Key, c.Visible, c.LayoutInfo.OriginX, c.LayoutInfo.OriginY, c.LayoutInfo.LabelPosition);
				window.Close();
			};
			Application.Run(window);
			// Unhooked so no further transaction is reported while the surface is disposed.
			host.TransactionClosed -= closed;
			surface.Dispose();
		}

		private static T Find005<T>(Control root) where T : Control
		{
			// Depth-first, parent before children; the root itself is never tested, and null means
			// no match anywhere.
			foreach (Control c in root.Controls)
			{
				if (c is T) return (T)c;
				T found = Find005<T>(c);
				if (found != null) return found;
			}
			return null;
		}

		private static Control Tree005(Control dialog)
		{
			foreach (Control c in dialog.Controls)
			{
				// Matched by type name because the dialog's tree type is not referenced here.
				if (c.GetType().Name == "ColumnSetLayoutTree") return c;
				Control found = Tree005(c);
				if (found != null) return found;
			}
			return null;
		}

		private static Button ButtonWithText005(Control root, string text)
		{
			foreach (Control c in root.Controls)
			{
				if (c is Button && c.Text == text) return (Button)c;
				Button found = ButtonWithText005(c, text);
				if (found != null) return found;
			}
			return null;
		}

		/// <summary>The centre of the cell of a column in the tree's first node.</summary>
		private static Point Cell005(Control treeControl, string key)
		{
			UltraTree tree = (UltraTree)treeControl;
			Stack<UIElement> todo = new Stack<UIElement>();
			tree.UIElement.VerifyChildElements(false);
			todo.Push(tree.UIElement);
			while (todo.Count > 0)
			{
				UIElement e = todo.Pop();
				UltraTreeNodeCellUIElement cell = e as UltraTreeNodeCellUIElement;
				// The point is 10 px left of the cell's centre: for a cell at X=100, Y=20, 80 wide
				// and 18 high it is (130, 29).
				if (cell != null && cell.Column.Key == key) return new Point(cell.Rect.X + cell.Rect.Width / 2 - 10, cell.Rect.Y + cell.Rect.Height / 2);
				if (e.HasChildElements) foreach (UIElement c in e.ChildElements) todo.Push(c);
			}
			// The search pops from a stack, so with several matching cells any one of them may be
			// returned.
			throw new InvalidOperationException("no cell for " + key);
		}

		// The user's mouse: the pointer is moved to the point and the control gets the button messages.
		private static void Send005(Control c, int msg, Point p)
		{
			// Win32 mouse messages: wParam is 2 (right button) for 0x204/0x205 and 1 (left button)
			// otherwise; lParam packs Y into the high word and X into the low 16 bits, e.g. (30,
			// 5) gives 327710.
			Message m = Message.Create(c.Handle, msg, (IntPtr)(msg == 0x204 || msg == 0x205 ? 2 : 1), (IntPtr)((p.Y << 16) | (p.X & 0xFFFF)));
			// Invoking the virtual WndProc through reflection reaches the control's own override,
			// bypassing the message queue.
			typeof(Control).GetMethod("WndProc", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(c, new object[] { m });
		}

		private static void DoubleClick005(Control c, Point p)
		{
			// For a list box the given point is ignored and replaced by a spot 20 px right of and
			// 5 px below the first item's top-left corner.
			if (c is ListBox) p = ((ListBox)c).GetItemRectangle(0).Location + new Size(20, 5);
			Point screen = c.PointToScreen(p);
			Cursor.Position = screen;
			// The click goes to what lies on top at that point, as a user's would.
			for (Control top = c.FindForm(); top != null; top = top.GetChildAtPoint(top.PointToClient(screen), GetChildAtPointSkip.Invisible)) c = top;
			p = c.PointToClient(screen);
			// Down, up, double-click, up mirrors the sequence Windows delivers for a real double
			// click.
			Send005(c, 0x201, p); Send005(c, 0x202, p);
			Send005(c, 0x203, p); Send005(c, 0x202, p);
		}

		private static void RightClick005(Control c, Point p)
		{
			Cursor.Position = c.PointToScreen(p);
			// Unlike DoubleClick005, the messages go to c itself with no search for the control on
			// top.
			Send005(c, 0x204, p); Send005(c, 0x205, p);
		}

		/// <summary>The item of the context menu that is open.</summary>
		private static ToolStripMenuItem MenuItem005(string text)
		{
			// Reads the private list of weak references that ToolStripManager keeps to the tool
			// strips it tracks.
			IEnumerable<WeakReference> strips = (IEnumerable<WeakReference>)typeof(ToolStripManager).GetField("toolstrips", BindingFlags.Static | BindingFlags.NonPublic).GetValue(null);
			foreach (ContextMenuStrip strip in strips.Select(w => w.Target).OfType<ContextMenuStrip>().Where(m => m.Visible).ToArray())
				foreach (ToolStripItem item in strip.Items)
				{
					ToolStripMenuItem menu = item as ToolStripMenuItem;
					if (menu == null) continue;
					// Only the drop-down items of top-level entries are searched, so a match must
					// sit one level down in a visible context menu.
					ToolStripMenuItem found = menu.DropDownItems.OfType<ToolStripMenuItem>().FirstOrDefault(i => i.Text == text);
					// The strip is closed before the item is returned, so the caller's
					// PerformClick runs with the menu gone.
					if (found != null) { strip.Close(); return found; }
				}
			throw new InvalidOperationException("no menu item " + text);
		}
	}
}
