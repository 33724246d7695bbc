using System;
using System.Drawing.Design;
using System.ComponentModel;
using System.Security.Permissions;
using System.Web.UI;
using System.Windows.Forms;

using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Core.Primitives;

namespace Infragistics.UltraChart.Data.Series
{
	/// <summary>
	/// A NumericTimeSeriesDataAppearance instance is a strongly typed set of data appearance settings.
	/// </summary>
	[System.Diagnostics.CodeAnalysis.SuppressMessage(
		"Microsoft.Performance", 
		"CA1812"
	)]
	public class NumericTimeSeriesDataAppearance : SeriesDataAppearance
	{
		#region Members
		/// <summary>
		/// Both start as null. A null ValueColumn makes NumericTimeSeries bind nothing.
		/// </summary>
		private string _ValueColumn			= null;
		private string _TimeValueColumn = null;
		#endregion
		#region ctor

		/// <summary>
		/// Initializes a new instance of the NumericTimeSeriesDataAppearance class.
		/// </summary>
		public NumericTimeSeriesDataAppearance() : this( null )
		{
		}
		/// <summary>
		/// Initializes a new instance of the NumericTimeSeriesDataAppearance class.
		/// </summary>
		/// <param name="chartComponent">The chart component.</param>
		public NumericTimeSeriesDataAppearance(
			IChartComponent chartComponent
		) :
			base(chartComponent)
		{
		
		}
		#endregion

		#region Properties

		/// <summary>
		/// Gets or sets the name of the column from the data 
		/// source that contains the value of the indcator.
		/// </summary>
		[
		Editor( "Infragistics.UltraChart.Resources.Editor." 
					+ "SeriesNumericDataColumnEditor, "
					+ "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor ) )
		]
		public string ValueColumn
		{
			// Stored as given, with no existence check.
			get{ return this._ValueColumn; }
			set{ this._ValueColumn = value; }
		}

		/// <summary>
		/// Gets or sets the name of the column from the data
		/// source that represents the time base of the value.
		/// </summary>
		[
		Editor( "Infragistics.UltraChart.Resources." 
					+ "Editor.SeriesDateTimeDataColumnEditor, " 
					+ "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof( UITypeEditor ) )
		]
		public string TimeValueColumn
		{
			// Must name a column of the table, or binding throws. A cell that is not a time gives
			// an empty point.
			get{ return this._TimeValueColumn; }
			set{ this._TimeValueColumn = value; }
		}
		#endregion //Properties
	}
}
