using System;
using Infragistics.Win.UltraWinTree;
using System.Collections;

//we need to save and restore the expanded state of the operands tree when the assembly is 
//reloaded - this class provides
//allows us to save and restore the expanded state of a tree

namespace Infragistics.Win.UltraWinCalcManager.FormulaBuilder
{
	/// <summary>
	/// Remembers expanded nodes by FullPath text, so the state survives the tree being rebuilt with
	/// new node objects. Nodes whose text changes are silently not restored.
	/// </summary>
	internal class TreeStateManager 
	{
		private ArrayList expandedNodeList = null;

		public TreeStateManager()
		{
		}

		//store the expanded state
		public void Store(UltraTree tree)
		{
			if (this.expandedNodeList != null)
				this.expandedNodeList.Clear();
			// Clearing first means each Store replaces the previous snapshot rather than adding to
			// it.
			this.Store(tree, tree.Nodes);
		}

		// recursively walks tree - stores the paths of the expanded nodess
		public void Store(UltraTree tree, TreeNodesCollection nodes)
		{
			foreach ( UltraTreeNode node in nodes)
			{
				// Descends only into expanded nodes. Expanded children under a collapsed parent
				// are not recorded.
				if (node.Expanded)
				{
					// Parents are added before children, so restoring in list order expands each
					// ancestor before its descendants.
					this.ExpandedNodeList.Add(node.FullPath);
					Store(tree, node.Nodes);
				}
			}
		}

		//restore the expanded state
		public void ReStore( UltraTree tree)
		{
			UltraTreeNode node = null;

			//nothing to be done
			if (this.expandedNodeList == null)
				return;

			//get the list of paths
			string[] pathList = (string[])this.ExpandedNodeList.ToArray(typeof(string));

			//for each path get the correponding node and expand it
			foreach ( string nodePath in pathList)
			{
				node = this.GetNodeFromFullPath( tree, nodePath);

				if ( node != null)
					node.Expanded = true;
			}
		}

		//return the node that matches full path
		private UltraTreeNode GetNodeFromFullPath( UltraTree tree, string fullPath)
		{
			// The path is split with the tree's current PathSeparator. A node text containing that
			// separator produces a path that cannot be found.
			string[] pathList = fullPath.Split( tree.PathSeparator.ToCharArray());
			TreeNodesCollection currentNodes = tree.Nodes; 
			UltraTreeNode retVal = null;
			
			//for each element of the path find the node
			foreach( string nodeText in pathList)
			{
				if ( currentNodes.Count == 0)
					return null;

				retVal = this.GetNodeFromText(nodeText, currentNodes);
				if ( retVal == null)
					return null;

				currentNodes = retVal.Nodes;
			}

			//last element of path is the text of the node we are after
			return retVal;
		}

		//get node that matches the text
		private UltraTreeNode GetNodeFromText( string Text, TreeNodesCollection nodes)
		{
			foreach( UltraTreeNode node in nodes)
			{
				// Sibling texts are matched exactly and case-sensitively. With duplicate sibling
				// texts, the first match wins.
				if (node.Text == Text)
					return node;
			}

			return null;
		
		}

		//array list of expanded nodes
		public ArrayList ExpandedNodeList
		{
			get
			{
				if (this.expandedNodeList == null)
					this.expandedNodeList = new ArrayList();

				return this.expandedNodeList;
			
			}
		}
	}
}
