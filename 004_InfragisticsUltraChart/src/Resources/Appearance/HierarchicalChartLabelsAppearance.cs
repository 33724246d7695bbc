using Infragistics.UltraChart.Shared.Styles;
using System.ComponentModel;
using System.Web.UI;

namespace Infragistics.UltraChart.Resources.Appearance
{
    /// <summary>
    /// Provides properties for controlling the appearance of the label applied to the slices of a hierarchical chart (pyramid, funnel chart).
    /// </summary>
    [TypeConverterAttribute(typeof(ExpandableObjectConverter))]
    public class HierarchicalChartLabelsAppearance : ChartAppearance
    {
        #region Constructor

        /// <summary>
        /// Creates a new HierarchicalChartLabelsAppearance instance.
        /// </summary>
        public HierarchicalChartLabelsAppearance() : this(null) { }

        /// <summary>
        /// Creates a new HierarchicalChartLabelsAppearance instance.
        /// </summary>
        /// <param name="chartComponent"></param>
        public HierarchicalChartLabelsAppearance(IChartComponent chartComponent) : base(chartComponent) 
        {
            // Both nested style objects are created here and never left null by this class.
            // ShouldSerialize, Reset, FontColor and SetComponent dereference them without checks.
            this._LabelStyle = new LabelStyle();
            this._LeaderLineStyle = new LineStyle();
            // The nested styles are tied to the same component as this object, so their changes
            // reach the same chart.
            this.LabelStyle.SetComponent(chartComponent); 
            this.LeaderLineStyle.SetComponent(chartComponent);
        }

        #endregion //Constructor
        /// <summary>
        /// This is the single source for the default format in ShouldSerializeFormatString and
        /// ResetFormatString. The field initializer and the DefaultValue attribute below repeat the
        /// same text and must be kept identical.
        /// </summary>
        private const string FORMATSTRING_DEFAULT = "<ITEM_LABEL>: <PERCENT_VALUE>%";
        private Infragistics.UltraChart.Shared.Styles.LineStyle _LeaderLineStyle;
        private string _FormatString = "<ITEM_LABEL>: <PERCENT_VALUE>%";
        private FunnelLabelLocation _Location = FunnelLabelLocation.Right;
        private int _LeaderLineThickness = 1;
        /// <summary>
        /// Empty means no explicit colour. The summary says the slice colour is used instead.
        /// </summary>
        private System.Drawing.Color _LeaderLineColor = System.Drawing.Color.Empty;
        private Infragistics.UltraChart.Shared.Styles.LabelStyle _LabelStyle;
        private bool _Visible = true;
        #region Properties

        //FormatString
        /// <summary>
        /// Specifies a format string to be used in formatting the appearance of hierarchical chart labels.
        /// </summary>
        [DefaultValue("<ITEM_LABEL>: <PERCENT_VALUE>%")]
        [LocalizedDescription("SR_20062_36")]
        [NotifyParentProperty(true)]
        public virtual string FormatString
        {
            get { return this._FormatString; }
            set { 
                // Null is stored as given. Because null differs from the default, it counts as
                // changed and would be serialized.
                this._FormatString = value;
                this.UpdateAll(false,true);
            }
        }
        [EditorBrowsable(EditorBrowsableState.Never)]
        protected virtual bool ShouldSerializeFormatString()
        {
            // Ordinal string comparison, so a format differing only in case or spacing is treated
            // as non-default.
            return (this.FormatString != FORMATSTRING_DEFAULT);
        }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void ResetFormatString()
        {
            this.FormatString = FORMATSTRING_DEFAULT;
        } 
 
