// The shared string loader and the Localized attributes (linked from 001) live in Infragistics.Shared;
// this part's code names them without a using.
global using Infragistics.Shared;

/// <summary>
/// Holds the base name used to look up this assembly's strings.
/// </summary>
internal class AssemblyRef
{
	/// <summary>
	/// The base resource name for the string resources.
	/// </summary>
	public const string BaseResourceName = "Infragistics.UltraChart.Resources.Strings";
}
