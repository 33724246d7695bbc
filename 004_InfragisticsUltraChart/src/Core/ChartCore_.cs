using System;
using System.Collections;


using Infragistics.UltraChart.Core.Primitives;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Core.Layers;
using Infragistics.UltraChart.Data.Series;
using Infragistics.UltraChart.Shared.Styles;


#pragma warning disable 1591
namespace Infragistics.UltraChart.Core
{
	#region IAdvanceAxis interface
	
	/// <summary>
	/// Provides logarithmic scale management for Axis computation.
	/// </summary>
	public interface IMapLog
	{
		/// <summary>
		/// Gets or sets the base of the logarithmic scale.
		/// This value determines the base of the apparent exponential data and axis transformation.
		/// </summary>
		double LogBase
		{ get;set;}

		/// <summary>
		/// Gets the minimum exponent value of the current axis range.
		/// </summary>
		double Exponent_min
		{ get;}

		/// <summary>
		/// Gets the maximum exponent value of the current axis range.
		/// </summary>
		double Exponent_max
		{ get;}

		/// <summary>
		/// Gets the exponent range of the axis, or (Exponent_max - Exponent_min).
		/// This is conceptually similar to the linear axis.Range property.
		/// </summary>
		double Exponent_Range
		{ get;}

		/// <summary>
		/// Gets the minimum exponent value of the window.
		/// The window refers to the portion of axis that is defined by an axis minimum and maximum bound.
		/// </summary>
		double ExponentWindowMin
		{ get;}

		/// <summary>
		/// Represents the maximum exponent value of the window.
		/// The window refers to the portion of axis that is defined by an axis minimum and maximum bound.
		/// </summary>
		double ExponentWindowMax
		{ get;}

		/// <summary>
		/// Gets the exponent range of the window, or (ExponentWindowMax - ExponentWindowMin).
		/// This is conceptually similar to the linear axis.RangeWindow property.
		/// </summary>
		double ExponentWindowRange
		{ get;}
	}

	/// <summary>
	/// Defines operation that defines the window of visibility of variationSeries on the Axis.
	/// </summary>
	public interface IMapWindow
	{
		/// <summary>
		/// Maps a relative value to the axis coordinate space (i.e. Axis.Map(MapMinimum))
		/// </summary>
		/// <param name="d_i">Relative value to map</param>
		/// <returns>The axis coordinate space equivalent of MapMinimum.</returns>
		double Map( object d_i);

		/// <summary>
		/// Reverses the mapping of a absolute value to the Relative axis locations.
		/// Essentially reverses the Map(object) operation.
		/// </summary>
		/// <param name="m_i">Absolute value to map</param>
		/// <returns>The axis coordinate space equivalent of MapMinimum.</returns>
		object MapInverse(double m_i);

		/// <summary>
		/// Determines if an item is within the <see cref="MapMinimum"/> and <see cref="MapMaximum"/> data values.
		/// </summary>
		/// <param name="d_i">The item to test.</param>
		/// <returns>True if the item is within the <see cref="MapMinimum"/> and <see cref="MapMaximum"/>, false otherwise.</returns>
		bool ItemVisible(object d_i);

		/// <summary>
		/// The minimum data value, that, when mapped to an axis coordinate space, will equal the current axis minimum value. 
		/// (The data value at the first non-zero tick.)
		/// <seealso cref="Map"/>, <seealso cref="MapMaximum"/>.
		/// </summary>
		double MapMinimum
		{ get; set;}

		/// <summary>
		/// The maximum data value, that, when mapped to an axis coordinate space, will equal the current axis maximum value.  (The data value at the last non-zero tick.)
		/// <seealso cref="Map"/>, <seealso cref="MapMinimum"/>, <seealso cref="MapRange"/>.
		/// </summary>
		double MapMaximum
		{ get; set; }

		/// <summary>
		/// Represents the range of the mapped values to the axis coordinate space. 
		/// (Difference between the <see cref="MapMaximum"/> and <see cref="MapMinimum"/>)
		/// <seealso cref="Map"/>, <seealso cref="MapMaximum"/>, <seealso cref="MapMinimum"/>.
		/// </summary>
		double MapRange
		{ get; }
	}

	/// <summary>
	/// Advance Axis defines a additional behavior operation such as the ability to specify a zero val
	/// and comparison methods among different data type such as DateTime or timespan.
	/// </summary>
	public interface IAdvanceAxis : 
		IOperate,
		IComparer,
		IScrollScaleWindow, 
		IMapWindow, 
		IMapLog,
		IRangeType
	{
		/// <summary>
		/// Represents the Numeric Axis type used in the Axis.
		/// </summary>
		NumericAxisType RulerType 
		{ get; set;}

		/// <summary>
		/// Represents the zero plotting value of the axis.
		/// </summary>
		object Zero
		{ get;}


	}
	#endregion
}
