/*
 * Connects the axis label layout behavior collection to
 * AxisLabelLayoutBehaviorCollectionEditorForm through the property named "BehaviorCollection".
 */
using System;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// Summary description for AxisLabelLayoutBehaviorCollectionEditor.
	/// </summary>
	internal sealed class AxisLabelLayoutBehaviorCollectionEditor : ChartCollectionEditorBase
	{
		/// <summary>
		/// Parameterless, with no extra setup.
		/// </summary>
		public AxisLabelLayoutBehaviorCollectionEditor()
		{
		}
		/// <summary>
		/// The form this editor opens.
		/// </summary>
		protected override Type CollectionEditorFormType
		{
			get
			{
				return typeof(AxisLabelLayoutBehaviorCollectionEditorForm);
			}
		}

		/// <summary>
		/// Must match the property name that holds the behaviors.
		/// </summary>
		protected override string CollectionPropertyName
		{
			get
			{
				return "BehaviorCollection";
			}
		}
	}
}
