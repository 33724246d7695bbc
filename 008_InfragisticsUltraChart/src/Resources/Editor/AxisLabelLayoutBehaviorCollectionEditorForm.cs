/*
 * Edits an axis's label layout behaviors in a form that offers five behavior types: font scaling,
 * wrap text, stagger, rotate and clip text. A panel docked at the bottom holds an information
 * label and a button. The button throws away the current behaviors and reloads the library's
 * default set into both the collection and the visible list, keeping the two in step.
 */
using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// Summary description for AxisLabelLayoutBehaviorCollectionEditorForm.
	/// </summary>
	internal sealed class AxisLabelLayoutBehaviorCollectionEditorForm : ChartCollectionEditorBaseForm
	{
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;
		/// <summary>
		/// Fills the bottom panel to the left of the button and shows the localized instruction
		/// text.
		/// </summary>
		private Infragistics.Win.Misc.UltraLabel infoLabel;
		/// <summary>
		/// Bottom strip, 24 pixels high, that holds the label and the button.
		/// </summary>
		private System.Windows.Forms.Panel panel1;
		/// <summary>
		/// Docked right in the panel; clicking it runs defaultButton_Click.
		/// </summary>
		private Infragistics.Win.Misc.UltraButton defaultButton;

		/// <summary>
		/// Text is set after InitializeComponent because the label and button are only created
		/// there; setting it earlier would hit null fields.
		/// </summary>
		public AxisLabelLayoutBehaviorCollectionEditorForm(IChartCollection collection,PropertyDescriptor property)
			: base(collection, property)
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
			// Replaces any designer text with the localized string.
			this.infoLabel.Text = Design.SR.GetString("SR_LAYOUTBEHAVIORSCLICKHERELABEL");
			// Overrides the fixed "Infragistics Default" text set in InitializeComponent with the
			// localized one.
			this.defaultButton.Text = Design.SR.GetString("SR_INFRAGISTICS_DEFAULT");
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Owned components are released only on explicit disposal.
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
			this.defaultButton = new Infragistics.Win.Misc.UltraButton();
			this.infoLabel = new Infragistics.Win.Misc.UltraLabel();
			this.panel1 = new System.Windows.Forms.Panel();
			((System.ComponentModel.ISupportInitialize)(this.ultraToolbarsManager1)).BeginInit();
			this.panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// propertyGrid
			// 
			this.ultraToolbarsManager1.SetContextMenuUltra(this.propertyGrid, "propertyGridContextMenu");
			((System.Windows.Forms.PropertyGrid)(this.propertyGrid)).HelpVisible = true;
			((System.Windows.Forms.PropertyGrid)(this.propertyGrid)).ToolbarVisible = true;
			((System.Windows.Forms.Control)(this.propertyGrid)).Visible = true;
			// 
			// listBox
			// 
			((System.Windows.Forms.Control)(this.listBox)).Visible = true;
			// 
			// ultraToolbarsManager1
			// 
			this.ultraToolbarsManager1.MenuSettings.ForceSerialization = true;
			this.ultraToolbarsManager1.ToolbarSettings.ForceSerialization = true;
			// 
			// defaultButton
			// 
			this.defaultButton.Dock = System.Windows.Forms.DockStyle.Right;
			this.defaultButton.Location = new System.Drawing.Point(496, 0);
			this.defaultButton.Name = "b";
			this.defaultButton.Size = new System.Drawing.Size(128, 24);
			this.defaultButton.TabIndex = 14;
			this.defaultButton.Text = "Infragistics Default";
			this.defaultButton.Click += new System.EventHandler(this.defaultButton_Click);
			// 
			// infoLabel
			// 
			this.infoLabel.Dock = System.Windows.Forms.DockStyle.Fill;
			this.infoLabel.Name = "l";
			this.infoLabel.Size = new System.Drawing.Size(624, 24);
			this.infoLabel.TabIndex = 14;
			// 
			// panel1
			// 
			this.panel1.Controls.AddRange(new System.Windows.Forms.Control[] {
																				 this.defaultButton,
																				 this.infoLabel});
			this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panel1.Location = new System.Drawing.Point(0, 381);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(624, 24);
			this.panel1.TabIndex = 15;
			// 
			// AxisLabelLayoutBehaviorCollectionEditorForm
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(624, 405);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.propertyGrid,
																		  this.listBox,
																		  this.panel1});
			this.Name = "AxisLabelLayoutBehaviorCollectionEditorForm";
			((System.ComponentModel.ISupportInitialize)(this.ultraToolbarsManager1)).EndInit();
			this.panel1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Resets to the defaults. Both the collection and the list are cleared first, so positions
		/// in the list keep matching positions in the collection.
		/// </summary>
		private void defaultButton_Click(object sender, System.EventArgs e)
		{
			this.Collection.Clear();			
			this.listBox.L.Items.Clear();
			// Fresh default set; each behavior is added to the collection and the list in the same
			// order.
			AxisLabelLayoutBehaviorCollection behaviors = AxisLabelLayoutBehaviorCollection.GetDefaultCollection();
			foreach(AxisLabelLayoutBehavior behavior in behaviors)
			{
				this.Collection.Add(behavior);
				this.listBox.L.Items.Add(behavior);
			}
			// Selects the first restored behavior.
			this.listBox.SelectedIndex = 0;
		}
		/// <summary>
		/// Retrieves the type names that the user can create to add to the collection.
		/// </summary>
		/// <value>A string array of type names.</value>
		protected override string[] TypeNames
		{
			get
			{
				// Display names in the same order as ItemTypes, for example "Rotate Behavior" at
				// index 3 and RotateAxisLabelLayoutBehavior at index 3.
				return new string [] 
				{ 
					"Font Scaling Behavior",
					"WrapText Behavior",
					"Stagger Behavior",
					"Rotate Behavior",
					"ClipText Behavior"
				};
			}
		}

		/// <summary>
		/// Retrieves the types that the user can create to add to the collection.
		/// </summary>
		/// <value>An array of types</value>
		protected override System.Type [] ItemTypes
		{
			get
			{
				// Five behavior types; the trailing comma is allowed in C# array initializers and
				// adds no entry.
				return new System.Type [] 
				{ 
					typeof(Infragistics.UltraChart.Resources.Appearance.FontScalingAxisLabelLayoutBehavior),
					typeof(Infragistics.UltraChart.Resources.Appearance.WrapTextAxisLabelLayoutBehavior),
					typeof(Infragistics.UltraChart.Resources.Appearance.StaggerAxisLabelLayoutBehavior),
					typeof(Infragistics.UltraChart.Resources.Appearance.RotateAxisLabelLayoutBehavior),
					typeof(Infragistics.UltraChart.Resources.Appearance.ClipTextAxisLabelLayoutBehavior),
				};
			}
		}
	}
}
