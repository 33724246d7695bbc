/*
 * Design-time support for the chart control. It hides properties the component names through
 * GetComponentInfo and adds About, chart wizard and presets verbs. When the control is first
 * placed on a form, it loads a default preset and opens the wizard once the control gets a parent
 * or first paints. The wizard, presets and default preset are reached through proxies built from a
 * design assembly name.
 */
namespace Infragistics.Win.UltraWinChart
{

	#region Infragistics Source Cleaner Generated Code (8/7/2006)
	using System;
	using System.ComponentModel.Design;

	using System.Windows.Forms.Design;
	using System.Collections;
	using Infragistics.UltraChart.Resources;

	using Infragistics.UltraChart.Resources.Editor;

	using System.Windows.Forms;
	using Infragistics.Win.UltraWinChart.WinChartHelper.Shared;

	#endregion // Infragistics Source Cleaner Generated Code	

	public class UltraWinChartDesigner : System.Windows.Forms.Design.ControlDesigner
	{
		#region PostFilterProperties

		/// <summary>
		/// Each entry from GetComponentInfo is matched against property names by its ToString()
		/// text. Names that are absent are skipped, and a null list removes nothing.
		/// </summary>
		protected override void PostFilterProperties(System.Collections.IDictionary properties)
		{
			System.Collections.ArrayList arr = (System.Collections.ArrayList)((IChartComponent)this.Component).GetComponentInfo();
			if(arr != null)
			{
				foreach(object o in arr)
				{
					if(properties.Contains(o.ToString()))
					{
						properties.Remove(o.ToString());
					}
				}
			}
			base.PostFilterProperties(properties); 
		}
		#endregion // PostFilterProperties

		#region Verbs

		/// <summary>
		/// A new collection is built on every read, with the base verbs first, then About, chart
		/// wizard and presets.
		/// </summary>
		public override DesignerVerbCollection Verbs 
		{
			get 
			{
					// returns the AboutBox version verb
						DesignerVerbCollection verbs = new DesignerVerbCollection(); 
  
						verbs.AddRange(base.Verbs); 
						verbs.Add(
							new DesignerVerb(
							SR.GetString("UltraComponentDesignerVerbAbout"),  
							new EventHandler(ShowAboutBox)));

						verbs.Add(
							new DesignerVerb(SR.GetString("Verb_ChartWizard"),
							new EventHandler(this.VerbChartWiz)));

						verbs.Add(
							new DesignerVerb(SR.GetString("Verb_Presets"),
							new EventHandler(this.VerbPresets)));
						return verbs; 
			} 

		}
		#endregion // Verbs

		#region ShowAboutBox

		/// <summary>
		/// Does nothing when the control does not implement IUltraLicensedComponent. The dialog is
		/// modal and is disposed once it closes.
		/// </summary>
		public void ShowAboutBox(object sender, System.EventArgs e)
		{
			IUltraLicensedComponent icomp = this.Control as IUltraLicensedComponent;
			if (icomp != null)
			{
				AboutDialog d = new AboutDialog(icomp);
				d.ShowDialog();
				d.Dispose();
			}
			
		}
		#endregion // ShowAboutBox

		#region VerbChartWiz

		public void VerbChartWiz(object o, System.EventArgs e)
		{
			ShowChartWizard(false);
		}
		#endregion // VerbChartWiz

		#region ShowChartWizard

		/// <summary>
		/// outOfBox is true after the first drop on a form and false from the verb. If the proxy
		/// reports Error, its Message is shown and no wizard opens. The proxy is disposed either
		/// way.
		/// </summary>
		internal void ShowChartWizard(bool outOfBox)
		{
			ChartWizardProxy wiz = new ChartWizardProxy("Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb");
			if(wiz == null || wiz.Error)
			{
				MessageBox.Show(String.Format(SR.GetString("Message_4949"), wiz.Message));
			}
			else
			{
				wiz.Component = this.Component;
				wiz.ShowDialog((IChartComponent)this.Component, outOfBox);
			}
			if(wiz != null)
			{
				wiz.Dispose();
				wiz = null;
			}
		}
		#endregion // ShowChartWizard

		#region LoadPresets

		public void LoadPresets()
		{
			ChartPresetsProxy presets = new ChartPresetsProxy("Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb");
			if(presets != null)
			{
				presets.Component = this.Component;
				presets.ShowDialog(this.Component);
			}
			if(presets != null)
			{
				presets.Dispose();
				presets = null;
			}
		}

		private void VerbPresets(object sender, System.EventArgs e)
		{
			LoadPresets();		}
		#endregion // LoadPresets

		#region OnSetComponentDefaults

		/// <summary>
		/// A control with no parent yet waits for ParentChanged, while one that already has a
		/// parent waits for its first Paint. Both handlers then run the same steps.
		/// </summary>
		public override void OnSetComponentDefaults()
		{
			base.OnSetComponentDefaults();

			if(this.Control.Parent == null)
			{
				this.Control.ParentChanged += new System.EventHandler(this.OnControlParentChanged);
			}
			else
			{
				this.Control.Paint += new PaintEventHandler(OnControlPaint);
			}
		}

		private void OnControlPaint(object sender, PaintEventArgs e)
		{
			// Unsubscribing first makes the preset and wizard run on the first paint only, not on
			// every repaint.
			this.Control.Paint -= new PaintEventHandler(OnControlPaint);

			LoadDefaultPreset();
			ShowChartWizard(true);
		}

		private void OnControlParentChanged(object sender, System.EventArgs e)
		{
			this.Control.ParentChanged -= new System.EventHandler(this.OnControlParentChanged);
			LoadDefaultPreset();
			ShowChartWizard(true);
		}

		/// <summary>
		/// The preset loads only when the proxy reports no Error. A component that is not an
		/// UltraChart is passed as null.
		/// </summary>
		private void LoadDefaultPreset()
		{
			DefaultPresetProxy presetProxy = new DefaultPresetProxy("Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb");

			if(presetProxy != null && !presetProxy.Error)
			{
				presetProxy.LoadDefaultPreset(this.Component as UltraChart);
			}
		}
		#endregion // OnSetComponentDefaults
	
		#region UltraWinChartDesigner
		public UltraWinChartDesigner()
		{}
		#endregion // UltraWinChartDesigner
	}
}
