namespace Infragistics.Win.UltraWinGrid.Design
{
	/// <summary>
	/// Handles the FinderTool's CapturedControl event.
	/// </summary>
	public delegate void FinderControlEventHandler( object sender, FinderControlEventArgs e );
}
