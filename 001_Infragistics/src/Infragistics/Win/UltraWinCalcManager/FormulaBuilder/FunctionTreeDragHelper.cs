/*
 * Hooks an UltraTree's selection, drag and dispose events so that only nodes whose Tag is an
 * UltraCalcFunction can be selected. Dragging such a node starts a drag-and-drop that carries the
 * fixed FunctionDragString marker rather than the function itself. isDragging is true only while
 * that drag runs. Disposal unhooks the handlers.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win.UltraWinTree;
using Infragistics.Win.CalcEngine;

//supports drag-n-drop operations for the functions tree
namespace Infragistics.Win.UltraWinCalcManager.FormulaBuilder
{
	internal class FunctionTreeDragHelper
	{
		private UltraTree tree = null;

		internal bool isDragging = false;

		/// <summary>
		/// This is sent as the drag data, so a receiver can compare incoming text with this value
		/// to recognize a function drag.
		/// </summary>
		public static readonly string FunctionDragString = "This string indicates that a function is being dragged from the tree into the formula box.";

		public FunctionTreeDragHelper( UltraTree tree)
		{
			this.tree = tree;
			this.tree.SelectionDragStart += new EventHandler( functionsTree_SelectionDragStart);
			this.tree.BeforeSelect += new Infragistics.Win.UltraWinTree.BeforeNodeSelectEventHandler(functionsTree_BeforeSelect);
			this.tree.QueryContinueDrag += new QueryContinueDragEventHandler( functionsTree_QueryContinueDrag);
			this.tree.Disposed += new EventHandler( functionsTree_Disposed);
		}

		//if dragging - initiate drag-n-drop
		private void functionsTree_SelectionDragStart(object sender, EventArgs e)
		{
			UltraTree tree = sender as UltraTree;
			// Only a single selected node can be dragged, so an empty or multiple selection does
			// nothing.
			if (tree.SelectedNodes.Count != 1)
				return;

			UltraTreeNode node = tree.SelectedNodes[0];
			if (node == null)
				return;

			if (!(node.Tag is UltraCalcFunction))
				return;

			// DoDragDrop blocks until the drop or cancel, so the flag stays true exactly for the
			// drag.
			this.isDragging = true;
			tree.DoDragDrop( FunctionDragString, DragDropEffects.All);
			this.isDragging = false;
		}

		//only allow selection of function nodes
		private void functionsTree_BeforeSelect(object sender, BeforeSelectEventArgs e)
		{
			// Only the first new selection is checked, and cancelling rejects the whole selection
			// change.
			if (e.NewSelections.Count > 0)
				if (!(e.NewSelections[0].Tag is UltraCalcFunction))
					e.Cancel = true;
		}

		//cancel drag if user hits escape
		private void functionsTree_QueryContinueDrag(object sender, QueryContinueDragEventArgs e)
		{
			if ( e.EscapePressed)
				e.Action = DragAction.Cancel;
		}

		//disconnect from events if we are destroyed
		private void functionsTree_Disposed(object sender, EventArgs e)
		{
			// Removing these handlers stops the tree from holding references to this helper.
			this.tree.SelectionDragStart -= new EventHandler( functionsTree_SelectionDragStart);
			this.tree.BeforeSelect -= new Infragistics.Win.UltraWinTree.BeforeNodeSelectEventHandler(functionsTree_BeforeSelect);
			this.tree.QueryContinueDrag -= new QueryContinueDragEventHandler( functionsTree_QueryContinueDrag);
		}
	}
}
