/*
 * Drives the feature picker's description panel and tree tooltips. Selecting a tree node shows the
 * nearest non-value ancestor's text as the title and the selected node's own description as the
 * body. Entering a tree node element makes this control that element's tooltip provider, so
 * GetToolTipInfo builds the text from the node's description and optional code snippet; leaving
 * clears it. A synchronized DirtyStateChanged event and a theme-driven label color complete the
 * file.
 */
using System;
using System.Runtime.CompilerServices;
using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTree;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid.Design
{
    internal partial class FeaturePickerPageControl : UserControl, Infragistics.Win.IToolTipItem
    {
        private void treeFeatures_AfterSelect(object sender, SelectEventArgs e)
        {
            // Only the first newly selected node is used; an empty selection leaves both labels
            // unchanged.
            if (e.NewSelections.Count > 0)
            {
                UltraTreeNode node = e.NewSelections[0];
                NodeInfo info = node.Tag as NodeInfo;

                // Climbs from a value node up to its owning feature node so the title names the
                // feature; a root node ends the loop even if it is a value node.
                while (node.Parent != null && info.IsValueNode == true)
                {
                    node = node.Parent;
                    info = node.Tag as NodeInfo;
                }

                this.lblFeatureDescriptionTitle.Text = node.Text;

                // The description comes from the originally selected node, not the ancestor found
                // above.
                info = e.NewSelections[0].Tag as NodeInfo;

                if (info != null) this.lblFeatureDescription.Text = info.Description;
            }
        }				

		// Backing field of DirtyStateChanged.
		private EventHandler dirtyStateChanged;

		public event EventHandler DirtyStateChanged
		{
			// Synchronized locks on this instance, so concurrent subscribe and unsubscribe calls
			// don't lose handlers.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.dirtyStateChanged += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.dirtyStateChanged -= value;
			}
		}

        private void OnThemeChanged(object sender, EventArgs e)
        {
            this.lblFeatureDescription.BackColor = Office2003Colors.OutlookNavPaneGroupHeaderGradientLight;
        }

        #region IToolTipItem Members

        private void treeFeatures_MouseEnterElement(object sender, UIElementEventArgs e)
        {
            // Only node elements get this control as provider; the leave handler mirrors the check
            // so other elements keep theirs.
            if (e.Element is TreeNodeUIElement)
                e.Element.ToolTipItem = this;
        }

        private void treeFeatures_MouseLeaveElement(object sender, UIElementEventArgs e)
        {
            if (e.Element is TreeNodeUIElement)
                e.Element.ToolTipItem = null;
        }


        Infragistics.Win.ToolTipInfo Infragistics.Win.IToolTipItem.GetToolTipInfo(System.Drawing.Point mousePosition, Infragistics.Win.UIElement element, Infragistics.Win.UIElement previousToolTipElement, Infragistics.Win.ToolTipInfo toolTipInfoDefault)
        {
            TreeNodeUIElement treeNuiElement = element as TreeNodeUIElement;

            if (null == treeNuiElement)
                return toolTipInfoDefault;

            UltraTreeNode node = treeNuiElement.Node;

            if (null == node)
                return toolTipInfoDefault;

            NodeInfo nodeInfo = node.Tag as NodeInfo;

            if (null == nodeInfo)
                return toolTipInfoDefault;

			string value = nodeInfo.Description;

            string codeSnippet = GetCodeSnippet(node);
            // Without a snippet the text is just description D; with snippet S it becomes D, a
            // newline, then [S].
            bool hasCodeSnippet = codeSnippet != null;

            
            // The default ToolTipInfo passed in is modified and returned rather than a new one
            // created.
            toolTipInfoDefault.ToolTipText = string.Format("{0}{1}{2}{3}{4}", 
				value, 
				hasCodeSnippet ? Environment.NewLine : string.Empty, 
				hasCodeSnippet ? "[" : string.Empty, 
                hasCodeSnippet ? codeSnippet : string.Empty, 
				hasCodeSnippet ? "]" : string.Empty);

            return toolTipInfoDefault;
        }

        #endregion
    } 
}
