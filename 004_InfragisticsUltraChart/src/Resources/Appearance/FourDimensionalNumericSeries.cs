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
	/// Compound Data Series Item - Numeric
	/// </summary>
	/// <remarks>
	/// <P>
	/// This class encapsulate the Numeric Series that allowed for the rendering of charts whose series contain data points
	/// of the <see cref="FourDimensionalNumericDataPoint"/> type.
	/// </P>
	/// <P>
	/// Instance of this type provide a way to encapsulate series type specific behaviors in combination with a generalized 
	/// collection <see cref="DataPointCollection"/> and data associated <see cref="SeriesDataAppearance"/>. This design
	/// provides for a strongly typed collection of points as well as strongly typed style and data settings. Essentially
	/// it provides for strongly typed series settings. It also provides a way to customize the plotting of a series
	/// with custom <see cref="SeriesPostPaintElement"/> objects
	/// </P>
	/// </remarks>
	/// <seealso cref="FourDimensionalNumericDataPoint"/>
	/// <seealso cref="FourDimensionalNumericDataPointCollection"/>
	/// <seealso cref="SeriesDataAppearance"/>
	/// <seealso cref="QuickChartControl.Series"/>
	/// <seealso cref="Chart.Series"/>
	[Serializable]
	[System.Diagnostics.CodeAnalysis.SuppressMessage(
		"Microsoft.Performance", 
		"CA1812"
	)]
	public class FourDimensionalNumericSeries : SeriesBase
	{
		/// <summary>
		/// Both fields are set in the constructor and never reassigned here, except that Data can
		/// be replaced through its public setter.
		/// </summary>
		private FourDimensionalNumericDataPointCollection _Points = null;
		private FourDimensionalNumericSeriesDataAppearance _Data = null;
	
		/// <summary>
		/// Gets the strongly typed data appearance.
		/// </summary>
		protected override SeriesDataAppearance GetDataAppearance()
		{
			// Hands the base class the typed settings, so the base works on the same object that
			// DataBind fills in.
			return this.Data;
		}

		/// <summary>
		/// Initializes a new instance of the FourDimensionalNumericSeries class.
		/// </summary>
		public FourDimensionalNumericSeries() : this(null)
		{
		}
		/// <summary>
		/// Initializes a new instance of the FourDimensionalNumericSeries class.
		/// </summary>
		/// <param name="chartComponent">The chart component.</param>
		public FourDimensionalNumericSeries(
			IChartComponent chartComponent
		) : base(chartComponent)
		{
			// Points are created per instance; Clone relies on this and fills the new collection
			// by adding copied points.
			this._Points = 
				new FourDimensionalNumericDataPointCollection( chartComponent );
			this.Data = 
				new FourDimensionalNumericSeriesDataAppearance( chartComponent );
		}

		/// <summary>
		/// Gets the collection of points for this series type
		/// </summary>
		[
		PersistenceMode( PersistenceMode.InnerProperty )
		, DesignerSerializationVisibility( DesignerSerializationVisibility.Content )
		, LocalizedDescription("SR_20053_34")
		]
		public FourDimensionalNumericDataPointCollection Points
		{
			get
			{
				return this._Points;
			}
		}

		/// <summary>
		/// Provides access to the collection of series points
		/// </summary>
		/// <returns></returns>
		public override IProvideDataPoints ProvidePoints()
		{
			return this.Points;
		}

		/// <summary>
		/// Clones this series instacne
		/// </summary>
		/// <returns></returns>
		public FourDimensionalNumericSeries Clone()
		{
			// The copy keeps its own Data object with the source's data settings copied in, so
			// changing column names on one leaves the other alone. Points and PEs are copied one by one.
			FourDimensionalNumericSeries series = 
				new FourDimensionalNumericSeries( this.ChartComponent );
			// This fills the Data object the constructor just built for the copy.
			series.Data.DataSource = this.Data.DataSource;
			series.Data.ValueWColumn = this.Data.ValueWColumn;
			series.Data.ValueXColumn = this.Data.ValueXColumn;
			series.Data.ValueYColumn = this.Data.ValueYColumn;
			series.Data.ValueZColumn = this.Data.ValueZColumn;
			series.Data.LabelColumn = this.Data.LabelColumn;
			series.Key = this.Key;
			series.Visible = this.Visible;
			series.SetPEs( this.PEs.Clone() );

			// Each point is cloned, so editing a point in the copy leaves the source point
			// unchanged.
			foreach ( FourDimensionalNumericDataPoint item in this.Points )
				series.Points.Add( item.Clone( ) );

			series.Label = this.Label;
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
		#region Data 

		/// <summary>
		/// Gets the strongly typed data settings.
		/// </summary>
		[
		DesignerSerializationVisibility( DesignerSerializationVisibility.Content )
		, PersistenceMode( PersistenceMode.InnerProperty )
		, Browsable( false )
		]
		public FourDimensionalNumericSeriesDataAppearance Data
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

		#region InitializeData

		/// <summary>
		/// Initializes the data.
		/// </summary>
		protected override void InitializeData()
		{
			// The base runs first. The rows below are appended to Points; nothing in this method
			// clears Points.
			base.InitializeData ();

			// Binding only happens for a DataTable. Any other kind of source produces no points
			// here.
			if ( 
				this.Data != null 
				&&
				this.Data.DataSource != null 
				&&
				this.Data.DataSource is DataTable 
			   )
			{
				DataTable table = (System.Data.DataTable)this.Data.DataSource;

				// Only the label column is checked for existence. An X, Y or Z column name that is
				// missing from the table makes the row indexer throw ArgumentException.
				bool labelColumnUsable = ( this.Data.LabelColumn != null && table.Columns.Contains( this.Data.LabelColumn ) );

				// Deleted rows are skipped.
				for ( int i = 0; i < table.Rows.Count; i++ )
				{
					if ( table.Rows[ i ].RowState == DataRowState.Deleted )
						continue;
					FourDimensionalNumericDataPoint item = 
						new FourDimensionalNumericDataPoint();
					

					// obj_w is read from ValueWColumn and obj_z from ValueZColumn.
					// W is optional: no DataBind sets ValueWColumn, so an unset W reads as 0.
					Object obj_w = this.Data.ValueWColumn != null && this.Data.ValueWColumn.Length > 0 ? table.Rows[ i ][ this.Data.ValueWColumn ] : 0.0d;
					Object obj_x = table.Rows[ i ][ this.Data.ValueXColumn ];
					Object obj_y = table.Rows[ i ][ this.Data.ValueYColumn ];
					Object obj_z = table.Rows[ i ][ this.Data.ValueZColumn ];

					// A null or missing label column gives every point an empty label.
					String obj_l = labelColumnUsable ? table.Rows[ i ][ this.Data.LabelColumn ].ToString() : "";
					
					item.Label			= obj_l;

					// A point is empty when X, Y or Z is DBNull or null. The W value is not part
					// of this test.
					item.Empty = 
						obj_x is System.DBNull 
						|| 
						obj_x == null
						||
						obj_y is System.DBNull 
						|| 
						obj_y == null
						||
						obj_z is System.DBNull 
						|| 
						obj_z == null;

					// Each value stays 0 when parsing fails, since TryParse also writes 0 on
					// failure. DBNull becomes "" and so gives 0, and empty points are still added
					// with zeros.
					double double_w = 0.0d;
					double double_x = 0.0d;
					double double_y = 0.0d;
					double double_z = 0.0d;

					// used double.TryParse to handle number already in local format
					double.TryParse( obj_w.ToString(), System.Globalization.NumberStyles.Any, null, out double_w );

					// used double.TryParse to handle number already in local format
					double.TryParse( obj_x.ToString(), System.Globalization.NumberStyles.Any, null, out double_x );

					// used double.TryParse to handle number already in local format
					double.TryParse( obj_y.ToString(), System.Globalization.NumberStyles.Any, null, out double_y );

					// used double.TryParse to handle number already in local format
					double.TryParse( obj_z.ToString(), System.Globalization.NumberStyles.Any, null, out double_z );

					// ValueW takes the ValueWColumn number and ValueZ takes the ValueZColumn
					// number, matching the column reads above.
					item.ValueW	= double_w;
					item.ValueX	= double_x;
					item.ValueY	= double_y;
					item.ValueZ	= double_z;
					item.DataBound = true;
					this.Points.Add( item );
				}
			}
		}
		
		#endregion//InitializeData

		#region DataBind

		/// <summary>   		
		/// Binds the FourDimensionalNumericSeries to a specified column in a data table.
		/// </summary>
		/// <param name="dataTable">The DataTable with the data.</param>
		/// <param name="valueXColumn">The column defining x numeric value.</param>
		/// <param name="valueYColumn">The column defining y numeric value.</param>
		/// <param name="valueZColumn">The column defining z numeric value.</param>
		/// <param name="labelColumn">The column defining the label.</param>
		public void DataBind ( 
			System.Data.DataTable dataTable, 
			String valueXColumn, 
			String valueYColumn,
			String valueZColumn,
			String labelColumn
		)
		{
			// Settings are assigned before base.DataBind so that the bind works on the new table
			// and columns. ValueWColumn is not set by any DataBind overload.
			this.Data.DataSource		= dataTable;
			this.Data.ValueXColumn		= valueXColumn;
			this.Data.ValueYColumn		= valueYColumn;
			this.Data.ValueZColumn		= valueZColumn;
			this.Data.LabelColumn		= labelColumn;
			
			base.DataBind();		
		}

		/// <summary> 
		/// Binds the FourDimensionalNumericSeries to a specified column in a data table.
		/// </summary>
		/// <param name="dataTable">The DataTable with the data.</param>
		/// <param name="valueXColumn">The column defining x numeric value.</param>
		/// <param name="valueYColumn">The column defining y numeric value.</param>
		/// <param name="valueZColumn">The column defining z numeric value.</param>
		public void DataBind ( 
			System.Data.DataTable dataTable, 
			String valueXColumn, 
			String valueYColumn,
			String valueZColumn
		)
		{
			// LabelColumn is left untouched, so a label column from an earlier bind stays in
			// effect.
			this.Data.DataSource		= dataTable;
			this.Data.ValueXColumn		= valueXColumn;
			this.Data.ValueYColumn		= valueYColumn;
			this.Data.ValueZColumn		= valueZColumn;

			base.DataBind();		
		}
				
		/// <summary>   		
		/// Binds the series to a specified column within a data set.
		/// </summary>
		/// <param name="dataSet">The source data to bind to</param>
		/// <param name="tableIndex">The table index within the data source</param>
		/// <param name="valueXColumn">The column defining x numeric value.</param>
		/// <param name="valueYColumn">The column defining y numeric value.</param>
		/// <param name="valueZColumn">The column defining z numeric value.</param>
		/// <param name="labelColumn">The column defining the label.</param>
		public void DataBind( 
			System.Data.DataSet dataSet, 
			int tableIndex, 
			String valueXColumn, 
			String valueYColumn,
			String valueZColumn,
			String labelColumn
		)
		{
			// An index outside the table count makes Tables throw before any setting changes.
			// dataSet is not null-checked here.
			this.Data.DataSource		= dataSet.Tables[tableIndex];
			this.Data.ValueXColumn		= valueXColumn;
			this.Data.ValueYColumn		= valueYColumn;
			this.Data.ValueZColumn		= valueZColumn;
			this.Data.LabelColumn		= labelColumn;

			base.DataBind();		
		}
		
		/// <summary>   		
		/// Binds the series to a specified column within a data set.
		/// </summary>
		/// <param name="dataSet">The source data to bind to</param>
		/// <param name="tableIndex">The table index within the data source</param>
		/// <param name="valueXColumn">The column defining x numeric value.</param>
		/// <param name="valueYColumn">The column defining y numeric value.</param>
		/// <param name="valueZColumn">The column defining z numeric value.</param>
		public void DataBind( 
			System.Data.DataSet dataSet, 
			int tableIndex, 
			String valueXColumn, 
			String valueYColumn,
			String valueZColumn
		)
		{
			// Like the overload above, but without the label, so any earlier LabelColumn is kept.
			this.Data.DataSource		= dataSet.Tables[tableIndex];
			this.Data.ValueXColumn		= valueXColumn;
			this.Data.ValueYColumn		= valueYColumn;
			this.Data.ValueZColumn		= valueZColumn;

			base.DataBind();		
		}
		#endregion 
	}
}
