/*
 * A drop-down editor for a component that implements ITextOrientation. It draws a sample label
 * rotated about the centre of panel1 and lets the user drag a handle to set OrientationAngle. A
 * check box toggles Flip, and an optional side panel edits horizontal and vertical alignment.
 * Paint computes pts and rebuilds pickPath2, and the mouse handlers then use both for hit testing
 * and angle math. Changes go to the component as soon as they are made. SetValue snapshots the
 * angle and flip state so that Cancel can restore them, and OK notifies the context, closes the
 * drop-down and writes angle back through UpdateSkin.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Drawing2D;
using Drawing2D = System.Drawing.Drawing2D;
using Infragistics.Win.Misc;
using System.ComponentModel.Design;
using System.Data;
using Infragistics.Shared;
using Infragistics.UltraChart.Resources.Appearance;
using System.Drawing.Design;
using Infragistics.UltraChart.Shared.Styles;
using System.Drawing.Text;

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// Shadow editor control
	/// </summary>
	public class ShadowEditorCtrl : ChartEditorControlBase
	{
		/// <summary>
		/// Designer-created controls: panel1 is the rotation preview, panel2 hosts the alignment
		/// editor, and panel4 holds the OK and Cancel buttons.
		/// </summary>
		private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor checkBox1;
		private Infragistics.Win.Misc.UltraButton button1;
		private System.Windows.Forms.Panel panel1;
		private Infragistics.Win.Misc.UltraButton button2;
		private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
		private System.Windows.Forms.Panel panel2;
		private System.Windows.Forms.Panel panel3;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor editAlignment;
		private System.Windows.Forms.Panel panel4;
		/// <summary>
		/// Created in the Load handler rather than in InitializeComponent, so it is null until Load
		/// has run.
		/// </summary>
		private StringAlignmentEditorControl stringAlignmentEditor;

		/// <summary>
		/// Indicates the old angle.
		/// </summary>
		private int angle;

		/// <summary>
		/// Indicates the x coordinate of the moue down position
		/// </summary>
		private int down_x;

		/// <summary>
		/// Indicates the y coordinate of the moue down position
		/// </summary>
		private int down_y;

		/// <summary>
		/// Indicates the x coordinate of the current mouse position
		/// </summary>
		private int cur_x;

		/// <summary>
		/// Indicates the y coordinate of the current mouse position
		/// </summary>
		private int cur_y;

		/// <summary>
		/// Indicates the rotated points of the text: its center, the origin and the moving point
		/// </summary>
		private Point[] pts;

		/// <summary>
		/// Indicates the old state of the flip flag
		/// </summary>
		bool old_Value_Flip;

		/// <summary>
		/// Indicates the old state of the angle state
		/// </summary>
		int old_Value_Angle;

		private System.ComponentModel.Container components = null;

		/// <summary>
		/// Static, so all editor instances share it for measuring and drawing the sample label.
		/// </summary>
		private static readonly System.Drawing.Font FONT_DEFAULT = new System.Drawing.Font( "Arial", 9f );
        /// <summary>
        /// Inidicates the flag of the drawing state.
        /// </summary>
        private bool down = false;

		/// <summary>
		/// Indicates the drawing brush for the target ellipse
		/// </summary>
		private Brush pickPath1_br = SystemBrushes.InactiveCaption;

		/// <summary>
		/// Indicates the ellipse of the text
		/// </summary>
		Drawing2D.GraphicsPath pickPath1 = new Drawing2D.GraphicsPath();

		/// <summary>
		/// Indicates the highlight state of the target ellipse
		/// </summary>
		private bool pickPath1_hi = false;

		/// <summary>
		/// Indicates the drawing brush for the moving point
		/// </summary>
		private Brush pickPath2_br = SystemBrushes.Highlight;

		/// <summary>
		/// Indicates the path of the moving point
		/// </summary>
		Drawing2D.GraphicsPath pickPath2 = new Drawing2D.GraphicsPath();

		/// <summary>
		/// Indicates the highlight state of the moving point
		/// </summary>
		private bool pickPath2_hi = false;

		

		/// <summary>
		/// Indicates the label text
		/// </summary>
		string text = "*****";

		/// <summary>
		/// Constructor of the editor
		/// </summary>
		public ShadowEditorCtrl()
		{
			// 
			// Required for Windows.Forms Class Composition Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Constructor of the editor
		/// </summary>
		/// <param name="ed">the given editor</param>
		public ShadowEditorCtrl( ChartUIEditorBase ed ) : base( ed )
		{
			// 
			// Required for Windows.Forms Class Composition Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Managed child components are released only on an explicit dispose, not during
			// finalization.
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
		/// Controls dock in reverse z-order, so within panel3 editAlignment sits at the very
		/// bottom, with panel4 and then checkBox1 above it, and panel1 fills the rest. panel2 docks
		/// right and stays hidden until editAlignment is checked.
		/// </summary>
		private void InitializeComponent()
		{
			this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
			this.checkBox1 = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.button1 = new Infragistics.Win.Misc.UltraButton();
			this.panel1 = new System.Windows.Forms.Panel();
			this.button2 = new Infragistics.Win.Misc.UltraButton();
			this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.panel2 = new System.Windows.Forms.Panel();
			this.panel3 = new System.Windows.Forms.Panel();
			this.panel4 = new System.Windows.Forms.Panel();
			this.editAlignment = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.panel3.SuspendLayout();
			this.panel4.SuspendLayout();
			this.SuspendLayout();
			// 
			// ultraTabPageControl1
			// 
			this.ultraTabPageControl1.Name = "ultraTabPageControl1";
			// 
			// ultraTabSharedControlsPage1
			// 
			this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
			// 
			// checkBox1
			// 
			this.checkBox1.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.checkBox1.Location = new System.Drawing.Point(0, 104);
			this.checkBox1.Name = "checkBox1";
			this.checkBox1.Size = new System.Drawing.Size(112, 16);
			this.checkBox1.TabIndex = 6;
			this.checkBox1.Text = "Flip";
			this.checkBox1.CheckedChanged += new System.EventHandler(this.checkBox1_CheckedChanged);
			// 
			// button1
			// 
			this.button1.Dock = System.Windows.Forms.DockStyle.Right;
			this.button1.Location = new System.Drawing.Point(56, 0);
			this.button1.Name = "button1";
			this.button1.Size = new System.Drawing.Size(56, 24);
			this.button1.TabIndex = 5;
			this.button1.Text = "OK";
			this.button1.Click += new System.EventHandler(this.button1_Click);
			// 
			// panel1
			// 
			this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(112, 104);
			this.panel1.TabIndex = 3;
			this.panel1.MouseUp += new System.Windows.Forms.MouseEventHandler(this.panel1_MouseUp);
			this.panel1.Paint += new System.Windows.Forms.PaintEventHandler(this.panel1_Paint);
			this.panel1.MouseMove += new System.Windows.Forms.MouseEventHandler(this.panel1_MouseMove);
			this.panel1.MouseDown += new System.Windows.Forms.MouseEventHandler(this.panel1_MouseDown);
			// 
			// button2
			// 
			this.button2.Dock = System.Windows.Forms.DockStyle.Left;
			this.button2.Name = "button2";
			this.button2.Size = new System.Drawing.Size(56, 24);
			this.button2.TabIndex = 4;
			this.button2.Text = "Cancel";
			this.button2.Click += new System.EventHandler(this.button2_Click);
			// 
			// ultraTabPageControl2
			// 
			this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
			this.ultraTabPageControl2.Name = "ultraTabPageControl2";
			this.ultraTabPageControl2.Size = new System.Drawing.Size(116, 158);
			// 
			// panel2
			// 
			this.panel2.Dock = System.Windows.Forms.DockStyle.Right;
			this.panel2.Location = new System.Drawing.Point(112, 0);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(112, 160);
			this.panel2.TabIndex = 7;
			this.panel2.Visible = false;
			// 
			// panel3
			// 
			this.panel3.Controls.AddRange(new System.Windows.Forms.Control[] {
																				 this.panel1,
																				 this.checkBox1,
																				 this.panel4,
																				 this.editAlignment});
			this.panel3.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel3.Name = "panel3";
			this.panel3.Size = new System.Drawing.Size(112, 160);
			this.panel3.TabIndex = 8;
			// 
			// panel4
			// 
			this.panel4.Controls.AddRange(new System.Windows.Forms.Control[] {
																				 this.button1,
																				 this.button2});
			this.panel4.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panel4.Location = new System.Drawing.Point(0, 120);
			this.panel4.Name = "panel4";
			this.panel4.Size = new System.Drawing.Size(112, 24);
			this.panel4.TabIndex = 8;
			// 
			// editAlignment
			// 
			this.editAlignment.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.editAlignment.Location = new System.Drawing.Point(0, 144);
			this.editAlignment.Name = "editAlignment";
			this.editAlignment.Size = new System.Drawing.Size(112, 16);
			this.editAlignment.TabIndex = 7;
			this.editAlignment.Text = "Edit Alignment";
			this.editAlignment.CheckedChanged += new System.EventHandler(this.editAlignment_CheckedChanged);
			// 
			// ShadowEditorCtrl
			// 
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.panel3,
																		  this.panel2});
			this.Name = "ShadowEditorCtrl";
			this.Size = new System.Drawing.Size(224, 160);
			this.Load += new System.EventHandler(this.ShadowEditorCtrl_Load);
			this.panel3.ResumeLayout(false);
			this.panel4.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion		

		
		

		/// <summary>
		/// Implements to propagate the changed value to the cliend
		/// </summary>
		private void update( )
		{
			// Notifies the design context, closes the drop-down and invalidates the chart with
			// CacheLevel.AppearanceUpdated; both steps are skipped when Context or Editor is null.
			if ( null != Context )
			{
				Context.OnComponentChanged( );
			}

			if ( null != this.Editor )
			{
				this.Editor.edSvc.CloseDropDown( );
				if ( this.Component != null && this.Component is Infragistics.UltraChart.Resources.IChartComponent )	
				{
					((Infragistics.UltraChart.Resources.IChartComponent) this.Component).Invalidate( CacheLevel.AppearanceUpdated );
				}

			}	
		}

		/// <summary>
		/// Alignment indices are StringAlignment values (Near=0, Center=1, Far=2). For example,
		/// with origin (56,52), a 40x14 label and Near/Near alignment, the label box starts at
		/// (56,52) and the moving point is (96,52).
		/// </summary>
		private void panel1_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
		{
			e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias;

			Font font = FONT_DEFAULT;

			Pen pen = new Pen( Color.Blue, 1 );
			Brush brush = Brushes.Blue;

			int radius = 3;

			Point origin = new Point( this.panel1.Width / 2, this.panel1.Height / 2 );

			SizeF size = e.Graphics.MeasureString( text, font );

			// Without ITextOrientation nothing is drawn, and pts keeps its previous value, which
			// may be null.
			Infragistics.UltraChart.Resources.Appearance.ITextOrientation ot = this.Component as Infragistics.UltraChart.Resources.Appearance.ITextOrientation; 
			if ( null == ot )
				return;
			
			float width = size.Width;

			// Offsets place the label so that Near starts at the origin, Center is centred on it,
			// and Far ends at it.
			int dx = (int) ( width * new int[]{1, 0, -1}[(int)ot.HorizontalAlign] / 2f );
			float height = size.Height;

			int dy = (int) ( height * new int[]{1, 0, -1}[(int) ot.VerticalAlign] / 2f );

			// The odx factors put the drag handle on the label's far edge: the right edge for Near
			// and Center, the left edge for Far. For all three vertical alignments dy2 works out
			// to origin.Y.
			int odx = (int) ( size.Width * new int[]{-1,-1, 1}[ (int) ot.HorizontalAlign] / 2f );
			float fltHeight = size.Height;

			int ody = (int) ( fltHeight * new int[]{1, 0, -1}[(int) ot.VerticalAlign] / 2f );

			int x = (int) ( origin.X + dx - size.Width / 2 );
			int y = (int) ( origin.Y + dy - size.Height / 2 );

			int dx2 = (int) ( x - odx + size.Width/2 );
			int dy2 = (int) ( y - ody + size.Height/2 );

			Point movingPoint = new Point( dx2, dy2 );


			// Rotates by -OrientationAngle about the panel centre, so pts[1], the origin, stays
			// fixed while the label centre and the handle swing around it.
			Drawing2D.Matrix m = new Drawing2D.Matrix();

			// translate to origin.
			m.Translate( -origin.X, -origin.Y );
			m.Rotate( -ot.OrientationAngle, MatrixOrder.Append );
			// translate back to our origin.
			m.Translate( origin.X, origin.Y, MatrixOrder.Append );

			Drawing2D.GraphicsPath path = new GraphicsPath();
			path.AddRectangle( new Rectangle( x, y, (int) size.Width, (int) size.Height ) );

			Point midle = new Point( (int) (x + size.Width / 2), (int)(y + size.Height / 2) );
			pts = new Point[]{ midle, origin, movingPoint };
			
			
			// pts is transformed before any flip is added, so the handles follow the rotation but
			// not the flip.
			m.TransformPoints( pts );

			e.Graphics.Transform = m.Clone( );

			e.Graphics.ResetTransform( );

			/* Do the symetry if needed */
			if ( ot.Flip )
			{
				// A flip appends a 180-degree turn about the rotated label centre, turning the
				// text upside down in place.
				Drawing2D.Matrix sym = new Drawing2D.Matrix(); // Matrix object used for rotation
				int pivotX = pts[0].X;
				int pivotY = pts[0].Y;
				sym.Translate( -pivotX, -pivotY,   MatrixOrder.Append );
				sym.Rotate( 180, MatrixOrder.Append );
				sym.Translate( pivotX, pivotY, MatrixOrder.Append );
				m.Multiply( sym , MatrixOrder.Append);
			}
			
			e.Graphics.Transform = m;

			e.Graphics.DrawPath( pen, path );
			e.Graphics.DrawString( text, font, brush, x, y );
			e.Graphics.ResetTransform( );

			e.Graphics.DrawLine( pen, origin.X, origin.Y, pts[1].X, pts[1].Y);

			// While dragging, a 200-pixel horizontal reference line and a line to the cursor show
			// the angle being set.
			if ( down ) 
			{
				e.Graphics.DrawLine( pen, pts[1].X, pts[1].Y, pts[1].X+200, pts[1].Y );
				e.Graphics.DrawLine( pen, cur_x, cur_y, pts[1].X, pts[1].Y);
			}
			
			e.Graphics.FillEllipse( brush, origin.X-radius, origin.Y-radius, radius*2, radius*2 );
			e.Graphics.FillEllipse( this.pickPath1_br, pts[1].X-radius, pts[1].Y-radius, radius*2, radius*2 );
			e.Graphics.FillEllipse( this.pickPath2_br, pts[2].X-radius, pts[2].Y-radius, radius*2, radius*2 );

			// The hit-test paths are rebuilt to the new handle positions on every paint; each is a
			// 6x6 ellipse from radius 3.
			pickPath1.Dispose( );
			pickPath1 = new Drawing2D.GraphicsPath( );
			pickPath1.AddEllipse( pts[1].X-radius, pts[1].Y-radius, radius*2, radius*2 );

			pickPath2.Dispose( );
			pickPath2 = new Drawing2D.GraphicsPath( );
			pickPath2.AddEllipse( pts[2].X-radius, pts[2].Y-radius, radius*2, radius*2 );
			
		}

		/// <summary>
		/// Any button starts a drag, but MouseMove changes the angle only when the handle is
		/// highlighted.
		/// </summary>
		private void panel1_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
		{	
			this.down = true;
			this.down_x = e.X;
			this.down_y = e.Y;
		}

		private void panel1_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			cur_x = e.X;
			cur_y = e.Y;

			// The highlight is turned on when the cursor enters the handle, but it is cleared only
			// when no drag is in progress, so a grabbed handle keeps rotating after the cursor
			// leaves its small circle.
			if ( this.pickPath2.IsVisible( e.X, e.Y ) ) 
			{
				if ( !this.pickPath2_hi ) 
				{
					this.pickPath2_hi = true;
					this.pickPath2_br = Brushes.Red;
					this.panel1.Invalidate( );
				}
			} 
			else if ( this.pickPath2_hi && !down ) 
			{
				this.pickPath2_hi = false;
				this.pickPath2_br = Brushes.Blue;
				this.panel1.Invalidate( );
			}

			if ( !down ) 
				return;

			if ( this.pts != null )
			{
				if ( pickPath2_hi ) 
				{
					// Atan2 takes (dx, dy), measuring from the vertical, and +90 converts this so
					// that a cursor straight right of the pivot gives Atan2(-d,0)=-90°, plus 90,
					// which is 0°, and straight above gives 90°.
					double ang = Math.Atan2( pts[1].X-cur_x, pts[1].Y-cur_y );

					Infragistics.UltraChart.Resources.Appearance.ITextOrientation o = this.Component as Infragistics.UltraChart.Resources.Appearance.ITextOrientation;

					if ( o != null)
					{
						// With Far alignment the handle is on the left, so 180 is subtracted: a
						// cursor straight left gives 90+90-180=0. The int cast truncates toward
						// zero.
						if ( o.HorizontalAlign == StringAlignment.Far )
						{
							o.OrientationAngle = (int)((180.0*ang/Math.PI)+90 - 180);
						}
						else
						{
							o.OrientationAngle = (int)((180.0*ang/Math.PI)+90);
						}
					}

					// angle mirrors the component so that OK later writes the dragged value back.
					this.angle = o.OrientationAngle;
					this.panel1.Invalidate( );
				}
			}
		}

		private void panel1_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			// Ending the drag allows MouseMove to drop the handle highlight once the cursor is off
			// it.
			this.down = false;
			if ( this.pickPath1_hi ) 
			{
				this.pickPath1_hi = false;
				this.pickPath1_br = Brushes.Red;
				this.panel1.Invalidate( );
			}
		}
		
		/// <summary>
		/// OK keeps the edits already applied to the component; UpdateSkin runs only when an Editor
		/// is present.
		/// </summary>
		private void button1_Click(object sender, System.EventArgs e)
		{
			if ( null != Context )
			{
				Context.OnComponentChanged( );
			}

			if ( null != this.Editor )
			{
				this.Editor.edSvc.CloseDropDown( );
				this.UpdateSkin( );
			}
		}

		/// <summary>
		/// Updates the skin.
		/// </summary>
		private void UpdateSkin( )
		{
			// Passes angle through SetValue, which re-reads angle and flip from Component and
			// resets the Cancel snapshot, then assigns angle to OrientationAngle.
			Infragistics.UltraChart.Resources.Appearance.ITextOrientation ot = this.Component as Infragistics.UltraChart.Resources.Appearance.ITextOrientation; 
			if ( null != ot )
			{
				this.SetValue( angle );

				ot.OrientationAngle = angle;
			}
		}

		/// <summary>
		/// Also raised when SetValue or Cancel set Checked in code; those cases write the same
		/// value back to Flip.
		/// </summary>
		private void checkBox1_CheckedChanged(object sender, System.EventArgs e)
		{
			Infragistics.UltraChart.Resources.Appearance.ITextOrientation ot = this.Component as Infragistics.UltraChart.Resources.Appearance.ITextOrientation; 
			if ( null != ot )
			{
				ot.Flip = this.checkBox1.Checked;
				this.panel1.Invalidate( );
			}
		}

		/// <summary>
		/// Sets the edited value and remembers the current angle and flip state.
		/// </summary>
		/// <param name="val">the value to edit</param>
		public override void SetValue(object val)
		{
			// The base call runs first, then angle and flip are read from Component; the old_*
			// copies are what Cancel restores.
			base.SetValue (val);
			Infragistics.UltraChart.Resources.Appearance.ITextOrientation ot = this.Component as Infragistics.UltraChart.Resources.Appearance.ITextOrientation; 
			if ( null != ot )
			{
				old_Value_Angle = this.angle = ot.OrientationAngle;
				old_Value_Flip = this.checkBox1.Checked = ot.Flip;
			}
		}

		/// <summary>
		/// Only angle and flip are rolled back; alignment changes made through panel2 stay on the
		/// component.
		/// </summary>
		private void button2_Click(object sender, System.EventArgs e)
		{
			Infragistics.UltraChart.Resources.Appearance.ITextOrientation ot = this.Component as Infragistics.UltraChart.Resources.Appearance.ITextOrientation; 
			if ( null != ot )
			{
				ot.OrientationAngle = this.angle = old_Value_Angle;
				ot.Flip = this.checkBox1.Checked = old_Value_Flip;

			}
			
			if ( null != Context )
			{
				Context.OnComponentChanged( );
			}

			if ( null != this.Editor )
			{
				this.Editor.edSvc.CloseDropDown( );
			}
		}

		/// <summary>
		/// The localized label text replaces the placeholder and is measured on the next paint.
		/// </summary>
		private void ShadowEditorCtrl_Load(object sender, System.EventArgs e)
		{
			this.checkBox1.Text = Infragistics.UltraChart.Design.SR.GetString("SR_FLIP");
			this.text = Infragistics.UltraChart.Design.SR.GetString("SR_LABEL");
			this.button2.Text = Infragistics.UltraChart.Design.SR.GetString("SR_Cancel");
			this.button1.Text = Infragistics.UltraChart.Design.SR.GetString("SR_OK");		

			// The alignment editor is seeded from Component as ITextAlignment, a separate cast
			// from the ITextOrientation used elsewhere.
			this.stringAlignmentEditor = new StringAlignmentEditorControl();
			this.stringAlignmentEditor.Dock = DockStyle.Fill;
			this.stringAlignmentEditor.SetValue( this.Component as ITextAlignment );
			this.stringAlignmentEditor.ValueChanged += new EventHandler( this.stringAlignmentEditor_ValueChanged );
			this.panel2.Controls.Add( this.stringAlignmentEditor );
			
			// Leaving editAlignment unchecked keeps panel2 hidden when the editor opens.
			this.editAlignment.Checked = false;
		}

		/// <summary>
		/// New alignments change the label offsets and the side the handle sits on, so the preview
		/// is repainted.
		/// </summary>
		private void stringAlignmentEditor_ValueChanged(object sender, System.EventArgs e)
		{
			ITextAlignment ot = this.Component as ITextAlignment; 
			if ( null != ot )
			{				
				ot.HorizontalAlign = this.stringAlignmentEditor.HorizontalAlign;
				ot.VerticalAlign = this.stringAlignmentEditor.VerticalAlign;

				this.panel1.Invalidate();
			}
		}

		/// <summary>
		/// Shows or hides the alignment side panel and repaints the preview.
		/// </summary>
		private void editAlignment_CheckedChanged(object sender, System.EventArgs e)
		{
			this.panel2.Visible = this.editAlignment.Checked;
			this.panel1.Invalidate();
		}
	}
}
