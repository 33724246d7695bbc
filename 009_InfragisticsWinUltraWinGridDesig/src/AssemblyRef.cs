/// <summary>
/// Values that are specific to this assembly (the grid's design-time library).
/// </summary>
internal class AssemblyRef
{
	/// <summary>
	/// Root name of the string resources that SR.GetString reads from.
	/// </summary>
	public const string BaseResourceName = "Infragistics.Win.UltraWinGrid.Design.strings";

	private const string AssemblyPrefix = "Infragistics";

	internal const string AssemblyName = AssemblyPrefix + ".Win.UltraWinGrid.v6.3.Design";

	internal const string AssemblyProduct = AssemblyPrefix + ".Win.UltraWinGrid";

	internal const string AssemblyDescriptionBase = "Infragistics UltraWinGrid control designer library";

	internal const string Configuration = "Release";

	internal const string ProductTitleSuffix = "";
}
