using System.Resources;

namespace Infragistics.UltraChart.Design
{
	/// <summary>
	/// Loads the design assembly's strings (base name AssemblyRef.BaseResourceName). A key with no
	/// string gives null.
	/// </summary>
	internal sealed class SR
	{
		private static readonly ResourceManager resources = new ResourceManager(AssemblyRef.BaseResourceName, typeof(SR).Assembly);

		private SR() {}

		public static string GetString(string name)
		{
			return resources.GetString(name);
		}
	}
}

namespace Infragistics.UltraChart.Design.Properties
{
	using System.Resources;

	/// <summary>
	/// Loads the design assembly's description strings (chart type and wizard tab descriptions).
	/// </summary>
	internal sealed class SR
	{
		private static readonly ResourceManager resources = new ResourceManager("Infragistics.UltraChart.Design.Properties.Descriptions", typeof(SR).Assembly);

		private SR() {}

		public static string GetString(string name)
		{
			return resources.GetString(name);
		}
	}
}
