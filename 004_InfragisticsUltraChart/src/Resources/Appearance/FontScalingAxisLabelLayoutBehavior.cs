/*
 * Configures a font scaling step with a minimum font size, a maximum font size and a flag for
 * using one font on all labels. MinimumSize defaults to 7 and MaximumSize to -1. Each setter
 * invalidates the chart component's layer cache. The public constructors all route to one private
 * constructor, passing either explicit sizes or the defaults. GetLargestLabel finds the largest
 * measured label width and height. Clone copies all six settings onto a new instance that shares
 * the chart component.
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

namespace Infragistics.UltraChart.Resources.Appearance
{
    #region FontScalingAxisLabelLayoutBehavior
    public partial class FontScalingAxisLabelLayoutBehavior: AxisLabelLayoutBehavior
    {
        #region ToString
        public override string ToString()
        { 
            return "Font Scaling Behavior";
        }
        #endregion // ToString
        #region Constants
        /// <summary>
        /// Shared by the field initializer, the DefaultValue attribute, ShouldSerializeMinimumSize,
        /// ResetMinimumSize and the default constructors.
        /// </summary>
        internal const float  MINIMUM_SIZE_DEFAULT = 7f;
        /// <summary>
        /// Plays the same role for MaximumSize; ShouldSerializeMaximumSize compares against it
        /// exactly.
        /// </summary>
        internal const float MAXIMUM_SIZE_DEFAULT = -1;
        #endregion // Constants

        #region SameFontForAllLabels 

        private bool _SameFontForAllLabels = true;

        [LocalizedDescription("SR_20062_12")]
        [DefaultValue( true )]
        [PersistenceMode( PersistenceMode.Attribute )]
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Visible )]
        [NotifyParentProperty( true )]
        public virtual bool SameFontForAllLabels
        { 
            get{ return this._SameFontForAllLabels;}
            set 
            { 
                this._SameFontForAllLabels = value;
                this.Invalidate();
            }
        } 
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeSameFontForAllLabels()
		{
			return this._SameFontForAllLabels == false;
		}
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
        public virtual void ResetSameFontForAllLabels()
        { 
            this.SameFontForAllLabels = true;			
        }
		
        #endregion //SameFontForAllLabels


        #region MinimumSize
        private float _MinimumSize = MINIMUM_SIZE_DEFAULT;
        [PersistenceMode( PersistenceMode.Attribute )]
        [DefaultValue( MINIMUM_SIZE_DEFAULT )]
        [LocalizedDescription("SR_20062_13")]
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Visible )]
        [NotifyParentProperty( true )]
        public virtual float MinimumSize
        { 
            get{ return this._MinimumSize;}
            set 
            {
                this._MinimumSize = value;
                this.Invalidate();
            }
        } 
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeMinimumSize()
		{
			// Exact float comparison: the 5.9 set by GetDefaultCollection is serialized, and only
			// exactly 7 is treated as the default.
			return this._MinimumSize != MINIMUM_SIZE_DEFAULT;
		}
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
        public virtual void ResetMinimumSize()
        { 
            this.MinimumSize = MINIMUM_SIZE_DEFAULT;			
        }	
        #endregion // MinimumSize

        #region MaximumSize
        private float _MaximumSize = MAXIMUM_SIZE_DEFAULT;
        [DefaultValue( MAXIMUM_SIZE_DEFAULT )]
        [LocalizedDescription("SR_20062_14")]
        [PersistenceMode( PersistenceMode.Attribute )]
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Visible )]
        [NotifyParentProperty( true )]
        public virtual float MaximumSize
        { 
            get { return this._MaximumSize; }
            set 
            { 
                this._MaximumSize = value;
                this.Invalidate();
            }
        } 
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeMaximumSize()
		{
			return this._MaximumSize != MAXIMUM_SIZE_DEFAULT;
		}
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
        public virtual void ResetMaximumSize()
        { 
            this.MaximumSize = MAXIMUM_SIZE_DEFAULT;			
        }		
        #endregion // MaximumSize

        #region Constructor
        /// <summary>
        /// Writes the fields directly instead of using the setters, so constructing an instance
        /// never calls Invalidate.
        /// </summary>
        private FontScalingAxisLabelLayoutBehavior(float minimumSize, float maximumSize, IChartComponent chartComponent)
            : base(chartComponent)
        {
            this._MinimumSize = minimumSize;
            this._MaximumSize = maximumSize;
        }

        public FontScalingAxisLabelLayoutBehavior(float minimumSize, float maximumSize)
            : this(minimumSize, maximumSize, null)
        {
        }

        public FontScalingAxisLabelLayoutBehavior(IChartComponent chartComponent)
            : this(MINIMUM_SIZE_DEFAULT, MAXIMUM_SIZE_DEFAULT, chartComponent)
        {
        }

        public FontScalingAxisLabelLayoutBehavior()
            : this(MINIMUM_SIZE_DEFAULT, MAXIMUM_SIZE_DEFAULT, null)
        {
        }

        #endregion // Constructor

        #region Implementation

        #region GetLargestLabel
        /// <summary>
        /// Both maxima start at int.MinValue, so an empty collection returns a Size of int.MinValue
        /// by int.MinValue, not Size.Empty. Each label needs a TextPrimitive, since it is used
        /// without a null check.
        /// </summary>
        private System.Drawing.Size GetLargestLabel(AxisLabelInfoCollection labels)
        { 
            int maxWidth = int.MinValue;
            int maxHeight = int.MinValue;

            foreach (AxisLabelInfo label in labels)
            {
                // Width and height are tracked separately, so the result can pair one label's
                // width with another's height. Example: rectangles of 40x10 and 20x15 give 40x15.
                System.Drawing.Rectangle rect = label.TextPrimitive.GetActualBounds();
                maxWidth = Math.Max(rect.Width, maxWidth);
                maxHeight = Math.Max(rect.Height, maxHeight);
            }

            return new Size(maxWidth, maxHeight);
        }
        #endregion // GetLargestLabel


        #endregion //Implementation

        #region OnClone
        protected override AxisLabelLayoutBehavior OnClone()
        {
            return this.Clone();
        }

        #region Clone
        /// <summary>
        /// Starts from the component constructor with the default sizes, then the setters overwrite
        /// them, and each setter call invalidates the shared component.
        /// </summary>
        protected virtual FontScalingAxisLabelLayoutBehavior Clone()
        {
            FontScalingAxisLabelLayoutBehavior behavior = new FontScalingAxisLabelLayoutBehavior(this.ChartComponent);
            behavior.Enabled = this.Enabled;
            behavior.EnableRollback = this.EnableRollback;
            behavior.UseOnlyToPreventCollisions = this.UseOnlyToPreventCollisions;
            behavior.MaximumSize = this.MaximumSize;
            behavior.MinimumSize = this.MinimumSize;
            behavior.SameFontForAllLabels = this.SameFontForAllLabels;
            return behavior;
        }
        #endregion // Clone

        #endregion OnClone
    }
    #endregion // FontScalingAxisLabelLayoutBehavior
}
