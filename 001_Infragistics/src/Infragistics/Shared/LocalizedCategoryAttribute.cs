using System;
using System.Globalization;
using System.ComponentModel;
using Infragistics.Shared;

namespace Infragistics.Shared
{
	/// <summary>
	/// Summary description for LocalizedCategoryAttribute.
	/// </summary>
	[AttributeUsage(AttributeTargets.All)]
	internal sealed class LocalizedCategoryAttribute : CategoryAttribute
	{

		/// <summary>
		/// Creates a LocalizedCategoryAttribute object.
		/// </summary>
		/// <param name="category">Category name</param>
		public LocalizedCategoryAttribute( string category ) : base( category )
		{
		}

		/// <summary>
		/// Get the localized category string from the resource manager
		/// </summary>
		/// <param name="value"></param>
		/// <returns></returns>
		protected override string GetLocalizedString( string value )
		{
			// We don't need to apply customized strings here b/c this object
			// is reused between UltraGrids
			return SR.GetUncustomizedString( (CultureInfo)null, value );
		}
	}

}
