/*
 * Connects the axis collection to its editor: the overrides give the form type to open,
 * AxisCollectionEditorForm, and the name of the collection property, "Axes".
 */
using System;
using System.ComponentModel;
using Infragistics.UltraChart.Shared.Events;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// Summary description for AxisCollectionEditor.
	/// </summary>
	internal sealed class AxisCollectionEditor : ChartCollectionEditorBase
	{
		/// <summary>
		/// Form type that the base editor is given for editing axes.
		/// </summary>
		protected override Type CollectionEditorFormType
		{
			get
			{
				return typeof(AxisCollectionEditorForm);
			}
		}

		/// <summary>
		/// Must match the name of the chart property that holds the axis collection.
		/// </summary>
		protected override string CollectionPropertyName
		{
			get
			{
				return "Axes";
			}
		}
	}
}
