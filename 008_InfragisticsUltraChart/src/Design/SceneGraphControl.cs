using System;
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
	/// Summary description for SceneGraphControl.
	/// </summary>
	[ToolboxItem(false)]
	public class SceneGraphControl : System.Windows.Forms.Panel, IChartComponent
	{
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;
		
		/// <summary>
		/// Must stay non-null: ShouldSerializePE and ResetPE call into it without a check.
		/// </summary>
		private PaintElement _PE = new PaintElement();
		
		/// <summary>
		/// core scenegraph object that contains the primitive objects that are to be rendered.
		/// </summary>
		protected SceneGraph M_Scene = new SceneGraph();

		/// <summary>
		/// scene graph used for design time rendering.
		/// </summary>
		protected SceneGraph M_DesignTimeScene;

		/// <summary>
		/// renderer for this scene graph control.
		/// </summary>
		protected ChartRender M_Render;

		/// <summary>
		/// smoothing mode for this scene graph control.
		/// </summary>
		private System.Drawing.Drawing2D.SmoothingMode _SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
		
		/// <summary>
		/// the scene graph to display while the control is disabled.
		/// </summary>
		protected SceneGraph M_Disabled;

		/// <summary>
		/// Painted with the disabled paint element and held only by M_Disabled.
		/// </summary>
		protected Box disableBox;

		/// <summary>
		/// The border box built from Bounds at construction; RoundRectGroupBox also adds this same
		/// object to Scene.
		/// </summary>
		protected Box M_Box;


		/// <summary>
		/// Does nothing; OnSizeChanged resizes the boxes.
		/// </summary>
		public void ResizeAll()
		{
		}

		#region IChartComponent Members

		/// <summary>
		/// The IChartComponent members are stubs returning null, false or defaults, so the control
		/// can be handed to ChartRender without carrying chart data.
		/// </summary>
		Infragistics.UltraChart.Data.Series.SeriesCollection IChartComponent.Series
		{
			get { return null; }
		}

		void IChartComponent.OnInterpolateValues(Infragistics.UltraChart.Shared.Events.InterpolateValuesEventArgs e)
		{
		
		}

		void IChartComponent.OnUpdated()
		{
		
		}

		bool IChartComponent.DataBindMe
		{
			get
			{
				return false;
			}
			set
			{
			}
		}

		public void Invalidate(Infragistics.UltraChart.Shared.Styles.CacheLevel cacheLevel)
		{
		
		}

		public Infragistics.UltraChart.Shared.Events.ChartDataEventArgs GetChartInfoFromPoint(System.Drawing.Point point)
		{
			return null;
		}

		public Infragistics.UltraChart.Shared.Styles.ChartType ChartType
		{
			get { return default(ChartType); }
		}

		/// <summary>
		/// Returns a fresh View3DAppearance whatever the appearance type, so nothing set on it
		/// persists between calls.
		/// </summary>
		public Infragistics.UltraChart.Resources.Appearance.ChartAppearance GetChartAppearance(Infragistics.UltraChart.Resources.Appearance.ChartAppearanceTypes appearanceType)
		{
			Infragistics.UltraChart.Resources.Appearance.View3DAppearance viewAppearance = new View3DAppearance();
			return viewAppearance;
		}

		public void OnAppearanceChanged()
		{
		
		}

		/// <summary>
		/// Always false, even inside a designer host.
		/// </summary>
		public bool IsDesignMode()
		{
			return false;
		}

		public void ResetDemoData()
		{
		
		}

		public object GetProperty(string propName)
		{
			return null;
		}

		public object SetProperty(string propName, object newValue)
		{
			return null;
		}

		public string[] UserLayerIndex
		{
			get { return null; }
			set {}
		}

		public void DataValidity(bool validity, string info)
		{
		
		}
		public void DataValidity(bool validity, Infragistics.UltraChart.Shared.Events.ChartDataInvalidEventArgs e )
		{
		
		}

		public object GetComponentInfo()
		{
			return null;
		}
		public void Subscribe(string evtName, System.EventHandler handler)
		{}

		RenderingType IChartComponent.RenderingType 
		{			
			get { return default(RenderingType); }
		}

		#endregion

		/// <summary>
		/// Passes itself to ChartRender, then builds both boxes from Bounds. Here Bounds is the
		/// size set by InitializeComponent, (0, 0, 120, 24). Rectangle is a struct, so the boxes
		/// get a copy, and OnSizeChanged below copies the new client area into them.
		/// </summary>
		public SceneGraphControl()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
			this.M_Render = new ChartRender( this );
			// Create the panel border
			this.M_Box = new Box( this.Bounds );
			this.M_DesignTimeScene = new SceneGraph();
			this.M_DesignTimeScene.Add( M_Box );

			// create the scene to render to display temporarily
			PaintElement pe = new PaintElement();
			pe.Fill = System.Drawing.Color.Red;
			pe.Stroke = System.Drawing.Color.LightGray;
			// Opacity runs 0 to 255, so 255 on fill, stroke and fill stop makes the disabled box
			// fully opaque.
			pe.FillOpacity = 255;
			pe.StrokeOpacity = 255;
			pe.FillStopOpacity = 255;
			pe.ElementType = PaintElementType.SolidFill;
			pe.Hatch = FillHatchStyle.BackwardDiagonal;

			this.M_Disabled = new SceneGraph();
			this.disableBox = new Box( this.Bounds );
			this.disableBox.PE = pe;					
			this.M_Disabled.Add( this.disableBox );
		}

		/// <summary>
		/// Attribute: manages the painting of the elements.
		/// </summary>
		[ DesignerSerializationVisibility( System.ComponentModel.DesignerSerializationVisibility.Content ),
		NotifyParentProperty( true ),
		Editor( typeof( System.ComponentModel.Design.ArrayEditor ), typeof( System.Drawing.Design.UITypeEditor ) ) ]
		public Infragistics.UltraChart.Resources.Appearance.PaintElement PE
		{
			get { return this._PE; }
			set { this._PE = value; }
		}
		/// <summary>
		/// The Windows Forms designer finds ShouldSerializePE and ResetPE by name for the PE
		/// property; renaming either one stops serialization and reset in the property grid.
		/// </summary>
		public bool ShouldSerializePE( )
		{
			// determine if the paint element needs serialization.
			return this._PE.ShouldSerialize( );
		}
		public void ResetPE()
		{
			this._PE.ResetAll();
		}

		/// <summary>
		/// Obtains the scene graph used to render this scene graph control.
		/// </summary>
		public SceneGraph Scene
		{
			get { return this.M_Scene; }
			set 
			{ 
				// assign the new scene
				this.M_Scene = value; 
				// render it out
				this.Invalidate();
			}
		}

		/// <summary>
		/// Obtains or sets whether anti-aliasing for this scene graph control.
		/// </summary>
		[ DefaultValue( System.Drawing.Drawing2D.SmoothingMode.AntiAlias ) ]
		virtual public System.Drawing.Drawing2D.SmoothingMode SmoothingMode
		{
			// The DefaultValue attribute must match the field initializer, or the designer writes
			// AntiAlias into every form.
			get { return this._SmoothingMode; }
			set {this._SmoothingMode = value;}
		}
		

		/// <summary>
		/// OnSizeChanged: Resizes the boxes and repaints the panel when its size changes.
		/// </summary>
		/// <param name="e">event arguments</param>
		protected override void OnSizeChanged(EventArgs e)
		{
			// The base call comes first so SizeChanged handlers run. Invalidate is needed because
			// ResizeRedraw is false by default, so a resize would otherwise repaint only the newly
			// exposed areas.
			base.OnSizeChanged(e);
			if( this.M_Box != null )
				this.M_Box.rect = this.ClientRectangle;
			if( this.disableBox != null )
				this.disableBox.rect = this.ClientRectangle;
			this.Invalidate();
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
			// SceneGraphControl
			// 
			this.Name = "SceneGraphControl";
			this.Size = new System.Drawing.Size(120, 24);

		}
		#endregion
	}
}
