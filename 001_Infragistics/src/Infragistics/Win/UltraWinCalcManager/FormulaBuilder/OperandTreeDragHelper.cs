using System;
using System.Windows.Forms;
using Infragistics.Win.UltraWinTree;

//this supports drag and drop operations for the operands tree
//so you can drag a reference into the formula expression box
namespace Infragistics.Win.UltraWinCalcManager.FormulaBuilder
{
	/// <summary>
	/// Wires itself to the tree's events for the tree's lifetime. isDragging is true only while
	/// DoDragDrop is running, so other handlers can tell whether a drag started from this tree.
	/// </summary>
	internal class OperandTreeDragHelper
	{
		private UltraTree tree = null;

		internal bool isDragging = false;
		
		public OperandTreeDragHelper( UltraTree tree)
		{
			this.tree = tree;
			this.tree.SelectionDragStart += new EventHandler( operandsTree_SelectionDragStart);
			this.tree.BeforeSelect += new Infragistics.Win.UltraWinTree.BeforeNodeSelectEventHandler(operandsTree_BeforeSelect);
			this.tree.QueryContinueDrag += new QueryContinueDragEventHandler( operandsTree_QueryContinueDrag);
			this.tree.Disposed += new EventHandler( operandsTree_Disposed);
		}

		//if user starts dragging - initiate the drag-n-drop
		private void operandsTree_SelectionDragStart(object sender, EventArgs e)
		{
			UltraTree tree = sender as UltraTree;
			// Drags only with exactly one selected node. Multiple selections or none start
			// nothing.
			if (tree.SelectedNodes.Count != 1)
				return;

			ReferenceTreeNode node = tree.SelectedNodes[0] as ReferenceTreeNode;
			if (node == null)
				return;

			// DoDragDrop blocks until the drop ends, so the flag covers the whole drag. The
			// payload is the node's relative name, which is the text that lands in the formula
			// box.
			this.isDragging = true;
			tree.DoDragDrop( node.RelativeName, DragDropEffects.All);
			this.isDragging = false;
		}

		//we only allow reference nodes to be selected
		private void operandsTree_BeforeSelect(object sender, BeforeSelectEventArgs e)
		{
			// Cancels any selection whose first new node is not a ReferenceTreeNode. Group nodes
			// therefore can never be selected or dragged.
			if (e.NewSelections.Count > 0)
				if (!(e.NewSelections[0] is ReferenceTreeNode))
					e.Cancel = true;
		}

		//if user hits escape, cancel the drag
		private void operandsTree_QueryContinueDrag(object sender, QueryContinueDragEventArgs e)
		{
			if ( e.EscapePressed)
			{
				e.Action = DragAction.Cancel;
				// Clears the flag at once on escape, before DoDragDrop returns.
				this.isDragging = false;
			}
		}

		//detach from events when we are disposed
		private void operandsTree_Disposed(object sender, EventArgs e)
		{
			// Disposed itself is never unhooked here. The tree is going away, so only the handlers
			// that could still fire are removed.
			this.tree.SelectionDragStart -= new EventHandler( operandsTree_SelectionDragStart);
			this.tree.BeforeSelect -= new Infragistics.Win.UltraWinTree.BeforeNodeSelectEventHandler(operandsTree_BeforeSelect);
			this.tree.QueryContinueDrag -= new QueryContinueDragEventHandler( operandsTree_QueryContinueDrag);
		}

	}
}
