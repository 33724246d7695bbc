/*
 * Fills a grid's main UI element with a centered, wrapped warning message when the grid's Tag
 * holds true, and otherwise leaves element creation alone.
 */
using Infragistics.Win;

namespace Infragistics.Win.UltraWinListView.Design
{
	/// <summary>
	/// Illustrates UIElement level design time support.
	/// </summary>
	internal class GridWarningMessageCreationFilter : IUIElementCreationFilter
	{
		#region Member Variables

		private string message; 

		#endregion // Member Variables		

		internal GridWarningMessageCreationFilter( string message )
		{
			this.message = message;
		}

		/// <summary>
		/// Called after child elements are created.
		/// </summary>
		public void AfterCreateChildElements( UIElement parent )
		{	
		}

		/// <summary>
		/// Called before child elements are created.
		/// </summary>
		public bool BeforeCreateChildElements( UIElement parent )
		{
			if ( parent is UltraWinGrid.UltraGridUIElement )
			{
				UltraWinGrid.UltraGrid grid =  parent.Control as UltraWinGrid.UltraGrid;
				// Tag is read as a boolean flag, and only a true value swaps in the warning and
				// returns true once the element has been filled here.
				if ( null != grid.Tag && (bool)grid.Tag )
				{
					this.ReplaceWithWarningText( parent, this.message );
					return true;
				}

			}

			return false;
		}

		public void ReplaceWithWarningText( UIElement parent, string text )
		{
			// Clearing first leaves the text element as the only child, sized to the area inside
			// the parent's borders.
			parent.ChildElements.Clear( );
			TextUIElement textEle = new TextUIElement( parent, text );
			textEle.TextHAlign = Infragistics.Win.HAlign.Center;
			textEle.TextVAlign = Infragistics.Win.VAlign.Middle;
			textEle.Rect = parent.RectInsideBorders;
			textEle.WrapText = true;
			parent.ChildElements.Add( textEle );
		}
	}
}
