// Stand-in for the suite's docking namespace (not to be had here); the chart wizard names it in a using only.
namespace Infragistics.Docking { internal class NamespaceHolder { } }
