/*
 * Holds the settings of one chart axis: visibility, line style, numeric range and log scale,
 * tickmark rules, extent, and child appearances for labels, gridlines, strip lines, margin, scroll
 * scale and time axis. Most properties follow one pattern: a backing field, a setter that
 * validates the value and then calls UpdateAll, and ShouldSerializeX/ResetX methods that compare
 * against or restore the default, which ShouldSerialize and Reset combine. Child appearances are
 * built in CreateApp, re-parented when replaced, and handed the component in SetComponent. The
 * range setters and validForLog keep a Custom range on a logarithmic axis positive.
 * SmartAxisTickmarks turns the Smart tick style into a concrete interval and range, and writes
 * them back to both the axis and this object.
 */
#region Using directives

using System;
using System.Drawing;
using System.ComponentModel;
using Infragistics.UltraChart.Shared.Styles;
using System.Drawing.Design;
using Infragistics.UltraChart.Resources.Editor;
using Infragistics.UltraChart.Core;
using Infragistics.UltraChart.Core.Layers;
using System.ComponentModel.Design.Serialization;
using System.Reflection;
using Infragistics.UltraChart.Core.Primitives;
using System.ComponentModel.Design;


using Infragistics.UltraChart.Shared.Serializers;
using Infragistics.UltraChart.Resources.Desktop.Appearance;
using System.Web.UI;

#endregion // Using directives

namespace Infragistics.UltraChart.Resources.Appearance
{
	/// <summary>
	/// Defines the appearance of a chart axis.
	/// </summary>
	[Browsable(true)]
	public class AxisAppearance : ChartAppearance
	{
		#region Constants
		/// <summary>
		/// Lower and upper bounds on the tick count that SmartAxisTickmarks computes; the upper
		/// bound is skipped for SetLabelAxis.
		/// </summary>
		internal const int SMARTAXIS_MIN_TICKS = 1;
		internal const int SMARTAXIS_MAX_TICKS = 10;
		// each label should take 1.2 time the font height in pixels
		internal const float SMARTAXIS_EACHLABELTAKESFONTTIMES = 1.2f;

		#endregion

		/// <summary>
		/// Supplies the default visibility for a chart type and axis number, so Visible is
		/// persisted only when it differs from that default.
		/// </summary>
		ChartAxisFormatSource cafs;

		/// <summary>
		/// The range fields are used only when RangeType is Custom; with Automatic,
		/// SmartAxisTickmarks reads the limits from the axis instead.
		/// </summary>
		Infragistics.UltraChart.Shared.Styles.AxisRangeType	axisRangeType = Infragistics.UltraChart.Shared.Styles.AxisRangeType.Automatic;   
		Infragistics.UltraChart.Shared.Styles.NumericAxisType	_NumericAxisType = Infragistics.UltraChart.Shared.Styles.NumericAxisType.Linear;
		double					  rangeMin;
		double					  rangeMax;
		double					  _LogBase = 10;
        /// <summary>
        /// Set before CreateApp in the component constructor, so the label appearance is built for
        /// the right axis.
        /// </summary>
        public AxisNumber axisNumber;
		bool					  axisVisible = true;
		int						  lineThickness = 2;
		LineCapStyle			  endStyle = LineCapStyle.NoAnchor;
		LineDrawStyle			  drawStyle = LineDrawStyle.Solid;
		AxisTickStyle		  tickStyle = AxisTickStyle.Percentage;
		double					  tickPercentage = 10;
		double					  tickInterval = 0;
		AxisIntervalType	_TickmarkIntervalType = AxisIntervalType.NotSet;
		/// <summary>
		/// Backs Extent and is kept within 0 to 500 by its setter.
		/// </summary>
		int						  widthOrHeight = 80;
		Color					  lineColor = DefaultConstants.D_TextColor;

		AxisMarginAppearance _Margin;
		ScrollScaleAppearance _ScrollScale;



		GridlinesAppearance		  majorGridLines;
		GridlinesAppearance		  minorGridLines;
		StripLineAppearance		  stripLineAppearance;
		AxisLabelAppearance		  labelAppearance;
		/// <summary>
		/// Created once per instance, so the same delegate can be both added and removed in
		/// SetComponent.
		/// </summary>
		System.EventHandler		  chartTypeChangedHandler;

		TimeAxisAppearance		  timeAxisAppearance;

