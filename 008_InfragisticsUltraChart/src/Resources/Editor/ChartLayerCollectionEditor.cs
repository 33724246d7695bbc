/*
 * Connects the chart layer collection to ChartLayerCollectionEditorForm through the collection
 * property "ChartLayers".
 */
using System;
using Infragistics.UltraChart.Shared.Events;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// Summary description for ChartLayerCollectionEditor.
	/// </summary>
	internal sealed class ChartLayerCollectionEditor : ChartCollectionEditorBase
	{
		/// <summary>
		/// Form opened to edit chart layers.
		/// </summary>
		protected override Type CollectionEditorFormType
		{
			get
			{
				return typeof(ChartLayerCollectionEditorForm);
			}
		}

		/// <summary>
		/// Must match the name of the property that holds the layers.
		/// </summary>
		protected override string CollectionPropertyName
		{
			get
			{
				return "ChartLayers";
			}
		}
	}
}
