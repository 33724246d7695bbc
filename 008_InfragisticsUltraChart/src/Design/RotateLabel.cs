using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// Summary description for RotateLabel.
	/// </summary>
	[ToolboxItem(false)]
	public class RotateLabel : System.Windows.Forms.UserControl
	{
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		private Infragistics.UltraChart.Resources.Editor.ShadowEditorCtrl con = null;

		public RotateLabel()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		
			// Created after InitializeComponent so it docks into the 128 by 128 client area; with
			// Dock Fill, layout overrides the location.
			con = new Infragistics.UltraChart.Resources.Editor.ShadowEditorCtrl();							
			con.Location = new Point(0,0);
			con.Dock = System.Windows.Forms.DockStyle.Fill;
	
			this.Controls.Add( con );
		}

		/// <summary>
		/// Write-only: the value goes straight to the editor and is not kept here.
		/// </summary>
		public Object SelectedObject
		{
			set
			{
				con.Component = value;
			}
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			// 
			// RotateLabel
			// 
			this.Name = "RotateLabel";
			this.Size = new System.Drawing.Size(128, 128);

		}
		#endregion
	}
}
