// The design assembly's own namespaces that its files name in usings but that hold none of the
// types this part has; each gets a holder so the usings resolve.
namespace Infragistics.UltraChart.Design.DataBinding { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Design.ChartObjectEditors { internal class NamespaceHolder { } }
namespace MarginDesigner { internal class NamespaceHolder { } }