        //FunnelLabelLocation
		/// <summary>
		/// Indicates whether hierarchical (pyramid, funnel) slice labels should appear to the left or right of the chart.
		/// </summary>
		/// <default>Right</default>
		/// <defaults>Right</defaults>
		/// <seealso cref="Location"/>			
		[LocalizedDescription("SR_20062_42")]
        [DefaultValue(FunnelLabelLocation.Right)]
		[NotifyParentProperty(true)]
        public virtual FunnelLabelLocation Location
		{
			get { return this._Location; }
			set 
			{ 
				this._Location = value;	
				UpdateAll(false, true);
			}
		}
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        protected virtual bool ShouldSerializeLocation()
        {
            return (this.Location != FunnelLabelLocation.Right);
        }
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual void ResetLocation()
        {
            this.Location = FunnelLabelLocation.Right;
        }
        //Label Leader Line Thickness
        /// <summary>
        /// Specifies the thickness for the leader line that prolongs from the hierarchical slice to the display label.
        /// </summary>
        [NotifyParentProperty(true), DefaultValue(1)]
        [LocalizedDescription("SR_20062_43")]
        public virtual int LeaderLineThickness 
        {
            get { return this._LeaderLineThickness; }
            set 
            {
                // Thickness is limited to 0 through 500, with 0 allowed. Out-of-range values are
                // rejected before anything is stored or refreshed.
                ValidatePropertyInt("LeaderLineThickness", value, 0, 500);
                _LeaderLineThickness = value;
                UpdateAll(false, true);
            }
        }
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        protected virtual bool ShouldSerializeLeaderLineThickness()
        {
            return (this.LeaderLineThickness != 1);
        }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void ResetLeaderLineThickness()
        {
            this.LeaderLineThickness = 1;
        }

