/// <summary>
/// Provides version information about this assembly.
/// </summary>
internal class AssemblyRef
{
	/// <summary>
	/// The resource file name.
	/// </summary>
	public const string BaseResourceName = "Infragistics.Win.SupportDialogs.strings";

	/// <summary>
	/// The assembly prefix ("Infragistics")
	/// </summary>
	private const string AssemblyPrefix = "Infragistics";

	/// <summary>
	/// The "Infragistics.Win.SupportDialogs.v6.3" assembly name.
	/// </summary>
	internal const string AssemblyName = AssemblyPrefix + ".Win.SupportDialogs.v6.3";
}
