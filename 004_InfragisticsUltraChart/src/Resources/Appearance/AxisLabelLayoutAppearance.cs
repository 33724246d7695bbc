/*
 * Holds the label layout settings for an axis: a Behavior flag value, an ordered collection of
 * layout behaviors, and an integer Padding that defaults to 2. Each value-changing path, including
 * the Behavior and Padding setters and SetBehaviorCollection, finishes with UpdateAll(false, true)
 * on the base class. The ShouldSerializeX and ResetX pairs follow the designer convention of
 * writing a value only when it differs from its default. Reset and ShouldSerialize combine all
 * three pairs. Clone builds a new instance on the same component and copies each value into it.
 */
namespace Infragistics.UltraChart.Resources.Appearance
{
	using System;
	using System.Drawing.Design;
    using System.Web.UI;    
    using System.ComponentModel;
	using System.ComponentModel.Design;
	using System.Timers;
	using System.Windows.Forms;
	using Infragistics.UltraChart.Core;
	using Infragistics.UltraChart.Core.Appearance;
	using Infragistics.UltraChart.Core.Events;
	using Infragistics.UltraChart.Resources;
	using Infragistics.UltraChart.Core.Util;
	using Infragistics.UltraChart.Shared;
	using Infragistics.UltraChart.Shared.Styles;
	using Infragistics.UltraChart.Shared.Events;    

    [TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))]
    public class AxisLabelLayoutAppearance : ChartAppearance
    {
        /// <summary>
        /// Default for Padding, shared by the field initializer, the DefaultValue attribute,
        /// ShouldSerializePadding and ResetPadding, so changing it moves all four together.
        /// </summary>
        private const int PADDING_DEFAULT = 2;
        public AxisLabelLayoutAppearance(): this(null)
        {
        }


        public AxisLabelLayoutAppearance(IChartComponent chartComponent): base(chartComponent)
        { 
        }

        #region Behavior
        /// <summary>
        /// Starts at None, which matches the DefaultValue attribute and ResetBehavior;
        /// ShouldSerializeBehavior depends on that match to skip default output.
        /// </summary>
        private Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors _Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.None;
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [DefaultValue(Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.None)]
        [PersistenceMode(PersistenceMode.Attribute)]
        [NotifyParentProperty(true)]
        [LocalizedDescription("SR_20062_4")]
        public virtual Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors Behavior
        {
            get
            { 
                return this._Behavior;
            }
            // Every assignment runs UpdateAll, even when the value is unchanged; ResetBehavior and
            // Clone both come through here.
            set
            { 
                this._Behavior = value;
                // make everything else be marked as dirty
                this.UpdateAll(false, true);
            }
        }
        [EditorBrowsable(EditorBrowsableState.Never)]
        protected virtual bool ShouldSerializeBehavior()
        { 
            // Serialized only when Behavior differs from None.
            return null != this && this.Behavior != Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.None;
        }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void ResetBehavior()
        { 
            this.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.None;
        }
        #endregion // Behavior
        
        #region BehaviorCollection
        /// <summary>
        /// Created empty and without a component; the property has no setter, so replacing it goes
        /// through SetBehaviorCollection, which also binds the component.
        /// </summary>
        private AxisLabelLayoutBehaviorCollection _BehaviorCollection = new AxisLabelLayoutBehaviorCollection();
        [NotifyParentProperty(true)]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [LocalizedDescription("SR_20062_5")]
        public virtual AxisLabelLayoutBehaviorCollection BehaviorCollection
        {
			get
			{
                return this._BehaviorCollection;
			}
		}
        [EditorBrowsableAttribute( EditorBrowsableState.Never )]
        protected virtual bool ShouldSerializeBehaviorCollection() 
        {
		    // An empty collection is not written out, so a collection cleared by
		    // ResetBehaviorCollection round-trips as no content.
		    if ( this.BehaviorCollection == null )
			    return false;
		    if ( this.BehaviorCollection.Count == 0 )
			    return false;
		    return true;
	    }
        [EditorBrowsableAttribute( EditorBrowsableState.Never )]
        protected virtual void ResetBehaviorCollection()
        {
		    this.BehaviorCollection.Clear();
	    }
        /// <summary>
        /// A null value, such as a failed 'as' cast in Clone, is ignored: the current collection
        /// stays and no update is raised.
        /// </summary>
        protected virtual void SetBehaviorCollection(AxisLabelLayoutBehaviorCollection value)
        {
            if ( value != null )
            { 
                this._BehaviorCollection = value;
                // The incoming collection is given this appearance's component before the dirty
                // update runs.
                this._BehaviorCollection.SetComponent(this.component);
                // make everything else be marked as dirty
                this.UpdateAll(false, true);
            }
        }

        #endregion //BehaviorCollection

        #region Padding
        private int _Padding = AxisLabelLayoutAppearance.PADDING_DEFAULT;
        [DefaultValue(AxisLabelLayoutAppearance.PADDING_DEFAULT)]
        [PersistenceMode(PersistenceMode.Attribute)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [NotifyParentProperty(true)]
        [LocalizedDescription("SR_20062_6")]
        public virtual int Padding
        {
            get
            { 
                return this._Padding;
            }
            // There is no range check, so any int, including a negative one, is stored as given.
            set
            { 
                this._Padding = value;
                // make everything else be marked as dirty
                this.UpdateAll(false, true);
            }
        }
        [EditorBrowsableAttribute( EditorBrowsableState.Never )]
        protected virtual bool ShouldSerializePadding()
        { 
            return this._Padding != AxisLabelLayoutAppearance.PADDING_DEFAULT;
        }
        [EditorBrowsableAttribute( EditorBrowsableState.Never )]
        public virtual void ResetPadding()
        { 
            this.Padding = AxisLabelLayoutAppearance.PADDING_DEFAULT;
        }

        #endregion // Padding

        #region Clone
        /// <summary>
        /// The copy is filled through SetBehaviorCollection and the public setters, so each copied
        /// value also raises UpdateAll on the clone.
        /// </summary>
        public virtual AxisLabelLayoutAppearance Clone()
        {
            AxisLabelLayoutAppearance clone = new AxisLabelLayoutAppearance(this.component);
            clone.SetBehaviorCollection(this.BehaviorCollection.Clone() as AxisLabelLayoutBehaviorCollection);
            clone.Behavior = this.Behavior;
            clone.Padding = this.Padding;
            return clone;
        }
        
        #endregion // Clone

        #region Reset

        /// <summary>
        /// Restores the defaults: the collection is cleared in place, then Behavior and Padding are
        /// set through their setters, and each setter raises UpdateAll.
        /// </summary>
        [EditorBrowsableAttribute( EditorBrowsableState.Never )]
        public virtual void Reset()
        {
            this.ResetBehaviorCollection();
            this.ResetBehavior();
            this.ResetPadding();
        }
        
        #endregion // Reset

        #region ShouldSerialize
	
        /// <summary>
        /// Returns true as soon as any of the three values differs from its default. An empty
        /// collection with Behavior None and Padding 2 gives false.
        /// </summary>
        [EditorBrowsableAttribute( EditorBrowsableState.Never )]  
        public virtual bool ShouldSerialize()
        {
            if ( this.ShouldSerializeBehaviorCollection())
                return true;
            if ( this.ShouldSerializeBehavior())
                return true;
            if ( this.ShouldSerializePadding())
                return true;

            return false;
        }
	
        #endregion // ShouldSerialize
    }
}
