using System;
using System.Windows.Forms;
using Infragistics.UltraChart.Core;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources;
using System.ComponentModel;
using Infragistics.UltraChart.Core.Primitives;
using System.Web.UI;
using Infragistics.UltraChart.Core.Style;
using Infragistics.UltraChart.Shared.Serializations;
using Infragistics.UltraChart.Shared.Events;
namespace Infragistics.UltraChart.Resources.Appearance
{
	/// <summary>
	/// EmptyAppearance object.
	/// </summary>
	[ TypeConverter( typeof( ExpandableObjectConverter ) ) ]
	public class EmptyAppearance : ChartAppearance
	{
        private bool _enableLineStyle = false;
        private bool _enablePE = false;
        private bool _enablePoint = false;
        private PointStyle _pointStyle;
        private PaintElement _pointPE;
        private LineStyle _lineStyle;
        private PaintElement _pE;
        private string _Key;
        private const string DEFAULT_TEXT = "Empty";
        private string _text = DEFAULT_TEXT;
		private bool _showInLegend = false;
        private LegendEmptyDisplayType _LegendDisplayType = LegendEmptyDisplayType.PE;
		
		/// <summary>
		/// Initializes a new instance of the EmptyAppearance.		
		/// </summary>
        public EmptyAppearance( IChartComponent component )
        : base( component )
        {
            // Suppress update notifications while the defaults below are assigned, so that
            // building the object does not trigger a redraw of a component that may still be half
            // built. The flag is cleared only after every member exists.
            SetNoUpdate( true );

            // LineStyle is created and given the component before anything else, because
            // ShouldSerialize and Reset call straight into it and expect it to be non-null.
            this.LineStyle = new LineStyle();
            this.LineStyle.SetComponent( component );
            // Both paint elements get this instance as their parent, so they are built here rather
            // than in field initializers, where "this" cannot be used.
            this.PointPE = GetDefaultPointPE( this );
            this.PE = GetDefaultPE( this );
            // The field is assigned directly, skipping the PointStyle setter and its UpdateAll
            // call.
            _pointStyle = new PointStyle( this, "PointStyle", component );
        
            SetNoUpdate( false );
        }

        /// <summary>
        /// Initializes a new instance of the EmptyAppearance.		
        /// </summary>
        public EmptyAppearance()
            : this( null )
        {
        }

