/*
 * Checks that the AppStylist preview draw filters replace an element's image with the appearance
 * of a ResourceSettings found in the element's context, and leave other elements to their default
 * drawing. The tree test draws a real UltraTree on a shown form. The other tests use DrawImageOf,
 * which hangs a ContextElement carrying a node or list item under a control element that owns the
 * filter, draws a child into a bitmap and samples one pixel. Red there means the preview was
 * painted, blue means the icon was drawn, and white means nothing was drawn.
 */
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.AppStyling;
using Infragistics.Win.AppStyling.Runtime;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.UltraWinTree;
using Xunit;

namespace Parts.Tests
{
	// Part 003: the AppStylist's preview draw filters paint a ResourceSettings' appearance in place of an image.
	public class Part003Tests
	{
		/// <summary>An element whose context is the given object (a node, a list tool item).</summary>
		private sealed class ContextElement : UIElement
		{
			private readonly object context;
			public ContextElement(UIElement parent, object context) : base(parent) { this.context = context; }
			/// <summary>
			/// The filter reaches the node or list tool item the element stands for through this
			/// override.
			/// </summary>
			protected override object PrimaryContext { get { return context; } }
		}

		private static ResourceSettings RedResource()
		{
			ResourceSettings resource = new ResourceSettings();
			// The preview paints this red back colour, which tells a preview pixel apart from the
			// blue icon.
			resource.Appearance.BackColor = Color.Red;
			return resource;
		}

		private static Bitmap BlueIcon()
		{
			Bitmap icon = new Bitmap(16, 16);
			using (Graphics g = Graphics.FromImage(icon)) g.Clear(Color.Blue);
			return icon;
		}

		/// <summary>Draws an image element (in an element of the given context) through the filter; the colour near its corner.</summary>
		private static Color DrawImageOf(object context, IUIElementDrawFilter filter, bool imageElement)
		{
			using (Control control = new Control())
			using (Bitmap target = new Bitmap(20, 20))
			using (Graphics g = Graphics.FromImage(target))
			{
				g.Clear(Color.White);
				// The filter is set on the root, so drawing any descendant goes through it.
				ControlUIElementBase root = new ControlUIElementBase(control) { DrawFilter = filter, Rect = new Rectangle(0, 0, 20, 20) };
				ContextElement item = new ContextElement(root, context) { Rect = root.Rect };
				UIElement element = imageElement
					? (UIElement)new ImageUIElement(item, BlueIcon()) { Rect = new Rectangle(2, 2, 16, 16) }
					: new TextUIElement(item, "text") { Rect = new Rectangle(2, 2, 16, 16) };
				element.Draw(g, root.Rect, false, AlphaBlendMode.Disabled, false);
				// Pixel (4, 4) lies inside the child's rectangle, which runs from (2, 2) to (18,
				// 18).
				return target.GetPixel(4, 4);
			}
		}

		[Fact]
		public void TreeFilter_OnAnUltraTree_PaintsThePreviewInPlaceOfTheNodeImage()
		{
			using (Form form = new Form { Size = new Size(300, 200) })
			{
				UltraTree tree = new UltraTree { Dock = DockStyle.Fill };
				UltraTreeNode node = new UltraTreeNode("r", "Resource") { Tag = RedResource() };
				tree.Nodes.Add(node);
				node.Override.NodeAppearance.Image = BlueIcon();
				tree.DrawFilter = new ResourcePreviewDrawFilterForTrees(new AppStylistSupport());
				form.Controls.Add(tree);
				form.Show();
				// Lets the form process its pending messages so the tree has laid out its nodes
				// before node.Bounds is read.
				Application.DoEvents();
				using (Bitmap shot = new Bitmap(tree.Width, tree.Height))
				{
					tree.DrawToBitmap(shot, new Rectangle(Point.Empty, tree.Size));
					Rectangle text = node.Bounds;
					// The sampled point is 14 pixels left of the node's bounds and 3 below their
					// top, where the node image is drawn.
					Assert.Equal(Color.Red.ToArgb(), shot.GetPixel(text.Left - 14, text.Top + 3).ToArgb());
				}
			}
		}

		[Fact]
		public void TreeFilter_LeavesNodesWithoutResourceSettingsToTheDefaultDrawing()
		{
			ResourcePreviewDrawFilterForTrees filter = new ResourcePreviewDrawFilterForTrees(new AppStylistSupport());
			Assert.Equal(Color.Blue.ToArgb(), DrawImageOf(new UltraTreeNode("p", "p") { Tag = "not a resource" }, filter, true).ToArgb());
			// A text element of a tagged node is not an image, so the filter paints no preview
			// over it and the white background shows.
			Assert.Equal(Color.White.ToArgb(), DrawImageOf(new UltraTreeNode("r", "r") { Tag = RedResource() }, filter, false).ToArgb());
		}

		[Fact]
		public void ToolbarsFilter_PaintsForResourceItemsOfTheResourceListsOnly()
		{
			ResourcePreviewDrawFilterForToolbars filter = new ResourcePreviewDrawFilterForToolbars(new AppStylistSupport());
			ListTool copyFrom = new ListTool("CopyFromList"), resources = new ListTool("ResourcesList"), other = new ListTool("RecentList");
			ListToolItem copyItem = copyFrom.ListToolItems.Add("a", "a"), resourceItem = resources.ListToolItems.Add("b", "b");
			ListToolItem otherItem = other.ListToolItems.Add("c", "c"), untagged = resources.ListToolItems.Add("d", "d");
			// All three items share one ResourceSettings instance, so only the owning list and the
			// tag differ between the cases.
			copyItem.Tag = resourceItem.Tag = otherItem.Tag = RedResource();

			Assert.Equal(Color.Red.ToArgb(), DrawImageOf(copyItem, filter, true).ToArgb());
			Assert.Equal(Color.Red.ToArgb(), DrawImageOf(resourceItem, filter, true).ToArgb());
			// Only items of the lists keyed CopyFromList and ResourcesList are previewed. The same
			// tag on a RecentList item gets the icon, and so does an untagged ResourcesList item.
			Assert.Equal(Color.Blue.ToArgb(), DrawImageOf(otherItem, filter, true).ToArgb());
			Assert.Equal(Color.Blue.ToArgb(), DrawImageOf(untagged, filter, true).ToArgb());
		}
	}
}
