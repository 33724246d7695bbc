// Stand-in for the suite's design-time libraries (not to be had here) whose namespaces the grid
// designer's files import: Infragistics.Design, Infragistics.Win.DataSource.Design,
// Infragistics.Win.UltraWinGrid.RelationshipUI.Design and Infragistics.Win.UltraWinDataSource.Design.
// Nothing in the files calls into them; each holds one plain type so its namespace exists.
using System;

namespace Infragistics.Design
{
    /// <summary>Marks the shared design-time library.</summary>
    public static class DesignLibrary { }
}

namespace Infragistics.Win.DataSource.Design
{
    /// <summary>Marks the data source design-time library.</summary>
    public static class DataSourceDesignLibrary { }
}

namespace Infragistics.Win.UltraWinGrid.RelationshipUI.Design
{
    /// <summary>Marks the grid's relationship design-time library.</summary>
    public static class RelationshipUIDesignLibrary { }
}

namespace Infragistics.Win.UltraWinDataSource.Design
{
    /// <summary>Asks a designer to show or hide its feature picker page.</summary>
    public class ShowHideFeaturePickerPageEventArgs : EventArgs { }

    /// <summary>The data source designer's helper for the feature picker.</summary>
    public class FeaturePickerHelper { }
}
