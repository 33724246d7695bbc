using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.AppStyling;
using Infragistics.Win.AppStyling.Runtime;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.UltraWinTree;

namespace DesignHost
{
	// Part 003 (the AppStylist's preview draw filters): a tree and a toolbar menu whose items carry
	// ResourceSettings; each filter is installed as the AppStylist installs it and paints each resource's
	// appearance in place of the item's image. Pass "hold" to keep the window open for a screenshot.
	internal static partial class Program
	{
		private static ResourceSettings Resource003(Color back, Color back2, GradientStyle gradient, Color fore, Color border, bool bold)
		{
			ResourceSettings resource = new ResourceSettings();
			resource.Appearance.BackColor = back;
			resource.Appearance.BackColor2 = back2;
			resource.Appearance.BackGradientStyle = gradient;
			resource.Appearance.ForeColor = fore;
			resource.Appearance.BorderColor = border;
			resource.Appearance.FontData.Bold = bold ? DefaultableBoolean.True : DefaultableBoolean.Default;
			return resource;
		}

		/// <summary>appstylist-previews [hold]: the tree and the "Copy from" menu with the filters installed.</summary>
		[Job("appstylist-previews")]
		private static void AppStylistPreviews003(string[] args)
		{
			ResourceSettings header = Resource003(Color.SteelBlue, Color.LightSkyBlue, GradientStyle.Vertical, Color.White, Color.Navy, true);
			ResourceSettings warning = Resource003(Color.Gold, Color.Empty, GradientStyle.Default, Color.DarkRed, Color.DarkRed, false);
			ResourceSettings calm = Resource003(Color.Honeydew, Color.SeaGreen, GradientStyle.Horizontal, Color.DarkGreen, Color.Empty, false);
			AppStylistSupport support = new AppStylistSupport();

			Form form = new Form { Text = "AppStylist previews", Size = new Size(520, 360), StartPosition = FormStartPosition.CenterScreen };

			// An icon of the tree's own (what shows where no preview is painted).
			Bitmap icon = new Bitmap(16, 16);
			using (Graphics g = Graphics.FromImage(icon))
			{
				g.Clear(Color.Transparent);
				g.FillEllipse(Brushes.Gray, 3, 3, 10, 10);
			}
			UltraTree tree = new UltraTree { Dock = DockStyle.Left, Width = 220 };
			UltraTreeNode resources = new UltraTreeNode("resources", "Resources");
			tree.Nodes.Add(resources);
			foreach (Tuple<string, ResourceSettings> r in new[] { Tuple.Create("Header", header), Tuple.Create("Warning", warning), Tuple.Create("Calm", calm) })
			{
				UltraTreeNode node = new UltraTreeNode(r.Item1, r.Item1);
				node.Tag = r.Item2;
				resources.Nodes.Add(node);
			}
			resources.Nodes.Add(new UltraTreeNode("plain", "Plain node (no resource)"));
			foreach (UltraTreeNode node in resources.Nodes) node.Override.NodeAppearance.Image = icon;
			resources.Override.NodeAppearance.Image = icon;
			resources.Expanded = true;
			tree.DrawFilter = new ResourcePreviewDrawFilterForTrees(support);
			form.Controls.Add(tree);

			// The "Copy from" menu: the list tool keyed CopyFromList gets previews, another list tool does not.
			UltraToolbarsManager manager = new UltraToolbarsManager();
			PopupMenuTool menu = new PopupMenuTool("NewStyleMenu");
			ListTool copyFrom = new ListTool("CopyFromList");
			ListTool recent = new ListTool("RecentList");
			foreach (Tuple<string, ResourceSettings> r in new[] { Tuple.Create("Header", header), Tuple.Create("Warning", warning), Tuple.Create("Calm", calm) })
				copyFrom.ListToolItems.Add(r.Item1, "Copy from " + r.Item1).Tag = r.Item2;
			recent.ListToolItems.Add("recent", "Recent: Header (another list)").Tag = header;
			manager.Tools.Add(menu);
			menu.Tools.Add(copyFrom);
			menu.Tools.Add(recent);
			manager.DrawFilter = new ResourcePreviewDrawFilterForToolbars(support);

			form.Shown += delegate
			{
				menu.ShowPopup(form.PointToScreen(new Point(240, 20)), form);
				Timer close = new Timer { Interval = Array.IndexOf(args, "hold") >= 0 ? 8000 : 1000 };
				close.Tick += delegate { close.Stop(); form.Close(); };
				close.Start();
			};
			Application.Run(form);
			Console.WriteLine("appstylist-previews: shown");
		}
	}
}
