/*
 * Holds the pyramid chart's axis mode and sort order, overriding the Axis and Sort members of
 * HierarchicalChartAppearance with pyramid defaults. Each setter stores the value and then calls
 * UpdateAll(false, true), as the other appearance properties do. Each ShouldSerialize/Reset pair
 * tests against and restores the same default as the field initializer and the DefaultValue
 * attribute, so the designer persists a value only when it differs.
 */
using System;
using Infragistics.UltraChart.Shared.Styles;
using System.ComponentModel;
using System.Web.UI;

namespace Infragistics.UltraChart.Resources.Appearance
{
    /// <summary>
    /// Provides properties for controlling the appearance of a Pyramid chart.
    /// </summary>
    public class PyramidChartAppearance : HierarchicalChartAppearance
    {
        #region Member Variables

        /// <summary>
        /// This initial value must match DefaultValue, ShouldSerializeAxis and ResetAxis, or a new
        /// instance would be persisted as changed.
        /// </summary>
        private HierarchicalChartAxis _Axis = HierarchicalChartAxis.HeightWithSlopeConstant;
        /// <summary>
        /// Ascending must likewise agree with the attribute, ShouldSerializeSort and ResetSort.
        /// </summary>
        private SortStyle _Sort = SortStyle.Ascending;

        #endregion //Member Variables

        #region Constructor

        /// <summary>
        /// Creates a new PyramidChartAppearance instance.
        /// </summary>
        public PyramidChartAppearance() : this(null) { }

        /// <summary>
        /// Creates a new PyramidChartAppearance instance.
        /// </summary>
        /// <param name="chartComponent"></param>
        public PyramidChartAppearance(IChartComponent chartComponent) : base(chartComponent) { }

        #endregion //Constructor

        #region Properties

        #region Axis

        /// <summary>
        /// The HierarchicalChartAxis that specifies the dimensions of the pyramid chart (Height-With-Slope-Constant, Width-by-Height-Change or Area-with-Height-Change).
        /// </summary>
        [DefaultValue(Infragistics.UltraChart.Shared.Styles.HierarchicalChartAxis.HeightWithSlopeConstant)]
        [PersistenceMode(PersistenceMode.Attribute)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [NotifyParentProperty(true)]
        [LocalizedDescription("SR_20062_26")]
        public override HierarchicalChartAxis Axis
        {
            get { return this._Axis; }
            set 
            { 
                // Any enum value is accepted here, with no range check.
                this._Axis = value;
                // Runs after the assignment, so the update sees the new axis.
                this.UpdateAll(false,true);
            }
        }
        [EditorBrowsable(EditorBrowsableState.Never)]
        protected override bool ShouldSerializeAxis()
        {
            // True for every axis except HeightWithSlopeConstant, so only changed values are
            // written.
            return (this.Axis != HierarchicalChartAxis.HeightWithSlopeConstant);
        }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public override void ResetAxis()
        {
            // Assigns through the property rather than the field, so resetting also triggers
            // UpdateAll.
            this.Axis = HierarchicalChartAxis.HeightWithSlopeConstant;
        } 
 
        #endregion //Axis

        #region Sort

        /// <summary>
		/// Specifies how data should be sorted.
		/// </summary>
		[DefaultValue(Infragistics.UltraChart.Shared.Styles.SortStyle.Ascending)]
        [PersistenceMode(PersistenceMode.Attribute)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[NotifyParentProperty(true)]
        [LocalizedDescription("SR_20062_25")]
		public override SortStyle Sort
		{
			get { return this._Sort; }
			set 
			{ 
				this._Sort = value;
                this.UpdateAll(false, true);
			}
		}
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        protected override bool ShouldSerializeSort()
        {
            // Returns false for Ascending, so a default sort is never persisted.
            return (this.Sort != SortStyle.Ascending);
        }
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public override void ResetSort()
        {
            // Goes through the setter, which calls UpdateAll.
            this.Sort = SortStyle.Ascending;
        }
        #endregion //Sort

        #endregion //Properties
    }
}
