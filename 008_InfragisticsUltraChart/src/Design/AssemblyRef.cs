namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// Holds the base name used to look up this assembly's strings.
	/// </summary>
	internal class AssemblyRef
	{
		/// <summary>
		/// The base resource name for the string resources.
		/// </summary>
		public const string BaseResourceName = "Infragistics.UltraChart.Design.Strings";

	}
}
