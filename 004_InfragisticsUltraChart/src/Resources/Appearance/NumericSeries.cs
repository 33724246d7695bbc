using System;
using System.Data;
using System.ComponentModel;
using System.Security.Permissions;
using System.Web.UI;
using System.Windows.Forms;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Data;
using Infragistics.UltraChart.Data.Series;

namespace Infragistics.UltraChart.Resources.Appearance
{
	/// <summary>
	/// Numeric Series object for the rendering of Column chart types.
	/// </summary>
	/// <remarks>
	/// <P>
	/// This class encapsulate the Numeric Series that allowed for the rendering of charts whose series contain data points
	/// of the <see cref="NumericDataPoint"/> type.
	/// </P>
	/// <P>
	/// Instance of this type provide a way to encapsulate series type specific behaviors in combination with a generalized 
	/// collection <see cref="DataPointCollection"/> and data associated <see cref="SeriesDataAppearance"/>. This design
	/// provides for a strongly typed collection of points as well as strongly typed style and data settings. Essentially
	/// it provides for strongly typed series settings. It also provides a way to customize the plotting of a series
	/// with custom <see cref="SeriesPostPaintElement"/> objects
	/// </P>
	/// </remarks>
	/// <seealso cref="NumericDataPoint"/>
	/// <seealso cref="NumericDataPointCollection"/>
	/// <seealso cref="SeriesDataAppearance"/>
	/// <seealso cref="QuickChartControl.Series"/>
	/// <seealso cref="Chart.Series"/>
	[ Serializable ]
	[System.Diagnostics.CodeAnalysis.SuppressMessage(
		"Microsoft.Performance", 
		"CA1812"
		, Justification = "This object is used internally to the dynamic descendants."
	)]
	public class NumericSeries : SeriesBase
	{
		/// <summary>
		/// Created in the constructor. Data can later be replaced through its setter.
		/// </summary>
		private NumericDataPointCollection _Points = null;
		private NumericSeriesDataAppearance _Data = null;

		/// <summary>
		/// Gets the strongly typed data appearance.
		/// </summary>
		protected override SeriesDataAppearance GetDataAppearance()
		{
			// Lets the base class reach the typed settings without knowing the concrete type.
			return this.Data;
		}

		/// <summary>
		/// Initializes a new instance of the NumericSeries class.
		/// </summary>
		public NumericSeries() : this( null )
		{
		}
		/// <summary>
		/// Initializes a new instance of the NumericSeries class.
		/// </summary>
		/// <param name="chartComponent">The chart component.</param>
		public NumericSeries(
			IChartComponent chartComponent
		) : base(chartComponent)
		{
			// Each instance gets its own point collection, which Clone relies on.
			this._Points = 
				new NumericDataPointCollection( chartComponent );
			this.Data = 
				new NumericSeriesDataAppearance( chartComponent );
		}

		/// <summary>
		/// Gets the collection of points for this series type
		/// </summary>
		#region Points
		[ 
		PersistenceMode( PersistenceMode.InnerProperty )
		, DesignerSerializationVisibility( DesignerSerializationVisibility.Content )
		, LocalizedDescription("SR_20053_34")
		]
		public NumericDataPointCollection Points
		{
			get
			{
				return this._Points;
			}
		}
		#endregion
		#region Data
		/// <summary>
		/// Gets the strongly typed data settings.
		/// </summary>
		[ 
			DesignerSerializationVisibility( DesignerSerializationVisibility.Content )
			, PersistenceMode( PersistenceMode.InnerProperty )
			, Browsable( false )
			, NotifyParentProperty( true )
		]
		public NumericSeriesDataAppearance Data
		{
			get
			{
				return this._Data;
			}
			set
			{
				this._Data = value;
			}
		}
		#endregion //Data

		#region Methods

