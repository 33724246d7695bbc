// Stand-in for the suite's web data namespace (not to be had here); the composite chart wizard names it in a using only.
namespace Infragistics.WebUI.Data { internal class NamespaceHolder { } }
