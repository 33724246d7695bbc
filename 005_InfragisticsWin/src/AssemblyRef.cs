/*
 * Holds compile-time string constants for the designer assembly: the base name of its string
 * resources, its assembly and product names, a description base, the build configuration and an
 * empty title suffix.
 */
using System.Reflection;
using System.Resources;

/*
 * File containing values that are assembly specific. 
 */
internal class AssemblyRef
{
	public const string BaseResourceName	= "Infragistics.Win.UltraWinTree.Design.strings";
	private const string AssemblyPrefix	= "Infragistics";
	internal const string AssemblyName = "Infragistics.Win.UltraWinTree.v6.3.Design";
	internal const string AssemblyProduct = "Infragistics.Win.UltraWinTree";
	internal const string AssemblyDescriptionBase = "Infragistics UltraTree control designer library";
	internal const string Configuration = "Release";
	internal const string ProductTitleSuffix = "";
}
