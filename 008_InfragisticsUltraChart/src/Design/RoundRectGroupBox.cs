using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using Infragistics.UltraChart.Core;
using Infragistics.UltraChart.Core.Primitives;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Render;

using Infragistics.UltraChart.Data;
using Infragistics.UltraChart.Data.Series;
using Infragistics.UltraChart.Shared.Events;
using Infragistics.UltraChart.Shared.Styles;

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// RoundRectGroupBox
	/// </summary>
	[ToolboxItem(false)]
	public class RoundRectGroupBox : SceneGraphControl
	{
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;
		/// <summary>
		/// Starts at 5, the same value RoundBorderListBox assigns.
		/// </summary>
		private int _Roundness = 5;
		private string _TitleText = "Round Group Box";
		private Text _Text;

		public RoundRectGroupBox()
		{
			// Required for Windows.Forms Class Composition Designer support
			InitializeComponent();
			// first create the objects
			_Text = new Text();
			_Text.SetTextString ( _TitleText );
			this.Scene.Add ( _Text );
			// M_Box already exists because the base constructor runs first and also puts it in
			// M_DesignTimeScene, so the same box sits in both graphs.
			this.Scene.Add ( this.M_Box );

			GraphicsContext context = new GraphicsContext();
			context.ResetClip();
			// Scene returns M_Scene, so the text, the box and this context all go into one graph,
			// in that order.
			this.M_Scene.Add( context );
			// The same Text object is shared with the design-time graph, next to the base border
			// box.
			this.M_DesignTimeScene.Add ( _Text );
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

		#region Properties

		/// <summary>
		/// the default roundness of the scene gpaph graph.
		/// </summary>
		public int Roundness 
		{ 
			// Invalidate repaints with the new value.
			set { this._Roundness = value; Invalidate(); }
			get { return this._Roundness;}
		}

		/// <summary>
		/// default group box title.
		/// </summary>
		public string TitleText
		{
			set { this._TitleText = value; _Text.SetTextString ( value ); Invalidate(); }
			get { return this._TitleText;}
		}
		#endregion 
		#region Windows.Forms Class Composition Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			// 
			// RoundRectGroupBox
			// 
			this.Name = "RoundRectGroupBox";
			this.Size = new System.Drawing.Size(136, 32);

		}
		#endregion
	}
}