		/// <summary>
		/// Provides access to the collection of series points
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Never ) ]
		public override IProvideDataPoints ProvidePoints()
		{
			return this.Points;
		}

		/// <summary>
		/// Clones this series instacne
		/// </summary>
		/// <returns></returns>
		public NumericSeries Clone()
		{
			// The copy keeps its own Data object with the source's data settings copied in.
			// Points and PEs are copied.
			NumericSeries series = 
				new NumericSeries( this.ChartComponent );
			series.Data.DataSource	= this.Data.DataSource;
			series.Data.ValueColumn	= this.Data.ValueColumn;
			series.Data.LabelColumn	= this.Data.LabelColumn;
			series.Key		= this.Key;
			series.Label	= this.Label;
			series.Visible	= this.Visible;
			series.SetPEs( this.PEs.Clone() );

			// Points are cloned individually, so the two series do not share point objects.
			foreach ( NumericDataPoint item in this.Points )
				series.Points.Add( item.Clone( ) );

			return series;
		}


		/// <summary>
		/// Virtual method that allows numeric series to populate a clone of itself
		/// </summary>
		/// <returns></returns>
		protected override ISeries OnClone()
		{
			return this.Clone();
		}

		#region InitializeData

		/// <summary>
		/// Initializes the data.
		/// </summary>
		protected override void InitializeData()
		{
			// The base runs first. New points are appended without clearing Points here.
			base.InitializeData ();

			// A null ValueColumn means nothing is bound. A non-DataTable source is ignored as
			// well.
			if ( 
				this.Data != null 
				&&
				this.Data.DataSource != null 
				&& 
				this.Data.ValueColumn != null
				&&
				this.Data.DataSource is DataTable 
			   )
			{
				DataTable table = (System.Data.DataTable)this.Data.DataSource;

				// Skipped rows add no point, so the point count can be lower than Rows.Count.
				for ( int i = 0; i < table.Rows.Count; i++ )
				{
					// This point is created even for deleted rows and is then discarded.
					NumericDataPoint item = 
						new NumericDataPoint();

					// Don't want to bind rows marked for deletion.
					if ( table.Rows[i].RowState != DataRowState.Deleted )
					{
						Object obj = table.Rows[ i ][ this.Data.ValueColumn ];
						String label = "";
	
						// The label column is not checked with Columns.Contains, so a name missing
						// from the table throws on the first row read.
						if (this.Data.LabelColumn != null)
						{
							label	= table.Rows[ i ][ this.Data.LabelColumn ].ToString();
						}
	
						// SqlTypes values that hold null count as empty, as DBNull and null do.
						item.Empty			= 
							obj is System.DBNull 
							|| 
							obj == null
							||
							( obj is System.Data.SqlTypes.INullable && ( (System.Data.SqlTypes.INullable)obj ).IsNull );
	
						item.Label			= label;
	
						// Empty and unparsable values both end up as 0. NumberStyles.Any with the
						// current culture accepts separators, currency signs and exponents; for
						// example "1,234.5" gives 1234.5 under a culture that uses these
						// separators.
						double value_val = 0.0D;
	
						// used double.TryParse to handle number already in local format
						double.TryParse( obj.ToString(), System.Globalization.NumberStyles.Any, null, out value_val );
	
						item.Value					= value_val;
						item.DataBound = true;
						// Empty points are still added, so positions stay aligned with the table
						// rows.
						this.Points.Add( item );
					}
				}
			}
		}
		#endregion//InitializeData

		#region DataBind
		
		/// <summary>   		
		/// Binds the data model to a specified column in a data table.
		/// </summary>
		/// <param name="dataTable">The <see cref="DataTable"/> with the data.</param>
		/// <param name="valueColumn">The column defining the value.</param>
		/// <param name="labelColumn">The column defining the label.</param>
		public void DataBind ( 
			System.Data.DataTable dataTable, 
			String valueColumn, 
			String labelColumn 
		)
		{
			// Settings are assigned before base.DataBind so the bind works on them.
			this.Data.DataSource	= dataTable;
			this.Data.ValueColumn	= valueColumn;
			this.Data.LabelColumn	= labelColumn;

			base.DataBind();		
		}

		/// <summary>
		/// Binds the data model to a specified column in a data table.
		/// </summary>
		/// <param name="dataTable">The <see cref="DataTable"/> with the data.</param>
		/// <param name="valueColumn">The column defining the value.</param>
		public void DataBind ( 
			System.Data.DataTable dataTable, 
			String valueColumn
		)
		{
			// LabelColumn is kept from any earlier bind.
			this.Data.DataSource	= dataTable;
			this.Data.ValueColumn	= valueColumn;

			base.DataBind();		
		}

		/// <summary>   		
		/// Binds the data model to a specified column within a data set.
		/// </summary>
		/// <param name="dataSet">The source data to bind to</param>
		/// <param name="tableIndex">The table index within the data source</param>
		/// <param name="valueColumn">The column defining the value.</param>
		/// <param name="labelColumn">The column defining the label.</param>
		public void DataBind ( 
			System.Data.DataSet dataSet, 
			int tableIndex, 
			String valueColumn, 
			String labelColumn )
		{
			// Checked before any setting changes, so a failed call leaves the series as it was.
			if ( dataSet == null )
				throw new ArgumentNullException( "dataSet" );

			// An invalid tableIndex throws here, after the null check and before any setting
			// changes.
			this.Data.DataSource	= dataSet.Tables[tableIndex];
			this.Data.ValueColumn	= valueColumn;
			this.Data.LabelColumn	= labelColumn;

			base.DataBind();		
		}

		/// <summary>   		
		/// Binds the data model to a specified column within a data set.
		/// </summary>
		/// <param name="dataSet">The source data to bind to</param>
		/// <param name="tableIndex">The table index within the data source.</param>
		/// <param name="valueColumn">The column defining the value.</param>
		public void DataBind ( 
			System.Data.DataSet dataSet, 
			int tableIndex, 
			String valueColumn )
		{
			if ( dataSet == null )
				throw new ArgumentNullException( "dataSet" );

			// LabelColumn is kept from any earlier bind.
			this.Data.DataSource	= dataSet.Tables[tableIndex];
			this.Data.ValueColumn	= valueColumn;

			base.DataBind();		
		}
		#endregion

		#endregion //Methods
	}
}
