#region Using directives
using System.Configuration;
using System.Reflection;
using System.Resources;
using System.Security;
#endregion


#if !SUPPRESS_ASSEMBLY_VERSION
// This information is stored in every .NET assembly.

[assembly:System.Reflection.AssemblyVersion("6.3.20063.53")]
#endif


#region Local /utility class for resources

// *****************************************************************************
// *****************************************************************************
/// <summary>
/// Class containing references to the main resource file. 
/// For internal use only.
/// </summary>
// *****************************************************************************
// *****************************************************************************
internal class AssemblyRef
{
	#region Instance Members

	
	// *****************************************************************************
	/// <summary>
	/// Constructor.
	/// </summary>
	// *****************************************************************************
	public AssemblyRef ()
	{
		
	}

	// *****************************************************************************
	// *****************************************************************************

	#region Variables

	/// <summary>
	/// Must match resource file name.
	/// </summary>
	public const string BaseResourceName = "Infragistics.Excel.strings";

	private const string AssemblyPrefix = "Infragistics";

	internal const string AssemblyName = "Infragistics.Excel.v6.3";

	internal const string AssemblyProduct = "Infragistics.Excel";

	internal const string AssemblyDescriptionBase = "Infragistics Excel class library";

	internal const string Configuration = "Release";

	internal const string ProductTitleSuffix = "";

	#endregion Variables

	
	// *****************************************************************************
	// *****************************************************************************

	#endregion

}

#endregion Local /utility class for resources
