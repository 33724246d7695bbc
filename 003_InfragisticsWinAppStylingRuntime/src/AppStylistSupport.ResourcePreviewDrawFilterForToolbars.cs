namespace Infragistics.Win.AppStyling.Runtime
{
	// Added a draw filter that draws stuff in the Copy From/Resources list in the
	// New style dialog that lets the user pick image when copying a style to
	// create the new style.
	// 
	// ------------------------------------------------------------------------
	internal class ResourcePreviewDrawFilterForToolbars : Infragistics.Win.IUIElementDrawFilter
	{
		/// <summary>
		/// Preview drawing is delegated here; a null value fails on the first matching item.
		/// </summary>
		private AppStylistSupport appStylistSupport = null;

		internal ResourcePreviewDrawFilterForToolbars( AppStylistSupport appStylistSupport )
		{
			this.appStylistSupport = appStylistSupport;
		}

		public Infragistics.Win.DrawPhase GetPhasesToFilter( ref Infragistics.Win.UIElementDrawParams drawParams )
		{
			// Don't just check for appearance but image as well. In other dialogs we are using
			// the equivalent class that checks for ImageUIElement so don't hard code it for appearance.
			// 
			if ( drawParams.Element is Infragistics.Win.ImageUIElementBase )
				return DrawPhase.BeforeDrawParent;

			return DrawPhase.None;
		}

		public bool DrawElement( Infragistics.Win.DrawPhase drawPhase, ref Infragistics.Win.UIElementDrawParams drawParams )
		{
			Infragistics.Win.UltraWinToolbars.ListToolItem lti = drawParams.Element.GetContext( typeof( Infragistics.Win.UltraWinToolbars.ListToolItem ) ) as Infragistics.Win.UltraWinToolbars.ListToolItem;
			if ( null == lti )
				return false;

			// Only the two resource lists get previews; other list tools keep their item images.
			if ( lti.ParentCollection.ListTool.Key != "ResourcesList" &&
				lti.ParentCollection.ListTool.Key != "CopyFromList"
				)
				return false;

			// Items whose Tag is not ResourceSettings fall back to normal drawing.
			Infragistics.Win.AppStyling.ResourceSettings resSettings = lti.Tag as Infragistics.Win.AppStyling.ResourceSettings;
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
