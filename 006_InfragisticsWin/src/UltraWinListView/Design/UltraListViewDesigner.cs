/*
 * Design-time support for UltraListView. It adds a designer verb that opens a modal designer form
 * and exposes internal members so that form can toggle change notifications and look up services.
 */
namespace Infragistics.Win.UltraWinListView.Design
{
	using System;
	using System.ComponentModel;
	using System.ComponentModel.Design;
	using System.Windows.Forms;
	using System.Runtime;
	using System.Windows.Forms.Design;
	using Infragistics.Shared;
	

	public class UltraListViewDesigner : Infragistics.Win.UltraControlDesigner
	{
		// Prevents the verb from being added more than once.
		//
		private bool verbsAdded = false;

		/// <summary>
		/// Verbs Cllection property
		/// </summary>
		public override DesignerVerbCollection Verbs
		{
			get
			{	
				DesignerVerbCollection verbs = base.Verbs;

				// The flag is set even when the component is not an UltraListView, so only the
				// first read that gets a non-null collection can add the verb.
				if ( !this.verbsAdded && null != verbs )
				{
					if ( null != ((System.ComponentModel.Component) this.Component) as UltraWinListView.UltraListView )
						verbs.Add( new DesignerVerb( SR.GetString("ListViewDesigner_UltraListViewDesignerVerb"), new EventHandler(this.ShowDesigner) ) );
					this.verbsAdded = true;
				}

				return verbs;
			}
		}

		private void ShowDesigner(object sender, System.EventArgs e)
		{
			UltraWinListView.UltraListView listView = ((System.ComponentModel.Component) this.Component) as UltraWinListView.UltraListView;

			UltraListViewDesignerForm form = null;
			
			try
			{
				form = new UltraListViewDesignerForm(this, listView);
					
			
				// Shows the dialog through the host's IUIService when one is available, and
				// otherwise calls a plain modal ShowDialog.
				IUIService uis = this.GetService(typeof(IUIService)) as IUIService;
				if (uis != null) uis.ShowDialog(form);
				else form.ShowDialog();
			}
			catch (Exception)
			{               				
			} 
			finally
			{
				// Any exception from building or showing the form is caught and ignored, and the
				// form is still disposed here.
				if ( null != form )
					form.Dispose();
				form = null;
			}
		}


		internal bool InternalDesignerChangeNotificationsDisabled
		{
			get
			{
				return base.DesignerChangeNotificationsDisabled;
			}
			set
			{
				base.DesignerChangeNotificationsDisabled = value;
			}
		}

		internal object InternalGetService( Type serviceType )
		{
			return this.GetService( serviceType );
		}


	}
}
