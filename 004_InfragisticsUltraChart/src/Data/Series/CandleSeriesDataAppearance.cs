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
	/// Candle Series Data Appearance (Chart)
	/// </summary>
	[System.Diagnostics.CodeAnalysis.SuppressMessage(
		"Microsoft.Performance",
		"CA1812"
	)]
	public class CandleSeriesDataAppearance : SeriesDataAppearance
	{	

		#region Members
		/// <summary>
		/// All column names default to null. The type itself keeps them only as settings; it does
		/// not read data.
		/// </summary>
		private string _OpenColumn = null;
		private string _HighColumn = null;
		private string _LowColumn = null;
		private string _CloseColumn = null;
		private string _VolumeColumn = null;
		/// <summary>
		/// No initializer, so DateColumn also starts as null.
		/// </summary>
		private string _DateColumn;		
		#endregion 

		#region ctor

		/// <summary>
		/// Initializes a new instance of the CandleSeriesDataAppearance class.
		/// </summary>
		public CandleSeriesDataAppearance() : this(null)
		{
		}
		/// <summary>
		/// Initializes a new instance of the CandleSeriesDataAppearance class.
		/// </summary>
		/// <param name="chartComponent">The chart component.</param>
		public CandleSeriesDataAppearance(
			IChartComponent chartComponent
		) : base(chartComponent)
		{
		}
		#endregion

		#region Properties

		/// <summary>
		/// Gets or sets the column in the data source that contains the opening value.
		/// </summary>
		[ 
		 Editor( "Infragistics.UltraChart.Resources."
				 + "Editor.SeriesNumericDataColumnEditor, "
				 + "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof( UITypeEditor ) )
		]
		public string OpenColumn
		{
			// Stored as given, with no check that the column exists or holds numbers.
			get
			{
				return this._OpenColumn;
			}
			set
			{
				this._OpenColumn = value;
			}
		}

		/// <summary>
		/// Gets or sets the column in the data source that contains the high value.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesNumericDataColumnEditor, " + "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))]
		public string HighColumn
		{
			// Stored as given. No ordering against the other price columns is enforced here.
			get
			{
				return this._HighColumn;
			}
			set
			{
				this._HighColumn = value;
			}
		}

		/// <summary>
		/// Gets or sets the column in the data source that contains the low value.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesNumericDataColumnEditor, " + "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))]
		public string LowColumn
		{
			get
			{
				return this._LowColumn;
			}
			set
			{
				this._LowColumn = value;
			}
		}

		/// <summary>
		/// Gets or sets the column in the data source that contains the closing value.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesNumericDataColumnEditor, " + "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))]
		public string CloseColumn
		{
			get
			{
				return this._CloseColumn;
			}
			
			set
			{
				this._CloseColumn = value;
			}
		}

		/// <summary>
		/// Gets or sets the column in the data source that contains the volume value.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesNumericDataColumnEditor, " + "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))]
		public string VolumeColumn
		{
			// The volume column is optional as far as this class goes, since it accepts null.
			get
			{
				return this._VolumeColumn;
			}
			set
			{
				this._VolumeColumn = value;
			}
		}

		/// <summary>
		/// Gets or sets the column in the data source that contains the date value.
		/// </summary>
		[ 
		Editor("Infragistics.UltraChart.Resources."
			   + "Editor.SeriesDateTimeDataColumnEditor, "
			   + "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))
		]
		public string DateColumn
		{
			// A date-time column editor is used here, unlike the numeric editor on the other
			// columns.
			set
			{
				_DateColumn=value;
			}
			get
			{
				return _DateColumn;
			}
		}
		#endregion //Properties
	}
}