		#region PointStyle
		/// <summary>
		/// Specifies the point style of the current <see cref="EmptyAppearance"/>.
		/// </summary>
		[ LocalizedDescription("SR_1054")]
		[TypeConverter( typeof( ExpandableObjectConverter ) )]
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Content )]
		[ PersistenceMode( PersistenceMode.InnerProperty )]
		[ NotifyParentProperty(true)]		
		public PointStyle PointStyle
		{
			get
			{
				return this._pointStyle;
			}
			set
			{
				this._pointStyle = value;
				// Every setter in this class stores the value first and then calls
				// UpdateAll(false, true), so a redraw always sees the new value.
				this.UpdateAll( false, true );
			}
		}

		/// <summary>
		/// Indicates whether to serialize the Point
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializePointStyle()
		{
			// PointStyle decides for itself whether it differs from its defaults. A null
			// PointStyle here would throw.
			return this.PointStyle.ShouldSerialize();
		}

		/// <summary>
		/// Resets the PointStyle property to its default state.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetPointStyle()
		{
			this.PointStyle.Reset();
		}
		#endregion //PointStyle
		
		#region PointPE
		/// <summary>
		/// PaintElement for the point of the empty series.
		/// </summary>
		[LocalizedDescription("SR_1055")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[NotifyParentProperty(true)]
		public PaintElement PointPE 
		{
			get
			{
				return this._pointPE;
			}
			set
			{
				this._pointPE = value;
				this.UpdateAll( false, true );
			}
		}

		/// <summary>
		/// Indicates whether to serialize the PointPE
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializePointPE()
		{
			// Compares against a freshly built default rather than a cached one, so any change to
			// GetDefaultPointPE also changes what counts as modified.
			return (!this.PointPE.Match( GetDefaultPointPE( this ) ));
		}

		/// <summary>
		/// Resets the PointPE property to its default state.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetPointPE()
		{
			// Replaces the instance instead of clearing it, so a reference held elsewhere to the
			// old PointPE no longer affects this appearance.
			this.PointPE = GetDefaultPointPE( this );
		}
		#endregion // PointPE

		#region LineStyle
        /// <summary>
        /// LineStyle object.
        /// </summary>
        [LocalizedDescription("SR_1056")]
        [TypeConverter(typeof(ExpandableObjectConverter))]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [NotifyParentProperty(true)]
        public LineStyle LineStyle
        {
            get
            {
                return _lineStyle;
            }
            set
            {
                _lineStyle = value;
                UpdateAll(false, true);
            }
        }
        /// <summary>
        /// Returns whether or not the component should be serialized.
        /// </summary>
        /// <returns></returns>
        [EditorBrowsable(EditorBrowsableState.Never)]
        protected bool ShouldSerializeLineStyle()
        {
            return this.LineStyle.ShouldSerialize();
        }

        /// <summary>
        /// Resets the UltraChart.EmptyAppearance.LineStyle property to its default state.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public void ResetLineStyle()
        {
            this.LineStyle.Reset();
        }

		#endregion // LineStyle
        #region PE
        /// <summary>
        /// PaintElement object.
        /// </summary>
        [LocalizedDescription("SR_1057")]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [NotifyParentProperty(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public PaintElement PE
        {
            get
            {
                return _pE;
            }
            set
            {
                _pE = value;
                UpdateAll(false, true);
            }
        }

        /// <summary>
        /// Returns whether or not the component should be serialized.
        /// </summary>
        /// <returns></returns>
        [EditorBrowsable(EditorBrowsableState.Never)]
        protected bool ShouldSerializePE()
        {
            // Same rule as PointPE: the element is serialized only when it no longer matches a new
            // default PaintElement.
            return (!this.PE.Match(GetDefaultPE(this)));
        }

        /// <summary>
        /// Resets the UltraChart.EmptyAppearance.PE property to its default state.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetPE()
        {
            // Assigning through the property fires UpdateAll, unlike a direct field write.
            PE = GetDefaultPE(this);
        }

		#endregion // PE
        #region GetDefaultPE

        /// <summary>
		/// The default values for the PaintElement.
		/// </summary>		
		/// <returns></returns>		
		public static PaintElement GetDefaultPE( EmptyAppearance parent )
		{
            // The name passed here identifies this element within its parent. It differs from
            // "PointPE" so the two elements stay distinguishable.
            PaintElement returnValue = new PaintElement(parent, "PE");
			return returnValue;
		}
		#endregion // GetDefaultPE

		#region GetDefaultPointPE

        /// <summary>
		/// The default values for the point PaintElement.
		/// </summary>		
		/// <returns>PaintElement</returns>		
		public static PaintElement GetDefaultPointPE( EmptyAppearance parent )
		{
            PaintElement returnValue = new PaintElement( parent, "PointPE" );
			return returnValue;
		}
		#endregion // GetDefaultPointPE

        #region EnableLineStyle
        /// <summary>
        /// Turns on/off rendering of LineStyle
        /// </summary>
		[ DefaultValue( false )]
		[ LocalizedDescription("SR_1058")]
		[ PersistenceMode(PersistenceMode.Attribute)]
        [ DesignerSerializationVisibility( DesignerSerializationVisibility.Visible ) ]
		[ NotifyParentProperty(true)]		
        public bool EnableLineStyle
        {
            get
            {
                return _enableLineStyle;
            }
            set
            {
                _enableLineStyle = value;
                UpdateAll(false, true);
            }
        }
        /// <summary>
        /// Returns whether or not the component should be serialized.
        /// </summary>
        /// <returns></returns>
        [EditorBrowsable(EditorBrowsableState.Never)]
        protected bool ShouldSerializeEnableLineStyle()
        {
            // The default is false, so the value is written only when it has been turned on.
            return EnableLineStyle;
        }

        /// <summary>
        /// Resets the UltraChart.EmptyAppearance.EnableLineStyle property to its default state.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public void ResetEnableLineStyle()
        {
            EnableLineStyle = false;
        }

		#endregion // EnableLineStyle
		#region EnablePE
        /// <summary>
        /// Turns on/off rendering of the background PaintElement.
        /// </summary>
		[ DefaultValue( false )]
		[ LocalizedDescription("SR_1059")]
		[ PersistenceMode(PersistenceMode.Attribute)]
        [ DesignerSerializationVisibility( DesignerSerializationVisibility.Visible ) ]
		[ NotifyParentProperty(true)]		
        public bool EnablePE
        {
            get
            {
                return _enablePE;
            }
            set
            {
                _enablePE = value;
                UpdateAll(false, true);
            }
        }
        /// <summary>
        /// Returns whether or not the component should be serialized.
        /// </summary>
        /// <returns></returns>
        [EditorBrowsable(EditorBrowsableState.Never)]
        protected bool ShouldSerializeEnablePE()
        {
            // Serialized only when true, matching the DefaultValue(false) attribute.
            return EnablePE;
        }

        /// <summary>
        /// Resets the UltraChart.EmptyAppearance.EnablePE property to its default state.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public void ResetEnablePE()
        {
            EnablePE = false;
        }

		#endregion // EnablePE
		#region EnablePoint
        /// <summary>
        /// Turns on/off rendering of marker symbols.
        /// </summary>
		[ DefaultValue( false )]
		[ LocalizedDescription("SR_1060")]
		[ PersistenceMode(PersistenceMode.Attribute)]
        [ DesignerSerializationVisibility( DesignerSerializationVisibility.Visible ) ]
		[ NotifyParentProperty(true)]		
        public bool EnablePoint
        {
            get
            {
                return _enablePoint;
            }
            set
            {
                _enablePoint = value;
                UpdateAll(false, true);
            }
        }
        /// <summary>
        /// Returns whether or not the component should be serialized.
        /// </summary>
        /// <returns></returns>
        [EditorBrowsable(EditorBrowsableState.Never)]
        protected bool ShouldSerializeEnablePoint()
        {
            // Serialized only when true, matching the DefaultValue(false) attribute.
            return EnablePoint;
        }

        /// <summary>
        /// Resets the UltraChart.EmptyAppearance.EnablePoint property to its default state.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public void ResetEnablePoint()
        {
            EnablePoint = false;
        }
		#endregion // EnablePoint
		#region Text
		/// <summary>
		/// Specifies the text that will appear for this series in the chart's legend.		
		/// </summary>
		[LocalizedDescription("SR_1081")]
		[ DefaultValue(DEFAULT_TEXT)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[ NotifyParentProperty(true)]
		[ PersistenceMode( PersistenceMode.Attribute ) ]
		public string Text
		{
			get
			{
				return this._text;
			}
			set
			{
				this._text = value;
				UpdateAll(false, true);
			}
		}

        /// <summary>
        /// Returns whether or not the component should be serialized.
        /// </summary>
        /// <returns></returns>
        [EditorBrowsable(EditorBrowsableState.Never)]
        protected bool ShouldSerializeText()
        {
            // This uses string equality, not reference equality. A null Text differs from
            // DEFAULT_TEXT and is therefore serialized.
            return this.Text != DEFAULT_TEXT;
        }

        /// <summary>
        /// Resets the UltraChart.EmptyAppearance.Text property to its default state.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public void ResetText()
        {
            this.Text = DEFAULT_TEXT;
        }

		
		#endregion // Text
		#region ShowInLegend
        /// <summary>
        /// Turns on/off rendering of the entry for this special series the chart's legend.		
        /// </summary>
		[ LocalizedDescription("SR_1062")]
		[ DefaultValue( false )]
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[ NotifyParentProperty(true)]
		[ PersistenceMode( PersistenceMode.Attribute ) ]
		public bool ShowInLegend
		{
			get
			{
				return this._showInLegend;
			}
			set
			{
				this._showInLegend = value;
                UpdateAll(false, true);
			}
		}
        /// <summary>
        /// Returns whether or not the component should be serialized.
        /// </summary>
        /// <returns></returns>
        [EditorBrowsable(EditorBrowsableState.Never)]
        protected bool ShouldSerializeShowInLegend()
        {
            // Only a true value is written out, because false is the default.
            return this.ShowInLegend;
        }

        /// <summary>
        /// Resets the UltraChart.EmptyAppearance.ShowInLegend property to its default state.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public void ResetShowInLegend()
        {
            this.ShowInLegend = false;
        }
		#endregion // ShowInLegend
		#region LegendDisplayType
        /// <summary>
        /// Specifies whether the legend entry should be rendered using the PE or the PointPE.
        /// </summary>
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[ NotifyParentProperty(true)]
		[ DefaultValue( LegendEmptyDisplayType.PE)]
		[ PersistenceMode( PersistenceMode.Attribute ) ]
        public LegendEmptyDisplayType LegendDisplayType
        {
            get
            {
                return this._LegendDisplayType;
            }

            set
            {
                this._LegendDisplayType = value;
                UpdateAll(false, true);
            }
        }
        /// <summary>
        /// Returns whether or not the component should be serialized.
        /// </summary>
        /// <returns></returns>
        [ EditorBrowsable( EditorBrowsableState.Never )]
        protected bool ShouldSerializeLegendDisplayType()
        {
            // PE is the default display type, so only the PointPE choice is persisted.
            return this.LegendDisplayType != LegendEmptyDisplayType.PE;
        }

        /// <summary>
        /// Resets the UltraChart.EmptyAppearance.LegendDisplayType property to its default state.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        protected void ResetLegendDisplayType()
        {
            this.LegendDisplayType = LegendEmptyDisplayType.PE;
        }
		#endregion // LegendDisplayType
		#region ShouldSerialize
		/// <summary>
		/// Returns true if any property differs from its default value.
		/// </summary>
		/// <returns>bool</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerialize()
		{
			// The short-circuit OR stops at the first property that differs. The order affects
			// only how much work is done, not the result.
			return this.ShouldSerializeKey()
					||
					this.ShouldSerializeEnableLineStyle()
					||
					this.ShouldSerializeEnablePE()
					||
					this.ShouldSerializeEnablePoint()
					||
					this.ShouldSerializeLineStyle()
					||
					this.ShouldSerializePE()
					||
					this.ShouldSerializePointPE()
					||
					this.ShouldSerializePointStyle()
					||
                    this.ShouldSerializeShowInLegend()
                    ||
                    this.ShouldSerializeText()
                    ||
                    this.ShouldSerializeLegendDisplayType();
		}
		#endregion // ShouldSerialize
		#region Reset
        /// <summary>
        /// Resets the UltraChart.EmptyAppearance property to its default state.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public void Reset()
        {
            // Each Reset call goes through a setter, so this triggers one UpdateAll per property.
            this.ResetEnableLineStyle();
            this.ResetEnablePE();
            this.ResetEnablePoint();
            this.ResetLineStyle();
            this.ResetPE();
            this.ResetPointPE();
            this.ResetPointStyle();
            this.ResetShowInLegend();
            this.ResetText();
            this.ResetLegendDisplayType();
            this.ResetKey();
        }
		#endregion // Reset
        /// <summary>
        /// Symbol icon used when the point style icon is set to Random.
        /// </summary>
        internal Infragistics.UltraChart.Shared.Styles.SymbolIcon RandomIcon
        {
            get
            {
                // The value is fixed when the instance is created and never changes, so a Random
                // icon keeps the same look across redraws.
                return this._RandomIcon;
            }
        }
        /// <summary>
        /// Next(2, 8) returns a value from 2 to 7 inclusive, which is cast to SymbolIcon. For
        /// example, a draw of 5 yields SymbolIcon value 5 for the lifetime of this object.
        /// </summary>
        private Infragistics.UltraChart.Shared.Styles.SymbolIcon _RandomIcon = (Infragistics.UltraChart.Shared.Styles.SymbolIcon)Infragistics.UltraChart.Core.ChartCore.RANDOM.Next( 2, 8 );
        /// <summary>
        /// Internally used to return a point set.
        /// </summary>
        /// <param name="points"></param>
        /// <returns></returns>
        internal PointSet GetPointSet( DataPoint[] points )
        {
            PointSet returnValue;
            
            // The Character case builds the set from a font and a character, with no icon size.
            // The other two cases build it from an icon and a size.
            switch ( this.PointStyle.Icon )
            {
                case SymbolIcon.Character:
                    returnValue = new PointSet( points, this.PointStyle.CharacterFont, this.PointStyle.Character );
                    break;
                case SymbolIcon.Random:
                    // Random is replaced by the icon chosen once per instance, so the set never
                    // carries the Random value itself.
                    returnValue = new PointSet( points, this.RandomIcon, this.PointStyle.IconSize );
                    break;
                default:
                    returnValue = new PointSet( points, this.PointStyle.Icon, this.PointStyle.IconSize );
                    break;
            }

            // The point set gets its own copy of PointPE, so later changes to either one do not
            // affect the other.
            returnValue.PE = this.PointPE.Clone();
            return returnValue;
        }

		#region Key

		/// <summary>
		/// Used only in Preview Mode. Allows the preview click event to identify the series being clicked/edited.
		/// </summary>
		[LocalizedDescription("SR_20063_05")]
		[DefaultValue( null )]
		public virtual string Key
		{
			set
			{
				this._Key = value;
				// Setting the key triggers an update like any other appearance change.
				this.UpdateAll( false, true );
			}

			get
			{
				return this._Key;
			}
		}

		/// <summary>
		/// Returns true if the <see cref="Key"/> is non-empty.
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeKey()
		{
			// Null and empty are treated alike here: neither is persisted.
			return this.Key != null && this.Key.Length > 0;
		}

		/// <summary>
		/// Resets the <see cref="Key"/>.
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Never )]
		public virtual void ResetKey()
		{
			this.Key = null;
		}

		#endregion Key

        #region ToString

        /// <summary>
        /// Returns the display string for the current intance.
        /// </summary>
        /// <returns></returns>
        public override string ToString()
        {
			// When there is no usable key, a fixed type name is shown instead. An empty key falls
			// through to that fixed name.
			if ( this.Key != null && this.Key.Length > 0 )
				return this.Key;

			return "EmptyAppearance";
        }

        #endregion //ToString
	}
}
