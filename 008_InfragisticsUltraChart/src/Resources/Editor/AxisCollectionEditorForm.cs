using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.Shared;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// Summary description for AxisCollectionEditorForm.
	/// </summary>
	internal sealed class AxisCollectionEditorForm : ChartCollectionEditorBaseForm
	{
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public AxisCollectionEditorForm(IChartCollection collection,PropertyDescriptor property)
			: base(collection, property)
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if( components != null )
					components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Form Auto-Generated Code

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.SuspendLayout();
			// 
			// propertyGrid
			// 
			((System.Windows.Forms.PropertyGrid)(this.propertyGrid)).HelpVisible = true;
			((System.Windows.Forms.PropertyGrid)(this.propertyGrid)).ToolbarVisible = true;
			((System.Windows.Forms.Control)(this.propertyGrid)).Visible = true;
			// 
			// listBox
			// 
			((System.Windows.Forms.Control)(this.listBox)).Visible = true;
			// 
			// AxisCollectionEditorForm
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(624, 405);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.propertyGrid,
																		  this.listBox});
			this.Name = "AxisCollectionEditorForm";
			this.Text = Design.SR.GetString("SR_Axis_Collection_Editor");
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Retrieves the type names that the user can create to add to the collection.
		/// </summary>
		/// <value>A string array of type names.</value>
		protected override string[] TypeNames
		{
			get
			{
				// ToolClick matches these literals as substrings of the clicked tool key, so
				// renaming either one stops that kind of axis from being added.
				return new String [] { "Horizontal Axis", "Vertical Axis" };
			}
		}

		/// <summary>
		/// Retrieves the types that the user can create to add to the collection.
		/// </summary>
		/// <value>An array of types</value>
		protected override Type [] ItemTypes
		{
			get
			{
				// Both entries are AxisAppearance, so the type cannot tell the two apart.
				// ToolClick picks X or Y from the name instead.
				return new Type [] { typeof(Infragistics.UltraChart.Resources.Appearance.AxisAppearance), typeof(Infragistics.UltraChart.Resources.Appearance.AxisAppearance) };
			}
		}

		/// <summary>
		/// Left empty so the base add path creates nothing. Axes are added only by ToolClick.
		/// </summary>
		protected override void AddItem(Type type)
		{
		}

		protected override void OnLoaded()
		{
			ultraToolbarsManager1.ToolClick += new ToolClickEventHandler(ToolClick);
		}
		private void ToolClick(object sender, ToolClickEventArgs e)
		{	
			if(e.Tool!=null && Collection!=null)
			{
				AxisItem newAp=null;
				// A horizontal name gives an X axis. It is tested first, so a key holding both
				// names yields X.
				if(e.Tool.Key.IndexOf(this.TypeNames[0])!=-1)
				{
					newAp=new AxisItem(Collection.ChartComponent,AxisNumber.X_Axis);
				}
				else if(e.Tool.Key.IndexOf(this.TypeNames[1])>=0)
				{
					newAp=new AxisItem(Collection.ChartComponent,AxisNumber.Y_Axis);
				}
				if(newAp!=null)
				{
					((AxisCollection)Collection).Add(newAp);
					// Items.Add returns the new index, so the added axis becomes selected.
					listBox.SelectedIndex=listBox.Items.Add(newAp);
				}
			}
			// Runs even when no axis was added.
			RefreshChart();
		}
	}
}
