using System;
using Infragistics.UltraChart.Shared.Styles;
using System.ComponentModel;
using System.Web.UI;

namespace Infragistics.UltraChart.Resources.Appearance
{
    /// <summary>
    /// Provides properties for controlling the appearance of a Funnel chart.
    /// </summary>
    public class FunnelChartAppearance : HierarchicalChartAppearance
    {
        #region Member Variables

        /// <summary>
        /// The narrow end is a fraction of the full chart width. 0.1 means the tip is one tenth as
        /// wide as the chart.
        /// </summary>
        private double _RadiusMin = 0.1;
        /// <summary>
        /// The wide end is a fraction of the full width. 1.0 uses all of it, so with the defaults
        /// the funnel runs from 10% to 100% of the width.
        /// </summary>
        private double _RadiusMax = 1.0;

        #endregion //Member Variables

        #region Constructor

        /// <summary>
        /// Creates a new FunnelChartAppearance instance.
        /// </summary>
        public FunnelChartAppearance() : this(null) { }

        /// <summary>
        /// Creates a new FunnelChartAppearance instance.
        /// </summary>
        /// <param name="chartComponent"></param>
        public FunnelChartAppearance(IChartComponent chartComponent) : base(chartComponent) {}

        #endregion //Constructor

        #region Properties

        #region RadiusMin

        /// <summary>
        /// Specifies the minimum width of the funnel chart as a percentage of its total width (0 to 1).
        /// </summary>
        [PersistenceMode(PersistenceMode.Attribute)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [NotifyParentProperty(true)]
        [DefaultValue(0.1)]
        [LocalizedDescription("SR_20062_27")]
        public virtual double RadiusMin
        {
            get { return this._RadiusMin; }
            set
            {
                // Values outside 0 to 1 are rejected before they are stored, so the field never
                // holds an out-of-range fraction. The value is not checked against RadiusMax.
                ValidatePropertyDouble("RadiusMin", value, 0.0, 1.0);
                this._RadiusMin = value;
                this.UpdateAll(false, true);
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        protected virtual bool ShouldSerializeRadiusMin()
        {
            // A plain double comparison is used. It is true for any value other than exactly 0.1,
            // so a value that only rounds to 0.1 is still persisted.
            return this.RadiusMin != 0.1;
        }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void ResetRadiusMin()
        {
            // The reset goes through the validating setter. 0.1 is within range, so this cannot
            // throw.
            this.RadiusMin = 0.1;
        }

        #endregion //RadiusMin

        #region RadiusMax

        /// <summary>
        /// Specifies the maximum width of the funnel chart as a percentage of its total width (0 to 1).
        /// </summary>
        [PersistenceMode(PersistenceMode.Attribute)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [NotifyParentProperty(true)]
        [DefaultValue(1.0)]
        [LocalizedDescription("SR_20062_28")]
        public virtual double RadiusMax
        {
            get { return this._RadiusMax; }
            set
            {
                // The same 0 to 1 range as RadiusMin. A rejected value leaves the previous one in
                // place and does not refresh.
                ValidatePropertyDouble("RadiusMax", value, 0.0, 1.0);
                this._RadiusMax = value;
                this.UpdateAll(false, true);
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        protected virtual bool ShouldSerializeRadiusMax()
        {
            // Must stay equal to the DefaultValue(1.0) attribute so that an unchanged funnel
            // writes nothing.
            return (this.RadiusMax != 1.0);
        }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void ResetRadiusMax()
        {
            this.RadiusMax = 1.0;
        }

        #endregion //RadiusMax

        #endregion //Properties

        #region Methods

        #region ShouldSerialize

        /// <summary>
        /// Returns true if any propeties of the FunnelChartAppearance are set to non-default values, otherwise returns false.
        /// </summary>
        /// <returns></returns>
        public override bool ShouldSerialize()
        {
            // Evaluation stops at the first true result, so the base properties are checked first.
            // Any changed setting at any level makes the whole object serializable.
            return base.ShouldSerialize() ||
                this.ShouldSerializeRadiusMax() ||
                this.ShouldSerializeRadiusMin();
        }
        #endregion //ShouldSerialize

        #region Reset

        /// <summary>
        /// Resets all of the FunnelChartAppearance properties to their default values.
        /// </summary>
        public override void Reset()
        {
            // Inherited properties are restored first, then the funnel widths. Each reset goes
            // through its setter, so the chart refreshes several times.
            base.Reset();
            this.ResetRadiusMax();
            this.ResetRadiusMin();
        }
        #endregion //Reset

        #endregion //Methods
    }
}
