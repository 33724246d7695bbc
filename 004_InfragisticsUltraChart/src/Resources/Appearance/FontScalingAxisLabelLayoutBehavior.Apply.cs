using System;
using System.Drawing;
using Infragistics.UltraChart.Core;
using Infragistics.UltraChart.Core.Layers;

namespace Infragistics.UltraChart.Resources.Appearance
{
    public partial class FontScalingAxisLabelLayoutBehavior
    {
        #region Apply
        /// <summary>
        /// Shrinks the labels' font in half-point steps, down to MinimumSize (and first to MaximumSize
        /// when one is set), until the largest label fits the room each label has. With
        /// SameFontForAllLabels every label gets the size the largest needs; otherwise each label
        /// shrinks only as far as it needs itself. Returns whether the labels fit.
        /// </summary>
        public override bool Apply( System.Drawing.Rectangle bounds, Infragistics.UltraChart.Core.IAdvanceAxis axis, AxisAppearance axisApp, AxisLabelInfoCollection labels,  out System.Drawing.Rectangle boundsUsed )
        {
            boundsUsed = bounds;
            if ( labels == null || labels.Count == 0 )
                return true;

            Infragistics.UltraChart.Core.Layers.Axis axisLayer = axis as Infragistics.UltraChart.Core.Layers.Axis;
            bool vertical = null != axisLayer && ( 0x00010000 & axisLayer.drawingStyle ) > 0;
            Size room = this.GetIdealLabelSize( vertical, axisLayer, labels, bounds );

            if ( this.SameFontForAllLabels )
            {
                return this.Scale( labels, room, vertical );
            }

            bool allFit = true;
            foreach ( AxisLabelInfo label in labels )
            {
                if ( label.TextPrimitive == null )
                    continue;
                AxisLabelInfoCollection one = new AxisLabelInfoCollection();
                one.Add( label );
                allFit &= this.Scale( one, room, vertical );
            }
            return allFit;
        }

        private bool Scale( AxisLabelInfoCollection labels, Size room, bool vertical )
        {
            Font font = labels[0].TextPrimitive.labelStyle.Font;
            float size = font.SizeInPoints;
            if ( this.MaximumSize > 0 && size > this.MaximumSize )
                size = this.MaximumSize;

            while ( true )
            {
                foreach ( AxisLabelInfo label in labels )
                {
                    label.TextPrimitive.labelStyle = label.TextPrimitive.labelStyle.Clone();
                    label.TextPrimitive.labelStyle.Font = new Font( font.FontFamily, size, font.Style );
                }
                Size largest = this.GetLargestLabel( labels );
                bool fits = vertical
                    ? largest.Height <= room.Height && largest.Width <= room.Width
                    : largest.Width <= room.Width && largest.Height <= room.Height;
                if ( fits )
                    return true;
                if ( size - 0.5f < this.MinimumSize )
                    return false;
                size -= 0.5f;
            }
        }
        #endregion Apply
    }
}
