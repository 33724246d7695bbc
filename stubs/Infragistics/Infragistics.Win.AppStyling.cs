// Stand-in for the AppStyling part of the component suite's run-time (not to be had here):
// a named resource (a set of appearance settings) and the states of a UI role.
using System;

namespace Infragistics.Win.AppStyling
{
	/// <summary>A resource of a style library: an appearance kept under a name.</summary>
	public class ResourceSettings
	{
		private readonly Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
		public Infragistics.Win.Appearance Appearance { get { return appearance; } }
	}

	/// <summary>The states a UI role can be styled for.</summary>
	public enum RoleState
	{
		Normal
	}
}
