/// <summary>
/// Provides version information about this assembly.
/// </summary>
internal class AssemblyRef
{
	/// <summary>
	/// The resource file name.
	/// </summary>
	public const string BaseResourceName = "Infragistics.Win.UltraWinCalcManager.FormulaBuilder.strings";

	/// <summary>
	/// The assembly prefix ("Infragistics")
	/// </summary>
	private const string AssemblyPrefix = "Infragistics";

	/// <summary>
	/// The ""Infragistics.Win.UltraWinCalcManager.v6.3.FormulaBuilder" assembly name.
	/// </summary>
	internal const string AssemblyName = AssemblyPrefix + ".Win.UltraWinCalcManager.v6.3.FormulaBuilder";

	/// <summary>
	/// The ""Infragistics.Win.UltraWinCalcManager" assembly product.
	/// </summary>
	internal const string AssemblyProduct = AssemblyPrefix + ".Win.UltraWinCalcManager";

	/// <summary>
	/// The ""Infragistics UltraCalcManager component designer library" assembly description base.
	/// </summary>
	internal const string AssemblyDescriptionBase = "Infragistics UltraCalcManager component designer library";

	/// <summary>
	/// The ""Release" assembly configuration.
	/// </summary>
	internal const string Configuration = "Release";

	/// <summary>
	/// The UI control product title suffix.
	/// </summary>
	internal const string ProductTitleSuffix = "";
}
