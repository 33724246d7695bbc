using System;
using System.Collections;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Windows.Forms.Design;
using System.Drawing.Design;
using Infragistics.Win;
using Infragistics.Win.UltraWinTree;
using Infragistics.Shared;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTree.Design
{
	/// <summary>
	/// ControlDesigner for the UltraTree control.
	/// </summary>
	public class UltraTreeDesigner : Infragistics.Win.UltraControlDesigner
	{
		#region DESIGNER_REG_KEY Member variable

		/// <summary>
		/// Registry key name under HKey_Current_User for the UltraWinTree
		/// </summary>
		internal const string DESIGNER_REG_KEY = @"Software\Infragistics\UltraWinTree";

		#endregion //DESIGNER_REG_KEY Member variable

		#region Designer Verbs support

		/// <summary>
		/// Flag for added verbs
		/// </summary>
		bool verbsAdded = false;

		/// <summary>
		/// Load/save configuration menu verb
		/// </summary>
		DesignerVerb verbLoadSaveConfiguration = null;

		/// <summary>
		/// ColumnSet designer menu verb
		/// </summary>
		DesignerVerb verbColumnSetDesigner = null;

		/// <summary>
		/// Overridden. Adds designer verbs to the collection.
		/// </summary>
		public override System.ComponentModel.Design.DesignerVerbCollection Verbs
		{
			get
			{
				DesignerVerbCollection verbs = base.Verbs;

                // Verbs are added once per designer; the flag is set even when the component is
                // not an UltraTree so the check is not repeated.
                if (!this.verbsAdded && verbs != null)
				{
                    if (this.Component is UltraTree)
                    {
						verbLoadSaveConfiguration = new DesignerVerb(SR.GetString("DesigntimeVerbLoadSaveConfiguration"), new EventHandler(this.LoadSaveConfiguration));
						verbs.Add(verbLoadSaveConfiguration);
						verbColumnSetDesigner = new DesignerVerb(SR.GetString("DesigntimeVerbColumnSetLayoutDesigner"), new EventHandler(this.OnColumnSetLayoutDesignerClick));
						verbs.Add(verbColumnSetDesigner);
                    }
                    this.verbsAdded = true;
				}

                // Enabled state is refreshed on every read, since the Inherited status may differ
                // from when the verbs were created.
                this.SetVerbsEnabledStatus(this.Component as UltraTree);

				return verbs; 
			}
		}

        /// <summary>
        /// Initializes the designer with the specifid component.
        /// </summary>
        /// <param name="component">A component to configure with behavior. </param>
        public override void Initialize(IComponent component)
        {
        	// Base should be called first always..
            base.Initialize(component);

            UltraTree tree = component as UltraTree;
            // At this point the verbs may not exist yet, in which case the call returns without
            // effect; the Verbs getter repeats it.
            this.SetVerbsEnabledStatus(tree);
            if (tree != null)
            {
                ((ITreeDesignInfo)tree).BeforeDataSourceChanged += new EventHandler(this.OnTreeBeforeDataSourceChanged);
            } 
        }


        /// <summary>
        /// Releases all resources used by the ControlDesigner.
        /// </summary>
        /// <param name="disposing">true to release both managed and unmanaged resources; false to release only unmanaged resources.</param>
        protected override void Dispose(bool disposing)
        {
            // Unhooks the data source handler added in Initialize so the tree does not keep the
            // designer alive after disposal.
            if (Control is ITreeDesignInfo)
            {
                ((ITreeDesignInfo)Control).BeforeDataSourceChanged -= new EventHandler(this.OnTreeBeforeDataSourceChanged);    
            }
            base.Dispose(disposing);
        }

		/// <summary>
        /// Allows a designer to change or remove items from the set of properties that it exposes through a TypeDescriptor.
        /// </summary>
        /// <param name="properties"></param>
		protected override void PostFilterProperties(IDictionary properties)
		{
            UltraTree tree =this.Component as UltraTree;
            // Assumes the component is an UltraTree; a null component here would throw.
            bool dataSourcePropExists = tree.DataSource != null;
            if (dataSourcePropExists)
            {
                // A data-bound tree gets its nodes from the data source, so the Nodes collection
                // is hidden from the property grid.
                properties.Remove("Nodes");
            } 
			base.PostFilterProperties(properties);
		}

		#endregion

        #region Verb handlers

        /// <summary>
        /// Loads or saves a tree layout to a file.
        /// </summary>
        /// <param name="sender">Object firing the event.</param>
        /// <param name="e">Event argument containing event data.</param>
        private void LoadSaveConfiguration(object sender, EventArgs e)
		{
            // Any exception from the dialog is swallowed so a failed load or save does not surface
            // as a designer error.
            try
            {
                UltraTree tree = this.Control as UltraTree;
                using (Infragistics.Win.UltraWinTree.LoadSaveDialog dialog = new LoadSaveDialog(tree))
                {
                    this.ShowDialog(dialog);
                }
            }
            catch (Exception)
            { }

		}

        #endregion //Verb handlers

        #region OnColumnSetLayoutDesignerClick

        private void OnColumnSetLayoutDesignerClick(object sender, EventArgs e)
        {
            IDesignerHost host = (IDesignerHost)this.GetService(typeof(IDesignerHost));
            // The transaction groups all column set edits into one undo unit; without a host there
            // is no transaction and no change notification.
            DesignerTransaction transaction = host == null ? null : host.CreateTransaction(Infragistics.Shared.SR.GetString("UltraTreeDesignerTransaction_ModifyColumnsetLayout"));
            IComponentChangeService service = transaction == null ? null : this.GetService(typeof(IComponentChangeService)) as IComponentChangeService;
            // Starts as a value that is not OK, so an exception before the dialog returns leads to
            // cancelling rather than committing.
            DialogResult wizardDialogResult = 0;
            try
            {
                // clear the selection collection before opening the dialog.
                // This is necessary b/c buggy property grid may hold olds object references
                // after the properties have changed during the dialog.  If the user invokes
                // the dialog again w/o making a new selection that updates to grid includes
                // the problem, we may try throw an exception when attempting to use the
                // grid since its subobjects have changed underneath them.  This was discovered
                // b/c the dialog has a child dialog, but it's feasible this could happen w/any new child dialog
                if (service != null)
                {
                    // A paired changing/changed notification refreshes the selection before the
                    // dialog opens, so the property grid drops stale sub-object references.
                    service.OnComponentChanging(this.Control, null);
                    service.OnComponentChanged(this.Control, null, null, null);
                }
                using (ColumnSetDesignerDialog dialog = new ColumnSetDesignerDialog(this.Control as UltraTree))
                {
					wizardDialogResult = this.ShowDialog(dialog);
				}
  				// if this is our transaction, commit or cancel it
                if (transaction != null)
				{
					// if the user canceled the dialog, cancel the transaction
					// otherwise commit it
                    if (wizardDialogResult != DialogResult.OK)
						transaction.Cancel();
					else
						transaction.Commit();
				}
			}
			catch
			{
				// if an exception occurrs while the dialog is open, cancel the transaction
                if (transaction != null)
					transaction.Cancel();
			}
		}
		
        #endregion //OnColumnSetLayoutDesignerClick

        #region ShowDialog

        private DialogResult ShowDialog( Form frm )
        {
            IUIService uiSvc = this.GetService( typeof( IUIService ) ) as IUIService;

            if ( null != uiSvc )
                return uiSvc.ShowDialog( frm );

            // Without the designer UI service the dialog is parented to the designed control
            // instead.
            return frm.ShowDialog( this.Control );
        }
        #endregion //ShowDialog

        #region SetVerbsEnabledStatus

        private void SetVerbsEnabledStatus(UltraTree tree)
        {
            if (this.verbLoadSaveConfiguration == null)
                return;

            if (tree == null)
                return;

            // Only the load/save verb is disabled for inherited controls; the column set verb
            // stays enabled.
            this.verbLoadSaveConfiguration.Enabled = !this.Inherited;
        }
        #endregion //SetVerbsEnabledStatus

        #region HasAtLeastOneColumn

        private bool HasAtLeastOneColumn(UltraTree tree)
        {
            // True when the root column set or any other set has at least one column that is not
            // chaptered.
            if (ColumnSetDesignerDialog.HasNonChapteredColumns(tree.ColumnSettings.RootColumnSet))
                return true;

            foreach (UltraTreeColumnSet cs in tree.ColumnSettings.ColumnSets)
            {
                if (ColumnSetDesignerDialog.HasNonChapteredColumns(cs))
                    return true;
            }
            return false;
        }
        #endregion //HasAtLeastOneColumn

        #region OnTreeBeforeDataSourceChanged
        private void OnTreeBeforeDataSourceChanged(object sender, EventArgs e)
        {
            UltraTree tree = this.Control as UltraTree;
            if(tree != null)
            {
                int count = 0;
                ColumnSetsCollection cols = tree.ColumnSettings.ColumnSets;
                foreach (UltraTreeColumnSet colSet in cols)
                {
                    if (colSet.IsAutoGenerated == true)
                        count++;
                }

                if (count > 0)
                {
                    IUIService srv = this.GetService( typeof( IUIService ) ) as IUIService;
				    // Uses the designer's dialog owner window when available so the message box is
				    // modal to the design environment.
				    IWin32Window owner = srv == null ? this.Control : srv.GetDialogOwnerWindow( );

                    if (DialogResult.Yes == MessageBox.Show(owner, 
                           Shared.SR.GetString("UltraTreeDesigner_ClearColumnsetsMessage"),
                           Shared.SR.GetString("UltraTreeDesigner_ClearColumnsetsTitle"), 
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                    {
                        // Iterates backwards so RemoveAt does not shift the indexes of items still
                        // to be checked.
                        for (int i = cols.Count - 1; i >= 0; i--)
                        {
                            if (cols[i].IsAutoGenerated == true)
                                cols.RemoveAt(i);
                        }
                    }
                }
            }
        } 
        #endregion //OnTreeBeforeDataSourceChanged
    }
}
