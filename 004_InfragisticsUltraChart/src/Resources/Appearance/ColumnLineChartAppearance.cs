using System;
using System.ComponentModel;
using System.Web.UI;

namespace Infragistics.UltraChart.Resources.Appearance
{
	/// <summary>
	/// <P> <I> Applies To </I>
	/// <BR> <B> ColumnLine Chart Type </B> </P>
	/// Gets the reference to the <CODE> ColumnChartAppearance</CODE> object
	/// that represents the appearance space governing the
	/// column portion of the dual series chart.
	/// </summary>
	public class ColumnLineChartAppearance : ChartTypeAppearance
	{
		private ColumnChartAppearance		columnAppearance;
		private LineChartAppearance			lineAppearance;
		private DataAppearance				dataAppearanceColumn;
		private DataAppearance				dataAppearanceLine;

		/// <summary> ColumnLineChartAppearance Constructor </summary>
		public ColumnLineChartAppearance() : this(null)
		{
		}

		/// <summary> Constructor </summary>
		/// <param name="component">An instance of IChartComponent associated with this Chart Type Appearance.</param>
		public ColumnLineChartAppearance(IChartComponent component) : base(component)
		{	
			// Column spacing between series is forced to zero by default so the column portion
			// packs its series together; the Column setter repeats the same steps when given null.
			this.columnAppearance = new ColumnChartAppearance(component);
			// The previous no-update flag is saved and restored rather than cleared, so setting
			// the default spacing does not trigger an update on a component that is still being
			// built.
			bool noUpdate = this.columnAppearance.GetNoUpdate();
			this.columnAppearance.SetNoUpdate(true);
			this.columnAppearance.SeriesSpacing = 0;
			this.columnAppearance.SetNoUpdate(noUpdate);

			// Each part gets its own data appearance, so column and line labels can be configured
			// independently.
			this.lineAppearance = new LineChartAppearance(component);

			this.dataAppearanceColumn = new DataAppearance(component);
			this.dataAppearanceLine = new DataAppearance(component);
		}

