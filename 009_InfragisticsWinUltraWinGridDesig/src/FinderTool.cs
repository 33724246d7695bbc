namespace Infragistics.Win.UltraWinGrid.Design
{
	using System;
	using System.ComponentModel;
	using System.Drawing;
	using System.Resources;
	using System.Runtime.InteropServices;
	using System.Reflection;
	using System.Windows.Forms;
	using System.Security;
	using Infragistics.Shared;

	/// <summary>
	/// Control used by expression builder. Provides capability to pick a control under the mouse.
	/// </summary>
	[ToolboxItem( false )]
	[DefaultEvent( "CapturedControl" )]
	public class FinderTool : Control
	{
		#region Member Variables

		private bool capturing = false;
		private Rectangle lastRect = Rectangle.Empty;
		private Cursor captureCursor = null;
		private System.IO.Stream imageStream = null;
		private Image image = null;

		#endregion // Member Variables

		#region Constructor

		/// <summary>
		/// Constructor.
		/// </summary>
		public FinderTool()
		{
			// Selectable is off so pressing the finder does not take focus. DoubleBuffer with
			// AllPaintingInWmPaint avoids flicker on the ResizeRedraw repaints.
			SetStyle( ControlStyles.ResizeRedraw, true );
			SetStyle( ControlStyles.UserMouse, true );
			SetStyle( ControlStyles.Selectable, false );
			SetStyle( ControlStyles.UserPaint, true );
			SetStyle( ControlStyles.AllPaintingInWmPaint, true );
			SetStyle( ControlStyles.DoubleBuffer, true );
		}

		#endregion // Constructor

		#region Dispose

		/// <summary>
		/// Overridden. Disposes of the control.
		/// </summary>
		/// <param name="disposing"></param>
		protected override void Dispose( bool disposing )
		{
			// End capturing.
			EndCapture( );

			// Dispose of cursor.
			if ( null != this.captureCursor )
			{
				this.captureCursor.Dispose( );
				this.captureCursor = null;
			}

			// Dispose of the image
			if ( null != this.image )
			{
				this.image.Dispose();
				this.image = null;
			}

			// Dispose of the image stream
			if ( null != this.imageStream )
			{
				// Image.FromStream needs its stream open for the image's lifetime, so the stream
				// is closed only after the image is disposed.
				this.imageStream.Close();
				this.imageStream = null;
			}

			base.Dispose ( disposing );
		}
		
		#endregion // Dispose

		#region Overrides

		/// <summary>
		/// Overridden. Called when mouse button is pressed down. Starts capturing.
		/// </summary>
		/// <param name="e"></param>
		protected override void OnMouseDown( MouseEventArgs e )
		{
			base.OnMouseDown( e );

			// Any other button cancels a capture in progress.
			if ( e.Button == MouseButtons.Left )
				this.StartCapture( );
			else
				this.EndCapture( );
		}

		/// <summary>
		/// Overridden. Called while mouse is moved. Calculates the rectangle of the current control the 
		/// mouse is hovering over.
		/// </summary>
		/// <param name="e"></param>
		protected override void OnMouseMove( MouseEventArgs e )
		{
			base.OnMouseMove( e );

			if ( this.capturing )
				this.ProcessCurrentPoint( );
		}

		/// <summary>
		/// Overridden. Called when mouse button is released. Ends capturing.
		/// </summary>
		/// <param name="e"></param>
		protected override void OnMouseUp( MouseEventArgs e )
		{
			base.OnMouseUp (e);

			// Only the left button's release ends capture. Releasing other buttons is ignored.
			if ( this.capturing && e.Button == MouseButtons.Left )
				this.EndCapture( );
		}

		/// <summary>
		/// Overridden.
		/// </summary>
		/// <param name="e"></param>
		protected override void OnPaint( PaintEventArgs e )
		{
			// Get the image.
			Image image = this.FinderImage;

			if ( null != image ) 
			{
				Rectangle rectClient = this.DisplayRectangle;
				// Centers the image, e.g. a 32x32 client with a 16x16 image draws at (8,8).
				Point pt = new Point( ( rectClient.Width - image.Width ) / 2, 
                    ( rectClient.Height - image.Height ) / 2 );
				e.Graphics.DrawImageUnscaled( image, pt );
			}

			base.OnPaint( e );
		}

		#endregion Overrides

		#region Properties

		#region CaptureCursor

		/// <summary>
		/// Cursor used while capturing.
		/// </summary>
		private Cursor CaptureCursor
		{
			get
			{
				if ( null == this.captureCursor )
				{
					// Load the manifest resources.
					Type type = typeof( FinderTool );
					System.IO.Stream stream = type.Assembly.GetManifestResourceStream( type, "Sight.cur" );

					if ( null != stream )
					{
						this.captureCursor = new Cursor( stream );
						// The Cursor has read the stream, so it can be closed at once. If the
						// resource is missing, this returns null and the load is retried on the
						// next access.
						stream.Close( );
					}
				}

				return this.captureCursor;
			}
		}

		#endregion // CaptureCursor

		#region FinderImage

		private Image FinderImage
		{
			get
			{
				if ( this.image == null )
				{
					// Load the manifest resources.
					Type type = typeof( FinderTool );
					this.imageStream = type.Assembly.GetManifestResourceStream( type, "FindTool.bmp" );
					this.image = Image.FromStream( this.imageStream );
				}

				return this.image;
			}
		}
		#endregion // FinderImage
		#region PreferredSize

		/// <summary>
		/// Indicates the preferred size of the control.
		/// </summary>
		private Size PreferredSize
		{
			get
			{
				// SetBoundsCore forces this size, so the control always stays 32x32.
				return new Size( 32, 32 );
			}
		}

		#endregion // PreferredSize

		#endregion // Properties

		#region Methods

		#region StartCapture

		private void StartCapture( )
		{
			// This shouldnt be called when already capturing.
			if ( this.capturing )
				this.EndCapture( );

			// Allow outside sources to cancel the event.
			CancelEventArgs e = new CancelEventArgs( false );
			this.OnCaptureStarted( e );
			// A cancelled start leaves the mouse uncaptured and the cursor unchanged.
			if ( e.Cancel )
				return;

			// Capture the mouse and start capturing.
			this.Capture = true;
			this.capturing = true;

			// Change the cursor.
			Cursor.Current = this.CaptureCursor;
		}

		#endregion // StartCapture

		#region EndCapture

		private void EndCapture( )
		{
			if ( !this.capturing )
				return;

			// Cleared before releasing capture so a re-entrant call returns early.
			this.capturing = false;

			// Release the capture.
			if ( this.Capture )
				this.Capture = false;

			// Do a final repaint and restore the cursor.
			this.DrawScreenRect( Rectangle.Empty );
			Cursor.Current = Cursors.Default;

			this.OnCaptureEnded( EventArgs.Empty );
		}

		#endregion // EndCapture

		#region ProcessCurrentPoint

		private void ProcessCurrentPoint( )
		{
			// Compute the point on screen and get the control under that point.
			Point pt = Control.MousePosition;
			Control control = ControlFromPoint( pt );

			// Notify of this change.
			FinderControlEventArgs e = new FinderControlEventArgs( control, pt );
			// The args' DisplayRectangle starts as the control's screen rectangle. A handler may change it.
			this.OnCapturedControl( e );
            
			// Repaint if the DisplayRectangle changed.
			this.DrawScreenRect( e.DisplayRectangle );
		}

		#endregion // ProcessCurrentPoint

		#region DrawScreenRect

		private void DrawScreenRect( Rectangle rect )
		{
			// Reversible frames invert the screen, so drawing the same rect twice would erase it.
			// The old frame is always removed before the new one is drawn.
			if ( rect == this.lastRect )
				return;

			// Remove the last rect from the screen.
			if ( !this.lastRect.IsEmpty )
				ControlPaint.DrawReversibleFrame( this.lastRect, SystemColors.Control, FrameStyle.Thick );
			
			// Update the last rect.
			this.lastRect = rect;

			// Draw the new rect on screen.
			if ( !this.lastRect.IsEmpty )
				ControlPaint.DrawReversibleFrame( this.lastRect, SystemColors.Control, FrameStyle.Thick );
		}

		#endregion // DrawScreenRect

		#region OnCaptureStarted

		/// <summary>
		/// Raises the CaptureStarted event.
		/// </summary>
		/// <param name="e"></param>
		protected virtual void OnCaptureStarted( CancelEventArgs e )
		{
			if ( null != this.CaptureStarted )
				this.CaptureStarted( this, e );
		}

		#endregion // OnCaptureStarted

		#region OnCaptureEnded

		/// <summary>
		/// Raises the CaptureEnded event.
		/// </summary>
		/// <param name="e"></param>
		protected virtual void OnCaptureEnded( EventArgs e )
		{
			if ( null != this.CaptureEnded )
				this.CaptureEnded( this, e );
		}

		#endregion // OnCaptureEnded

		#region OnCapturedControl

		/// <summary>
		/// Raises the CapturedControl event.
		/// </summary>
		/// <param name="e"></param>
		protected virtual void OnCapturedControl( FinderControlEventArgs e )
		{
			if ( null != this.CapturedControl )
				this.CapturedControl( this, e );
		}

		#endregion // OnCapturedControl

		#endregion // Methods

		#region Events

		/// <summary>
		/// Occurs when the where capturing is about to begin. Cancellable.
		/// </summary>
		public event CancelEventHandler CaptureStarted;

		/// <summary>
		/// Occurs when capturing has ended.
		/// </summary>
		public event EventHandler CaptureEnded;

		/// <summary>
		/// Occurs when user's mouse is no longer hovering over the same control and has moved to another control.
		/// </summary>
		public event FinderControlEventHandler CapturedControl;

		#endregion // Events

		#region Static Methods

		#region WindowFromPoint

		[DllImport( "user32" )]
		static extern IntPtr WindowFromPoint( int xPoint, int yPoint );

		#endregion // WindowFromPoint

		#region ControlFromPoint

		/// <summary>
		/// Returns the control from the specified point.
		/// </summary>
		/// <param name="pt">Point whose corresponding window is to be retrieved</param>
		/// <returns>Returns the control corresponding to the specified point.</returns>
		public static Control ControlFromPoint( Point pt )
		{
			// A SecurityException from the native call is treated like finding no control.
			try
			{
				return FinderTool.ControlFromPointUnsafe( pt );
			}
			catch ( SecurityException )
			{
				return null;
			}
		}

		private static Control ControlFromPointUnsafe( Point pt )
		{
			// WindowFromPoint expects screen coordinates, which Control.MousePosition supplies.
			IntPtr hWnd = WindowFromPoint( pt.X, pt.Y );
			if ( hWnd == IntPtr.Zero )
				return null;

			// Walks up the parent chain to a handle owned by a Control. Returns null for windows
			// with no matching Control.
			return Control.FromChildHandle( hWnd );
		}

		#endregion // ControlFromPoint

		#endregion // Static Methods

		#region SetBoundsCore

		/// <summary>
		/// Restricts the bounds of the control to a particular size.
		/// </summary>
		/// <param name="x"></param>
		/// <param name="y"></param>
		/// <param name="width"></param>
		/// <param name="height"></param>
		/// <param name="specified"></param>
		protected override void SetBoundsCore( int x, int y, int width, int height, BoundsSpecified specified )
		{
			// Apply the preferred size.
			Size size = this.PreferredSize;
			width = size.Width;
			height = size.Height;

			// Apply.
			base.SetBoundsCore( x, y, width, height, specified );
		}

		#endregion // SetBoundsCore
	}

	/// <summary>
	/// Event arguments corresponding to the CapturedControl event. Has two additional members to get the display 
	/// rectangle of the control and also the location where the mouse currently is.
	/// </summary>
	public class FinderControlEventArgs : System.Windows.Forms.ControlEventArgs
	{
		#region Member Variables

		private Rectangle rect = Rectangle.Empty;
		private Point pt = Point.Empty;

		#endregion // Member Variables

		#region Constructor

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="control">Control whose DisplayRectangle to provide via this event args.</param>
		/// <param name="pt">Point at which the mouse is currently at.</param>
		public FinderControlEventArgs( Control control, Point pt ) : base( control )
		{
			// The display rectangle starts as the control's screen rectangle, or empty if there is no control.
			this.pt = pt;

			if ( null != control )
			{
				if ( null != control.Parent )
					this.rect = control.Parent.RectangleToScreen( control.Bounds );
				else
					this.rect = control.Bounds;
			}
		}

		#endregion // Constructor

		#region Properties

		#region DisplayRectangle

		/// <summary>
		/// Returns the on screen rectangle of the control.
		/// </summary>
		public Rectangle DisplayRectangle
		{
			get{ return this.rect; }
			set{ this.rect = value; }
		}

		#endregion // DisplayRectangle

		#region ScreenLocation

		/// <summary>
		/// Returns the current mouse location.
		/// </summary>
		public Point ScreenLocation
		{
			get{ return this.pt; }
		}

		#endregion // ScreenLocation

		#endregion // Properties
	}
}
