/// <summary>
/// Provides version information about this assembly.
/// </summary>
internal class AssemblyRef
{
	/// <summary>
	/// The resource file name.
	/// </summary>
	public const string BaseResourceName = "Infragistics.Win.Design.strings";

	/// <summary>
	/// The assembly prefix ("Infragistics")
	/// </summary>
	private const string AssemblyPrefix = "Infragistics";

	/// <summary>
	/// The "Infragistics.Win.v6.3.Design" assembly name.
	/// </summary>
	internal const string AssemblyName = AssemblyPrefix + ".Win.v6.3.Design";
}