        //LeaderLineStyle
        /// <summary>
        /// Determines the style properties of the leader line that leads from the hierarchical slice to the display label.
        /// </summary>
        [NotifyParentProperty(true),
        PersistenceMode(PersistenceMode.InnerProperty),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [LocalizedDescription("SR_20062_44")]
        public virtual LineStyle LeaderLineStyle
        {
            get { return this._LeaderLineStyle; }
            set 
            {
                // The replacement object is stored as given. Null would make
                // ShouldSerializeLeaderLineStyle, ResetLeaderLineStyle and SetComponent throw.
                this._LeaderLineStyle = value;
                UpdateAll(false, true);
            }
        }
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        protected virtual bool ShouldSerializeLeaderLineStyle()
        {
            // Whether this is persisted is up to the nested style itself. The property has no
            // DefaultValue attribute because it is compared member by member.
            return this.LeaderLineStyle.ShouldSerialize();
        }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void ResetLeaderLineStyle()
        {
            // The existing style object is reset in place rather than replaced, so references held
            // elsewhere stay valid.
            this.LeaderLineStyle.Reset();
        }

        //LeaderLine Color
        /// <summary>
        /// Specifies the color to be applied to the leader line that leads from the hierarchical slice to the display label.  If not specified, the hierarchical slice color is used.
        /// </summary>
        [NotifyParentProperty(true)]
        [DefaultValue(typeof(System.Drawing.Color), "")]
        [LocalizedDescription("SR_20062_37")]
        public virtual System.Drawing.Color LeaderLineColor
        {
            get { return this._LeaderLineColor; }
            set 
            {
                this._LeaderLineColor = value;
                UpdateAll(false, true);
            }
        }
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        protected virtual bool ShouldSerializeLeaderLineColor()
        {
            // Only Color.Empty counts as default. An explicitly chosen colour, even one equal to a
            // slice colour, is always persisted.
            return LeaderLineColor != System.Drawing.Color.Empty;
        }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void ResetLeaderLineColor()
        {
            this.LeaderLineColor = System.Drawing.Color.Empty;
        }
        
        //Label Style
		/// <summary>
		/// Indicates the style attributes of the text labels that label the hierarchical slices.
		/// </summary>
        [NotifyParentProperty(true),
        PersistenceMode(PersistenceMode.InnerProperty),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [LocalizedDescription("SR_20062_45")]
        public virtual LabelStyle LabelStyle
		{
			get 
			{
                return this._LabelStyle;
			}
			set { 

                // As with LeaderLineStyle, the new object is stored without a null check.
                // FontColor reads through it.
                this._LabelStyle = value;
				UpdateAll(false, true);
			}
		}

        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        protected virtual bool ShouldSerializeLabelStyle()
        {
            return this.LabelStyle.ShouldSerialize();
        }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void ResetLabelStyle()
        {
            this.LabelStyle.Reset();
        }

        //Label Font
        /// <summary>
        /// Specifies the color of the font for the hierarchical slice labels.
        /// </summary>
        [DefaultValue(typeof(System.Drawing.Color), "Black")]
        [NotifyParentProperty(true)]
        [LocalizedDescription("SR_20062_46")]
        public virtual System.Drawing.Color FontColor 
        {
            // FontColor has no field of its own. It reads and writes LabelStyle.FontColor, so
            // replacing or resetting LabelStyle also changes this value.
            get { return this.LabelStyle.FontColor; }
            set
            {
                this.LabelStyle.FontColor = value;
                UpdateAll(false, true);
            }
        }
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        protected virtual bool ShouldSerializeFontColor()
        {
            // Black is the default here and in the DefaultValue attribute. Because the value lives
            // in LabelStyle, a changed colour can be reported by both this check and
            // ShouldSerializeLabelStyle.
            return this.FontColor != System.Drawing.Color.Black;
        }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void ResetFontColor()
        {
            this.FontColor = System.Drawing.Color.Black;
        }

        //Visible
        /// <summary>
        /// Indicates whether the hierarchical data labels are visible.
        /// </summary>
        [DefaultValue(true)]
        [NotifyParentProperty(true)]
        [LocalizedDescription("SR_20062_35")]
        public virtual bool Visible
        {
            get { return this._Visible; }
            set 
            {
                this._Visible = value;
                UpdateAll(false, true);
            }
        }
        [EditorBrowsable(EditorBrowsableState.Never)]
        protected virtual bool ShouldSerializeVisible()
        {
            // Visible defaults to true, so only a hidden label needs to be written.
            return !this.Visible;
        }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void ResetVisible()
        {
            this.Visible = true;
        }
        #endregion //Properties

        #region Methods

        #region SetComponent
        /// <summary>
        /// Sets the chart component associated with the appearance object.
        /// </summary>
        /// <param name="chartComponent"></param>
        public override void SetComponent(IChartComponent chartComponent)
        {
            base.SetComponent(chartComponent);
            // The nested styles are re-pointed whenever the owner changes, so they do not keep the
            // old component.
            this.LeaderLineStyle.SetComponent(chartComponent);
            this.LabelStyle.SetComponent(chartComponent);
        } 
        #endregion //SetComponent

        #region ShouldSerialize

        /// <summary>
        /// Returns true if some HierarchicalChartLabelsAppearance value is not the default, otherwise returns false.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual bool ShouldSerialize()
        {
            // True as soon as any single setting, including the nested style objects, differs from
            // its default. The owner uses this to decide whether to write the whole labels block.
            return (
                this.ShouldSerializeFontColor() || 
                this.ShouldSerializeFormatString() || 
                this.ShouldSerializeLabelStyle() || 
                this.ShouldSerializeLeaderLineColor() ||
                    this.ShouldSerializeLeaderLineStyle() ||
                this.ShouldSerializeLeaderLineThickness() || 
                this.ShouldSerializeLocation() || 
                this.ShouldSerializeVisible());
        }

        #endregion //ShouldSerialize

        #region Reset

        /// <summary>
        /// Resets all of the HierarchicalChartLabelsAppearance properties to their default values.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual void Reset()
        {
            // Each reset goes through its setter or the nested object's Reset, so refreshes are
            // raised one by one. FontColor and LabelStyle both touch the same label style object.
            this.ResetFontColor();
            this.ResetFormatString();
            this.ResetLabelStyle();
            this.ResetLeaderLineColor();
            this.ResetLeaderLineStyle();
            this.ResetLeaderLineThickness();
            this.ResetLocation();
            this.ResetVisible();
        }

        #endregion //Reset

        #endregion //Methods
    }
}
