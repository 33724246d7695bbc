using System;
using System.Drawing.Design;
using System.ComponentModel;
using System.Security.Permissions;
using System.Web.UI;
using System.Windows.Forms;

using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Core.Primitives;
using Infragistics.UltraChart.Data.Series;
using Infragistics.UltraChart.Shared.Serializers;

namespace Infragistics.UltraChart.Data.Series
{
	/// <summary>
	/// Gantt Series Data Appearance  (Chart)
	/// </summary>
	[System.Diagnostics.CodeAnalysis.SuppressMessage(
		"Microsoft.Performance",
		"CA1812"
	)]
	public class GanttSeriesDataAppearance : SeriesDataAppearance
	{
		#region Members
		/// <summary>
		/// Only start, end and percent columns have explicit null initializers. The others default
		/// to null anyway.
		/// </summary>
		private string _StartTimeColumn = null; 
		private string _EndTimeColumn = null; 
		private string _TimeEntryIDColumn;
		private string _LinkToIDColumn;
		private string _PercentCompleteColumn = null;
		private string _OwnerColumn;		
		#endregion

		#region ctor

		/// <summary>
		/// Initializes a new instance of the GanttSeriesDataAppearance class.
		/// </summary>
		public GanttSeriesDataAppearance() : this( null )
		{
		}
		/// <summary>
		/// Initializes a new instance of the GanttSeriesDataAppearance class.
		/// </summary>
		/// <param name="chartComponent">The chart component.</param>
		public GanttSeriesDataAppearance(
			IChartComponent chartComponent
		) : base(chartComponent)
		{
		}
		#endregion //ctor
		#region Properties
		/// <summary>
		/// Gets or sets the name of the column from the data
		/// source that contains the start time value of the indcator.
		/// </summary>
		[
		Editor("Infragistics.UltraChart.Resources."
			   + "Editor.SeriesDateTimeDataColumnEditor, "
			   + "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))
		]
		public string StartTimeColumn
		{
			get
			{
				return this._StartTimeColumn;
			}
			set
			{
				// No check is made here that the end column comes after the start column; both are
				// only stored.
				this._StartTimeColumn = value;
			}
		}
		/// <summary>
		/// Gets or sets the name of the column from the data
		/// source that contains the end time value of the indcator.
		/// </summary>
		[
		Editor("Infragistics.UltraChart.Resources."
			   + "Editor.SeriesDateTimeDataColumnEditor, "
			   + "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))
		]
		public string EndTimeColumn
		{
			get
			{
				return this._EndTimeColumn;
			}
			set
			{
				this._EndTimeColumn = value;
			}
		}

		/// <summary>
		/// Gets or sets the column from the data source that is used to denote a unique ID like a task number.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesInt32DataColumnEditor, " + "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))]
		public string TimeEntryIDColumn
		{
			get
			{
				return this._TimeEntryIDColumn;
			}
			set
			{
				// Stored as given. Uniqueness of IDs is not enforced by this class.
				this._TimeEntryIDColumn = value;
			}
		}

		/// <summary>
		/// Gets or sets the column from the data source that is used to denote parent linkage to another time entry in the series.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesInt32DataColumnEditor, " + "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))]
		public string LinkToIDColumn
		{
			get
			{
				return this._LinkToIDColumn;
			}
			set
			{
				// Refers to values in TimeEntryIDColumn. The link is not checked here.
				this._LinkToIDColumn = value;
			}
		}

		/// <summary>
		/// Gets or sets the column in the data source that contains the percent complete indicator.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesNumericDataColumnEditor, " + "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))]
		public string PercentCompleteColumn
		{
			get
			{
				return this._PercentCompleteColumn;
			}
			set
			{
				// Stored as given. No range is imposed on the column's values here.
				this._PercentCompleteColumn = value;
			}
		}

		/// <summary>
		/// Gets or sets the column from the data source that is used to link owner information to the time entry.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesStringDataColumnEditor, " + "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))]
		public string OwnerColumn
		{
			get
			{
				return this._OwnerColumn;
			}
			set
			{
				this._OwnerColumn = value;
			}
		}

		#endregion
	}
}
