using System;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources.Serialization;
using System.ComponentModel;
using System.Web.UI;
using Infragistics.UltraChart.Core.Primitives;
using Infragistics.UltraChart.Shared.Styles.Serialization;
using Infragistics.UltraChart.Core.Layers;
using System.Drawing.Design;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Resources.Appearance
{
	/// <summary>
	///  Provides 3D appearance for funnel charts.
	/// </summary>
	public partial class Funnel3DAppearance : Hierarchical3DAppearance
	{

		#region Private Vars

		/// <summary>
		/// RadiusMin and RadiusMax are fractions from 0.0 to 1.0, checked in their setters. These
		/// starting values must match the DefaultValue attributes, the ShouldSerialize checks and
		/// the Reset methods, or untouched defaults would be written out.
		/// </summary>
		private double			_RadiusMin = 0.1;
		private double			_RadiusMax = 0.5;
		private bool			pyramid = false;

		#endregion Private Vars

		#region Constructor

		/// <summary>
		/// Class constructor.
		/// </summary>
		public Funnel3DAppearance()
		{
		}

		/// <summary>
		/// Class constructor.
		/// </summary>
		/// <param name="chartComponent">Reference to parent chart component.</param>
		public Funnel3DAppearance( IChartComponent chartComponent )
			: base( chartComponent )
		{
		}

		#endregion Constructor

		#region RadiusMin

		/// <summary>
		/// Determines the minimum radius of the funnel chart...it is relative to the height...it's a percent
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
		DefaultValue(0.1),
		LocalizedDescription("SR_20062_27"),
		NotifyParentProperty(true),
		PersistenceMode(PersistenceMode.Attribute)]
		public virtual double RadiusMin
		{
			get { return this._RadiusMin; }

			set { 
				// Validation runs before the store. An out-of-range value therefore leaves the old
				// radius in place and skips the refresh.
				ValidatePropertyDouble("RadiusMin", value, 0.0, 1.0);
				
				this._RadiusMin = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeRadiusMin()
		{
			// This is an exact double comparison with 0.1. Any other value, even one very close to
			// it, is persisted.
			return !this.RadiusMin.Equals( 0.1 );
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets RadiusMin to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetRadiusMin()
		{
			// The reset goes through the setter, so it is validated and refreshes every layer like
			// a normal assignment.
			this.RadiusMin = 0.1;		
		}
		#endregion Reset

		#endregion RadiusMin

		#region RadiusMax

		/// <summary>
		/// Determines the maximum radius of the funnel chart...it is relative to the height...it's a percent
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
		DefaultValue(0.5),
		LocalizedDescription("SR_20062_28"),
		NotifyParentProperty(true),
		PersistenceMode(PersistenceMode.Attribute)]
		public virtual double RadiusMax
		{
			get { return this._RadiusMax; }

			set { 
				// The range is the same as RadiusMin's, 0.0 to 1.0. Neither setter checks this
				// value against the other radius.
				ValidatePropertyDouble("RadiusMax", value, 0.0, 1.0);
				
				this._RadiusMax = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeRadiusMax()
		{
			return !this.RadiusMax.Equals( 0.5 );
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets RadiusMax to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetRadiusMax()
		{
			this.RadiusMax = 0.5;		
		}
		#endregion Reset

		#endregion RadiusMax

		#region Flat


		/// <summary>
		/// If the funnel chart should be a flat funnel shape or a pyramid shape.
		/// </summary>
		[DefaultValue(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
		PersistenceMode(PersistenceMode.Attribute),
		LocalizedDescription("SR_20062_29"),
		NotifyParentProperty(true)]
		public virtual bool Flat
		{
			get { return this.pyramid; }
			set { 
				// Any bool is accepted. The getter and setter use this field directly.
				this.pyramid = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region Reset
		/// <summary>
		///  Resets Flat to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetFlat()
		{
			this.Flat = false;		
		}
		#endregion Reset
		#endregion Flat

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public override bool ShouldSerialize()
		{
			// The appearance is persisted when this level or the base level holds any non-default
			// value.
			return

				base.ShouldSerialize( ) ||
				this.ShouldSerializeRadiusMax( ) ||
				this.ShouldSerializeFlat( ) ||
				this.ShouldSerializeRadiusMin( );

		}
		#endregion ShouldSerialize
		#region Reset
		/// <summary>
		///  Resets all serializable properties to their default values.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public override void Reset()
		{
			// The base class resets first, then this class's own properties. Each reset goes
			// through a setter that calls UpdateAll, so a full reset refreshes the layers several
			// times.
			base.Reset( );
			this.ResetRadiusMax( );
			this.ResetFlat( );
			this.ResetRadiusMin( );

		}
		#endregion Reset

	}
}
