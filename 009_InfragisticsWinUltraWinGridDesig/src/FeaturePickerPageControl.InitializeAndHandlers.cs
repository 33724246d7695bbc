/*
 * Sets up the feature picker page for a grid being designed, keeps the feature tree's check boxes
 * in step, saves the splitter position and reacts to changes in the preview grid. InitializeBegin
 * chooses a work grid: a copy when apply mode is on, or the designed grid itself otherwise. The
 * tree is built and filled from that work grid, and the preview grid is loaded from it. The Apply
 * button later copies the work grid's layout onto the designed grid, and preview edits are handled
 * later through BeginInvoke.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing.Design;
using System.Windows.Forms;

using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.UltraWinTree;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinGrid.Design;
using Infragistics.Win.UltraWinDataSource;
using Infragistics.Win.Misc;

namespace Infragistics.Win.UltraWinGrid.Design
{
	internal partial class FeaturePickerPageControl : System.Windows.Forms.UserControl, Infragistics.Win.IToolTipItem
	{
		/// <summary>
		/// Walks the node's siblings from the first one on, setting each except the node itself; an
		/// unknown key does nothing.
		/// </summary>
		private void SetSiblingNodesCheckedState(string nodeWithSiblingsKey, bool siblingsAreChecked)
		{
			UltraTreeNode node = this.treeFeatures.GetNodeByKey(nodeWithSiblingsKey);
			if (node == null)
			{
				return;
			}

			UltraTreeNode sibling = null;
			while (true)
			{
				if (sibling == null)
				{
					sibling = node.GetSibling(NodePosition.First);
					if (sibling == null)
					{
						sibling = node.GetSibling(NodePosition.Next);
					}
				}
				else
				{
					sibling = sibling.GetSibling(Infragistics.Win.UltraWinTree.NodePosition.Next);
				}

				if (sibling == null)
				{
					break;
				}

				if (sibling != node)
				{
					this.SetNodeCheckedState(sibling.Key, siblingsAreChecked);
				}

				// Ends the walk after the last sibling, so the loop cannot run past the end.
				if (false == sibling.HasSibling(NodePosition.Next))
				{
					break;
				}
			}
		}

		internal void InitializeBegin(System.Type typeOfGridBeingDesigned, Infragistics.Win.UltraWinGrid.UltraGridBase gridBeingDesigned, bool useApplyMode)
		{
			// Stays true until InitializeEnd is called, so the two calls must come as a pair.
			this.inHostInitialize = true;

			this.gridBeingDesigned = gridBeingDesigned;
			this.typeOfGridBeingDesigned = typeOfGridBeingDesigned;
			this.useApplyMode = useApplyMode;

			// Only a grid this control created is disposed; in non-apply mode gridTemp is the
			// designed grid and must be kept.
			if (this.gridTemp != null && this.tempGridCreated == true)
			{
				this.gridTemp.Dispose();
				this.gridTemp = null;
				this.tempGridCreated = false;
			}

			if (useApplyMode == true)
			{
				this.gridTemp = this.CreateWorkGrid();
				this.tempGridCreated = true;
				Utility.SetupPreviewGridFromGrid(this.gridTemp, this.gridBeingDesigned, false);
			}
			else
			{
				// Edits go straight to the designed grid, so the Apply button is hidden and the
				// tree takes its space.
				this.gridTemp = this.gridBeingDesigned;
				this.cmdApplyFeatures.Visible = false;
				this.treeFeatures.Dock = DockStyle.Fill;
			}

			this.InitializeTreeWithFeatures();
			this.UpdateTreeFeatureSettingsFromGrid(this.gridTemp);
			// Selects the first root node only when nothing is already selected.
			if (treeFeatures.Nodes.Count > 0 &&
				treeFeatures.SelectedNodes.Count < 1)
			{
				this.treeFeatures.Nodes[0].Selected = true;
			}

			// Loading the preview raises PropertyChanged, which must not be treated as user edits.
			this.ignorePreviewGridPropertyChangedEvent = true;
			Utility.SetupPreviewGridFromGrid(this.gridPreviewFeatures, this.gridTemp, true);
			this.ignorePreviewGridPropertyChangedEvent = false;
		}

		internal void InitializeEnd()
		{
			this.inHostInitialize = false;
		}

		internal void SaveSettingsToRegistry()
		{
			Microsoft.Win32.RegistryKey keyWinGridBase = null;

			try
			{
				keyWinGridBase = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(FEATUREPICKER_REG_KEY);

				if (keyWinGridBase != null)
				{
					keyWinGridBase.SetValue("SplitterVertPosition", this.splitterVert.SplitPosition);
				}
			}
			catch
			{
				// Ignore any errors in saving the settings.
			}
			finally
			{
				if (keyWinGridBase != null)
				{
					keyWinGridBase.Close();
				}
			}
		}

		private void cmdApplyFeatures_Click(object sender, System.EventArgs e)
		{
			// In apply mode the features are picked on a copy; this puts them onto the designed grid.
			Utility.CopyDisplayLayout(this.gridTemp, this.gridBeingDesigned, PropertyCategories.All);
		}

		private void FeaturePickerPageControl_Load(object sender, System.EventArgs e)
		{
			this.ApplySettingsFromRegistry();
			this.InitializeDialogStrings();
		}

		private void gridPreviewFeatures_PropertyChanged(object sender, Infragistics.Win.PropertyChangedEventArgs e)
		{
			// BeginInvoke needs a window handle, and the flag marks that a deferred update is
			// queued.
			if (this.IsHandleCreated == true && this.ignorePreviewGridPropertyChangedEvent == false)
			{
				deferredOnPropertyChangedPending = true;
				this.BeginInvoke(new MethodInvoker(this.OnPropertyChangedDeferred));
			}
		}
	}
}
