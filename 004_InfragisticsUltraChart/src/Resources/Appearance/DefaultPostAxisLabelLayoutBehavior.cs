using System;
using System.Drawing;
using Infragistics.UltraChart.Core;
using Infragistics.UltraChart.Core.Layers;

namespace Infragistics.UltraChart.Resources.Appearance
{
    internal partial class DefaultPostAxisLabelLayoutBehavior
    {
        #region Apply
        /// <summary>
        /// Runs after every other behavior: the labels stay on their ticks (the end labels keep their
        /// overhang past the label area), and boundsUsed becomes the area the labels' boxes cover.
        /// </summary>
        public override bool Apply( System.Drawing.Rectangle bounds, Infragistics.UltraChart.Core.IAdvanceAxis axis, AxisAppearance axisApp, AxisLabelInfoCollection labels,  out System.Drawing.Rectangle boundsUsed )
        {
            boundsUsed = bounds;
            if ( labels == null )
                return true;

            Rectangle used = Rectangle.Empty;

            foreach ( AxisLabelInfo labelInfo in labels )
            {
                if ( labelInfo.TextPrimitive == null )
                    continue;
                Rectangle r = labelInfo.TextPrimitive.bounds;
                used = used.IsEmpty ? r : Rectangle.Union( used, r );
            }

            if ( !used.IsEmpty )
                boundsUsed = used;
            return true;
        }
        #endregion Apply
    }
}
