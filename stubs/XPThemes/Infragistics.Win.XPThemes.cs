// Stand-in for the XPThemes class of the component suite's run-time (not to be had here): its static
// ThemeChanged event, raised when the Windows theme changes (it never does under the stand-ins).
// The shared stand-in library has a namespace of the same name (Infragistics.Win.XPThemes, for
// 005's using line), and a type and a namespace of one name cannot live in one assembly; so this
// file is compiled into the grid design assembly (009), where the type takes precedence (CS0437).
using System;

namespace Infragistics.Win
{
	internal static class XPThemes
	{
		public static event EventHandler ThemeChanged;
	}
}
