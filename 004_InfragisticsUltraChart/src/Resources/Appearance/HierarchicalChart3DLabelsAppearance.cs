using System;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources.Serialization;
using System.ComponentModel;
using System.Web.UI;
using System.Drawing;
using Infragistics.UltraChart.Core.Primitives;
using Infragistics.UltraChart.Shared.Styles.Serialization;
using Infragistics.UltraChart.Core.Layers;
using System.Drawing.Design;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Resources.Appearance
{
	/// <summary>
	///  Provides labels appearance for hierarchical chart types.
	/// </summary>
	[TypeConverter( typeof( ExpandableObjectConverter ) )]
	public class HierarchicalChart3DLabelsAppearance : ChartAppearance
	{

		#region Private Vars

		/// <summary>
		/// The DefaultValue attribute, ShouldSerializeFormatString and ResetFormatString all use
		/// this constant, so changing it here keeps the default consistent everywhere.
		/// </summary>
		private const string FORMATSTRING_DEFAULT = "<ITEM_LABEL>: <PERCENT_VALUE:#>%";
		/// <summary>
		/// This field stays null until the Font getter first reads it and fills in the default.
		/// </summary>
		private System.Drawing.Font _Font;
		private string			_FormatString = FORMATSTRING_DEFAULT;
		private int				_LeaderLineThickness = 1;
		/// <summary>
		/// Color.Empty is the default here and means no explicit color.
		/// ShouldSerializeLeaderLineColor only persists values other than Empty.
		/// </summary>
		private System.Drawing.Color			_LeaderLineColor = System.Drawing.Color.Empty;
		private LineCapStyle	_LeaderLineEndStyle = LineCapStyle.ArrowAnchor;
		private LineDrawStyle	_LeaderLineDrawStyle = LineDrawStyle.Solid;
		private bool			_LeaderLinesVisible = true;
		private System.Drawing.Color			_FontColor = System.Drawing.Color.Black;
		private System.Drawing.Color			_BorderColor = System.Drawing.Color.Black;
		private System.Drawing.Color			_FillColor = System.Drawing.Color.White;
		private bool			_Visible = true;
		private int				_BorderThickness = 1;
		private LineDrawStyle	_BorderDrawStyle = LineDrawStyle.Solid;
		private System.Drawing.StringAlignment			_HorizontalAlign = StringAlignment.Center;
		private System.Drawing.StringAlignment			_VerticalAlign = StringAlignment.Center;

		#endregion Private Vars

		#region Constructor

		/// <summary>
		/// Nested class constructor.
		/// </summary>
		public HierarchicalChart3DLabelsAppearance()
			: this( null )
		{
		}

		/// <summary>
		/// Nested class constructor.
		/// </summary>
		/// <param name="chartComponent">Reference to parent chart component.</param>
		 public HierarchicalChart3DLabelsAppearance( IChartComponent chartComponent )
			: base( chartComponent )
		{
		}

		#endregion Constructor

		#region FormatString

		/// <summary>
		/// Determines the format string used to create the labels for the legend items. The format is simply a string with zero or more of the following enumerated symbols that represent the values you wish to display.<br />
		/// <br />Symbols:<br />
		/// <b>&lt;ITEM_LABEL&gt;</b> - The label of the data series element.<br />
		/// <b>&lt;PERCENT_VALUE&gt;</b> - This is the percentage value of this item to the sum of all items in this series.<br />
		/// <b>&lt;VALUE&gt;</b> - This is the actual data in the segment for gauge chart type.<b>Formatting is allowed between the brackets so that you may display the number the way you wish.</b><br />
		/// <br />Ex.               &lt;ITEM_LABEL&gt;:  &lt;PERCENT_VALUE:#.00&gt;%  - this will display the chart item label and the percent value with 2 decimal points afterwards.<br />.      
		/// </summary>
		[DefaultValue( FORMATSTRING_DEFAULT ),
		NotifyParentProperty( true ),
        LocalizedDescription("SR_20062_36")]
		public virtual string FormatString
		{
			get { return this._FormatString; }

			set { 
				// No validation is done, so null or empty strings are stored as given.
				this._FormatString = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeFormatString()
		{
			// Strings are compared by value. A null format differs from the default and is
			// therefore serialized.
			return this.FormatString != FORMATSTRING_DEFAULT;
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets FormatString to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetFormatString()
		{
			this.FormatString = FORMATSTRING_DEFAULT;
		}
		#endregion Reset

		#endregion FormatString

		#region LeaderLineThickness

		/// <summary>
		/// The thickness of the line used to index a legend label to a pie or doughnut chart segment.The legend label is connected to the segment with a line.
		/// </summary>
		[DefaultValue( 1 ),
		NotifyParentProperty( true ),
        LocalizedDescription("SR_20062_43")]
		public virtual int LeaderLineThickness
		{
			get { return this._LeaderLineThickness; }

			set { 
				// The allowed range is 0 to 500 inclusive, so a thickness of 0 is accepted.
				// Out-of-range values are rejected before the field changes.
				ValidatePropertyInt("LeaderLineThickness", value, 0, 500);
				
				this._LeaderLineThickness = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeLeaderLineThickness()
		{
			// The value 1 must stay in step with the field initializer, the DefaultValue attribute
			// and ResetLeaderLineThickness.
			return !this.LeaderLineThickness.Equals( 1 );
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets LeaderLineThickness to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetLeaderLineThickness()
		{
			this.LeaderLineThickness = 1;
		}
		#endregion Reset

		#endregion LeaderLineThickness

		#region LeaderLineColor

		/// <summary>
		/// The color of the line used to index a legend label to a pie or doughnut chart segment.The legend label is connected to the segment with a line.
		/// </summary>
		[DefaultValue( typeof( Color ), "" ),
		NotifyParentProperty( true ),
        LocalizedDescription("SR_20062_37")]
		public virtual System.Drawing.Color LeaderLineColor
		{
			get { return this._LeaderLineColor; }

			set { 
				this._LeaderLineColor = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeLeaderLineColor()
		{
			// Only a color set explicitly, anything other than Empty, is persisted. Setting a
			// color back to Empty makes it non-serialized again.
			return this.LeaderLineColor != System.Drawing.Color.Empty;
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets LeaderLineColor to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetLeaderLineColor()
		{
			this.LeaderLineColor = System.Drawing.Color.Empty;
		}
		#endregion Reset

		#endregion LeaderLineColor

		#region LeaderLineEndStyle 
		/// <summary>
		/// The shape of the end of the line used to index a legend label to a pie or doughnut chart segment.
		/// </summary>
		[DefaultValue( LineCapStyle.ArrowAnchor ),
		NotifyParentProperty( true ),
        LocalizedDescription("SR_20062_38")]
		public virtual LineCapStyle LeaderLineEndStyle
		{
			get { return this._LeaderLineEndStyle; }

			set { 
				this._LeaderLineEndStyle = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeLeaderLineEndStyle()
		{
			return !this.LeaderLineEndStyle.Equals( LineCapStyle.ArrowAnchor );
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets LeaderLineEndStyle  to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetLeaderLineEndStyle()
		{
			this.LeaderLineEndStyle = LineCapStyle.ArrowAnchor;
		}
		#endregion Reset
		#endregion LeaderLineEndStyle

		#region LeaderLineDrawStyle

		/// <summary>
		/// The draw style of the line used to index a legend label to a pie or doughnut chart segment.
		/// </summary>
		[DefaultValue( LineDrawStyle.Solid ),
		NotifyParentProperty( true ),
        LocalizedDescription("SR_20062_39")]
		public virtual LineDrawStyle LeaderLineDrawStyle
		{
			get { return this._LeaderLineDrawStyle; }

			set { 
				this._LeaderLineDrawStyle = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeLeaderLineDrawStyle()
		{
			return !this.LeaderLineDrawStyle.Equals( LineDrawStyle.Solid );
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets LeaderLineDrawStyle to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetLeaderLineDrawStyle()
		{
			this.LeaderLineDrawStyle = LineDrawStyle.Solid;
		}
		#endregion Reset

		#endregion LeaderLineDrawStyle

		#region LeaderLinesVisible

		/// <summary>
		/// True if the lines used to index a legend label to a pie or doughnut chart segment should be visible
		/// </summary>
		[DefaultValue( true ),
		NotifyParentProperty( true ),
        LocalizedDescription("SR_20062_40")]
		public virtual bool LeaderLinesVisible
		{
			get { return this._LeaderLinesVisible; }

			set { 
				this._LeaderLinesVisible = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeLeaderLinesVisible()
		{
			// The default is true, so only false needs to be persisted.
			return !this.LeaderLinesVisible;
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets LeaderLinesVisible to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetLeaderLinesVisible()
		{
			this.LeaderLinesVisible = true;
		}
		#endregion Reset

		#endregion LeaderLinesVisible

		#region FontColor

		/// <summary>
		///  Color of font used to display labels.
		/// </summary>
		[DefaultValue( typeof( Color ), "Black" ),
		NotifyParentProperty( true ),
        LocalizedDescription("SR_20062_46")]
		public virtual System.Drawing.Color FontColor
		{
			get { return this._FontColor; }

			set { 
				this._FontColor = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeFontColor()
		{
			// Color equality compares the full struct, including how the color was made. A color
			// with the same ARGB values as Black but created another way still counts as
			// non-default.
			return this.FontColor != System.Drawing.Color.Black;
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets FontColor to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetFontColor()
		{
			this.FontColor = System.Drawing.Color.Black;
		}
		#endregion Reset

		#endregion FontColor

		#region BorderColor

		/// <summary>
		///  Border color.
		/// </summary>
		[DefaultValue( typeof( Color ), "Black" ),
		NotifyParentProperty( true ),
        LocalizedDescription("SR_20062_58")]
		public virtual System.Drawing.Color BorderColor
		{
			get { return this._BorderColor; }

			set { 
				this._BorderColor = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeBorderColor()
		{
			return this.BorderColor != System.Drawing.Color.Black;
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets BorderColor to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetBorderColor()
		{
			this.BorderColor = System.Drawing.Color.Black;
		}
		#endregion Reset

		#endregion BorderColor

		#region FillColor

		/// <summary>
		///  Background (interior) color.
		/// </summary>
		[DefaultValue( typeof( Color ), "White" ),
		NotifyParentProperty( true ),
        LocalizedDescription("SR_20062_52")]
		public virtual System.Drawing.Color FillColor
		{
			get { return this._FillColor; }

			set { 
				this._FillColor = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeFillColor()
		{
			return this.FillColor != System.Drawing.Color.White;
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets FillColor to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetFillColor()
		{
			this.FillColor = System.Drawing.Color.White;
		}
		#endregion Reset

		#endregion FillColor

		#region Font

		/// <summary>
		///  Font used to display labels.
		/// </summary>
		[NotifyParentProperty( true ),
        LocalizedDescription("SR_344")]
		public virtual System.Drawing.Font Font
		{
			get 
			{ 
				// On first read the shared default font is stored here. After a reset the field
				// holds that same default instance again.
				if ( this._Font == null )
				{
                    this._Font = DefaultConstants.D_TextFont;
				}
				return this._Font; 
			}

			set { 
				this._Font = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeFont()
		{
            // This comparison is against the shared default. Because the getter stores that
            // instance, a font that was never set or was reset is not serialized.
            return this.Font != DefaultConstants.D_TextFont;
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets Font to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetFont()
		{
			// The field is set to null rather than to the default font. The getter supplies
			// DefaultConstants.D_TextFont on the next read, so the default comes from one place.
			this.Font = null;
		}
		#endregion Reset

		#endregion Font

		#region Visible

		/// <summary>
		///  If the legend item label should be visible.
		/// </summary>
		[DefaultValue( true ),
		NotifyParentProperty( true ),
        LocalizedDescription("SR_20062_35")]
		public virtual bool Visible
		{
			get { return this._Visible; }

			set { 
				this._Visible = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeVisible()
		{
			// The default is true, so only a hidden label needs to be persisted.
			return !this.Visible;
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets Visible to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetVisible()
		{
			this.Visible = true;
		}
		#endregion Reset

		#endregion Visible

		#region BorderThickness

		/// <summary>
		///  Thickness of border around legend item label.
		/// </summary>
		[DefaultValue( 1 ),
		NotifyParentProperty( true ),
        LocalizedDescription("SR_20062_34")]
		public virtual int BorderThickness
		{
			get { return this._BorderThickness; }

			set { 
				// Border thickness is limited to 0 through 10, a much tighter range than the 0 to
				// 500 allowed for leader lines.
				ValidatePropertyInt("BorderThickness", value, 0, 10);
				
				this._BorderThickness = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeBorderThickness()
		{
			// The value 1 must match the field initializer, the DefaultValue attribute and
			// ResetBorderThickness.
			return !this.BorderThickness.Equals( 1 );
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets BorderThickness to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetBorderThickness()
		{
			this.BorderThickness = 1;		
		}
		#endregion Reset

		#endregion BorderThickness

		#region BorderDrawStyle

		/// <summary>
		///  Draw style the border around legend item labels.
		/// </summary>
		[DefaultValue( LineDrawStyle.Solid ),
		NotifyParentProperty( true ),
        LocalizedDescription("SR_20062_33")]
		public virtual LineDrawStyle BorderDrawStyle
		{
			get { return this._BorderDrawStyle; }

			set { 
				this._BorderDrawStyle = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeBorderDrawStyle()
		{
			return !this.BorderDrawStyle.Equals( LineDrawStyle.Solid );
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets BorderDrawStyle to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetBorderDrawStyle()
		{
			this.BorderDrawStyle = LineDrawStyle.Solid;
		}
		#endregion Reset

		#endregion BorderDrawStyle

		#region HorizontalAlign

		/// <summary>
		///  Determines if legend item text should be drawn centered, left-aligned, or right-aligned within the legend item label.
		/// </summary>
		[DefaultValue( StringAlignment.Center ),
		NotifyParentProperty( true ),
        LocalizedDescription("SR_20062_55")]
		public virtual System.Drawing.StringAlignment HorizontalAlign
		{
			get { return this._HorizontalAlign; }

			set { 
				this._HorizontalAlign = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeHorizontalAlign()
		{
			// StringAlignment.Center is the default for both alignments, so only Near or Far is
			// persisted.
			return !this.HorizontalAlign.Equals( StringAlignment.Center );
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets HorizontalAlign to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetHorizontalAlign()
		{
			this.HorizontalAlign = StringAlignment.Center;
		}
		#endregion Reset

		#endregion HorizontalAlign

		#region VerticalAlign

		/// <summary>
		///  Determines if legend item text should be drawn centered, top-aligned, or bottom-aligned within the legend item label.
		/// </summary>
		[DefaultValue( StringAlignment.Center ),
		NotifyParentProperty( true ),
        LocalizedDescription("SR_20062_56")]
		public virtual System.Drawing.StringAlignment VerticalAlign
		{
			get { return this._VerticalAlign; }

			set { 
				this._VerticalAlign = value; 

				// since now only parts of the chart get dirtied when an 
				// appearance property is changed, we need to notify all 
				// the layers
				//
				this.UpdateAll(false, true);
			}
		}

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeVerticalAlign()
		{
			return !this.VerticalAlign.Equals( StringAlignment.Center );
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets VerticalAlign to default value.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void ResetVerticalAlign()
		{
			this.VerticalAlign = StringAlignment.Center;	
		}
		#endregion Reset

		#endregion VerticalAlign

		#region ShouldSerialize
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual bool ShouldSerialize()
		{
			// The labels are persisted when any one of the fifteen per-property checks reports a
			// non-default value. A new property needs its own check added here.
			return 

				this.ShouldSerializeBorderColor( ) ||
				this.ShouldSerializeBorderDrawStyle( ) ||
				this.ShouldSerializeBorderThickness( ) ||
				this.ShouldSerializeFillColor( ) ||
                this.ShouldSerializeFont( ) ||
				this.ShouldSerializeFontColor( ) ||
				this.ShouldSerializeFormatString( ) ||
				this.ShouldSerializeHorizontalAlign( ) ||
				this.ShouldSerializeLeaderLineColor( ) ||
				this.ShouldSerializeLeaderLineDrawStyle( ) ||
				this.ShouldSerializeLeaderLineEndStyle( ) ||
				this.ShouldSerializeLeaderLinesVisible( ) ||
				this.ShouldSerializeLeaderLineThickness( ) ||
				this.ShouldSerializeVerticalAlign( ) ||
				this.ShouldSerializeVisible( );
		}
		#endregion ShouldSerialize

		#region Reset
		/// <summary>
		///  Resets all serializable properties to their default values.
		/// </summary>
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		public virtual void Reset()
		{
			// Each reset goes through its setter and calls UpdateAll, so a full reset refreshes
			// the layers once per property. A new property needs its own reset added here.
			this.ResetBorderColor( );
			this.ResetBorderDrawStyle( );
			this.ResetBorderThickness( );
			this.ResetFillColor( );
			this.ResetFont( );
			this.ResetFontColor( );
			this.ResetFormatString( );
			this.ResetHorizontalAlign( );
			this.ResetLeaderLineColor( );
			this.ResetLeaderLineDrawStyle( );
			this.ResetLeaderLineEndStyle( );
			this.ResetLeaderLinesVisible( );
			this.ResetLeaderLineThickness( );
			this.ResetVerticalAlign( );
			this.ResetVisible( );

		}
		#endregion Reset

	}
}
