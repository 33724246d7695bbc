using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Security.Permissions;
using System.Web.UI;
using System.Windows.Forms;

using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Core.Primitives;

namespace Infragistics.UltraChart.Data.Series
{
	/// <summary>
	/// A NumericSeriesDataAppearance instance is a strongly typed set of data appearance settings.
	/// </summary>
	[System.Diagnostics.CodeAnalysis.SuppressMessage(
		"Microsoft.Performance", 
		"CA1812"
	)]
	public class NumericSeriesDataAppearance : SeriesDataAppearance
	{
		#region Members

		/// <summary>
		/// Null by default; the series binds nothing until this is set.
		/// </summary>
		private string _ValueColumn = null;
		
		#endregion
		#region ctor

		/// <summary>
		/// Initializes a new instance of the NumericSeriesDataAppearance class.
		/// </summary>
		public NumericSeriesDataAppearance(
		) : this( null )
		{
		}
		/// <summary>
		/// Initializes a new instance of the NumericSeriesDataAppearance class.
		/// </summary>
		/// <param name="chartComponent">The chart component.</param>
		public NumericSeriesDataAppearance(
			IChartComponent chartComponent
		)
			: base(chartComponent)
		{
			
		}
		#endregion

		#region Properties

		/// <summary>
		/// Gets or sets the name of the column from the data 
		/// source that contains the value of the indcator.
		/// </summary>
		[ 
		DesignerSerializationVisibility( DesignerSerializationVisibility.Visible )
		, DefaultValue( null )
		, Editor( "Infragistics.UltraChart.Resources.Editor."
					+ "SeriesNumericDataColumnEditor, " 
					+ "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof( UITypeEditor ) )
		, NotifyParentProperty( true ), PersistenceMode( PersistenceMode.Attribute )
		]
		public string ValueColumn
		{
			// Stored as given, with no check that the column exists.
			set { _ValueColumn = value; }
			get { return _ValueColumn; }
		}

		#endregion //Properties
	}
	
}
