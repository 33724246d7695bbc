/*
 * Provides two internal behaviors. DefaultPreAxisLabelLayoutBehavior gives each label a starting
 * rectangle and alignment. It maps the label's value to a pixel on the axis and centres an evenly
 * sized slot there using the base helpers. It keeps inner labels inside the label area, then
 * aligns the text from its rotation angle and the axis direction.
 * DefaultPostAxisLabelLayoutBehavior has constructors and cloning here. Both constructors set
 * UseOnlyToPreventCollisions to false, and both Clone methods copy the three base flags.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using Infragistics.UltraChart.Core;
using Infragistics.UltraChart.Core.Primitives;
using Infragistics.UltraChart.Core.Layers;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;



namespace Infragistics.UltraChart.Resources.Appearance
{
    #region DefaultAxisLabelLayoutBehavior
    internal class DefaultPreAxisLabelLayoutBehavior : AxisLabelLayoutBehavior
    {
        public DefaultPreAxisLabelLayoutBehavior()
            : this(null)
        {
        }

        public DefaultPreAxisLabelLayoutBehavior(IChartComponent chartComponent)
            : base(chartComponent)
        {
            // Overrides the base default of true; Clone later copies whatever value is current.
            this.UseOnlyToPreventCollisions = false;
        }
        public override bool Apply( System.Drawing.Rectangle bounds, Infragistics.UltraChart.Core.IAdvanceAxis axis, AxisAppearance axisApp, AxisLabelInfoCollection labels,  out System.Drawing.Rectangle boundsUsed )
        { 
            // This step never shrinks the label area, and retVal is never changed, so Apply always
            // reports success.
            boundsUsed = bounds;
            bool retVal = true;
            Infragistics.UltraChart.Core.Layers.Axis axisLayer = axis as Infragistics.UltraChart.Core.Layers.Axis;
            // vertical is true only for an Axis layer with the masked drawingStyle bit set. Any
            // other IAdvanceAxis counts as horizontal and is reported as Z2_Axis by GetAxisNumber.
            bool vertical =   null != axisLayer && ( 0x00010000 & axisLayer.drawingStyle ) > 0;
            Infragistics.UltraChart.Shared.Styles.AxisNumber axisNum = this.GetAxisNumber(axisLayer);
            
            // Computed once and shared by every label. When the slot count works out to zero it is
            // Size.Empty, which gives zero-sized rectangles.
            Size idealSize = this.GetIdealLabelSize( vertical, axisLayer, labels, bounds );
            #region Labels
            if ( labels != null )
            {
                for (int i = 0; i < labels.Count; i++)
                {
                    AxisLabelInfo labelInfo = labels[i];
                    // Labels with no text primitive or no value to map are left untouched.
                    if ( labelInfo.TextPrimitive != null && labelInfo.ValueToMap != null )
                    {
                        // axis.Map turns the label's value into a pixel position along the axis;
                        // the cast to int drops any fraction.
                        int pixelMid = (int)axis.Map( labelInfo.ValueToMap );
                        labelInfo.TextPrimitive.bounds = this.GetLabelBounds(pixelMid, vertical, bounds, idealSize.Width, idealSize.Height );
                        // bounds the ends to within the label area bounds
                        // except we want to leave the "over-hang" for the tick mark labels at 
                        // either end of the axis
                        if (i > 0 && i < labels.Count-1)
                            labelInfo.TextPrimitive.bounds.Intersect(bounds);

                        // lets take care of the label alignment based on this axis alignment.
                        int angle;
                        // Converts the orientation to degrees: 90 for left-facing, -90 for
                        // right-facing, 0 for horizontal, and the style's own RotationAngle for
                        // Custom or any other value.
                        switch ( labelInfo.TextPrimitive.labelStyle.Orientation )
                        { 
                            case TextOrientation.VerticalLeftFacing:
                                angle = 90;
                                break;
                            case TextOrientation.VerticalRightFacing:
                                angle = -90;
                                break;
                            case TextOrientation.Horizontal:
                                angle = 0;
                                break;
                            case TextOrientation.Custom:
                            default:
                                angle = labelInfo.TextPrimitive.labelStyle.RotationAngle;
                                break;
                        
                        }
                        labelInfo.TextPrimitive.labelStyle = labelInfo.TextPrimitive.labelStyle.Clone();
                        // Only exact quarter turns after % 360 are handled, and C# keeps the sign,
                        // so 450 becomes 90 and -450 becomes -90. Angles such as 45 keep their
                        // existing alignment.
                        switch ( angle % 360 )
                        { 
                            // Unrotated text on a horizontal axis is centred along its slot and
                            // set at the near edge; on a vertical axis its alignment is left as it
                            // was.
                            case 0:
                                if ( !vertical  )
                                {
                                    labelInfo.TextPrimitive.labelStyle.HorizontalAlign = StringAlignment.Center;
                                    labelInfo.TextPrimitive.labelStyle.VerticalAlign   = StringAlignment.Near;
                                }
                                break;
                            // 90 and -270 are the same quarter turn and share one alignment; the
                            // -90 and 270 case below mirrors it, using Near where this case uses
                            // Far.
                            case 90:
                            case -270:
                                if ( vertical )
                                {
                                    labelInfo.TextPrimitive.labelStyle.HorizontalAlign = StringAlignment.Center;
                                    labelInfo.TextPrimitive.labelStyle.VerticalAlign   = StringAlignment.Far;
                                }
                                else
                                {
                                    labelInfo.TextPrimitive.labelStyle.VerticalAlign = StringAlignment.Center;
                                    labelInfo.TextPrimitive.labelStyle.HorizontalAlign   = StringAlignment.Far;
                                }
                                break;
                            case -90:
                            case 270:
                                if ( vertical )
                                {
                                    labelInfo.TextPrimitive.labelStyle.HorizontalAlign = StringAlignment.Center;
                                    labelInfo.TextPrimitive.labelStyle.VerticalAlign   = StringAlignment.Near;
                                }
                                else
                                {
                                    labelInfo.TextPrimitive.labelStyle.VerticalAlign = StringAlignment.Center;
                                    labelInfo.TextPrimitive.labelStyle.HorizontalAlign   = StringAlignment.Near;
                                }
                                break;
                        }
                   
                    }
                }
            }
            #endregion // Labels
            return retVal;
        }
        protected override AxisLabelLayoutBehavior OnClone()
        {
            return this.Clone();
        }
        #region Clone
        /// <summary>
        /// Copies only the three base flags; the constructor's false for UseOnlyToPreventCollisions
        /// is then replaced by the source's value.
        /// </summary>
        public virtual DefaultPreAxisLabelLayoutBehavior Clone()
        {
            DefaultPreAxisLabelLayoutBehavior behavior = new DefaultPreAxisLabelLayoutBehavior(this.ChartComponent);
            behavior.Enabled = this.Enabled;
            behavior.EnableRollback = this.EnableRollback;
            behavior.UseOnlyToPreventCollisions = this.UseOnlyToPreventCollisions;
            return behavior;
        }
        #endregion // Clone
    }
    #endregion // DefaultAxisLabelLayoutBehavior

    #region DefaultPostAxisLabelLayoutBehavior
    internal partial class DefaultPostAxisLabelLayoutBehavior : AxisLabelLayoutBehavior
    {
        public DefaultPostAxisLabelLayoutBehavior()
            : this(null)
        {
        }

        public DefaultPostAxisLabelLayoutBehavior(IChartComponent chartComponent)
            : base(chartComponent)
        {
            this.UseOnlyToPreventCollisions = false;
        }

        protected override AxisLabelLayoutBehavior OnClone()
        {
            // Clone copies Enabled, EnableRollback and UseOnlyToPreventCollisions.
            return this.Clone();
        }

        #region Clone
        /// <summary>
        /// The copy shares the source's chart component, and each flag goes through its setter, so
        /// each copied flag also calls Invalidate.
        /// </summary>
        public virtual DefaultPostAxisLabelLayoutBehavior Clone()
        {
            DefaultPostAxisLabelLayoutBehavior behavior = new DefaultPostAxisLabelLayoutBehavior(this.ChartComponent);
            behavior.Enabled = this.Enabled;
            behavior.EnableRollback = this.EnableRollback;
            behavior.UseOnlyToPreventCollisions = this.UseOnlyToPreventCollisions;
            return behavior;
        }
        #endregion // Clone
    }
    #endregion // DefaultPostAxisLabelLayoutBehavior
}
