/*
 * Connects the chart area collection to ChartAreaCollectionEditorForm through the collection
 * property "ChartAreas".
 */
using System;
using Infragistics.UltraChart.Shared.Events;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// Summary description for ChartAreaCollectionEditor.
	/// </summary>
	internal sealed class ChartAreaCollectionEditor : ChartCollectionEditorBase
	{
		/// <summary>
		/// Form opened to edit chart areas.
		/// </summary>
		protected override Type CollectionEditorFormType
		{
			get
			{
				return typeof(ChartAreaCollectionEditorForm);
			}
		}

		/// <summary>
		/// Must match the name of the property that holds the chart areas.
		/// </summary>
		protected override string CollectionPropertyName
		{
			get
			{
				return "ChartAreas";
			}
		}
	}
}
