using System;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTree.Design
{
    internal delegate void InitializeDragCursorEventHandler(object sender, InitializeDragCursorEventArgs e);

    /// <summary>
    /// InitializeDragCursorEventArgs class
    /// </summary>
    internal class InitializeDragCursorEventArgs : EventArgs
	{
		/// <summary>
		/// Default constructor.
		/// </summary>
		/// <param name="dropCursor"></param>
		public InitializeDragCursorEventArgs(Cursor dropCursor)
		{
            this.dragDropCursor = dropCursor;
		}

		/// <summary>
		/// Handlers may replace this cursor; the raiser reads it back after the event to use as
		/// drag feedback.
		/// </summary>
		private Cursor dragDropCursor;
		/// <summary>
		/// Gets or sets the cursor used to provide visual feedback while dragging.
		/// </summary>
		public Cursor DragCursor
		{
			get { return this.dragDropCursor; }
            set { this.dragDropCursor = value; }
		}
	}
}
