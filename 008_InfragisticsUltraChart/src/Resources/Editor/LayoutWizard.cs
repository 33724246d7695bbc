/*
 * A window filled by a property grid; setting Component points the grid at that object, so edits
 * in the grid go straight to it.
 */
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// The layout wizard: a modeless window showing the chart's properties for editing.
	/// </summary>
	public class LayoutWizard : Form
	{
		private readonly PropertyGrid propertyGrid = new PropertyGrid();
		private object component;

		/// <summary>
		/// The constructor is private, so instances come only from Create.
		/// </summary>
		private LayoutWizard()
		{
			Text = "Layout Wizard";
			ClientSize = new System.Drawing.Size(400, 500);
			propertyGrid.Dock = DockStyle.Fill;
			Controls.Add(propertyGrid);
		}

		public static LayoutWizard Create()
		{
			return new LayoutWizard();
		}

		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public object Component
		{
			get { return component; }
			set
			{
				component = value;
				propertyGrid.SelectedObject = value;
			}
		}
	}
}
