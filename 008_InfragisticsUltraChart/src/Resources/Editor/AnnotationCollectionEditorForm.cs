/*
 * Declares the annotation collection editor form. It adds a label beside the inherited property
 * grid and list box, and it offers five annotation types the user can create: line, ellipse,
 * callout, box and line-image. Almost every visual setting of the form and the label is read from
 * the form's own resource set, so its layout and text can be localized without code changes.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// Summary description for AnnotationCollectionEditorForm.
	/// </summary>
	internal sealed class AnnotationCollectionEditorForm : ChartCollectionEditorBaseForm
	{
		/// <summary>
		/// Caption label shown with the annotation list; all of its settings come from resources in
		/// InitializeComponent.
		/// </summary>
		private System.Windows.Forms.Label annotationsListLabel;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// InitializeComponent runs after the base constructor has taken the collection and
		/// property, so the inherited controls it configures already exist.
		/// </summary>
		public AnnotationCollectionEditorForm(IChartCollection collection,PropertyDescriptor property)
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
			// Components are released only on an explicit Dispose call, not when called from the
			// finalizer.
			if( disposing )
			{
				if( components != null )
					components.Dispose();
			}
			// The base class is disposed after this form's own components in both cases.
			base.Dispose( disposing );
		}

		#region Form Auto-Generated Code

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(AnnotationCollectionEditorForm));
			this.annotationsListLabel = new System.Windows.Forms.Label();
			this.SuspendLayout();
			// 
			// propertyGrid
			// 
			((System.Windows.Forms.PropertyGrid)(this.propertyGrid)).HelpVisible = ((bool)(resources.GetObject("propertyGrid.HelpVisible")));
			((System.Windows.Forms.PropertyGrid)(this.propertyGrid)).ToolbarVisible = true;
			((System.Windows.Forms.Control)(this.propertyGrid)).Visible = ((bool)(resources.GetObject("propertyGrid.Visible")));
			// 
			// listBox
			// 
			((System.Windows.Forms.Control)(this.listBox)).Visible = ((bool)(resources.GetObject("listBox.Visible")));
			// 
			// annotationsListLabel
			// 
			((System.Windows.Forms.Control)(this.annotationsListLabel)).AccessibleDescription = ((string)(resources.GetObject("annotationsListLabel.AccessibleDescription")));
			((System.Windows.Forms.Control)(this.annotationsListLabel)).AccessibleName = ((string)(resources.GetObject("annotationsListLabel.AccessibleName")));
			((System.Windows.Forms.Control)(this.annotationsListLabel)).Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("annotationsListLabel.Anchor")));
			this.annotationsListLabel.AutoSize = ((bool)(resources.GetObject("annotationsListLabel.AutoSize")));
			((System.Windows.Forms.Control)(this.annotationsListLabel)).Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("annotationsListLabel.Dock")));
			((System.Windows.Forms.Control)(this.annotationsListLabel)).Enabled = ((bool)(resources.GetObject("annotationsListLabel.Enabled")));
			((System.Windows.Forms.Control)(this.annotationsListLabel)).Font = ((System.Drawing.Font)(resources.GetObject("annotationsListLabel.Font")));
			this.annotationsListLabel.Image = ((System.Drawing.Image)(resources.GetObject("annotationsListLabel.Image")));
			this.annotationsListLabel.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("annotationsListLabel.ImageAlign")));
			this.annotationsListLabel.ImageIndex = ((int)(resources.GetObject("annotationsListLabel.ImageIndex")));
			this.annotationsListLabel.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("annotationsListLabel.ImeMode")));
			((System.Windows.Forms.Control)(this.annotationsListLabel)).Location = ((System.Drawing.Point)(resources.GetObject("annotationsListLabel.Location")));
			((System.Windows.Forms.Control)(this.annotationsListLabel)).Name = "annotationsListLabel";
			((System.Windows.Forms.Control)(this.annotationsListLabel)).RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("annotationsListLabel.RightToLeft")));
			((System.Windows.Forms.Control)(this.annotationsListLabel)).Size = ((System.Drawing.Size)(resources.GetObject("annotationsListLabel.Size")));
			((System.Windows.Forms.Control)(this.annotationsListLabel)).TabIndex = ((int)(resources.GetObject("annotationsListLabel.TabIndex")));
			((System.Windows.Forms.Control)(this.annotationsListLabel)).Text = resources.GetString("annotationsListLabel.Text");
			this.annotationsListLabel.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("annotationsListLabel.TextAlign")));
			((System.Windows.Forms.Control)(this.annotationsListLabel)).Visible = ((bool)(resources.GetObject("annotationsListLabel.Visible")));
			// 
			// AnnotationCollectionEditorForm
			// 
			this.AccessibleDescription = ((string)(resources.GetObject("$this.AccessibleDescription")));
			this.AccessibleName = ((string)(resources.GetObject("$this.AccessibleName")));
			this.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("$this.Anchor")));
			this.AutoScaleBaseSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScaleBaseSize")));
			this.AutoScroll = ((bool)(resources.GetObject("$this.AutoScroll")));
			this.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMargin")));
			this.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMinSize")));
			this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
			this.ClientSize = ((System.Drawing.Size)(resources.GetObject("$this.ClientSize")));
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.propertyGrid,
																		  this.listBox,
																		  this.annotationsListLabel});
			this.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("$this.Dock")));
			this.Enabled = ((bool)(resources.GetObject("$this.Enabled")));
			this.Font = ((System.Drawing.Font)(resources.GetObject("$this.Font")));
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("$this.ImeMode")));
			this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
			this.MaximumSize = ((System.Drawing.Size)(resources.GetObject("$this.MaximumSize")));
			this.MinimumSize = ((System.Drawing.Size)(resources.GetObject("$this.MinimumSize")));
			this.Name = "AnnotationCollectionEditorForm";
			this.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("$this.RightToLeft")));
			this.StartPosition = ((System.Windows.Forms.FormStartPosition)(resources.GetObject("$this.StartPosition")));
			this.Text = resources.GetString("$this.Text");
			this.Visible = ((bool)(resources.GetObject("$this.Visible")));
			this.ResumeLayout(false);

		}
		#endregion
	
	
		/// <summary>
		/// Retrieves the type names that the user can create to add to the collection.
		/// </summary>
		/// <value>A string array of type names.</value>
		protected override string[] TypeNames
		{
			// Each read builds a new array, so a caller that changes the result cannot alter later
			// reads.
			get
			{
				// Display names come from the localized string table, and their order matches
				// ItemTypes position by position, for example entry 2 being the callout name and
				// CalloutAnnotation.
				return new String [] 
						{ 
							Design.SR.GetString("SR_Line_Annotation"),
							Design.SR.GetString("SR_Ellipse_Annotation"),
							Design.SR.GetString("SR_Callout_Annotation"),
							Design.SR.GetString("SR_Box_Annotation"),
							Design.SR.GetString("SR_LineImage_Annotation")
						};						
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
				// Five annotation types, in the same order as the names in TypeNames.
				return new Type [] 
				{ 
					typeof(Infragistics.UltraChart.Resources.Appearance.LineAnnotation), 
					typeof(Infragistics.UltraChart.Resources.Appearance.EllipseAnnotation), 
					typeof(Infragistics.UltraChart.Resources.Appearance.CalloutAnnotation), 
					typeof(Infragistics.UltraChart.Resources.Appearance.BoxAnnotation), 
					typeof(Infragistics.UltraChart.Resources.Appearance.LineImageAnnotation)
				};
			}
		}
	}
}
