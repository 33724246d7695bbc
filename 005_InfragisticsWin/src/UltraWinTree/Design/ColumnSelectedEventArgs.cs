using System;

namespace Infragistics.Win.UltraWinTree.Design
{
    /// <summary>
    /// ColumnSelectedEventHandler delegate
    /// </summary>
    internal delegate void ColumnSelectedEventHandler(object sender, ColumnSelectedEventArgs e);    

    /// <summary>
    /// ColumnSelectedEventArgs class
    /// </summary>
    internal class ColumnSelectedEventArgs : EventArgs
	{
		/// <summary>
		/// Default constructor.
		/// </summary>
		/// <param name="forceScroll"></param>
		public ColumnSelectedEventArgs(bool forceScroll)
		{
			// Set only in the constructor; the property has no setter, so the value cannot change
			// after the event is raised.
			this.forceScroll = forceScroll;
		}

		bool forceScroll = false;
		/// <summary>
		/// Gets a value that determines whether the list view should attempt to force the scroll of the newly selected item.
		/// </summary>
		public bool ForceScroll
		{
			get { return this.forceScroll; }
		}
	}
}
