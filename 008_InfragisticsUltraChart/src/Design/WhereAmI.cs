/*
 * Draws a tree of TreeNode objects as an indented vertical step list with connector lines, one row
 * per node, and fills the selected node's square in the active color. OnPaint creates a brush set
 * and a pen for one paint, swaps in a built-in sample tree when the control is hosted in design
 * mode, and walks the tree through paintNode. The recursive paintNode calls share current_Y and
 * prevdepth to place rows and to pick connector shapes. Select finds a node whose text matches
 * exactly, makes it the selected node and repaints.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.UltraChart.Design
{
	[ToolboxItem(false)]
	[ToolboxBitmap(typeof(Infragistics.UltraChart.Design.WhereAmI))]
	[Browsable(true)]
	public class WhereAmI : System.Windows.Forms.UserControl
	{
		private System.Windows.Forms.TreeNode _designTimeData;
		private System.Windows.Forms.TreeNode _designTimeDataSelected;
		private System.Drawing.Brush active;
		private System.Drawing.Brush fore = null;
		private System.Drawing.Brush text_brush;
		private System.Drawing.Pen pen;
		/// <summary>
		/// Top of the most recently placed row; it is reset to 0 on each paint and advanced by
		/// ItemHeight + VSpacing before each child, so rows follow a pre-order walk.
		/// </summary>
		private int current_Y = 0;
		/// <summary>
		/// Depth of the last node visited; a leaf reads it to tell whether the walk has just come
		/// back up from a deeper subtree.
		/// </summary>
		private int prevdepth = 0;
		private int _ItemWidth = 100;
		private int _ItemHeight = 15;
		private int _VSpacing = 5;
		private int _HSpacing = 5;
		private int _LineThickness = 1;
		private System.Windows.Forms.TreeNode _Root = null;
		private System.Drawing.Color _ActiveColor = Color.Lime;
		private System.Drawing.Color _EndColor = Color.Red;
		private System.Drawing.Color _OutlineColor = Color.Blue;
		private System.Drawing.Color _NodeColor = Color.White;
		private System.Windows.Forms.TreeNode _SelectedNode = null;
		private System.Windows.Forms.TreeNode foundNode = null;

		public WhereAmI() : base ()
		{
			// Sample tree shown only at design time: Root holds Start and Finish, Start has four
			// children and one of those holds two more, and the second child of Start is
			// preselected.
			TreeNode[] anchorNodes = new TreeNode[]{new TreeNode("WebSite"), new TreeNode("help")};

			TreeNode[] nodes = new TreeNode[]{new TreeNode("Pick files to pack"), new TreeNode("choose destination"), new TreeNode("Links", anchorNodes), new TreeNode("Viewer")};

			TreeNode node = new TreeNode("Start");
			node.Nodes.AddRange(nodes);

			TreeNode finish = new TreeNode("Finish");

			_designTimeData = new TreeNode("Root", new TreeNode[] {node, finish});

			_designTimeDataSelected = nodes[1];
		}

		protected override void Dispose( bool disposing )
		{
			base.Dispose (disposing);
		}

		protected override void OnPaint(PaintEventArgs e) 
		{
			base.OnPaint (e);

			// Resetting the row position here makes each repaint start at the top instead of
			// continuing below the previous one.
			current_Y = 0;

			fore = new SolidBrush(_NodeColor);
			text_brush = new SolidBrush(ForeColor);
			active = new SolidBrush(_ActiveColor);

			pen = new Pen( _OutlineColor, _LineThickness);

			// At design time the sample tree and its selection overwrite Root and SelectedNode, so
			// values set through those properties do not show in the designer.
			if (this.Site != null && this.Site.DesignMode) 
			{
				_Root = _designTimeData;
				_SelectedNode = _designTimeDataSelected;
			}
			// The root row itself is not drawn, so its children start at x equal to LineThickness
			// and the first visible row sits at y = ItemHeight + VSpacing, which is 20 with the
			// defaults.
			if (_Root != null) 
				paintNode(_Root, e.Graphics, _LineThickness, 0, 0);

			// Clean up any resources being used.
			pen.Dispose();

			fore.Dispose();
			active.Dispose();

			text_brush.Dispose();
		}

		private void paintNode(TreeNode node, Graphics g, int x, int y, int depth) 
		{
			int orig_x = x;
			int h_leader = 0;
			// A node whose text is exactly "Root" is never drawn, wherever it sits, but its
			// children are still laid out; indentation grows only for drawn nodes.
			if (!node.Text.Equals("Root")) 
			{
				// A node with children gets an elbow that runs down from above into a stub leading
				// to the first child row. With ItemHeight 15 and x = 1 the stub corner is at 1 +
				// 45/2 = 23, and the text starts there.
				if (node.Nodes.Count > 0) 
				{
					// draw outline
					Point[] outline = new Point[] 
					{
						new Point(x + _ItemHeight/2, y - _VSpacing/2), 
						new Point(x + _ItemHeight/2, y + _ItemHeight/2), 
						new Point(x + 3 * _ItemHeight/2, y + _ItemHeight/2), 
						new Point(x + 3 * _ItemHeight/2, y + _ItemHeight + _VSpacing/2), 
						new Point(x + 3 * _ItemHeight/2 + _HSpacing, y + _ItemHeight + _VSpacing/2)
					};
					System.Drawing.Drawing2D.GraphicsPath pth = new System.Drawing.Drawing2D.GraphicsPath();
					pth.AddLines(outline);
					g.DrawPath(pen, pth);
					pth.Dispose();
					h_leader = x + 3 * _ItemHeight/2;
				} 
				else 
				{
					// A leaf reached right after a deeper subtree gets the mirrored elbow, which
					// climbs back up toward the end of that subtree's connector.
					if (prevdepth > depth) 
					{
						// draw outline
						Point[] outline = new Point[] 
						{
							new Point(x + _ItemHeight/2, y + _ItemHeight + _VSpacing/2),
							new Point(x + _ItemHeight/2, y + _ItemHeight/2),
							new Point(x + 3 * _ItemHeight/2, y + _ItemHeight/2), 
							new Point(x + 3 * _ItemHeight/2, y - _VSpacing/2), 
							new Point(x + 3 * _ItemHeight/2 + _HSpacing, y - _VSpacing/2)
						};
						System.Drawing.Drawing2D.GraphicsPath pth = new System.Drawing.Drawing2D.GraphicsPath();
						pth.AddLines(outline);
						g.DrawPath(pen, pth);
						pth.Dispose();
						h_leader = x + 3 * _ItemHeight/2;
					} 
					else 
					{
						// draw outline
						Point[] outline = new Point[] 
						{
							new Point(x + _ItemHeight/2, y - _VSpacing/2), 
							new Point(x + _ItemHeight/2, y + _ItemHeight + _VSpacing/2)
						};
						System.Drawing.Drawing2D.GraphicsPath pth = new System.Drawing.Drawing2D.GraphicsPath();
						pth.AddLines(outline);
						g.DrawPath(pen, pth);
						pth.Dispose();
						h_leader = x + 3 * _ItemHeight/2;
						// A plain leaf gets only a vertical line, and its text starts one
						// ItemHeight to the right of x, closer than for the elbow shapes.
						h_leader = x + _ItemHeight;
					}
				}
				// The text fills the rest of the row up to the control's right edge; it never
				// wraps and is trimmed with an ellipsis.
				Rectangle textprintRect = new Rectangle(h_leader , y, Width - h_leader - _LineThickness, _ItemHeight);
				StringFormat fmt = new StringFormat();
				fmt.FormatFlags = fmt.FormatFlags | StringFormatFlags.NoWrap | StringFormatFlags.NoClip;
				fmt.Trimming = StringTrimming.EllipsisCharacter;
				fmt.Alignment = StringAlignment.Near;
				fmt.LineAlignment = StringAlignment.Center;
				g.DrawString(node.Text, Font, text_brush, textprintRect, fmt);

				// The square is filled and then outlined, so the outline stays on top of the fill.
				if (node == _SelectedNode) 
				{
					g.FillRectangle(active, x, y, _ItemHeight, _ItemHeight);
				} 
				else 
				{
					g.FillRectangle(fore, x, y, _ItemHeight, _ItemHeight);
				}

				g.DrawRectangle(pen, x, y, _ItemHeight, _ItemHeight);

				// for child, move x to right by one item width
				orig_x += _ItemHeight + _HSpacing;
			}
			// Recorded before the children are visited, so a first child sees its parent's depth,
			// and only a node visited after a deeper subtree sees a larger value.
			prevdepth = depth;
			if (node.Nodes.Count > 0) 
			{
				for (int i = 0; i < node.Nodes.Count; i++) 
				{
					// traverse down, adding indent
					current_Y = current_Y + _ItemHeight + _VSpacing;
					paintNode(node.Nodes[i], g, orig_x, current_Y, depth + 1);
				}
			}
		}

		#region Public Properties
		public TreeNode Root { get { return _Root; } set { _Root = value; } }

		public TreeNode SelectedNode { get { return _SelectedNode; } set { _SelectedNode = value; } }

		public Color ActiveColor { get { return _ActiveColor; } set { _ActiveColor = value; } }

		public Color NodeColor { get { return _NodeColor; } set { _NodeColor = value; } }

		public Color EndColor { get { return _EndColor; } set { _EndColor = value; } }

		public Color OutlineColor { get { return _OutlineColor; } set { _OutlineColor = value; } }

		public int ItemWidth { get { return _ItemWidth; } set { _ItemWidth = value; } }

		public int ItemHeight { get { return _ItemHeight; } set { _ItemHeight = value; } }

		public int VSpacing { get { return _VSpacing; } set { _VSpacing = value; } }

		public int HSpacing { get { return _HSpacing; } set { _HSpacing = value; } }

		public int LineThickness { get { return _LineThickness; } set { _LineThickness = value; } }
		#endregion

		/// <summary>
		/// Null or empty text leaves the selection as it is. Otherwise the selection becomes the
		/// last node in pre-order whose Text equals nodepath exactly, or null when none matches,
		/// and the control repaints.
		/// </summary>
		public void Select(string nodepath) 
		{
			if (nodepath == null) 
				return;

			if (nodepath.Length == 0) 
				return;

			foundNode = null;
			Select(nodepath, _Root);
			_SelectedNode = foundNode;
			Invalidate();
		}

		/// <summary>
		/// Searches tree and all its descendants, overwriting foundNode on each match. It neither
		/// changes SelectedNode nor repaints; the one-argument overload does both.
		/// </summary>
		public void Select(string nodepath, TreeNode tree) 
		{
			if (tree.Text.Equals(nodepath)) 
			{
				foundNode = tree;
				return;
			}

			foreach (TreeNode child in tree.Nodes) 
			{
				Select(nodepath, child);
			}
		}

	}
}
