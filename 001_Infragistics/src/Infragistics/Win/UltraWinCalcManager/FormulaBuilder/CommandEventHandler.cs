using System;

namespace Infragistics.Win.UltraWinCalcManager.FormulaBuilder
{
	//arguments for the function
	public class FunctionInitializingEventArgs : EventArgs
	{
		/// <summary>
		/// Carries the function being added to the functions tree. It is read-only after
		/// construction.
		/// </summary>
		private CalcEngine.UltraCalcFunction function = null;
		public FunctionInitializingEventArgs( CalcEngine.UltraCalcFunction function)
		{
			this.function = function;
		}

		public CalcEngine.UltraCalcFunction Function
		{
			get{ return this.function; }
		}
	}

	//event handler for the function initializating event
	public delegate void FunctionInitializingEventHandler( object sender, FunctionInitializingEventArgs e);

}
