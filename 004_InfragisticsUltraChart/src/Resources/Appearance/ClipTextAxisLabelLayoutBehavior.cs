/*
 * Applies final text settings to each laid-out label. It copies the label style and writes this
 * behavior's ClipText and Trimming values into it. When HideText is on, it blanks any label whose
 * measured text height exceeds the room its bounds give across the text. Apply never changes the
 * bounds and returns true. The ClipText and HideText setters invalidate the chart's layer cache,
 * but the Trimming setter does not.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Web.UI;
using Infragistics.UltraChart.Core;
using Infragistics.UltraChart.Core.Primitives;
using Infragistics.UltraChart.Core.Layers;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Shared.Styles;


namespace Infragistics.UltraChart.Resources.Appearance
{
    /// <summary>
    /// Clips the labels based on the available space.
    /// </summary>
    public class ClipTextAxisLabelLayoutBehavior : AxisLabelLayoutBehavior
    { 

        #region Constructor
        public ClipTextAxisLabelLayoutBehavior(IChartComponent chartComponent)
            : base(chartComponent)
        {
        }

        public ClipTextAxisLabelLayoutBehavior()
            : this(null)
        {
        }
        #endregion // Constructor

        #region Trimming
        /// <summary>
        /// Defaults to ellipsis trimming; the DefaultValue attribute, ShouldSerializeTrimming and
        /// ResetTrimming all use the same value.
        /// </summary>
        private StringTrimming _Trimming = StringTrimming.EllipsisCharacter;

        [PersistenceMode(PersistenceMode.Attribute)]
        [LocalizedDescription("SR_20062_10")]
        [DefaultValue(StringTrimming.EllipsisCharacter)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [NotifyParentProperty(true)]
        public virtual StringTrimming Trimming
        {
            get
            {
                return this._Trimming;
            }
            set
            {
                this._Trimming = value;
                // this alone shouldn't effect layout so don't invalidate
            }
        }
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        protected virtual bool ShouldSerializeTrimming()
        {
            return this.Trimming != StringTrimming.EllipsisCharacter;
        }
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual void ResetTrimming()
        {
            this.Trimming = StringTrimming.EllipsisCharacter;
        }

        #endregion // Trimming

        #region ClipText
        /// <summary>
        /// Defaults to true; GetDefaultCollection sets it to false for labels at a custom angle
        /// that is not a multiple of 90.
        /// </summary>
        private bool _ClipText = true;

        [LocalizedDescription("SR_20062_23")]
        [DefaultValue(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [PersistenceMode(PersistenceMode.Attribute)]
        [NotifyParentProperty(true)]
        public virtual bool ClipText
        {
            get{ return this._ClipText;}
            set 
            { 
                this._ClipText = value;
                this.Invalidate();
            }
        } 
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeClipText()
		{
			return !this._ClipText;
		}
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
        public virtual void ResetClipText()
        { 
            this.ClipText = true;			
        }
		
        #endregion // ClipText
        
        #region HideText
        /// <summary>
        /// Defaults to true, so labels that cannot fit are blanked unless this is turned off.
        /// </summary>
        private bool _HideText = true;

        [LocalizedDescription("SR_20062_24")]
        [DefaultValue(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [PersistenceMode(PersistenceMode.Attribute)]
        [NotifyParentProperty(true)]
        public virtual bool HideText
        { 
            get{ return this._HideText;}
            set 
            { 
                this._HideText = value;
                this.Invalidate();
            }
        } 
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeHideText()
		{
			return this._HideText == false;
		}
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
        public virtual void ResetHideText()
        { 
            this.HideText = true;			
        }
		
        #endregion // HideText

        #region Apply
        /// <summary>
        /// Expects a non-null labels collection, because the loop does not check it. Labels without
        /// a TextPrimitive are skipped.
        /// </summary>
        public override bool Apply( System.Drawing.Rectangle bounds, Infragistics.UltraChart.Core.IAdvanceAxis axis, AxisAppearance axisApp, AxisLabelInfoCollection labels,  out System.Drawing.Rectangle boundsUsed )
        { 
            foreach(AxisLabelInfo labInfo in labels)
            {
                if ( labInfo.TextPrimitive != null)
                {
                    // clone the label style so we don't modify it
                    labInfo.TextPrimitive.labelStyle = labInfo.TextPrimitive.labelStyle.Clone();
                    // Both values are written every time, replacing whatever the copied style
                    // held.
                    labInfo.TextPrimitive.labelStyle.ClipText = this.ClipText;
                    labInfo.TextPrimitive.labelStyle.Trimming = this.Trimming;

                    if (this.HideText)
                    {
                        // Measures the label's current text in its current style font; only the
                        // height of the result is used below.
                        SizeF textSize = Infragistics.UltraChart.Core.Util.Platform.GetStringSizePixels(labInfo.TextPrimitive.GetTextString(), labInfo.TextPrimitive.labelStyle.Font);

                        // Orientation alone decides which bound is compared. Custom orientation
                        // matches no case, so a custom-angled label is never blanked here.
                        switch (labInfo.TextPrimitive.labelStyle.Orientation)
                        {
                            case TextOrientation.Horizontal:

                                // For horizontal text the floored height is compared with the
                                // bounds height. Example: text 14.7 high floors to 14, so it fits
                                // a 14-pixel box but not a 13-pixel one.
                                if ((int)Math.Floor(textSize.Height) <= labInfo.TextPrimitive.bounds.Height)
                                    continue; // this label fits around the newly assigning bounds ok
                                else
                                    labInfo.TextPrimitive.SetTextString(""); // this label will not fit
                                break;
                            case TextOrientation.VerticalRightFacing:	
                            case TextOrientation.VerticalLeftFacing:	
                                // Vertical text runs sideways, so its height is compared with the
                                // bounds width.
                                if ((int)Math.Floor(textSize.Height) <= labInfo.TextPrimitive.bounds.Width)
                                    continue; // this label fits around the newly assigning bounds ok
                                else
                                    labInfo.TextPrimitive.SetTextString(""); // this label will not fit

                                break;
                        }
                    }
                }
            }

            // Clipping does not change the space consumed, so the input bounds are reported back.
            boundsUsed = bounds;

            return true;
        }
        #endregion // Apply

        #region ToString
        public override string ToString()
        { 
            return "ClipText Behavior";
        }
        #endregion // ToString

        #region OnClone
        protected override AxisLabelLayoutBehavior OnClone()
        {
            return this.Clone();
        }

        #region Clone
        /// <summary>
        /// The copy is built on the same component through the public setters, so copying ClipText
        /// and HideText also calls Invalidate.
        /// </summary>
        public virtual ClipTextAxisLabelLayoutBehavior Clone()
        {
            ClipTextAxisLabelLayoutBehavior behavior = new ClipTextAxisLabelLayoutBehavior(this.ChartComponent);
            behavior.Enabled = this.Enabled;
            behavior.EnableRollback = this.EnableRollback;
            behavior.UseOnlyToPreventCollisions = this.UseOnlyToPreventCollisions;
            behavior.Trimming = this.Trimming;
            behavior.ClipText = this.ClipText;
            behavior.HideText = this.HideText;
            return behavior;
        }
        #endregion // Clone

        #endregion // OnClone
    }
}
