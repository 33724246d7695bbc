using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// Summary description for ChartAreaCollectionEditorForm.
	/// </summary>
	public sealed class ChartAreaCollectionEditorForm : ChartCollectionEditorBaseForm
	{
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public ChartAreaCollectionEditorForm(IChartCollection collection,PropertyDescriptor property)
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
			// ChartAreaCollectionEditorForm
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(624, 405);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.propertyGrid,
																		  this.listBox});
			this.Name = "ChartAreaCollectionEditorForm";
			this.Text = Design.SR.GetString("SR_ChartArea_Collection_Editor");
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
				// The single name at index 0 pairs with ChartArea at index 0 of ItemTypes.
				return new String [] {"Chart Area"};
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
				// Must keep the same length and order as TypeNames.
				return new Type [] {typeof(Infragistics.UltraChart.Resources.Appearance.ChartArea)};
			}
		}
	}
}
