/*
 * Replaces the image in tree nodes with a preview of each node's resource appearance. The filter
 * intercepts image elements before their parent draws, and it paints the preview through the
 * shared AppStylistSupport.
 */
namespace Infragistics.Win.AppStyling.Runtime
{
	internal class ResourcePreviewDrawFilterForTrees : Infragistics.Win.IUIElementDrawFilter
	{
		private AppStylistSupport appStylistSupport = null;

		internal ResourcePreviewDrawFilterForTrees( AppStylistSupport appStylistSupport )
		{
			this.appStylistSupport = appStylistSupport;
		}

		public Infragistics.Win.DrawPhase GetPhasesToFilter( ref Infragistics.Win.UIElementDrawParams drawParams )
		{
			// Only elements that are ImageUIElement, or derive from it, reach DrawElement. All
			// other elements draw normally.
			if ( drawParams.Element is Infragistics.Win.ImageUIElement )
				return DrawPhase.BeforeDrawParent;

			return DrawPhase.None;
		}

		public bool DrawElement( Infragistics.Win.DrawPhase drawPhase, ref Infragistics.Win.UIElementDrawParams drawParams )
		{
			Infragistics.Win.UltraWinTree.UltraTreeNode node = drawParams.Element.GetContext( typeof( Infragistics.Win.UltraWinTree.UltraTreeNode ) ) as Infragistics.Win.UltraWinTree.UltraTreeNode;
			if ( null == node )
				return false;

			// Returning false lets nodes without ResourceSettings in their Tag draw their image as
			// usual.
			Infragistics.Win.AppStyling.ResourceSettings resSettings = node.Tag as Infragistics.Win.AppStyling.ResourceSettings;
			if ( null == resSettings )
				return false;

			appStylistSupport.DrawAppearancePreview( resSettings.Appearance, 
				drawParams.Graphics, 
				drawParams.Element.Rect );

			// Return true as we don't want the image to be drawn.
			// 
			return true;
		}
	}
}