		/// <summary>
		/// Initializes a new AxisAppearance.
		/// </summary>
		public AxisAppearance()
		{
			
			// In this constructor axisNumber is still unassigned when CreateApp builds the label
			// appearance.
			CreateApp();

			// These replace objects created in CreateApp: the time axis appearance gets no
			// component, and the margin built by CreateApp is swapped for one made with the
			// parameterless constructor.
			timeAxisAppearance = new TimeAxisAppearance();
			_Margin = new AxisMarginAppearance();
		}
		/// <summary>
		/// Creates a new axis appearance.
		/// </summary>
		/// <param name="component">Chart component associated with this axis</param>
		/// <param name="axisNumber">The axis this appearance applies to</param>
		public AxisAppearance( IChartComponent component, Infragistics.UltraChart.Shared.Styles.AxisNumber axisNumber ) : base( component )
		{
			// Assigned before CreateApp because AxisLabelAppearance takes the axis number when it
			// is constructed.
			this.axisNumber = axisNumber;

			CreateApp();

			// The handler is created for every axis, but only a Y axis with a component subscribes
			// to chart type changes.
			chartTypeChangedHandler = new EventHandler( updateRadarYLabelOrientation );
			if( axisNumber == Infragistics.UltraChart.Shared.Styles.AxisNumber.Y_Axis && component != null )
			{
				component.Subscribe("+ChartTypeChanged", chartTypeChangedHandler);
			}
			timeAxisAppearance = new TimeAxisAppearance(component);
		}
		/// <summary>
		/// Builds every child appearance with this object as parent and its property name, so
		/// changes inside a child are reported under that property.
		/// </summary>
		private void CreateApp()
		{
			labelAppearance		= new AxisLabelAppearance(this, "Labels", this.axisNumber, component);

			majorGridLines		= new GridlinesAppearance(this, "MajorGridLines", GridlinesAppearance.GridlinesType.Major);
			minorGridLines		= new GridlinesAppearance(this, "MinorGridLines", GridlinesAppearance.GridlinesType.Minor);
			stripLineAppearance = new StripLineAppearance(this, "StripLines");

			_ScrollScale = new ScrollScaleAppearance(this, "ScrollScale");
			cafs = new ChartAxisFormatSource();

			_Margin = new AxisMarginAppearance(this, "Margin", component);
		}

		/// <summary>
		/// Creates an instance descriptor that uses the parameterless constructor.
		/// </summary>
		protected virtual InstanceDescriptor CreateInstanceDescriptor()
		{
			// GetConstructor looks up the runtime type, so a subclass needs its own public
			// parameterless constructor. Passing false marks the descriptor as incomplete, so the
			// property values are serialized separately.
			ConstructorInfo constructor = this.GetType().GetConstructor(new Type[0]);
			return new InstanceDescriptor(constructor, new object[0], false);
		}

		/// <summary>
		/// Only the field changes; Labels keeps the axis number it was given.
		/// </summary>
		public void SetAxisNumber(Infragistics.UltraChart.Shared.Styles.AxisNumber number)
		{
			this.axisNumber = number;
		}

