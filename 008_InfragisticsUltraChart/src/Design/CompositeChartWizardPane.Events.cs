namespace Infragistics.UltraChart.Design
{
	using System;

	public partial class CompositeChartWizardPane : System.Windows.Forms.UserControl
	{
		/// <summary>Raised each time BlinkPE changes the highlighted paint element.</summary>
		private event EventHandler highlightChanged;

		/// <summary>The handlers of the Updated event.</summary>
		private EventHandler updated;
	}
}
