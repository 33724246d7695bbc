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
	/// A distinct compount data series item that specifies most aspects of how a series is rendered
	/// when series contain <see cref="NumericTimeDataPoint"/> objects as items.
	/// </summary>
	/// <remarks>
	/// <P>
	/// This class encapsulate the Numeric Series that allowed for the rendering of charts whose series contain data points
	/// of the <see cref="NumericTimeDataPoint"/> type.
	/// </P>
	/// <P>
	/// Instance of this type provide a way to encapsulate series type specific behaviors in combination with a generalized 
	/// collection <see cref="DataPointCollection"/> and data associated <see cref="SeriesDataAppearance"/>. This design
	/// provides for a strongly typed collection of points as well as strongly typed style and data settings. Essentially
	/// it provides for strongly typed series settings. It also provides a way to customize the plotting of a series
	/// with custom <see cref="SeriesPostPaintElement"/> objects
	/// </P>
	/// </remarks>
	/// <seealso cref="NumericTimeDataPoint"/>
	/// <seealso cref="NumericTimeDataPointCollection"/>
	/// <seealso cref="SeriesDataAppearance"/>
	/// <seealso cref="QuickChartControl.Series"/>
	/// <seealso cref="Chart.Series"/>
	[Serializable]
	[System.Diagnostics.CodeAnalysis.SuppressMessage(
		"Microsoft.Performance", 
		"CA1812"
	)]
	public class NumericTimeSeries : SeriesBase
	{
		/// <summary>
		/// Created in the constructor. Data can be replaced through its setter.
		/// </summary>
		private NumericTimeDataPointCollection _Points = null;
		private NumericTimeSeriesDataAppearance _Data = null;

		/// <summary>
		/// Gets the strongly typed data appearance.
		/// </summary>
		protected override SeriesDataAppearance GetDataAppearance()
		{
			return this.Data;
		}

		/// <summary>
		/// Initializes a new instance of the NumericTimeSeries class.
		/// </summary>
		public NumericTimeSeries() : this( null )
		{
		}
		/// <summary>
		/// Initializes a new instance of the NumericTimeSeries class.
		/// </summary>
		/// <param name="chartComponent">The chart component.</param>
		public NumericTimeSeries(
			IChartComponent chartComponent
		) : base(chartComponent)
		{
			// Each instance gets its own point collection, which Clone relies on.
			this._Points = 
				new NumericTimeDataPointCollection( chartComponent );
			this.Data = 
				new NumericTimeSeriesDataAppearance( chartComponent );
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
		public NumericTimeDataPointCollection Points
		{
			get
			{
				return this._Points;
			}
		}
		#endregion
		#region Methods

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
		public NumericTimeSeries Clone()
		{
			NumericTimeSeries series = 
				new NumericTimeSeries( this.ChartComponent );
			// The copy keeps its own Data object with the source's data settings copied in;
			// points and PEs are copied.
			series.Data.DataSource		= this.Data.DataSource;
			series.Data.ValueColumn		= this.Data.ValueColumn;
			series.Data.TimeValueColumn	= this.Data.TimeValueColumn;
			series.Data.LabelColumn		= this.Data.LabelColumn;
			series.Key		= this.Key;
			series.Label	= this.Label;
			series.Visible	= this.Visible;
			series.SetPEs( this.PEs.Clone() );

			foreach ( NumericTimeDataPoint item in this.Points )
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
		#region Data 
		
		/// <summary>
		/// Gets the strongly typed data settings.
		/// </summary>
		[ 
		DesignerSerializationVisibility( DesignerSerializationVisibility.Content )
		, PersistenceMode( PersistenceMode.InnerProperty )
		, Browsable( false )
		]
		public NumericTimeSeriesDataAppearance Data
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
			// The base runs first. Points are appended, not cleared, here.
			base.InitializeData();

			// TimeValueColumn is not part of this guard, although every row reads it below.
			if (this.Data != null && this.Data.DataSource != null && this.Data.ValueColumn != null && this.Data.DataSource is DataTable) 
			{
				DataTable table = (System.Data.DataTable)Data.DataSource;

				// Only the label column is checked for existence. Missing value or time columns
				// throw on the first row read.
				bool labelColumnUsable = ( Data.LabelColumn != null && table.Columns.Contains( Data.LabelColumn ) );

				// Deleted rows are skipped, as in NumericSeries.
				for (int i = 0; i < table.Rows.Count; i++)
				{
					if (table.Rows[i].RowState == DataRowState.Deleted)
						continue;
					NumericTimeDataPoint item = new NumericTimeDataPoint();

					Object obj = table.Rows[i][Data.ValueColumn];
					
					string label = labelColumnUsable ? table.Rows[i][Data.LabelColumn].ToString() : "";
	
					// Empty covers DBNull, null and SqlTypes null values. Empty points still get a
					// value of 0.
					item.Empty = obj is DBNull || obj == null || (obj is System.Data.SqlTypes.INullable && ((System.Data.SqlTypes.INullable)obj).IsNull );

					item.Label					= label;
		
					// Used double.TryParse to handle the case of number already in local format
					double value_val = 0.0D;
					// On failure value_val is 0, so bad text plots as 0 and not as empty.
					double.TryParse( obj.ToString(), System.Globalization.NumberStyles.Any, null, out value_val );

					item.NumericValue			= value_val;
					// DateTime.TryParse uses the current culture. A time cell that does not parse, such
					// as "" or DBNull, makes the point empty, as a null value does.
					System.DateTime time_val;
					if ( !System.DateTime.TryParse( table.Rows[i][Data.TimeValueColumn].ToString(), out time_val ) )
						item.Empty = true;
					item.TimeValue				= time_val;
					item.DataBound = true;
					this.Points.Add(item);
				}
			}
		}
		#endregion//InitializeData

		#region DataBind

		/// <summary>   		
		/// Binds the series to a specified column in a data table.
		/// </summary>
		/// <param name="dataTable">The DataTable with the data.</param>
		/// <param name="timeValueColumn">The timeValue column.</param>
		/// <param name="valueColumn">The value column.</param>
		/// <param name="labelColumn">The label column.</param>
		public void DataBind ( 
			System.Data.DataTable dataTable, 
			String timeValueColumn, 
			String valueColumn, 
			String labelColumn
		)
		{
			// Settings are assigned before base.DataBind so the bind works on them.
			this.Data.DataSource		= dataTable;
			this.Data.TimeValueColumn	= timeValueColumn;
			this.Data.ValueColumn		= valueColumn;
			this.Data.LabelColumn		= labelColumn;

			base.DataBind();		
		}

		/// <summary>   		
		/// Binds the series to a specified column in a data table.
		/// </summary>
		/// <param name="dataTable">The DataTable with the data.</param>
		/// <param name="timeValueColumn">The timeValue column.</param>
		/// <param name="valueColumn">The value column.</param>
		public void DataBind ( 
			System.Data.DataTable dataTable, 
			String timeValueColumn, 
			String valueColumn
		)
		{
			// LabelColumn is kept from any earlier bind.
			this.Data.DataSource		= dataTable;
			this.Data.TimeValueColumn	= timeValueColumn;
			this.Data.ValueColumn		= valueColumn;

			base.DataBind();		
		}


		
		/// <summary>   		
		/// Binds the series to a specified column within a data set.
		/// </summary>
		/// <param name="dataSet">The source data to bind to</param>
		/// <param name="tableIndex">The table index within the data source</param>
		/// <param name="timeValueColumn">The timeValue column.</param>
		/// <param name="valueColumn">The value column.</param>
		/// <param name="labelColumn">The label column.</param>
		public void DataBind( 
			System.Data.DataSet dataSet, 
			int tableIndex, 
			String timeValueColumn, 
			String valueColumn, 
			String labelColumn
		)
		{
			// An invalid tableIndex throws before any setting changes. dataSet is not null-checked
			// here.
			this.Data.DataSource		= dataSet.Tables[tableIndex];
			this.Data.TimeValueColumn	= timeValueColumn;
			this.Data.ValueColumn		= valueColumn;
			this.Data.LabelColumn		= labelColumn;

			base.DataBind();		
		}
		
		/// <summary>   		
		/// Binds the series to a specified column within a data set.
		/// </summary>
		/// <param name="dataSet">The source data to bind to</param>
		/// <param name="tableIndex">The table index within the data source</param>
		/// <param name="timeValueColumn">The timeValue column.</param>
		/// <param name="valueColumn">The value column.</param>
		public void DataBind( 
			System.Data.DataSet dataSet, 
			int tableIndex, 
			String timeValueColumn, 
			String valueColumn
		)
		{
			// Like the overload above; LabelColumn is kept.
			this.Data.DataSource		= dataSet.Tables[tableIndex];
			this.Data.TimeValueColumn	= timeValueColumn;
			this.Data.ValueColumn		= valueColumn;

			base.DataBind();		
		}
		#endregion 
		#endregion //Methods
	}




}
