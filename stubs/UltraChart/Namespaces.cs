// Stand-in for the chart core (UltraChart's other half, not to be had here): the namespaces the
// chart's files name in their usings, declared so those usings resolve.
namespace Infragistics.UltraChart.Core.Annotations { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Core.Appearance { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Core.Data { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Core.Events { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Core.Graphics { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Core.Grid { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Core.Layout { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Core.Style { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Data { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Data.Annotations { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Data.Util { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Events { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Layout { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Layout.Core { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Layout.JS { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Layout.JScript { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Services { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.UIHandlers { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Util { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Version { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Resources.Desktop.Appearance { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Resources.Serialization { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Resources.Serializers { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Resources.Serializers.ResourceAppearances { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Shared { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Shared.Serializations { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Shared.Serializers { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Shared.StyleControlActors { internal class NamespaceHolder { } }
namespace Infragistics.UltraChart.Shared.Styles.Serialization { internal class NamespaceHolder { } }
namespace Infragistics.Win.UltraWinChart.Support { internal class NamespaceHolder { } }

// Named in a using of the design assembly only.
namespace Infragistics.UltraChart.Designers { internal class NamespaceHolder { } }
