using System;
using System.ComponentModel;
using System.Web.UI;

using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources.Serialization;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Core.Primitives;

namespace Infragistics.UltraChart.Resources.Appearance
{
	#region HierarchicalChartAppearance 

	/// <summary>
	/// ChartAppearance for hierarchical based charts.
	/// </summary>
	[ TypeConverter ( typeof ( ExpandableObjectConverter )) ]
	public abstract class HierarchicalChartAppearance : 
	    ChartTypeAppearance,
	    IOthersCategory
	{
		#region Private Vars

		/// <summary>
		/// The DefaultValue attribute, ShouldSerializeOthersCategoryText and
		/// ResetOthersCategoryText all share this constant.
		/// </summary>
		private const string OTHERSCATEGORYTEXT_DEFAULT = "Others";

		private SortStyle _Sort = SortStyle.Descending;
		private HierarchicalChartAxis _Axis = HierarchicalChartAxis.HeightAndRadius;
		private double _Spacing = 0;
		private HierarchicalChartLabelsAppearance _Labels;
		/// <summary>
		/// This value is on a 0 to 100 percent scale, unlike Spacing, which uses 0 to 1. The
		/// default is 3.
		/// </summary>
		private double _OthersCategoryPercent = 3;
		private string _OthersCategoryText = OTHERSCATEGORYTEXT_DEFAULT;
		private ChartTextCollection _ChartText;

		#endregion Private Vars
        

		#region Constructor

		/// <summary>
		/// Class constructor.
		/// </summary>
		protected HierarchicalChartAppearance()
			: this( null )
		{
		}

		/// <summary>
		/// Class constructor.
		/// </summary>
		/// <param name="chartComponent">Reference to control being serialized.</param>
		protected HierarchicalChartAppearance( IChartComponent chartComponent )
			: base( chartComponent )
		{
			// instantiate child objects
            //
			this._Labels = new HierarchicalChartLabelsAppearance( chartComponent );
			// Labels and ChartText are created here, so their read-only getters never return null.
			// ShouldSerializeLabels and SetComponent depend on this.
			this._ChartText = new ChartTextCollection(chartComponent);
		}

		#endregion Constructor


		#region Sort

		/// <summary>
		///  Determines the sorting order for the pie or doughnut segments.
		/// </summary>
		[DefaultValue( SortStyle.Descending ),
		DesignerSerializationVisibility( DesignerSerializationVisibility.Visible ), 
		PersistenceMode( PersistenceMode.Attribute ), 
        NotifyParentProperty(true),
        LocalizedDescription("SR_20062_25")]
		public virtual SortStyle Sort
		{
			get 
			{ 
				return this._Sort;
			}

			set 
			{
				// Set the property to the given value and force a redraw.
				//
				this._Sort = value;
				// since now only parts of the chart get dirtied when an appearance property is changed, we need to notify all the layers
				this.UpdateAll(false, true);
			}
		}
    

		#region ShouldSerialize
		[ EditorBrowsableAttribute ( EditorBrowsableState.Never ) ]
		protected virtual bool ShouldSerializeSort()
		{
			return !this.Sort.Equals( SortStyle.Descending );
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Restores Sort to default value.
		/// </summary>
		[ EditorBrowsableAttribute ( EditorBrowsableState.Never ) ]
		public virtual void ResetSort()
		{
			this.Sort = SortStyle.Descending;
		}
		#endregion Reset
    
		#endregion Sort

		#region Axis 

		/// <summary>
		///  Axis on which the heights and radius start from.
		/// </summary>
		[DefaultValue( HierarchicalChartAxis.HeightAndRadius ),
		DesignerSerializationVisibility( DesignerSerializationVisibility.Visible ), 
		PersistenceMode( PersistenceMode.Attribute ), 
        NotifyParentProperty(true),
        LocalizedDescription("SR_20062_26")]
		public virtual HierarchicalChartAxis Axis 
		{
			get
			{
				return this._Axis;
			}

			set
			{
				// Set the property to the given value and force a redraw.
				//
				this._Axis = value;
				// since now only parts of the chart get dirtied when an appearance property is changed, we need to notify all the layers
				this.UpdateAll(false, true);
			}
		}

    
		#region ShouldSerialize
		[ EditorBrowsableAttribute ( EditorBrowsableState.Never ) ]
		protected virtual bool ShouldSerializeAxis()
		{
			return !this.Axis.Equals( HierarchicalChartAxis.HeightAndRadius );
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Restores Axis to default value.
		/// </summary>
		[ EditorBrowsableAttribute ( EditorBrowsableState.Never ) ]
		public virtual void ResetAxis()
		{
			this.Axis = HierarchicalChartAxis.HeightAndRadius;
		}
		#endregion Reset
    
		#endregion Axis 
    
		#region Spacing  

		/// <summary>
		///  Distance between the items of the chart.
		/// </summary>
		[DefaultValue( 0.0 ),
		DesignerSerializationVisibility( DesignerSerializationVisibility.Visible ), 
		PersistenceMode( PersistenceMode.Attribute ), 
        NotifyParentProperty(true), 
        LocalizedDescription("SR_20062_30")]
		public virtual double Spacing
		{
			get
			{
				return this._Spacing;
			}
        
			set
			{
                // Spacing is a fraction from 0.0 to 1.0. Values outside that range are rejected
                // before the field changes.
                ValidatePropertyDouble("Spacing", value, 0.0, 1.0);

				// Set the property to the given value and force a redraw.
				//
				this._Spacing = value;
                // since now only parts of the chart get dirtied when an appearance property is changed, we need to notify all the layers
                this.UpdateAll(false, true);
			}
		}

    
		#region ShouldSerialize
		[ EditorBrowsableAttribute ( EditorBrowsableState.Never ) ]
		protected virtual bool ShouldSerializeSpacing()
		{
			// This is an exact comparison, so any nonzero spacing is persisted.
			return !this.Spacing.Equals( 0.0 );
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Restores Spacing to its default value.
		/// </summary>
		[ EditorBrowsableAttribute ( EditorBrowsableState.Never ) ]
		public virtual void ResetSpacing()
		{
			this.Spacing = 0;
		}
		#endregion Reset
    
		#endregion Spacing

		#region HierarchicalChartLabelsAppearance

		/// <summary>
		///  Defines the  appearance for HierarchicalChartLabelsAppearance.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Content ), 
		PersistenceMode( PersistenceMode.InnerProperty ), 
		NotifyParentProperty( true )]
		public virtual HierarchicalChartLabelsAppearance Labels
		{
			get
			{
				return this._Labels;
			}
		}

    
		#region ShouldSerialize
		[ EditorBrowsableAttribute ( EditorBrowsableState.Never ) ]
		protected virtual bool ShouldSerializeLabels()
		{
			// The decision is left to the labels object, so Labels is persisted only when one of
			// its own properties differs from its default.
			return this.Labels.ShouldSerialize( );
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Restores Labels to its default values.
		/// </summary>
		[ EditorBrowsableAttribute ( EditorBrowsableState.Never ) ]
		public virtual void ResetLabels()
		{
			// The existing labels object is reset in place, so references to it stay valid.
			this.Labels.Reset();
		}
		#endregion Reset
    
		#endregion HierarchicalChartLabelsAppearance

		#region OthersCategoryPercent

		/// <summary>
		/// Determines percent value of the "Others" category.
		/// </summary>
		[DefaultValue( 3.0 ), 
        NotifyParentProperty(true), 
        LocalizedDescription("SR_20062_31")]
		public virtual double OthersCategoryPercent
		{
			get 
			{ 
				return this._OthersCategoryPercent; 
			}
        
			set 
			{ 
                // The range is 0 to 100 inclusive, matching the percent scale. For example, 3.0
                // means 3 percent, not 300.
                ValidatePropertyDouble("OthersCategoryPercent", value, 0.0, 100.0);

				this._OthersCategoryPercent = value; 
				// since now only parts of the chart get dirtied when an appearance property is changed, we need to notify all the layers
				this.UpdateAll(false, true);
			}
		}

    
		#region ShouldSerialize
		[ EditorBrowsableAttribute ( EditorBrowsableState.Never ) ]
		protected virtual bool ShouldSerializeOthersCategoryPercent()
		{
			return !this.OthersCategoryPercent.Equals( 3.0 );
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Restores OthersCategoryPercent to its default value.
		/// </summary>
		[ EditorBrowsableAttribute ( EditorBrowsableState.Never ) ]
		public virtual void ResetOthersCategoryPercent()
		{
			this.OthersCategoryPercent = 3.0;
		}
		#endregion Reset
    
		#endregion OthersCategoryPercent

		#region OthersCategoryText

		/// <summary>
		/// Determines the text to use on the "Others" category label.
		/// </summary>
		[DefaultValue( OTHERSCATEGORYTEXT_DEFAULT ), 
        NotifyParentProperty(true), 
        LocalizedDescription("SR_20062_32")]
		public virtual string OthersCategoryText
		{
			get 
			{ 
				return this._OthersCategoryText; 
			}
        
			set 
			{ 
				// Any string, including null or empty, is stored without validation.
				this._OthersCategoryText = value; 
				// since now only parts of the chart get dirtied when an appearance property is changed, we need to notify all the layers
				this.UpdateAll(false, true);
			}
		}

    
		#region ShouldSerialize
		[ EditorBrowsableAttribute ( EditorBrowsableState.Never ) ]
		protected virtual bool ShouldSerializeOthersCategoryText()
		{
			return this.OthersCategoryText != OTHERSCATEGORYTEXT_DEFAULT;
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Restores OthersCategoryText to its default value.
		/// </summary>
		[ EditorBrowsableAttribute ( EditorBrowsableState.Never ) ]
		public virtual void ResetOthersCategoryText()
		{
			this.OthersCategoryText = OTHERSCATEGORYTEXT_DEFAULT;
		}
		#endregion Reset
    
		#endregion OthersCategoryText

		#region ChartTextCollection

		/// <summary>
		///  Custom text displayed on chart
		/// </summary>
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Content ), 
		PersistenceMode( PersistenceMode.InnerProperty ), 
        NotifyParentProperty(true), 
        LocalizedDescription("SR_20062_41")]
		public virtual ChartTextCollection ChartText
		{
			get
			{
				return this._ChartText;
			}
		}

    
		#region ShouldSerialize
		[ EditorBrowsableAttribute ( EditorBrowsableState.Never ) ]
		protected virtual bool ShouldSerializeChartText()
		{
			// An empty collection is not persisted. The null check keeps this from throwing if the
			// collection is ever missing.
			return ( null != this.ChartText && this.ChartText.Count > 0);
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Restores ChartText to its default values.
		/// </summary>
		[ EditorBrowsableAttribute ( EditorBrowsableState.Never ) ]
		public virtual void ResetChartText()
		{
			// A new collection replaces the old one instead of clearing it. References held to the
			// previous collection no longer belong to this appearance, and no layer refresh is
			// triggered here.
			this._ChartText = new ChartTextCollection(ChartComponent);
		}
		#endregion Reset
    
		#endregion ChartTextCollection

		#region ShouldSerialize
		[ EditorBrowsableAttribute ( EditorBrowsableState.Never ) ]
		public override bool ShouldSerialize()
		{
			// The appearance is persisted when any child or property differs from its default. A
			// new property needs its own check added here.
			return     
				this.ShouldSerializeAxis( ) ||
				this.ShouldSerializeChartText( ) ||
				this.ShouldSerializeLabels( ) ||
				this.ShouldSerializeOthersCategoryPercent( ) ||
				this.ShouldSerializeOthersCategoryText( ) ||
				this.ShouldSerializeSort( ) ||
				this.ShouldSerializeSpacing( );
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets all properties to their default values.
		/// </summary>
		[ EditorBrowsableAttribute ( EditorBrowsableState.Never ) ]
		public virtual void Reset()
		{
			// Every reset except ResetChartText goes through a setter or child reset that
			// refreshes the layers, so a full reset redraws several times.
			this.ResetAxis( );
			this.ResetChartText( );
			this.ResetLabels( );
			this.ResetOthersCategoryPercent( );
			this.ResetOthersCategoryText( );
			this.ResetSort( );
			this.ResetSpacing( );

		}
		#endregion Reset

		#region SetComponent

		/// <summary>
		/// Attaches this instance to the specified chart component
		/// </summary>
		/// <param name="chartComponent"></param>
		public override void SetComponent(IChartComponent chartComponent)
		{
			// initialize
            //
			base.SetComponent(chartComponent);

            // accordingly initialize
            //
			this.ChartText.ChartComponent=chartComponent;
			// The children were built with the constructor's component, which may be null. They
			// must be re-pointed here so they refresh the chart they are now attached to.
			this.Labels.SetComponent(chartComponent);
		}


		#endregion SetComponent

	}

	#endregion HierarchicalChartAppearance 
}
