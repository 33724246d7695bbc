using System;
using Infragistics.UltraChart.Core;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Core.Layout;
using System.ComponentModel;
using Infragistics.UltraChart.Core.Primitives;
using System.Web.UI;
using Infragistics.UltraChart.Resources.Serializers;
using Infragistics.UltraChart.Resources.Serializers.ResourceAppearances;
using Infragistics.UltraChart.Shared.Serializations;
using Infragistics.UltraChart.Shared.Events;
using Infragistics.UltraChart.Version;


namespace Infragistics.UltraChart.Resources.Appearance
{
    /// <summary>
    /// Appearance properties specific to HierarchicalChart.
    /// </summary>
    public abstract class Hierarchical3DAppearance : ChartTypeAppearance, IOthersCategory
	{

        /// <summary>
        /// Field defaults and the ShouldSerialize/Reset methods must agree. Subclasses keep their
        /// own fields, with different defaults, for Sort and Axis.
        /// </summary>
        private SortStyle _Sort = SortStyle.Descending;
        private HierarchicalChartAxis _Axis = HierarchicalChartAxis.HeightAndRadius;
        private double _Spacing = 0;
        private double _OthersCategoryPercent = 3;
        private string _OthersCategoryText = "Others";
        private HierarchicalChart3DLabelsAppearance _Labels;

        /// <summary>
        /// Initializes a new instance of the Hierarchical3DAppearance.
        /// </summary>
        protected Hierarchical3DAppearance( ) : this( null )
		{
		}

        /// <summary>
        /// Initializes a new instance of the Hierarchical3DAppearance.
        /// </summary>
        /// <param name="chartComponent">chart component to which this resource is attached.</param>
        protected Hierarchical3DAppearance( IChartComponent chartComponent ) : base( chartComponent )
		{
            // Labels is created once and has no setter, so it is never null after construction.
            // Reset and serialization operate on this instance in place.
            _Labels = new HierarchicalChart3DLabelsAppearance( chartComponent );
		}

        #region Sort

        /// <summary>
        /// Determines the sort order to apply to rendering the chart.
        /// </summary>
        [LocalizedDescription("SR_20062_25")]
        [DefaultValue(SortStyle.Descending)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [NotifyParentProperty(true)]
        [PersistenceMode(PersistenceMode.Attribute)]
        public virtual SortStyle Sort
        {
            get
            {
                return this._Sort;
            }
            set
            {
                this._Sort = value;
                this.UpdateAll(false, true); 
            }
        }

        /// <summary>
        /// Returns true if value is different than default.
        /// </summary>
        /// <returns></returns>
        [EditorBrowsable(EditorBrowsableState.Never)]
        protected virtual bool ShouldSerializeSort()
        {
            // Compares against this class's default only. Subclasses override this together with
            // Sort so that their own default is used.
            return this.Sort != SortStyle.Descending;
        }

        /// <summary>
        /// Reset value to its default.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void ResetSort()
        {
            this.Sort = SortStyle.Descending;
        }

		#endregion Sort

		#region Axis

		/// <summary>
		/// Specifies what axis of the displayed hierarchical values should correspond to the depth (in pixels) of the outer-most chart ‘ring’.
		/// </summary>
		[DefaultValue(HierarchicalChartAxis.HeightAndRadius)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[NotifyParentProperty(true)]
		[ LocalizedDescription("SR_20062_26")]
		[PersistenceMode(PersistenceMode.Attribute)]
		public virtual HierarchicalChartAxis Axis
		{
			get
			{
				return this._Axis;
			}
			set
			{
				this._Axis = value;
				this.UpdateAll(false, true);
			}
		}


		/// <summary>
		/// Returns true if individual properties should be serialized (only relevent when being serialized from the designer).
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializeAxis()
		{
			// Serialized only when it differs from HeightAndRadius, this class's default.
			return this.Axis != HierarchicalChartAxis.HeightAndRadius;
		}

		/// <summary>
		/// Resets value to its default.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void ResetAxis()
		{
			this.Axis = HierarchicalChartAxis.HeightAndRadius;
		}



		#endregion Axis

		#region Spacing

		/// <summary>
		/// Determines the percentage of the inter-level slice depth that is placed between two displayed slices.
		/// </summary>
		[LocalizedDescription( "SR_20062_30" ), NotifyParentProperty( true ), DefaultValue( 0.0d ), PersistenceMode( PersistenceMode.Attribute ), DesignerSerializationVisibility( DesignerSerializationVisibility.Visible )]
		public virtual double Spacing
		{
			get { return this._Spacing; }
			set
			{
				// Only values from 0 to 1 are accepted, as a fraction rather than a percentage.
				// For example, 0.25 places a quarter of the inter-level slice depth between two
				// slices. The check runs before the field is stored.
				this.ValidatePropertyDouble( "Spacing", value, 0, 1 );
				this._Spacing = value;
				this.UpdateAll( false, true );
			}
		}


		/// <summary>
		/// Returns true if the Spacing should be serialized.
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeSpacing()
		{
			// Only a non-zero spacing is written out.
			return this.Spacing != 0;
		}

		/// <summary>
		/// Resets the Spacing to it's default value
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Never )]
		public virtual void ResetSpacing()
		{
			this.Spacing = 0;
		}




