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
    /// Appearence specific to 3d Cone Chart.
    /// </summary>
    public class Cone3DAppearance : Hierarchical3DAppearance
    {
        /// <summary>
        /// The base class's backing fields are private, so this class keeps its own. The base
        /// fields for Sort and Axis go unused for this type, and every accessor must be overridden
        /// together.
        /// </summary>
        private SortStyle _Sort = SortStyle.Ascending;
        private HierarchicalChartAxis _Axis = HierarchicalChartAxis.HeightWithSlopeConstant;

        /// <summary>
        /// Initializes a new instance of the Cone3DAppearance.
        /// </summary>
        public Cone3DAppearance() : base()
        {
        }

        /// <summary>
        /// Initializes a new instance of the Cone3DAppearance.
        /// </summary>
        /// <param name="chartComponent">chart component to which this resource is attached.</param>
        public Cone3DAppearance(IChartComponent chartComponent): base(chartComponent)
        {
        }

        #region Sort

        /// <summary>
        /// Determines the sort order to apply to rendering the chart.
        /// </summary>
        [LocalizedDescription("SR_20062_25")]
        [DefaultValue(SortStyle.Ascending)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [NotifyParentProperty(true)]
        [PersistenceMode(PersistenceMode.Attribute)]
        public override SortStyle Sort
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
        protected override bool ShouldSerializeSort()
        {
            // Ascending is this type's default, so the base check against Descending must not be
            // used here.
            return this.Sort != SortStyle.Ascending;
        }

        /// <summary>
        /// Reset value to its default.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public override void ResetSort()
        {
            // The base Reset calls this override, so resetting a cone appearance yields Ascending.
            this.Sort = SortStyle.Ascending;
        }

		#endregion Sort
		
		#region Axis

		/// <summary>
		/// Specifies what axis of the displayed hierarchical values should correspond to the depth (in pixels) of the outer-most chart ‘ring’.
		/// </summary>
		[DefaultValue(HierarchicalChartAxis.HeightWithSlopeConstant)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[NotifyParentProperty(true)]
		[ LocalizedDescription("SR_20062_26")]
		[PersistenceMode(PersistenceMode.Attribute)]
		public override HierarchicalChartAxis Axis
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
		protected override bool ShouldSerializeAxis()
		{
			// HeightWithSlopeConstant is the value in this type's field initializer and Reset, and
			// it is what decides serialization.
			return this.Axis != HierarchicalChartAxis.HeightWithSlopeConstant;
		}

		/// <summary>
		/// Resets value to its default.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public override void ResetAxis()
		{
			// The base Reset calls this override, so the cone's own default axis is restored.
			this.Axis = HierarchicalChartAxis.HeightWithSlopeConstant;
		}



		#endregion Axis
    }
}


namespace Infragistics.UltraChart.Resources.Appearance
{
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

	/// <summary>
	/// Appearence specific to 3d Pyramid Chart.
	/// </summary>
	public class Pyramid3DAppearance : Hierarchical3DAppearance
	{
		/// <summary>
		/// As with the cone type, separate fields are kept because the base fields are private. The
		/// defaults are Ascending and HeightWithSlopeConstant.
		/// </summary>
		private SortStyle _Sort = SortStyle.Ascending;
		private HierarchicalChartAxis _Axis = HierarchicalChartAxis.HeightWithSlopeConstant;

		/// <summary>
		/// Initializes a new instance of the Pyramid3DAppearance.
		/// </summary>
		public Pyramid3DAppearance() : base()
		{
		}

		/// <summary>
		/// Initializes a new instance of the Pyramid3DAppearance.
		/// </summary>
		/// <param name="chartComponent">chart component to which this resource is attached.</param>
		public Pyramid3DAppearance( IChartComponent chartComponent ) : base( chartComponent )
		{
		}

		#region Sort

		/// <summary>
		/// Determines the sort order to apply to rendering the chart.
		/// </summary>
		[LocalizedDescription( "SR_20062_25" )]
		[DefaultValue( SortStyle.Ascending )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Visible )]
		[NotifyParentProperty( true )]
		[PersistenceMode( PersistenceMode.Attribute )]
		public override SortStyle Sort
		{
			get
			{
				return this._Sort;
			}
			set
			{
				this._Sort = value;
				this.UpdateAll( false, true );
			}
		}

		/// <summary>
		/// Returns true if value is different than default.
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable( EditorBrowsableState.Never )]
		protected override bool ShouldSerializeSort()
		{
			// Ascending is this type's default, so only a different order is serialized.
			return this.Sort != SortStyle.Ascending;
		}

		/// <summary>
		/// Reset value to its default.
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Never )]
		public override void ResetSort()
		{
			this.Sort = SortStyle.Ascending;
		}

		#endregion Sort

		#region Axis

		/// <summary>
		/// Specifies what axis of the displayed hierarchical values should correspond to the depth (in pixels) of the outer-most chart ‘ring’.
		/// </summary>
		[DefaultValue( HierarchicalChartAxis.HeightWithSlopeConstant )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Visible )]
		[NotifyParentProperty( true )]
		[LocalizedDescription( "SR_20062_26" )]
		[PersistenceMode( PersistenceMode.Attribute )]
		public override HierarchicalChartAxis Axis
		{
			get
			{
				return this._Axis;
			}
			set
			{
				this._Axis = value;
				this.UpdateAll( false, true );
			}
		}


		/// <summary>
		/// Returns true if individual properties should be serialized (only relevent when being serialized from the designer).
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable( EditorBrowsableState.Never )]
		protected override bool ShouldSerializeAxis()
		{
			// Serialization is decided against HeightWithSlopeConstant, the value set by this
			// type's initializer and Reset.
			return this.Axis != HierarchicalChartAxis.HeightWithSlopeConstant;
		}

		/// <summary>
		/// Resets value to its default.
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Never )]
		public override void ResetAxis()
		{
			this.Axis = HierarchicalChartAxis.HeightWithSlopeConstant;
		}



		#endregion Axis
	}
}
