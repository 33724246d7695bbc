using Infragistics.Win.UltraWinTree;
using Infragistics.Win.CalcEngine;

namespace Infragistics.Win.UltraWinCalcManager.FormulaBuilder
{
	/// <summary>
	/// The formula editor's shared pieces: its registry key, the operand tree filler and the
	/// remembered expanded state of the Function Builder's operand tree.
	/// </summary>
	internal class FormulaUITypeEditor
	{
		internal const string DESIGNER_REG_KEY = "Software\\Infragistics\\Designers\\UltraCalcManager";

		// Kept for the process, so each Function Builder opens with the operands expanded as the
		// last one left them.
		internal static TreeStateManager functionBuilderOperandsTreeStateManager = null;

		// Fills the tree with the references the calc manager offers the formula, less the
		// excluded ones.
		internal static void PopulateOperandsTree(UltraTree tree, IFormulaBuilderInfo designInfo, IFormulaProvider formulaProvider, AliasManager aliasManager)
		{
			tree.Nodes.Clear();
			if (designInfo == null)
				return;

			AddReferenceNodes(tree.Nodes, designInfo.GetReferenceTree(formulaProvider), aliasManager);
		}

		private static void AddReferenceNodes(TreeNodesCollection nodes, ReferenceNode[] refNodes, AliasManager aliasManager)
		{
			foreach (ReferenceNode refNode in refNodes)
			{
				if (aliasManager != null && aliasManager.IsExcluded(refNode))
					continue;

				// A group whose members are all excluded is left out as well.
				if (refNode.ChildNodes.Length > 0 && aliasManager != null && aliasManager.AreExcluded(refNode.ChildNodes))
					continue;

				UltraTreeNode node;
				if (refNode.Reference != null)
					node = new ReferenceTreeNode(refNode.DisplayName, refNode.Reference, refNode.Reference.AbsoluteName);
				else
					node = new UltraTreeNode(null, refNode.DisplayName);

				nodes.Add(node);
				AddReferenceNodes(node.Nodes, refNode.ChildNodes, aliasManager);
			}
		}
	}
}
