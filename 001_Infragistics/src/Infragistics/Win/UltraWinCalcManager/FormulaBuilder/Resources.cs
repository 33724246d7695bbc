using Infragistics.Shared;

namespace Infragistics.Win.UltraWinCalcManager.FormulaBuilder
{
    public class Resources
	{
		private Resources()
		{}

		/// <summary>
		/// Accesses the 
		/// <see cref="ResourceCustomizer"/> associated with 
		/// Infragistics.Win.UltraWinCalcManager.FormulaBuilder.Resources. The ResourceCustomizer
		/// can be used to change the value of an existing strings in Infragistics.Win.UltraWinCalcManager.FormulaBuilder.Resources
		/// at runtime.
		/// </summary>
		/// <seealso cref="Infragistics.Shared.ResourceCustomizer" />
		public static Infragistics.Shared.ResourceCustomizer Customizer
		{
			// Exposes the same static instance that SR checks first, so customizations made here
			// take precedence over the embedded resources.
			get	{ return ResourceCustomizerLocator.Customizer; }
		}


		/// <summary>
		/// Retrieves a string for the specified key.
		/// </summary>
		/// <param name="name">Key for the resource to look up.</param>
		/// <param name="args">
		/// A variable-length parameters array of arguments to be passed to the 
		/// string. The number of elements in the 'args' array represent an 
		/// upper limit of the number of formatting elements to be found in the 
		/// string resource.
		/// </param>
		/// <returns>Retrieved string.</returns>
		public static string GetString( string name, params object[] args )
		{
			// Formatting happens only when args is non-empty and the resolved string is longer
			// than two characters.
			return SR.GetString( name, args );
		}

		/// <summary>
		/// Retrieves a string for the specified key.
		/// </summary>
		/// <param name="name">Key for the resource to look up.</param>
		/// <returns>Retrieved string.</returns>
		public static string GetString( string name )
		{
			return SR.GetString( name );
		}

		/// <summary>
		/// Retrieves an object for the specified key.
		/// </summary>
		/// <param name="name">Key for the resource to look up.</param>
		/// <returns>Retreieved object.</returns>
		public static object GetObject( string name )
		{
			return SR.GetObject( name );
		}

	}
}