		/// <summary>
		/// This handler sets the Y axis labels horizontal for radar charts.
		/// </summary>
		/// <param name="sender">Not used.</param>
		/// <param name="args">Not used.</param>
		private void updateRadarYLabelOrientation(object sender, EventArgs args)
		{
			// Forces horizontal Y labels when the chart becomes a radar chart; switching to
			// another chart type leaves the orientation as it is.
			if( component.ChartType == ChartType.RadarChart )
			{
				Labels.Orientation = TextOrientation.Horizontal;
			}
		}
		/// <summary>
		/// Axis is visible or invisible.  Boolean.  
		/// </summary>
	    [LocalizedDescription("SR_5")] // Visible
	    [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [PersistenceMode(PersistenceMode.Attribute)]
	    [NotifyParentProperty(true)]
        public virtual bool Visible
        {
        	get
        	{
				return this.axisVisible;
        	}
        	set
        	{
				this.axisVisible = value;
				UpdateAll(true, true);

        	}
        }
        
		[EditorBrowsable(EditorBrowsableState.Never)]
        protected virtual bool ShouldSerializeVisible()
		{
			// With no component there is no chart type to ask, so visible is taken as the default.
			bool theBasicVisibility = true;

			if ( this.component != null )
				theBasicVisibility = this.cafs.IsVisible(this.component.ChartType, this.axisNumber);

			// Example: if cafs reports the axis hidden for the current chart type and Visible is
			// true, the value differs from the default and is persisted.
			return (this.axisVisible != theBasicVisibility);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void ResetVisible()
		{
			bool theBasicVisibility = true;

			if ( this.component != null )
				theBasicVisibility = this.cafs.IsVisible(this.component.ChartType, this.axisNumber);

			// Goes through the setter, so the reset also triggers UpdateAll.
			this.Visible = theBasicVisibility;
		}

		#region Line

		/// <summary>
		/// Gets or sets the thickness of the axis line.
		/// </summary>
		[NotifyParentProperty(true)]
		[DefaultValue(2)]
		[Editor("Infragistics.UltraChart.Resources.Editor.LineThicknessEditor, Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))]
		[LocalizedDescription("SR_6")]
		public int LineThickness
		{
			get
			{
				return lineThickness;
			}
			set
			{
				// Values outside 0 to 100 are rejected before the field changes.
				this.ValidatePropertyInt( "LineThickness", value, 0, 100 );
				lineThickness = value;
				UpdateAll(false, true);
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeLineThickness()
		{
			return lineThickness != 2;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetLineThickness()
		{
			LineThickness = 2;
		}

		/// <summary>
		/// Gets or sets the cap style at the end of the axis line.
		/// </summary>
		[LocalizedDescription("SR_7")]
		[DefaultValue(Infragistics.UltraChart.Shared.Styles.LineCapStyle.NoAnchor)]
		[Editor("Infragistics.UltraChart.Resources.Editor.LineCapStyleEditor, Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))]
		[NotifyParentProperty(true)]
		public Infragistics.UltraChart.Shared.Styles.LineCapStyle LineEndCapStyle
		{
			get
			{
				return endStyle;
			}
			set
			{
				endStyle = value;
				UpdateAll(false, true);
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeLineEndCapStyle()
		{
			return endStyle != DefaultConstants.D_AxisLineStyle.EndStyle;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetLineEndCapStyle()
		{
			LineEndCapStyle = DefaultConstants.D_AxisLineStyle.EndStyle;
		}

		/// <summary>
		/// Gets or sets the draw style of the axis line.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.LineStyleEditor, Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))]
		[NotifyParentProperty(true)]
		[DefaultValue(Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Solid)]
		[LocalizedDescription("SR_8")]
		public Infragistics.UltraChart.Shared.Styles.LineDrawStyle LineDrawStyle
		{
			get
			{
				return drawStyle;
			}
			set
			{
				drawStyle = value;
				UpdateAll(false, true);
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeLineDrawStyle()
		{
			return drawStyle != DefaultConstants.D_AxisLineStyle.DrawStyle;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetLineDrawStyle()
		{
			LineDrawStyle = DefaultConstants.D_AxisLineStyle.DrawStyle;
		}

		#endregion // Line

		#region ScrollScale

		[NotifyParentProperty(true)]
		[LocalizedDescription("SR_238")]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		public virtual ScrollScaleAppearance ScrollScale
		{
			get
			{
				return this._ScrollScale;
			}
			set
			{
				this._ScrollScale = value;

				
				// Unlike the other child setters, a null value is stored as given rather than
				// replaced, and the new object is not re-parented.
				UpdateAll(true, true);
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializeScrollScale()
		{
			return this.ScrollScale.ShouldSerialize(); 
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void ResetScrollScale()
		{
			this.ScrollScale.Reset();
		}
		#endregion ScrollScale

		#region RangeType
		/// <summary>
		/// Gets or sets RangeType that indicates which method is used 
		/// to calculate the data range.
		/// </summary>
		[DefaultValue(Infragistics.UltraChart.Shared.Styles.AxisRangeType.Automatic)]
		[LocalizedDescription("SR_232")]
		[NotifyParentProperty(true)]
		public Infragistics.UltraChart.Shared.Styles.AxisRangeType RangeType
		{
			get
			{
				return axisRangeType;
			}
			// validForLog runs before the field changes, so switching to Custom on a logarithmic
			// axis first checks the current RangeMin and RangeMax.
			set
			{
				//Log Axis Work
				if ( this.validForLog( value ) == false )
					return;
				
				axisRangeType = value;
				UpdateAll(true, true);
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeRangeType()
		{
			return axisRangeType != Infragistics.UltraChart.Shared.Styles.AxisRangeType.Automatic;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetRangeType()
		{
			// Writes the field directly, so unlike the other resets this does not call UpdateAll.
			axisRangeType = Infragistics.UltraChart.Shared.Styles.AxisRangeType.Automatic;
		}

		#endregion // RangeType

		#region RangeMin
		/// <summary>
		/// Gets or sets the minimum value in the data range.
		/// </summary>
		[DefaultValue(0.0)]
		[LocalizedDescription("SR_234")]
		[NotifyParentProperty(true)]
		public double RangeMin
		{
			get
			{
				return rangeMin;
			}
			set
			{
                // A value is silently ignored only when the range is Custom, the axis is
                // logarithmic and the value is zero or negative. Example: on a Custom log axis,
                // RangeMin = -5 leaves rangeMin unchanged, while RangeMin = 0.5 is stored.
                if (this.axisRangeType != Infragistics.UltraChart.Shared.Styles.AxisRangeType.Custom || this._NumericAxisType != Infragistics.UltraChart.Shared.Styles.NumericAxisType.Logarithmic || !(value <= 0))
				{
					this.ValidatePropertyDouble2( "RangeMin", value, double.MinValue, double.MaxValue, false );
					rangeMin = value;
					UpdateAll(true, true);
				}
			}
		}
		
		/// <summary>
		/// Zero is the default, so only a non-zero minimum is persisted.
		/// </summary>
		protected bool ShouldSerializeRangeMin()
		{
			bool	result = RangeMin != 0.0d;
			return result;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetRangeMin()
		{
			// On a Custom logarithmic axis this assignment of 0 is ignored by the setter, which is
			// why Reset resets NumericAxisType first.
			RangeMin = 0.0d;
		}
		#endregion // RangeMin

		#region RangeMax
		/// <summary>
		/// Gets or sets the maximum value in the data range.
		/// </summary>
		[DefaultValue(0.0)]
		[LocalizedDescription("SR_233")]
		[NotifyParentProperty(true)]
		public double RangeMax
		{
			get
			{
				return rangeMax;
			}
			set
			{
                // The same guard as RangeMin: a non-positive maximum is dropped only on a Custom
                // logarithmic axis.
                if (this.axisRangeType != Infragistics.UltraChart.Shared.Styles.AxisRangeType.Custom || this._NumericAxisType != Infragistics.UltraChart.Shared.Styles.NumericAxisType.Logarithmic || !(value <= 0))
				{
					this.ValidatePropertyDouble2( "RangeMax", value, double.MinValue, double.MaxValue, false );	
					rangeMax = value;
					UpdateAll(true, true);
				}
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeRangeMax()
		{
			bool	result = RangeMax != 0.0d;
			return result;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetRangeMax()
		{
			RangeMax = 0.0d;
		}
		#endregion // RangeMax

		#region LogAxisType
		
		/// <summary>
		/// Gets or sets the NumericAxisType for a given Axis appearance.
		/// </summary>
		[DefaultValue(Infragistics.UltraChart.Shared.Styles.NumericAxisType.Linear)]
		[LocalizedDescription("SR_235")]
		[NotifyParentProperty(true)]
		public Infragistics.UltraChart.Shared.Styles.NumericAxisType NumericAxisType
		{
			get
			{
				return _NumericAxisType;
			}
			set
			{
				// Leaving logarithmic for linear needs no range check, so it returns early without
				// calling validForLog.
				if ( _NumericAxisType == Infragistics.UltraChart.Shared.Styles.NumericAxisType.Logarithmic && value == NumericAxisType.Linear )
				{
					_NumericAxisType = value;

					if( component != null )
					{
						if( component.IsDesignMode() )
						{
							component.ResetDemoData();
						}
					}

					UpdateAll(true, true);
					return;
				}

				// The type is validated before it is stored, so if validateRangeForLog throws, the
				// axis keeps its old type.
				if ( this.validForLog( value ) == false )
					return;
				// Stored only after validForLog returns, so a failed range check leaves the
				// previous axis type in place.
				_NumericAxisType = value;
                
				// In design mode the demo data is regenerated only when the axis becomes
				// logarithmic.
				if( component != null )
				{
					if( component.IsDesignMode() && value == NumericAxisType.Logarithmic )
					{
						component.ResetDemoData();
					}
				}

				UpdateAll(true, true);
			}

		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeNumericAxisType()
		{
			return _NumericAxisType != Infragistics.UltraChart.Shared.Styles.NumericAxisType.Linear;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetNumericAxisType()
		{
			NumericAxisType = Infragistics.UltraChart.Shared.Styles.NumericAxisType.Linear;
		}
		#endregion // LogAxisType

		#region LogBase

		/// <summary>
		/// Gets or sets the LogAxis Log Base.
		/// </summary>
		[DefaultValue(10.0)]
		[LocalizedDescription("SR_237")]
		[NotifyParentProperty(true)]
		public double LogBase
		{
			get
			{
				return this._LogBase;
			}
			set
			{
				// Bases outside 1.0000001 to 1,000,000 are rejected; the lower bound keeps the
				// base above 1.
				this.ValidatePropertyDouble( "LogBase", value, 1.0000001, 1000000.0, 7.0 );
				this._LogBase = value;
				UpdateAll(true, true);
			}
		
		}


	
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeLogBase()
		{
			return this._LogBase != 10;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetLogBase()
		{
			LogBase = 10;
		}
		
		#endregion // LogBase



		#region Margins

		/// <summary>
		/// Gets or sets the AxisMarginAppearance used to space the X and Y axes.
		/// </summary>
		[LocalizedDescription("SR_2005")]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[NotifyParentProperty(true)]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		public AxisMarginAppearance Margin
		{
			get
			{
				return _Margin;
			}
			set
			{
				
				_Margin = value;
				UpdateAll(true, true);
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializeMargin()
		{
			return this.Margin.ShouldSerialize();
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void ResetMargin()
		{
			this.Margin.Reset();
		}

		#endregion // Margins


		#region Gridlines
		/// <summary>
		/// Gets or sets the major gridlines appearance object.
		/// </summary>
		[LocalizedDescription("SR_9")]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[NotifyParentProperty(true)]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		public GridlinesAppearance MajorGridLines
		{
			get
			{
				return majorGridLines;
			}
			set
			{
				// A null value is replaced by a fresh major gridlines appearance, so the property
				// is never null after a set; ResetMajorGridLines relies on this.
				if ( value == null )
				{
					value = new GridlinesAppearance(this, "MajorGridLines", GridlinesAppearance.GridlinesType.Major);
				}
				majorGridLines = value;
				// Re-parenting ties an appearance created elsewhere to this axis and the
				// MajorGridLines property name.
				majorGridLines.SetParentAppearance(this);
				majorGridLines.SetParentProperty("MajorGridLines");
				// The grid type is forced back to Major even if the assigned object was built as
				// Minor.
				MajorGridLines.SetGridType( GridlinesAppearance.GridlinesType.Major );
				UpdateAll(false, true);
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeMajorGridLines()
		{
			return majorGridLines.ShouldSerialize();
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetMajorGridLines()
		{
			// Assigning null makes the setter create a default major gridlines object.
			MajorGridLines = null;
		}

		/// <summary>
		/// Gets or sets the StripLineAppearance appearance object.
		/// </summary>
		[LocalizedDescription("SR_236")]
		
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[NotifyParentProperty(true)]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		public StripLineAppearance StripLines
		{
			get
			{
				return stripLineAppearance;
			}
			set
			{
				if ( value == null )
				{
					value = new StripLineAppearance(this, "StripLines");
				}
				stripLineAppearance = value;
				stripLineAppearance.SetParentAppearance(this);
				stripLineAppearance.SetParentProperty("StripLines");
				UpdateAll(false, true);
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]
        protected bool ShouldSerializeStripLines()
		{
			return stripLineAppearance.ShouldSerialize();
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetStripLines()
		{
			StripLines = null;
		}

		/// <summary>
		/// Gets or sets the minor gridlines appearance object.
		/// </summary>
		[LocalizedDescription("SR_10")]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[NotifyParentProperty(true)]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		public GridlinesAppearance MinorGridLines
		{
			get
			{
				return minorGridLines;
			}
			set
			{
				if ( value == null )
				{
					value = new GridlinesAppearance(this, "MinorGridLines", GridlinesAppearance.GridlinesType.Minor);
				}
				minorGridLines = value;
				minorGridLines.SetParentAppearance(this);
				minorGridLines.SetParentProperty("MinorGridLines");
				minorGridLines.SetGridType( GridlinesAppearance.GridlinesType.Minor );
				UpdateAll(false, true);
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeMinorGridLines()
		{
			return minorGridLines.ShouldSerialize();
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetMinorGridLines()
		{
			MinorGridLines = null;
		}
		#endregion // Gridlines

		/// <summary>
		/// Gets or sets how Tickmarks are determined.
		/// </summary>
		[LocalizedDescription("SR_11")]
		[DefaultValue(Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Percentage)]
		[NotifyParentProperty(true)]
		public AxisTickStyle TickmarkStyle
		{
			get
			{
				return tickStyle;
			}
			set
			{
				tickStyle = value;
				UpdateAll(false, true);
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeTickmarkStyle()
		{
			return tickStyle != Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Percentage;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetTickmarkStyle()
		{
			TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Percentage;
		}

		/// <summary>
		/// Gets or sets the percentage of legal data points to display.
		/// </summary>
		[LocalizedDescription("SR_12")]
		[DefaultValue(10.0)]
		[NotifyParentProperty(true)]
		public double TickmarkPercentage
		{
			get
			{
				return tickPercentage;
			}
			set
			{
				// Both 0 and 100 are accepted; anything outside throws before the field changes.
				if ( value > 100 || value < 0 )
				{
					throw new ArgumentException( SR.GetString("E_PROP_PERCENTAGE") );
				}
				tickPercentage = value;
				UpdateAll(false, true);
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeTickmarkPercentage()
		{
			return tickPercentage != 10;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetTickmarkPercentage()
		{
			TickmarkPercentage = 10;
		}

		/// <summary>
		/// Gets or sets the interval between tickmarks.
		/// </summary>
		[LocalizedDescription("SR_13")]
		[DefaultValue(0.0)]
		[NotifyParentProperty(true)]
		public double TickmarkInterval
		{
			get
			{
				return tickInterval;
			}
			set
			{
				// An infinite interval is replaced by 0.1; zero is the default and is what
				// ToString shows as a named value under DataInterval.
				if ( double.IsInfinity( value ) )
				{
					value = 0.1;
				}
				tickInterval = value;
				UpdateAll(false, true);
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeTickmarkInterval()
		{
			return tickInterval != 0;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetTickmarkInterval()
		{
			TickmarkInterval = 0;
		}
        
		/// <summary>
		/// Gets or sets the width or height of the axis area.
		/// </summary>
		/// <remarks>If this is an X-axis, the size determines the height available for the tick marks and labels.  Decreasing this value will cause the tick marks on this axis to shrink.</remarks>
		/// <remarks>If this is a Y-axis, the size determines the width available for the tick marks and labels.  Decreasing this value will cause the tick marks on this axis to shrink.</remarks>
		[LocalizedDescription("SR_14")]
		[DefaultValue(80)]
		[NotifyParentProperty(true)]
        public int Extent
		{
			get
			{
				return widthOrHeight;
			}
			set
			{
				// Widths or heights outside 0 to 500 are rejected; the property name passed in
				// comes from resource SR_202.
				this.ValidatePropertyInt( SR.GetString("SR_202"), value, 0, 500);
				widthOrHeight = value;
				UpdateAll(true, true);
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeExtent()
		{
			return widthOrHeight != 80;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetExtent()
		{
			Extent = 80;
		}

		/// <summary>
		/// Gets or sets the color of the short gridline beneath the axis label for this axis.
		/// </summary>
		[LocalizedDescription("SR_15")]
		[DefaultValue(typeof(Color), "Black")]
		[NotifyParentProperty(true)]
        public Color LineColor
		{
			get
			{
				return lineColor;
			}
			set
			{
				lineColor = value;
				UpdateAll(false, true);
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeLineColor()
		{
			return lineColor != DefaultConstants.D_TextColor;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetLineColor()
		{
			LineColor = DefaultConstants.D_TextColor;
		}


		#region Label
		/// <summary>
		/// Gets or set axis label appearance properties.
		/// </summary>
		[LocalizedDescription("SR_17")]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[NotifyParentProperty(true)]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		public AxisLabelAppearance Labels
		{
			get
			{
				return labelAppearance;
			}
			set
			{
				if ( value == null )
				{
					// A replacement built here gets the current axis number but no component until
					// SetComponent is called.
					value = new AxisLabelAppearance(this, "Labels", this.axisNumber );
				}
				labelAppearance = value;

				// The axis number is pushed to the assigned object as well, so labels built for
				// another axis follow this one.
				labelAppearance.SetAxisNumber( this.axisNumber );

				labelAppearance.SetParentAppearance(this);
				labelAppearance.SetParentProperty("Labels");

				UpdateAll(true, true);
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeLabels()
		{
			return labelAppearance.ShouldSerialize();
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetLabels()
		{
			// An existing label appearance is reset in place; the setter is used only when there
			// is none.
			if ( labelAppearance != null )
			{
				labelAppearance.Reset();
			}
			else
			{
				Labels = null;
			}
		}
		#endregion // Label

		/// <summary>
		/// The lower bound of double.Epsilon means both limits must be strictly positive for a
		/// logarithmic scale.
		/// </summary>
		private void validateRangeForLog()
		{
			// RangeMin is checked before RangeMax, so a bad minimum is reported first.
			this.ValidatePropertyDouble2( "RangeMin", this.rangeMin, double.Epsilon, double.MaxValue, true );
			this.ValidatePropertyDouble2( "RangeMax", this.rangeMax, double.Epsilon, double.MaxValue, true );
		}

		/// <summary>
		/// Checks the limits only when switching to logarithmic while the range is Custom; every
		/// path returns true, so any rejection comes from validateRangeForLog.
		/// </summary>
		private bool validForLog(NumericAxisType nat)
		{
			if ( nat == NumericAxisType.Logarithmic )
			{
				if ( this.axisRangeType == Infragistics.UltraChart.Shared.Styles.AxisRangeType.Custom )
				{
					validateRangeForLog();
					return true;
				}
			}
			return true;
		}

		/// <summary>
		/// The mirror of the overload above, used by RangeType: the limits are checked when
		/// switching to Custom while the axis is logarithmic.
		/// </summary>
		private bool validForLog(Infragistics.UltraChart.Shared.Styles.AxisRangeType art)
		{
			if ( art == Infragistics.UltraChart.Shared.Styles.AxisRangeType.Custom )
			{
				if ( this._NumericAxisType == Infragistics.UltraChart.Shared.Styles.NumericAxisType.Logarithmic )
				{
					validateRangeForLog();
					return true;
				}
			}
			return true;		
		}

		/// <summary>
		/// The limit argument is not read; the check uses the stored RangeMin and RangeMax.
		/// </summary>
		private bool validForLog( double rangeLimit )
		{
			if ( this.axisRangeType == Infragistics.UltraChart.Shared.Styles.AxisRangeType.Custom )
			{
				if ( this._NumericAxisType == Infragistics.UltraChart.Shared.Styles.NumericAxisType.Logarithmic )
				{
					validateRangeForLog();
					return true;
				}					
			}
			return true;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerialize()
		{
			// Range type and limits, numeric axis type, log base, strip lines and time axis style
			// are not part of this check.
			return ShouldSerializeTickmarkIntervalType() ||
				ShouldSerializeExtent() ||
				ShouldSerializeLineColor() ||
				ShouldSerializeLineDrawStyle() ||
				ShouldSerializeLineEndCapStyle() ||
				ShouldSerializeLineThickness() ||
				ShouldSerializeTickmarkInterval() ||
				ShouldSerializeMinorGridLines() ||
				ShouldSerializeMajorGridLines() ||
				ShouldSerializeTickmarkPercentage() ||
				ShouldSerializeTickmarkStyle() ||
				ShouldSerializeVisible() ||
				ShouldSerializeLabels() ||
				ShouldSerializeMargin() ||
				ShouldSerializeScrollScale();
		}

		public override string ToString()
		{
			// Builds text like "(name=value)", where the value depends on the tick style.
			string retval = "(" + SR.GetString("SR_187") + "=";
			
			if ( this.TickmarkStyle == AxisTickStyle.DataInterval )
			{
				if(TickmarkInterval == 0)
					retval += SR.GetString("SR_188");
				else
					retval += TickmarkInterval.ToString();
			}
			else if ( this.TickmarkStyle == Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Percentage )
			{
				// The format keeps at most one decimal: 12.5 gives "12.5%" and 12.34 gives
				// "12.3%". Tick styles not handled here leave the value empty.
				retval += this.TickmarkPercentage.ToString("#0.#") + "%";
			}
			else if ( tickStyle == Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart )
			{
				retval += "Smart";
			}
			retval += ")";
			return retval;
		}

		#region TimeAxisStyle

		[LocalizedDescription("SR_259")]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[NotifyParentProperty(true)]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		public virtual TimeAxisAppearance TimeAxisStyle
		{
			get
			{
				return timeAxisAppearance;
			}
			set
			{
				// Null is replaced by a new time axis appearance tied to the current component.
				// Neither branch calls UpdateAll.
				if ( value == null )
				{
					this.timeAxisAppearance = new TimeAxisAppearance( this.component );
				}
				else
				{
					this.timeAxisAppearance = value;
				}
			}
		}
		
		protected bool ShouldSerializeTimeAxisStyle()
		{
			return timeAxisAppearance.ShouldSerialize();
		}
		
		public void ResetTimeAxisStyle()
		{
			// An existing TimeAxisStyle is reset in place; a missing one is created anew.
			if ( timeAxisAppearance != null )
			{
				this.TimeAxisStyle.ResetTimeAxisStyle();
			}
			else
			{
				this.TimeAxisStyle = null;
			}
		}

		#endregion  // TimeAxisStyle

		/// <summary>
		/// if TickmarkStyle is Smart. updates the ScrollScale range with appropriate TickmarkInterval and TimeTick based on range, axis type and current font
		/// to limit the axis ticks.
		/// </summary>
		internal void SmartAxisTickmarks( IAdvanceAxis axis)
		{
			// Does nothing for any tick style other than Smart.
			if(tickStyle == AxisTickStyle.Smart)
			{
				Font font = this.Labels.Font;
				// The tick count is the pixel length of the axis divided by 1.2 font heights.
				// Example: MapRange 300 with a 15-pixel font gives 300 / 18 = 16.67, truncated to
				// 16. That is clamped to 10 on most axes, but stays 16 on a SetLabelAxis. A
				// MapRange of 10 gives 0, which is raised to 1.
				int maxTicks = (int)(Math.Abs(axis.MapRange) / (font.Height * SMARTAXIS_EACHLABELTAKESFONTTIMES));
				
				// the axis is an instance of SetLabelAxis when limiting ticks is not required
				if ( axis is SetLabelAxis )
					maxTicks = Math.Max( maxTicks, SMARTAXIS_MIN_TICKS );
				else
					maxTicks = Math.Min( SMARTAXIS_MAX_TICKS, Math.Max(SMARTAXIS_MIN_TICKS, maxTicks) );
				
				// Stays null when the axis maximum is neither double nor DateTime, which makes the
				// result invalid and leaves everything unchanged.
				Interval interval = null;
				if ( axis.Maximum is double )
				{
					double dataMaximum;
					double dataMinimum;
					// A Custom range scales between the user's RangeMin and RangeMax; any other
					// range type uses the limits the axis already holds.
					switch ( this.RangeType )
					{
						case AxisRangeType.Custom:
							dataMaximum = this.RangeMax;
							dataMinimum = this.RangeMin;
							break;
						case AxisRangeType.Automatic:
						default:
							dataMaximum = (double)axis.Maximum;
							dataMinimum = (double)axis.Minimum;
							break;
					}

					// Numeric scaling takes the limits and the tick cap computed above.
					interval = AnInterval.GetScale(dataMinimum, dataMaximum, maxTicks);
				}
				else if ( axis.Maximum is DateTime )
				{
					// Date axes always use the axis limits, whatever RangeType is.
					interval = DateTimeInterval.GetScale( (DateTime)axis.Minimum,
						(DateTime)axis.Maximum, maxTicks );
				}
            
				// Nothing is written back when no interval was produced, or when any of its double
				// bounds or its tick interval is NaN.
				bool valid = (interval != null) &&
					(!(interval.Minimum is double) || !double.IsNaN((double)interval.Minimum)) &&
					(!(interval.Maximum is double) || !double.IsNaN((double)interval.Maximum)) &&
					!double.IsNaN(interval.TickInterval);

				if (valid)
				{
					// For a logarithmic ruler only the limits are updated, and tickInterval keeps
					// its current value.
					if (axis.RulerType == NumericAxisType.Logarithmic)
					{
						// it should only work with the strictly numerical axes now
						// e.g. XAxis with a mixture of numbers and strings does not work
						AnInterval ai = interval as AnInterval;
						if (ai != null)
						{
							// Each limit is copied only when positive, so a non-positive bound
							// from the numeric scale never reaches a log axis.
							if (ai.NumericMinimum > 0)
								axis.Minimum = ai.Minimum;
							if (ai.NumericMaximum > 0)
								axis.Maximum = ai.Maximum;
						}
					}
					else
					{
						// An infinite tick interval is replaced by 0.1, the same fallback the
						// TickmarkInterval setter uses.
						if (Double.IsInfinity(interval.TickInterval))
							interval.TickInterval = 0.1;

						// the axis is an instance of SetLabelAxis when limiting ticks is not required
						if ( axis is SetLabelAxis )
							interval.TickInterval = Math.Ceiling( interval.TickInterval );

						// Writes the field directly rather than through TickmarkInterval, so no
						// UpdateAll is raised. A SetLabelAxis with a label layout behavior stores
						// 0. Otherwise the interval is stored, rounded up on a SetLabelAxis: 2.3
						// becomes 3.
						if((axis is SetLabelAxis) && (this.Labels.Layout.Behavior != AxisLabelLayoutBehaviors.None))
							this.tickInterval = 0;
						else
							this.tickInterval = interval.TickInterval;

						// The axis limits are replaced by the rounded limits of the computed
						// interval.
						axis.Maximum = interval.Maximum;
						axis.Minimum = interval.Minimum;
					}
					
					// Only date intervals carry an interval type, which becomes the
					// TickmarkIntervalType.
					if( interval is DateTimeInterval )
						this._TickmarkIntervalType = ((DateTimeInterval)interval).IntervalType;
				}
			}
		}

        public override void SetComponent(IChartComponent component)
		{
			// The handler moves from the old component to the new one when the component changes.
			if( this.component != null && this.component != component )
			{
				this.component.Subscribe("-ChartTypeChanged", chartTypeChangedHandler);
			}
			if( this.axisNumber == Infragistics.UltraChart.Shared.Styles.AxisNumber.Y_Axis && component != null && this.component != component )
			{
				component.Subscribe("+ChartTypeChanged", chartTypeChangedHandler);
			}
			// The base stores the new component first, then each child appearance gets it. The
			// gridline types are re-applied so each keeps its Major or Minor role.
			base.SetComponent(component);
			MajorGridLines.SetComponent(component);
			MajorGridLines.SetGridType( GridlinesAppearance.GridlinesType.Major );
			MinorGridLines.SetComponent(component);
			MinorGridLines.SetGridType( GridlinesAppearance.GridlinesType.Minor );
			Labels.SetComponent(component);
			ScrollScale.SetComponent(component);
			StripLines.SetComponent(component);
		}

		/// <summary>
		/// Gets and sets the TickmarkIntervalType property.
		/// </summary>
		[LocalizedDescription("SR_20061_5")]
		[DefaultValue(AxisIntervalType.NotSet)]
		[NotifyParentProperty(true)]
		[PersistenceMode(PersistenceMode.Attribute)]
		public AxisIntervalType TickmarkIntervalType 
		{
			get { return this._TickmarkIntervalType ; }
			set 
			{ 
				this._TickmarkIntervalType  = value; 
				this.UpdateAll(false, true); 
			}
		}

		/// <summary>
		/// ShouldSerialize handling method.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeTickmarkIntervalType()
		{
			return this.TickmarkIntervalType != Infragistics.UltraChart.Shared.Styles.AxisIntervalType.NotSet;
		}

		/// <summary>
		/// Reset handling method.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetTickmarkIntervalType()
		{
			this.TickmarkIntervalType = Infragistics.UltraChart.Shared.Styles.AxisIntervalType.NotSet;
		}
        
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void Reset()
		{
			// Each reset goes through its own method, so the usual setter checks and updates apply
			// one by one.
			ResetExtent();
			ResetLabels();
			ResetLineColor();
			ResetLineDrawStyle();
			ResetLineEndCapStyle();
			ResetLineThickness();
			ResetLogBase();
			ResetMajorGridLines();
			ResetMargin();
			ResetMinorGridLines();
			// Runs before the range resets so the axis is linear again; on a Custom logarithmic
			// axis the setters would otherwise ignore the reset value of 0.
			ResetNumericAxisType();
			ResetRangeMax();
			ResetRangeMin();
			ResetRangeType();
			ResetScrollScale();
			ResetStripLines();
			ResetTickmarkInterval();
			ResetTickmarkPercentage();
			ResetTickmarkStyle();
			ResetTimeAxisStyle();
			ResetVisible();
			ResetTickmarkIntervalType();
		}

    }	// end of public class AxisAppearance : ChartAppearance
}