		#endregion Spacing

		#region OthersCategoryPercent

		/// <summary>
		/// Specifies the percentage that corresponds to the threshold level below which individual displayed values will be grouped as an Others category. 
		/// </summary>
		[LocalizedDescription("SR_20062_31")]
		[DefaultValue(3d)]
		[NotifyParentProperty(true)]
		public virtual double OthersCategoryPercent
		{
			get{	return this._OthersCategoryPercent;}
			set
			{
				// Accepts 0 to 100, read as a percentage. With the default of 3, values below 3
				// percent fall into the Others group. Validation runs before the field is stored.
				this.ValidatePropertyDouble("OthersCategoryPercent", value, 0, 100);
				this._OthersCategoryPercent = value;
				this.UpdateAll(false, true);
			}
		}

		/// <summary>
		/// Returns true if OthersCategoryPercent has been changed from its default value.
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializeOthersCategoryPercent()
		{
			// 3 must stay in step with the field initializer and the DefaultValue attribute.
			return this.OthersCategoryPercent != 3;
		}

		/// <summary>
		/// Resets OthersCategoryPercent to its default value.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void ResetOthersCategoryPercent()
		{
			this.OthersCategoryPercent = 3;
		}

		#endregion
		#region OthersCategoryText

		/// <summary>
		/// Specifies the text that will be displayed in the Others category.
		/// </summary>
		[LocalizedDescription("SR_20062_32")]
		[DefaultValue("Others")]
		[NotifyParentProperty(true)]
		public virtual string OthersCategoryText
		{
			get{	return this._OthersCategoryText;}
			set
			{
				// No validation is applied, so null or empty text is stored as given.
				this._OthersCategoryText = value;
				this.UpdateAll(false, true);
			}
		}

		/// <summary>
		/// Returns true if _OthersCategoryText has been changed from its default value.
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializeOthersCategoryText()
		{
			// String equality is used, so a null text counts as changed and is serialized.
			return this.OthersCategoryText != "Others";
		}

		/// <summary>
		/// Resets _OthersCategoryText to its default value.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void ResetOthersCategoryText()
		{
			this.OthersCategoryText = "Others";
		}

		#endregion

        #region Labels

        /// <summary>
        /// Provides access to <see cref="HierarchicalChart3DLabelsAppearance"/>.
        /// </summary>
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [NotifyParentProperty(true)]
        public virtual HierarchicalChart3DLabelsAppearance Labels
        {
            get
            {
                return this._Labels;
            }
        }

        /// <summary>
        /// Returns true if Labels has been modified from its defautl state.
        /// </summary>
        /// <returns></returns>
        [EditorBrowsable(EditorBrowsableState.Never)]
        protected virtual bool ShouldSerializeLabels()
        {
            return this.Labels.ShouldSerialize();
        }

        /// <summary>
        /// Resets Labels to its default state.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void ResetLabels()
        {
            // Reset is applied to the existing Labels object rather than a replacement, since the
            // property cannot be assigned.
            this.Labels.Reset();
        }

        #endregion Labels

		#region SetComponent
        
        /// <summary>
        /// Sets the <see cref="IChartComponent"/> to which this resource is associated.
        /// </summary>
		/// <param name="chartComponent"></param>
		public override void SetComponent( IChartComponent chartComponent )
        {
            base.SetComponent( chartComponent );
            // The labels hold their own component reference, so it must be passed on here or they
            // keep the one given at construction.
            this.Labels.SetComponent( chartComponent );
        }

		#endregion //SetComponent

		#region ShouldSerialize

		/// <summary>
		/// Returns true if properties have changed from their default values.
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public override bool ShouldSerialize()
		{
			// Sort and Axis are virtual, so each subclass's own default decides the result here.
			return this.ShouldSerializeAxis() ||
						this.ShouldSerializeLabels() ||
						this.ShouldSerializeOthersCategoryPercent() ||
						this.ShouldSerializeOthersCategoryText() ||
						this.ShouldSerializeSort() ||
						this.ShouldSerializeSpacing();
		}

		#endregion ShouldSerialize

		#region Reset

		/// <summary>
		/// Resets this instance to its default state.
		/// </summary>
		public virtual void Reset()
		{
			// Virtual calls: in a subclass, Sort and Axis are reset to that subclass's defaults,
			// not to Descending or HeightAndRadius.
			this.ResetAxis();
			this.ResetLabels();

			this.ResetOthersCategoryPercent();
			this.ResetOthersCategoryText();
			this.ResetSort();
			this.ResetSpacing();
		}

		#endregion Reset

    }
}
