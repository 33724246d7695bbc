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
        /// Runs after every other behavior: a label whose box reaches past the label area along the
        /// axis is moved back inside it, and boundsUsed becomes the area the labels' boxes cover.
        /// </summary>
        public override bool Apply( System.Drawing.Rectangle bounds, Infragistics.UltraChart.Core.IAdvanceAxis axis, AxisAppearance axisApp, AxisLabelInfoCollection labels,  out System.Drawing.Rectangle boundsUsed )
        {
            boundsUsed = bounds;
            if ( labels == null )
                return true;

            Infragistics.UltraChart.Core.Layers.Axis axisLayer = axis as Infragistics.UltraChart.Core.Layers.Axis;
            bool vertical = null != axisLayer && ( 0x00010000 & axisLayer.drawingStyle ) > 0;
            Rectangle used = Rectangle.Empty;

            foreach ( AxisLabelInfo labelInfo in labels )
            {
                if ( labelInfo.TextPrimitive == null )
                    continue;
                Rectangle r = labelInfo.TextPrimitive.bounds;
                if ( vertical )
                {
                    if ( r.Top < bounds.Top && r.Height <= bounds.Height ) r.Y = bounds.Top;
                    if ( r.Bottom > bounds.Bottom && r.Height <= bounds.Height ) r.Y = bounds.Bottom - r.Height;
                }
                else
                {
                    if ( r.Left < bounds.Left && r.Width <= bounds.Width ) r.X = bounds.Left;
                    if ( r.Right > bounds.Right && r.Width <= bounds.Width ) r.X = bounds.Right - r.Width;
                }
                labelInfo.TextPrimitive.bounds = r;
                used = used.IsEmpty ? r : Rectangle.Union( used, r );
            }

            if ( !used.IsEmpty )
                boundsUsed = used;
            return true;
        }
        #endregion Apply
    }
}