		/// <summary>
		/// <P> <I> Applies To </I>
		/// <BR> <B> ColumnLine Chart Type </B> </P>
		/// Gets the reference to the <CODE> LineChartAppearance</CODE> object
		/// that represents the appearance space governing the
		/// line portion of the dual series chart.
		/// </summary>
		[LocalizedDescription("Win_SR_17")]
		[LocalizedCategory("Win_SR_1")]
		[NotifyParentProperty(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		public LineChartAppearance Line
		{
			get
			{
				return this.lineAppearance;
			}
			set
			{
				// Null is replaced with a fresh default instance, so the getter never returns null
				// and the Reset and ShouldSerialize methods can dereference without checks.
				if (value == null)
					value = new LineChartAppearance(component);

				this.lineAppearance = value;
				// An assigned instance may come from elsewhere, so it is rebound to this chart's
				// component before the update is raised.
				this.lineAppearance.SetComponent(component);		
				this.UpdateAll(false, true);				
			}
		}

		/// <summary> Used by property browser to identify whether a property is in default state </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeLine()
		{
			return this.lineAppearance.ShouldSerialize();
		}

		/// <summary> Used by property browser to identify whether a property is in default state </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetLine()
		{
			// Only these line settings are reset; the instance itself is kept, unlike
			// ResetColumnData and ResetLineData, which replace theirs.
			this.lineAppearance.ResetDrawStyle();
			this.lineAppearance.ResetEndStyle();
			this.lineAppearance.ResetMidPointAnchors();
			this.lineAppearance.ResetNullHandling();
			this.lineAppearance.ResetStartStyle();
			this.lineAppearance.ResetThickness();
		}

		/// <summary>
		/// <P> <I> Applies To </I> <BR> <B> ColumnLine Chart Type </B> </P>
		/// Gets or set the <CODE> ColumnChartAppearance </CODE> object
		/// that represents the appearance settings of the column portion
		/// of the chart.
		/// </summary>
		[LocalizedDescription("Web_SR_21")]
		[LocalizedCategory("Win_SR_1")]
		[NotifyParentProperty(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		public ColumnChartAppearance Column
		{
			get
			{
				return this.columnAppearance;
			}
			set
			{
				// Null rebuilds the default with zero series spacing, matching the constructor; a
				// plain new instance would not carry that default.
				if (value == null)
				{
					this.columnAppearance = new ColumnChartAppearance(component);
					bool noUpdate = this.columnAppearance.GetNoUpdate();
					this.columnAppearance.SetNoUpdate(true);
					this.columnAppearance.SeriesSpacing = 0;
					this.columnAppearance.SetNoUpdate(noUpdate);
				}
				else
				{
					this.columnAppearance = value;
					this.columnAppearance.SetComponent(component);
				}

				this.UpdateAll(false, true);
			}
		}

		/// <summary> Used by property browser to identify whether a property is in default state </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeColumn()
		{
			return this.columnAppearance.ShouldSerialize();
		}

		/// <summary> Used by property browser to identify whether a property is in default state </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetColumn()
		{
			// Resetting series spacing here returns it to the column appearance's own default,
			// which may differ from the zero set in the constructor.
			this.columnAppearance.ResetColumnSpacing();
			this.columnAppearance.ResetNullHandling();		
			this.columnAppearance.ResetSeriesSpacing();
		}

		/// <SUMMARY> Get or Set related Data Appearance object </SUMMARY>
		[LocalizedDescription("Win_SR_13")]
		[LocalizedCategory("Win_SR_1")]
		[NotifyParentProperty(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		public DataAppearance ColumnData
		{
			get
			{
				return this.dataAppearanceColumn;
			}
			set
			{
				if (value == null)
					value = new DataAppearance(component);

				this.dataAppearanceColumn = value;
				this.dataAppearanceColumn.SetComponent(component);
				// Marking the new data appearance dirty makes the following update redraw with it
				// even if its values equal the previous ones.
				this.dataAppearanceColumn.SetDirty(true);
				this.UpdateAll(false, true);
			}
		}

		/// <SUMMARY> Used by property browser to identify whether a property is in default state </SUMMARY>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeColumnData()
		{
			return this.dataAppearanceColumn.ShouldSerialize();
		}

		/// <SUMMARY> Used by property browser to identify whether a property is in default state </SUMMARY>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetColumnData()
		{
			// Assigning null goes through the setter, which installs a fresh default instance,
			// rebinds it and raises the update.
			this.ColumnData = null;
		}

		/// <SUMMARY> Get or Set related Data Appearance object </SUMMARY>
		[LocalizedDescription("Win_SR_13")]
		[LocalizedCategory("Win_SR_1")]
		[NotifyParentProperty(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		public DataAppearance LineData
		{
			get
			{
				return this.dataAppearanceLine;
			}
			set
			{
				if (value == null)
					value = new DataAppearance(component);

				this.dataAppearanceLine = value;
				this.dataAppearanceLine.SetComponent(component);
				this.dataAppearanceLine.SetDirty(true);
				this.UpdateAll(false, true);
			}
		}

		/// <SUMMARY> Used by property browser to identify whether a property is in default state </SUMMARY>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeLineData()
		{
			return this.dataAppearanceLine.ShouldSerialize();
		}

		/// <SUMMARY> Used by property browser to identify whether a property is in default state </SUMMARY>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetLineData()
		{
			this.LineData = null;
		}

		/// <SUMMARY> Propagates the Component - required for chart functionality during runtime </SUMMARY>
		public override void SetComponent(IChartComponent component)
		{
			base.SetComponent(component);

			// The properties never return null after construction, so these checks only guard
			// against derived types overriding them.
			if (this.Column != null)
				this.Column.SetComponent(component);

			if (this.ColumnData != null)
				this.ColumnData.SetComponent(component);

			if (this.Line != null)
				this.Line.SetComponent(component);

			if (this.LineData != null)
				this.LineData.SetComponent(component);

		}

		/// <summary>
		/// Returns a value indicating whether any childproperties have been modified from their default states.
		/// </summary>
		/// <returns>Returns true if any child property are not in the default state</returns>
		public override bool ShouldSerialize()
		{
			// Evaluation stops at the first part that differs from its defaults; true means the
			// whole appearance must be persisted.
			return this.columnAppearance.ShouldSerialize() || 
				this.lineAppearance.ShouldSerialize() || 
				this.dataAppearanceColumn.ShouldSerialize() || 
				this.dataAppearanceLine.ShouldSerialize();
		}
	}
}
