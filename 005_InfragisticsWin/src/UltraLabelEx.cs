/*
 * Provides an internal label control whose Style property can switch its colors to one of two
 * predefined navigation-pane group header palettes. Setting Style validates the value, stores it
 * and marks the control's child UI elements dirty. ResolveAppearance then fills in back colors, a
 * forward-diagonal gradient and a fore color for the chosen style. It does this only for
 * properties the caller requested that are not already set, and removes each filled property from
 * the request before handing the rest to the base label's resolution.
 */
using System;
using Infragistics.Win;
using System.ComponentModel;

namespace Infragistics.Win
{
	/// <summary>
	/// Specifies predefined variations of UltraLabelEx
	/// </summary>
	internal enum UltraLabelExStyle
	{
		/// <summary>
		/// The default style
		/// </summary>
		Default,

		/// <summary>
		/// Styles the header with the Office2003 Outlook Nav Pane styled Current group colors.
		/// </summary>
		Office2003OutlookNavPaneCurrentGroupHeader,

		/// <summary>
		/// Styles the header with the Office2003 Outlook Nav Pane styled group colors
		/// </summary>
		Office2003OutlookNavPaneGroupHeader
	};

	/// <summary>
	/// Inheriting from UltraLabel to expose Appearance to internal children
	/// </summary>
    [ToolboxItem(false)]
    internal class UltraLabelEx : Infragistics.Win.Misc.UltraLabel
	{
		/// <summary>
		/// Default Constructor
		/// </summary>
		public UltraLabelEx( ) : base( )
		{
		}



        /// <summary>
        /// Read by ResolveAppearance on each resolution; Default applies no overrides and leaves
        /// resolution entirely to the base label.
        /// </summary>
        private UltraLabelExStyle style = UltraLabelExStyle.Default;
		/// <summary>
		/// Style of UltraLabel
		/// </summary>
		[DefaultValue(UltraLabelExStyle.Default)]
		public UltraLabelExStyle Style
		{
			get { return this.style; }
			set 
			{
				// Assigning the current value returns before validation, so no elements are
				// dirtied needlessly.
				if ( this.style == value )
					return;

				// Any integer can be cast to the enum, so values outside the declared members are
				// rejected here with an exception, and the stored style stays unchanged.
				if ( false == System.Enum.IsDefined( typeof( UltraLabelExStyle ), value ) )
					throw new System.ComponentModel.InvalidEnumArgumentException( "Invalid value for UltraLabelEx Style!", (int) value, typeof( Infragistics.Win.UIElementBorderStyle ) );

				this.style = value;
				// Dirtying the child elements makes them rebuild, so the new style's colors take
				// effect instead of the previously resolved ones.
				this.ControlUIElement.DirtyChildElements( true );
			}
		}

        /// <summary>
        /// Called to get the current resolved appearance for an object
        /// </summary>
        /// <param name="appearance"></param>
        /// <param name="requestedProps"></param>
        public override void ResolveAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
        {
            // Intercept the style we want and apply overrides.
            //
            switch (this.style)
            {
                case UltraLabelExStyle.Office2003OutlookNavPaneCurrentGroupHeader:
                    // A property already set in the incoming appearance keeps its value, and one
                    // not requested is left alone; the style only fills gaps.
                    if (!appearance.HasPropertyBeenSet(AppearancePropFlags.BackColor) && (0 != ((int)(AppearancePropFlags.BackColor & requestedProps))))
                    {
                        appearance.BackColor = Office2003Colors.OutlookNavPaneCurrentGroupHeaderGradientLight;
                        // Clearing the bit tells the base resolution this property is already
                        // resolved, so it does not overwrite the style color. For example,
                        // requesting BackColor and ForeColor with nothing set fills both here and
                        // passes neither bit on to the base.
                        requestedProps &= ~AppearancePropFlags.BackColor;
                    }

                    if (!appearance.HasPropertyBeenSet(AppearancePropFlags.BackColor2) && (0 != ((int)(AppearancePropFlags.BackColor2 & requestedProps))))
                    {
                        appearance.BackColor2 = Office2003Colors.OutlookNavPaneCurrentGroupHeaderGradientDark;
                        requestedProps &= ~AppearancePropFlags.BackColor2;
                    }

                    if (!appearance.HasPropertyBeenSet(AppearancePropFlags.BackGradientStyle) && (0 != ((int)(AppearancePropFlags.BackGradientStyle & requestedProps))))
                    {
                        appearance.BackGradientStyle = GradientStyle.ForwardDiagonal;
                        requestedProps &= ~AppearancePropFlags.BackGradientStyle;
                    }

                    if (!appearance.HasPropertyBeenSet(AppearancePropFlags.ForeColor) && (AppearancePropFlags.ForeColor == (AppearancePropFlags.ForeColor & requestedProps)))
                    {
                        appearance.ForeColor = Office2003Colors.OutlookNavPaneCurrentGroupHeaderForecolor;
                        requestedProps &= ~AppearancePropFlags.ForeColor;
                    }
                    break;

                // Same fill-and-clear rules as the current group case, but with the non-current
                // group header palette; the gradient direction is the same.
                case UltraLabelExStyle.Office2003OutlookNavPaneGroupHeader:
                    if (!appearance.HasPropertyBeenSet(AppearancePropFlags.BackColor) && (0 != ((int)(AppearancePropFlags.BackColor & requestedProps))))
                    {
                        appearance.BackColor = Office2003Colors.OutlookNavPaneGroupHeaderGradientLight;
                        requestedProps &= ~AppearancePropFlags.BackColor;
                    }

                    if (!appearance.HasPropertyBeenSet(AppearancePropFlags.BackColor2) && (0 != ((int)(AppearancePropFlags.BackColor2 & requestedProps))))
                    {
                        appearance.BackColor2 = Office2003Colors.OutlookNavPaneGroupHeaderGradientDark;
                        requestedProps &= ~AppearancePropFlags.BackColor2;
                    }

                    if (!appearance.HasPropertyBeenSet(AppearancePropFlags.BackGradientStyle) && (0 != ((int)(AppearancePropFlags.BackGradientStyle & requestedProps))))
                    {
                        appearance.BackGradientStyle = GradientStyle.ForwardDiagonal;
                        requestedProps &= ~AppearancePropFlags.BackGradientStyle;
                    }

                    if (!appearance.HasPropertyBeenSet(AppearancePropFlags.ForeColor) && (AppearancePropFlags.ForeColor == (AppearancePropFlags.ForeColor & requestedProps)))
                    {
                        appearance.ForeColor = Office2003Colors.OutlookNavPaneGroupHeaderForecolor;
                        requestedProps &= ~AppearancePropFlags.ForeColor;
                    }
                    break;

                default:
                    break;
            }
            // Always called, including for Default, to resolve whatever requested properties
            // remain after the overrides above.
            base.ResolveAppearance(ref appearance, ref requestedProps);
        }        
    }
}
