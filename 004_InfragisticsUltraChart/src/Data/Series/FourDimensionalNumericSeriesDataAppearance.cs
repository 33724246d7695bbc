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
	/// A FourDimensionalNumericSeriesDataAppearance instance is a strongly typed set of data appearance settings.
	/// </summary>
	[System.Diagnostics.CodeAnalysis.SuppressMessage(
		"Microsoft.Performance", 
		"CA1812"
	)]
	public class FourDimensionalNumericSeriesDataAppearance : SeriesDataAppearance
	{
		/// <summary>
		/// Defaults are "", not null. DefaultValue("") and the ShouldSerialize methods depend on
		/// this.
		/// </summary>
		private string _ValueWColumn = "";
		private string _ValueXColumn = "";
		private string _ValueYColumn = "";
		private string _ValueZColumn = "";

		#region ctor

		/// <summary>
		/// Initializes a new instance of the FourDimensionalNumericSeriesDataAppearance class.
		/// </summary>
		public FourDimensionalNumericSeriesDataAppearance(
		) : this( null )
		{
		}
		/// <summary>
		/// Initializes a new instance of the FourDimensionalNumericSeriesDataAppearance class.
		/// </summary>
		/// <param name="chartComponent">The chart component.</param>
		public FourDimensionalNumericSeriesDataAppearance( 
			IChartComponent chartComponent
		)
			: base(chartComponent)
		{
			
		}
		#endregion

		#region Properties

		/// <summary>
		/// Gets or sets the column within the datasource that defines the w-value. 
		/// </summary>
		[
		Editor(
				  "Infragistics.UltraChart.Resources.Editor."
				  +
				  "SeriesNumericDataColumnEditor, "
				  +
				  "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof( UITypeEditor ) )
		, DefaultValue( "" )
		]
		public string ValueWColumn
		{
			// Stored as given. No DataBind overload sets this column, so it is set only through
			// the property.
			get{ return this._ValueWColumn; }
			set{ this._ValueWColumn = value; }
		}
	
		/// <summary>
		/// Returns true if the value of the 1st value column has been set from its default value.
		/// </summary>
		/// <returns>True if the property must be serialized</returns>
		[
		EditorBrowsable( EditorBrowsableState.Never )
		]
		protected virtual bool ShouldSerializeValueWColumn()
		{
			// Null and "" both count as unset, so either one is left out of serialization.
			return this.ValueWColumn != null && this.ValueWColumn.Length > 0;
		}	
	
		/// <summary>
		/// Resets the value of the 1st value column to its default value.
		/// </summary>
		[
		EditorBrowsable( EditorBrowsableState.Never )
		]
		public virtual void ResetValueWColumn()
		{
			// Restores the "" default that DefaultValue declares, which keeps Reset and
			// ShouldSerialize consistent.
			this.ValueWColumn = "";
		}	
 
		/// <summary>
		/// Gets or sets the column within the datasource that defines the x-value.
		/// </summary>
		[
		
		DefaultValue( "" )
		
		,Editor( "Infragistics.UltraChart.Resources."
					+ "Editor.SeriesNumericDataColumnEditor, " 
					+ "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof( UITypeEditor ) )
		]
		[System.Diagnostics.CodeAnalysis.SuppressMessage(
			"Microsoft.Interoperability",
			"CA1408:DoNotUseAutoDualPropertiesInComVisibleTypes"
		)]
		public string ValueXColumn
		{
			get
			{ 
				// A "" name fails when used as a column index, so binding needs a real column
				// name.
				return this._ValueXColumn;
			}
			set
			{ 
				this._ValueXColumn = value;
			}
		}

		/// <summary>
		/// Returns true if the value of the X value column has been set from its default value.
		/// </summary>
		/// <returns>True if the property must be serialized</returns>
		[
		EditorBrowsable( EditorBrowsableState.Never )
		]
		protected virtual bool ShouldSerializeValueXColumn()
		{
			// Must treat "" as unset to match DefaultValue(""). Otherwise the designer would write
			// empty values.
			return this.ValueXColumn != null && this.ValueXColumn.Length > 0;
		}	
	
		/// <summary>
		/// Resets the value of the X value column to its default value.
		/// </summary>
		[
		EditorBrowsable( EditorBrowsableState.Never )
		]
		public virtual void ResetValueXColumn()
		{
			// Reset goes back to "", not null, matching the field initializer.
			this.ValueXColumn = "";
		}	
	
		/// <summary>
		/// Gets or sets the column within the datasource that defines the y-value.
		/// </summary>
		[
		Editor( "Infragistics.UltraChart.Resources."
					+ "Editor.SeriesNumericDataColumnEditor, " 
					+ "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof( UITypeEditor ) )
		, DefaultValue( "" )
		]
		public string ValueYColumn
		{
			get{ return this._ValueYColumn; }
			set{ this._ValueYColumn = value; }
		}

		/// <summary>
		/// Returns true if the value of the Y value column has been set from its default value.
		/// </summary>
		/// <returns>True if the property must be serialized</returns>
		[
		EditorBrowsable( EditorBrowsableState.Never )
		]
		protected virtual bool ShouldSerializeValueYColumn()
		{
			// Null and "" are both treated as unset.
			return this.ValueYColumn != null && this.ValueYColumn.Length > 0;
		}	
	
		/// <summary>
		/// Resets the value of the Y value column to its default value.
		/// </summary>
		[
		EditorBrowsable( EditorBrowsableState.Never )
		]
		public virtual void ResetValueYColumn()
		{
			// Restores the declared default "".
			this.ValueYColumn = "";
		}	
		
		/// <summary>
		/// Gets or sets the column within the datasource that defines the z-value.
		/// </summary>
		[
		Editor(
				  "Infragistics.UltraChart.Resources.Editor."
				  +
				  "SeriesNumericDataColumnEditor, "
				  +
				  "Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof( UITypeEditor ) )
		, DefaultValue( "" )
		]
		public string ValueZColumn
		{
			get{ return this._ValueZColumn; }
			// The series reads this column into ValueZ.
			set{ this._ValueZColumn = value; }
		}

		/// <summary>
		/// Returns true if the value of the Z value column has been set from its default value.
		/// </summary>
		/// <returns>True if the property must be serialized</returns>
		[
		EditorBrowsable( EditorBrowsableState.Never )
		]
		protected virtual bool ShouldSerializeValueZColumn()
		{
			// Null and "" are both treated as unset.
			return this.ValueZColumn != null && this.ValueZColumn.Length > 0;
		}	
	
		/// <summary>
		/// Resets the value of the Z value column to its default value.
		/// </summary>
		[
		EditorBrowsable( EditorBrowsableState.Never )
		]
		public virtual void ResetValueZColumn()
		{
			// Restores the declared default "".
			this.ValueZColumn = "";
		}	
		
		#endregion //Properties
	}

}
