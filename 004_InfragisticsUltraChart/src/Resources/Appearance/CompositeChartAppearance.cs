using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Web.UI;
using Infragistics.Shared;
using Infragistics.UltraChart.Data.Series;
using Infragistics.UltraChart.Core.Layers;

namespace Infragistics.UltraChart.Resources.Appearance
{
	/// <summary>
	/// Class CompositeChartAppearance
	/// </summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class CompositeChartAppearance : ChartTypeAppearance
	{
		#region Private Members

		/// <summary>
		/// The four collections are created once in the constructor and are read-only properties,
		/// so they are never replaced, only cleared or filled.
		/// </summary>
		private SeriesCollection _Series;

		private ChartLayerCollection _ChartLayers;

		private ChartAreaCollection _ChartAreas;

		private CompositeLegendCollection _Legends;
		#endregion

		#region Constructor

		/// <summary>
		/// Constructor
		/// </summary>
		public CompositeChartAppearance() : this(null)
		{
		}

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="chartComponent">The component that this class is attached to.</param>
		public CompositeChartAppearance( IChartComponent chartComponent ) : base(chartComponent)
		{
			// Each collection is bound to the same component as this appearance; a null component
			// is passed through unchanged when the parameterless constructor is used.
			this._Series = new SeriesCollection( chartComponent );

			this._ChartLayers = new ChartLayerCollection( chartComponent );

			this._ChartAreas = new ChartAreaCollection( chartComponent );

			this._Legends = new CompositeLegendCollection( chartComponent );

		}
		#endregion

		#region Series

		/// <summary>
		/// Gets the collection of Series that are displayed in the chart.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesCollectionEditor, Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor) )]
		[LocalizedDescription("SR_20053_4")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		public SeriesCollection Series
		{
			get
			{
				return this._Series;
			}
		}

		/// <summary> Used by property browser to identify whether a property is in default state </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeSeries()
		{
			// Any item at all counts as non-default, because the default state of every collection
			// here is empty.
			return this.Series.Count > 0;
		}

		/// <summary> Used by property browser to identify whether a property is in default state </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetSeries()
		{
			// Clear empties the existing collection instead of replacing it, so references held by
			// editors or the chart stay valid.
			this.Series.Clear();
		}


		#endregion

		#region SetComponent

		/// <summary> Used to update local component reference </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public override void SetComponent( IChartComponent component )
		{
			// The base reference is updated first, then every collection, so items added later and
			// those already present all point to the new component.
			base.SetComponent (component);

			this.Series.SetComponent(component);
		
			this.ChartLayers.SetComponent(component);
			this.ChartAreas.SetComponent( component );
			this.Legends.SetComponent(component);
		}

		#endregion

		#region ChartLayers

		/// <summary>
		/// A collection of charts to add to the chart display.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[Editor("Infragistics.UltraChart.Resources.Editor.ChartLayerCollectionEditor, Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor) )]
		[LocalizedDescription("SR_20053_6")]
		public ChartLayerCollection ChartLayers
		{
			get
			{
				return this._ChartLayers;
			}
		}

		/// <summary> Used by property browser to identify whether a property is in default state </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeChartLayers()
		{
			return this.ChartLayers.Count > 0;
		}

		/// <summary> Used by property browser to identify whether a property is in default state </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetChartLayers()
		{
			this.ChartLayers.Clear();
		}

		#endregion

		#region ChartAreas

		/// <summary>
		/// A collection of axes to display in the composite chart.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[LocalizedDescription("SR_20053_7")]
		public ChartAreaCollection ChartAreas
		{
			get
			{
				return this._ChartAreas;
			}
		}

		/// <summary> Used by property browser to identify whether a property is in default state </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeChartAreas()
		{
			return this.ChartAreas.Count > 0;
		}

		/// <summary> Used by property browser to identify whether a property is in default state </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetChartAreas()
		{
			this.ChartAreas.Clear();
		}

		#endregion

		#region Legends

		/// <summary>
		/// A collection of legends to display in the composite chart.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[LocalizedDescription("SR_20053_8")]
		public CompositeLegendCollection Legends
		{
			get
			{
				return this._Legends;
			}
		}

		/// <summary> Used by property browser to identify whether a property is in default state </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeLegends()
		{
			return this.Legends.Count > 0;
		}

		/// <summary> Used by property browser to identify whether a property is in default state </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetLegends()
		{
			this.Legends.Clear();
		}

		#endregion

		#region ShouldSerialize

		[EditorBrowsable(EditorBrowsableState.Never)]
		public override bool ShouldSerialize()
		{
			// The appearance is persisted when any one of the four collections holds an item; all
			// four empty means the default state and nothing is written.
			return this.ShouldSerializeChartAreas() ||
				this.ShouldSerializeChartLayers() ||
				this.ShouldSerializeLegends() ||
				this.ShouldSerializeSeries();
		}

		#endregion
	}
}
