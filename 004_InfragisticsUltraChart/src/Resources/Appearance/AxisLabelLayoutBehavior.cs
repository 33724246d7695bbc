/*
 * Defines the abstract base for an axis label layout step and the ordered collection that holds
 * such steps. Each step has Enabled, EnableRollback and UseOnlyToPreventCollisions flags, which
 * default to true; their setters call Invalidate. Subclasses implement Apply to lay out labels
 * within given bounds and report the bounds used, and OnClone, which the ICloneable implementation
 * forwards to. GetIdealLabelSize and GetLabelBounds split the label area evenly and centre each
 * label on its mapped pixel. GetDefaultCollection builds a fixed chain that ends in a clip step.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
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
    #region AxisLabelLayoutBehavior
    /// <summary>
    /// A behavior built with the parameterless constructor has no component, so its property
    /// changes cause no invalidation until ChartComponent is set.
    /// </summary>
    [TypeConverter( typeof( Infragistics.UltraChart.Resources.Editor.ChartCollectionObjectConverter ) ) ]
    public abstract class AxisLabelLayoutBehavior: IProvideChartComponent, System.ICloneable
    {

        #region Constructor
        public AxisLabelLayoutBehavior(IChartComponent chartComponent)
        {
            this._ChartComponent = chartComponent;
        }

        public AxisLabelLayoutBehavior(): this(null)
        {
        }
        
        #endregion // Constructor

        #region EnableRollback

        /// <summary>
        /// All three flags default to true and are serialized only when false, matching their
        /// DefaultValue attributes.
        /// </summary>
        private bool _EnableRollback = true;
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Visible )]
        [DefaultValue( true )]
        [PersistenceMode( PersistenceMode.Attribute )]
        [NotifyParentProperty( true )]
        [LocalizedDescription("SR_20062_7")]
        public virtual bool EnableRollback
        { 
            get{ return this._EnableRollback;}
            set 
            { 
                this._EnableRollback = value;
                this.Invalidate();
            }
        } 
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeEnableRollback()
		{
			return this.EnableRollback == false;
		}
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
        public virtual void ResetEnableRollback()
        { 
            this.EnableRollback = true;			
        }
		
        #endregion //EnableRollback

        #region ChartComponent
        private IChartComponent _ChartComponent = null;

        [DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        [Browsable( false )]
        public virtual IChartComponent ChartComponent
        {
            get
            { 
                return this._ChartComponent;
            }
            set
            { 
                this._ChartComponent = value;
            }
        }
        #endregion // ChartComponent

        #region UseOnlyToPreventCollisions
        private bool _UseOnlyToPreventCollisions = true;
        [DefaultValue( true )]
        [LocalizedDescription("SR_20062_8")]
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Visible )]
        [PersistenceMode( PersistenceMode.Attribute )]
        [NotifyParentProperty( true )]
        public virtual bool UseOnlyToPreventCollisions
        { 
            get{ return this._UseOnlyToPreventCollisions;}
            set 
            { 
                this._UseOnlyToPreventCollisions = value;
                this.Invalidate();
            }
        } 
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeUseOnlyToPreventCollisions()
		{
			return this.UseOnlyToPreventCollisions == false;
		}
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
        public virtual void ResetUseOnlyToPreventCollisions()
        { 
            this.UseOnlyToPreventCollisions = true;			
        }
		

        #endregion // UseOnlyToPreventCollisions
        #region Enabled
        private bool _Enabled = true;
        [LocalizedDescription("SR_20062_9")]
        [DefaultValue( true )]
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Visible )]
        [PersistenceMode( PersistenceMode.Attribute )]
        [NotifyParentProperty( true )]
        public virtual bool Enabled
        { 
            get{ return this._Enabled;}
            set 
            { 
                this._Enabled = value;
                this.Invalidate();
            }
        } 
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeEnabled()
		{
			return this.Enabled == false;
		}
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetEnabled()
        { 
            this.Enabled = true;			
        }	
        #endregion // Enabled
        
        #region Invalidate
        /// <summary>
        /// Clears only the component's layer-level cache. With no component attached this does
        /// nothing.
        /// </summary>
        protected virtual void Invalidate()
        { 
            if ( this._ChartComponent != null )
                this._ChartComponent.Invalidate(CacheLevel.LayerLevelCache);
        }
        #endregion // Invalidate

        #region Apply
        /// <summary>
        /// ClipTextAxisLabelLayoutBehavior and DefaultPreAxisLabelLayoutBehavior both set
        /// boundsUsed to the incoming bounds and return true.
        /// </summary>
        public abstract bool Apply( System.Drawing.Rectangle bounds, Infragistics.UltraChart.Core.IAdvanceAxis axis, AxisAppearance axisApp, AxisLabelInfoCollection labels,  out System.Drawing.Rectangle boundsUsed );
        #endregion // Apply

        #region GetAxisNumber
        /// <summary>
        /// A null layer, which is what the 'as' cast gives for an axis that is not an Axis layer,
        /// is reported as Z2_Axis instead of throwing.
        /// </summary>
        protected virtual Infragistics.UltraChart.Shared.Styles.AxisNumber GetAxisNumber( Infragistics.UltraChart.Core.Layers.Axis axisLayer )
        { 
            if ( axisLayer == null )
                return Infragistics.UltraChart.Shared.Styles.AxisNumber.Z2_Axis;

            return axisLayer.AxisNumber;
        }
        #endregion // GetAxisNumber
        
        #region GetIdealLabelSize
        /// <summary>
        /// Splits the label area evenly along the axis direction (height for vertical, width
        /// otherwise) and keeps the full bounds size across it; null or empty labels give
        /// Size.Empty.
        /// </summary>
        protected virtual System.Drawing.Size GetIdealLabelSize( bool vertical, Infragistics.UltraChart.Core.Layers.Axis axisLayer, AxisLabelInfoCollection labels, System.Drawing.Rectangle bounds )
        {
            if ( labels == null || labels.Count == 0)
                return System.Drawing.Size.Empty;
            int labelCount;

            // For a set-label axis whose labels are not per series, the slot count comes from the
            // axis Maximum, not the collection size: Maximum + 1 for ContinuousData and Maximum
            // otherwise. For example, Maximum 4 with ContinuousData gives 5 slots.
            if (!labels.ForSeries && axisLayer is Infragistics.UltraChart.Core.Layers.SetLabelAxis)
            {
                if (((SetLabelAxis)axisLayer).axisType == SetLabelAxisType.ContinuousData)
                    labelCount = Convert.ToInt32(axisLayer.Maximum) + 1;
                else
                    labelCount = Convert.ToInt32(axisLayer.Maximum);
            }
            else
                labelCount = labels.Count;

            // Guards the divisions below, because Maximum can give zero slots even when labels is
            // not empty.
            if ( labelCount == 0 )
                return System.Drawing.Size.Empty;

            if ( vertical )
            { 
                // Vertical slots round up: a height of 100 over 3 labels gives 34, so the slots
                // together can overrun the bounds by a few pixels.
                Size labelSize = new Size(bounds.Width, (int)Math.Ceiling((double)(bounds.Height) / (double)labelCount));
                return labelSize;
            }
            else
            { 
                // Horizontal slots use integer division and round down: a width of 100 over 3
                // labels gives 33.
                Size labelSize = new Size(bounds.Width / labelCount, bounds.Height);
                return labelSize;
            }
        }
        #endregion // GetIdealLabelSize

        #region GetLabelBounds
        /// <summary>
        /// Centres an ideal-size rectangle on pixelMid along the axis and stretches it across the
        /// label area. Example: horizontal, pixelMid 50, idealWidth 33, area top 10 and height 20
        /// gives left 34, top 10, size 33 by 20.
        /// </summary>
        protected virtual System.Drawing.Rectangle GetLabelBounds( int pixelMid, bool vertical, System.Drawing.Rectangle labelAreaBounds, int idealWidth, int idealHeight )
        {
            int
                left, 
                top, 
                width, 
                height;
			
            if ( vertical )
            { 
                left = labelAreaBounds.Left;
                top  = pixelMid - (idealHeight / 2);
                width = labelAreaBounds.Width;
                height = idealHeight;
            }
            else
            { 
                left = pixelMid - (idealWidth / 2);
                top  = labelAreaBounds.Top;
                width = idealWidth;
                height = labelAreaBounds.Height;
            }

            return new System.Drawing.Rectangle( left, top, width, height);
        }
        #endregion // GetLabelBounds

        #region IClone implementation
        /// <summary>
        /// Explicit ICloneable entry point; it returns whatever the subclass's OnClone override
        /// produces.
        /// </summary>
        object System.ICloneable.Clone()
        { 
            return this.OnClone();   
        }
        protected abstract AxisLabelLayoutBehavior OnClone();
        
        #endregion //IClone implementation
    }
    #endregion //AxisLabelLayoutBehavior



    #region AxisLabelLayoutBehaviorCollection

    /// <summary>
    /// Names the designer collection editor that property grids use to edit this collection.
    /// </summary>
    [Editor( "Infragistics.UltraChart.Resources.Editor.AxisLabelLayoutBehaviorCollectionEditor, Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor) )]
    public class AxisLabelLayoutBehaviorCollection : ChartCollectionBase
    {

        #region Constructors
        public AxisLabelLayoutBehaviorCollection()
            : this(null)
        {
        }
        public AxisLabelLayoutBehaviorCollection(IChartComponent chartComponent)
            : base(chartComponent)
        {
        }
        #endregion
        #region AddRange

        /// <summary>
        /// Hands the array to the base AddItems; GetDefaultCollection uses this to append each
        /// three-behavior group.
        /// </summary>
        public virtual void AddRange(AxisLabelLayoutBehavior[] items)
        {
            base.AddItems(items);      
        }
        #endregion


        #region this

        /// <summary>
        /// Reading gives null when the stored item is not an AxisLabelLayoutBehavior, because of
        /// the 'as' cast.
        /// </summary>
        public virtual AxisLabelLayoutBehavior this[ int index ]
        {
            get 
            { 
                return this.GetItem( index) as AxisLabelLayoutBehavior; 
            }
            set
            { 
                this.SetItem( index, value);
            }
        }

        #endregion


		#region Add

		/// <summary>
		/// Adds the specified Behavior object to this collection
		/// </summary>
		/// <param name="Behavior">The AxisLabelLayoutBehavior object to add to the collection</param>
		/// <returns>The index of the newly added AxisLabelLayoutBehavior object</returns>
		public virtual int Add( AxisLabelLayoutBehavior Behavior ) 
		{
			return base.AddItem( Behavior );
		}
		#endregion


        #region GetDefaultCollection
        /// <summary>
        /// Creates new wrap, stagger and rotate instances on every call, so the two groups in the
        /// default collection are separate objects.
        /// </summary>
        private static AxisLabelLayoutBehavior[] GetRepeatingDefaultEffectsPart()
        { 
            WrapTextAxisLabelLayoutBehavior wrapText = new WrapTextAxisLabelLayoutBehavior();
            StaggerAxisLabelLayoutBehavior stagger = new StaggerAxisLabelLayoutBehavior();
            RotateAxisLabelLayoutBehavior rotate = new RotateAxisLabelLayoutBehavior();
            return new AxisLabelLayoutBehavior[] { wrapText, stagger, rotate };
        }
        public static AxisLabelLayoutBehaviorCollection GetDefaultCollection()
        { 
            return GetDefaultCollection(null);
        }
        /// <summary>
        /// labelsApp affects only the final clip step. Null, as passed by the parameterless
        /// overload, leaves clipping on.
        /// </summary>
        public static AxisLabelLayoutBehaviorCollection GetDefaultCollection(AxisLabelAppearanceBase labelsApp)
        { 
            AxisLabelLayoutBehaviorCollection behaviors = new AxisLabelLayoutBehaviorCollection();
            FontScalingAxisLabelLayoutBehavior fontScaling = new FontScalingAxisLabelLayoutBehavior();
            // The first font scaling step keeps the default minimum size of 7 and has rollback
            // turned off.
            fontScaling.EnableRollback = false;
            behaviors.Add(fontScaling);
            behaviors.AddRange(GetRepeatingDefaultEffectsPart());
            FontScalingAxisLabelLayoutBehavior smallerFontScaling = new FontScalingAxisLabelLayoutBehavior();
            smallerFontScaling.EnableRollback = false;
            // The second font scaling step lowers the minimum to 5.9, below the first step's
            // default of 7.
            smallerFontScaling.MinimumSize = 5.9f;
            behaviors.Add(smallerFontScaling);
            behaviors.AddRange(GetRepeatingDefaultEffectsPart());
            ClipTextAxisLabelLayoutBehavior clipText = new ClipTextAxisLabelLayoutBehavior();
            // Clipping stays on unless the labels use Custom orientation at an angle that is not a
            // multiple of 90. For example, 45 turns it off, while 180 or -90 leave it on.
            clipText.ClipText = labelsApp == null || 
                                (labelsApp.Orientation != TextOrientation.Custom ||
                                 labelsApp.OrientationAngle % 90 == 0); // if its not custom or its a factor of 90
                                                                                  // then its fine to clip.
            behaviors.Add(clipText);
            return behaviors;
        }
        #endregion

    }


    #endregion
}
