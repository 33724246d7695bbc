using System;
using System.Resources;
using System.Globalization;
using System.Reflection;

namespace Infragistics.Shared
{
	/// <summary>
	/// Strings resources loader.
	/// </summary>
	internal sealed class SR
	{

		private SR() 
		{
			// The list is semicolon separated and empty entries are skipped. The array therefore
			// holds exactly one ResourceManager per non-empty name, and lookups try them in this
			// order.
			string resourceNames = AssemblyRef.BaseResourceName;
			string[] names = resourceNames.Split( new char[] { ';' } );

			// count the non-empty resource names
			int count = 0;
			foreach ( string name in names )
			{
				if ( name != null && name.Length > 0 )
					count++;
			}

			this.resources = new System.Resources.ResourceManager[ count ];

			Assembly assembly = this.GetType().Assembly;
			int index = 0;
			foreach ( string name in names )
			{
				if ( name != null && name.Length > 0 )
					this.resources[ index++ ] = new System.Resources.ResourceManager( name, assembly );
			}
		}

		
		private System.Resources.ResourceManager[] resources = null;

		// <summary>
		// Singleton instance of this class.
		// </summary>
		private static SR loader = null;

		// <summary>
		// Returns a singleton instance of this class.
		// </summary>
		private static SR GetLoader()
		{
			// Double-checked lock on the type. The second null test stops two threads that both
			// passed the first test from creating separate loaders.
			if (loader==null) {
				Type type = typeof(SR);
				System.Threading.Monitor.Enter( type );
				try {
					if (loader==null) {
						loader = new SR();
					}
				}
				finally {
					System.Threading.Monitor.Exit( type );
				}
			}

			return loader;
		}

		/// <summary>
		/// Retrieves a string for the specified key.
		/// </summary>
		/// <param name="name">Resource key.</param>
		/// <returns>The string resource.</returns>
		public static string GetString( string name )
		{			
			return GetString( (CultureInfo)null, name );
		}

		/// <summary>
		/// Retrieves a string for the specified key.
		/// </summary>
		/// <param name="name">Resource key</param>
		/// <param name="args">Arguments to be passed to format the string.</param>
		/// <returns>The string resource.</returns>
		public static string GetString( string name, params object[] args )
		{
			return GetString( (CultureInfo)null, name, args );
		}

		/// <summary>
		/// Retrieves a string for the specified key.
		/// </summary>
		/// <param name="culture">Culture to retrieve string.</param>
		/// <param name="name">Resource key.</param>
		/// <returns>The string resource.</returns>
		public static string GetString( CultureInfo culture, string name )
		{			
			return GetString( culture, name, (object[])null );
		}

		/// <summary>
		/// Retrieves a string for the specified key.
		/// </summary>
		/// <param name="culture">Culture to retrieve the string for.</param>
		/// <param name="name">Resource key.</param>
		/// <param name="args">Arguments to be passed to format the string.</param>
		/// <returns>The string resource.</returns>
		public static string GetString( CultureInfo culture, string name, params object[] args )
		{
			return GetStringHelper( true, culture, name, args );
		}

		/// <summary>
		/// Gets strings and performs string formatting.
		/// </summary>
		/// <param name="allowCustomizedStrings">When false, the customized strings are not applied.</param>
		/// <param name="culture">Culture.</param>
		/// <param name="name">Key.</param>
		/// <param name="args">Arguments to the strings.</param>
		/// <returns>Retrieved string.</returns>
		private static string GetStringHelper( bool allowCustomizedStrings, CultureInfo culture, string name, params object[] args )
		{
			string res = null;

			if ( allowCustomizedStrings )
			{
				// Interrogate object for customized strings
				//
				res = ResourceCustomizerLocator.Customizer.GetCustomizedString( name );
			}

			// If not found, look it up in our resources
			//
			if ( res == null )
			{
				SR sr = GetLoader();
				if (sr == null) 
				{
					// couldn't load SR at the startup
					return string.Empty;
				}

				res = sr.GetString( name, culture );

				// A missing key yields an empty string, never null, so callers need no null check.
				if ( res == null )
					res = string.Empty;
			}

			// Strings of two characters or fewer cannot hold a placeholder like {0}, so formatting
			// is skipped for them.
			if ( args != null && args.Length > 0 && res.Length > 2 )
			{
				try
				{
					// A format failure, such as too few args for the placeholders, is swallowed
					// and the unformatted string is returned.
					res = string.Format( null, res, args );
				}
				catch
				{
				}
			}

			return res;
		}

		/// <summary>
		/// The first manager that has the key wins. A null culture means the current UI culture.
		/// </summary>
		private string GetString( string name, CultureInfo culture )
		{	
			foreach ( ResourceManager resMgr in this.resources )
			{
				string res = resMgr.GetString( name, culture );

				if ( res != null )
					return res;
			}

			return null;

		}

		/// <summary>
		/// Gets strings without applying any customized resource strings or 
		/// formatting i.e. Item {0}, {1} will be returned as-is.
		/// </summary>
		/// <param name="name">Resource key.</param>
		/// <returns>The string resource.</returns>
		public static string GetUncustomizedString( string name )
		{
			return GetUncustomizedString( (CultureInfo)null, name );
		}

		/// <summary>
		/// Gets strings without applying any customized resource strings though 
		/// string formatting will still be applied.
		/// </summary>
		/// <param name="name">Resource key.</param>
		/// <param name="args">Arguments to be passed to format the string.</param>
		/// <returns>The string resource.</returns>
		public static string GetUncustomizedString( string name, params object[] args )
		{
			return GetUncustomizedString( (CultureInfo)null, name, args );
		}

		/// <summary>
		/// Gets strings without applying any customized resource strings or 
		/// formatting i.e. Item {0}, {1} will be returned as-is.
		/// </summary>
		/// <param name="culture">Culture to retrieve string.</param>
		/// <param name="name">Resource key.</param>
		/// <returns>The string resource.</returns>
		public static string GetUncustomizedString( CultureInfo culture, string name )
		{
			return GetUncustomizedString( culture, name, (object[])null );
		}

		/// <summary>
		/// Gets the uncustomized string. String formatting is still applied.
		/// </summary>
		/// <param name="culture">Culture.</param>
		/// <param name="name">Key name.</param>
		/// <param name="args">Arguments to format the string with.</param>
		/// <returns>The string.</returns>
		public static string GetUncustomizedString( CultureInfo culture, string name, params object[] args )
		{
			return GetStringHelper( false, culture, name, args );
		}

		/// <summary>
		/// Retrieves an object for the specified key.
		/// </summary>
		/// <param name="name">Key</param>
		/// <returns>Retreieved object.</returns>
		public static object GetObject( string name )
		{
			return GetObject( (CultureInfo)null, name );
		}

		/// <summary>
		/// Retrieves an object for the specified key.
		/// </summary>
		/// <param name="culture">Culture.</param>
		/// <param name="name">Key.</param>
		/// <returns>Retrieved object.</returns>
		public static object GetObject( CultureInfo culture, string name )
		{
			SR sr = GetLoader();
			if (sr == null) 
				return null;

			return sr.GetObject(name, culture);
		}

		/// <summary>
		/// Objects are never customized. Only the embedded resources are searched, in manager
		/// order.
		/// </summary>
		private object GetObject( string name, CultureInfo culture )
		{
			foreach ( ResourceManager resMgr in this.resources ) 
			{
				object res = resMgr.GetObject( name, culture );

				if ( res != null ) 
					return res;
			}

			return null;
		}

	}

}
