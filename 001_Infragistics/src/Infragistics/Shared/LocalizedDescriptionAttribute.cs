using System;
using System.Globalization;
using System.ComponentModel;
using Infragistics.Shared;

namespace Infragistics.Shared
{
	/// <summary>
	/// LocalizedDescriptionAttribute class.
	/// </summary>
	[AttributeUsage(AttributeTargets.All)]
	internal sealed class LocalizedDescriptionAttribute : DescriptionAttribute
	{

		/// <summary>
		/// Stores if it's already loaded the resource.
		/// </summary>
		private bool loaded = false;

		/// <summary>
		/// Creates a LocalizedDescriptionAttribute object.
		/// </summary>
		/// <param name="description">Description id</param>
		public LocalizedDescriptionAttribute(string description) : base( description )
		{
		}

		/// <summary>
		/// Get the localized description string from the resource manager. First get 
		/// the resource and uses that as the description value. 
		/// Then return the value.
		/// </summary>
		public override string Description 
		{
			get
			{	
				// Resolved once and then cached in DescriptionValue. Later changes to customized
				// strings are not seen. After the first call, base.Description holds the localized
				// text, not the key.
				if (!loaded) 
				{
					loaded = true;
					// We don't need to apply customized strings here b/c this object
					// is reused between UltraGrids
					DescriptionValue = SR.GetUncustomizedString( (CultureInfo)null, base.Description );
				}
				return base.Description;
			}			
		}
	}

}
