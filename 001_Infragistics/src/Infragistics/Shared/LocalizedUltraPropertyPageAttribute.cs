using System;

namespace Infragistics.Shared
{

	/// <summary>
	/// Summary description for LocalizedUltraPropertyPageAttribute.
	/// </summary>
	[AttributeUsageAttribute(AttributeTargets.Class, AllowMultiple=true)]
	internal sealed class LocalizedUltraPropertyPageAttribute : UltraPropertyPageAttribute
	{
		/// <summary>
		/// Initializes a new <see cref="LocalizedUltraPropertyPageAttribute" />.
		/// </summary>
		/// <param name="tabCaption">
		/// Specifies the 'tab caption'
		/// </param>
		/// <param name="ultraPropControlType">
		/// Specifies the type of the control.
		/// </param>
		public LocalizedUltraPropertyPageAttribute( string tabCaption, System.Type ultraPropControlType ) :
			base( tabCaption, ultraPropControlType )
		{
		}

		/// <summary>
		/// Initializes a new <see cref="LocalizedUltraPropertyPageAttribute" />.
		/// </summary>
		/// <param name="tabCaption">
		/// Specifies the 'tab caption'
		/// </param>
		/// <param name="ultraPropControlType">
		/// Specifies the type of the control as a string or a fully qualified type name.
		/// </param>
		public LocalizedUltraPropertyPageAttribute( string tabCaption, string ultraPropControlType ) : 
			base( tabCaption, ultraPropControlType )
		{
		}

		/// <summary>
		/// The name that will appear as the text of the tab in the tab control when the page this attribute decorates is specified.
		/// </summary>
		public override string TabCaption 
		{
			// Looked up on every access, uncustomized, with the base caption used as the resource
			// key.
			get 
			{ 
				// We don't need to apply customized strings here b/c this object
				// is reused between UltraGrids
				return SR.GetUncustomizedString( (System.Globalization.CultureInfo)null, base.TabCaption );
			}
		}
	}
}
