/*
 * Event data and delegate that pass one CalcEngine ReferenceNode, fixed at construction, to
 * handlers.
 */
using System;

namespace Infragistics.Win.UltraWinCalcManager.FormulaBuilder
{
	//arguments associated with this event
	public class OperandInitializingEventArgs : EventArgs
	{
		private CalcEngine.ReferenceNode refNode;
		public OperandInitializingEventArgs( CalcEngine.ReferenceNode refNode)
		{
			this.refNode = refNode;
		}

		public CalcEngine.ReferenceNode ReferenceNode
		{
			get{ return this.refNode;}
		}
	}

	/// <summary>
	/// Handlers receive the sender plus the node wrapped in the arguments above.
	/// </summary>
	public delegate void OperandInitializingEventHandler( object sender, OperandInitializingEventArgs e);

}
