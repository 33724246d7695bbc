using System.ComponentModel;
using Infragistics.Win.CalcEngine;
	
namespace Infragistics.Win.UltraWinCalcManager.FormulaBuilder
{
	/// <summary>
	/// Provides data for an event that is fired just before a FormulaBuilder control is initialized with a function control.
	/// </summary>
	public class FunctionInitializingEventArgs : CancelEventArgs
	{
		#region Member variables
		
		/// <summary>
		/// Set only by the constructor and never changed, so each instance describes exactly one
		/// function.
		/// </summary>
		private UltraCalcFunction function = null;
        private IFormulaProvider formulaProvider = null;

		#endregion  // Member variables
		
		#region Constructor
		
		/// <summary>
		/// Initializes a new <see cref="FunctionInitializingEventArgs"/> instance
		/// </summary>
		/// <param name="function">The calc function</param>
        /// <param name="formulaProvider">The <see cref="Infragistics.Win.CalcEngine.IFormulaProvider"/></param>
        public FunctionInitializingEventArgs(UltraCalcFunction function, IFormulaProvider formulaProvider)
		{
			// Neither argument is checked, so Function or FormulaProvider may be null.
			this.function = function;
            this.formulaProvider = formulaProvider;
		}
		#endregion  // Constructor
		
		#region Properties

		/// <summary>
		/// Gets the calc function
		/// </summary>
		public UltraCalcFunction Function
		{
			// Setting Cancel, inherited from CancelEventArgs, is the only way a handler affects
			// the outcome; this value is read-only.
			get { return this.function; }
		}

		/// <summary>
		/// Gets the FormulaProvider.
		/// </summary>
		public IFormulaProvider FormulaProvider
		{
			get { return this.formulaProvider; }
		}
		#endregion  // Properties
	}

	//event handler for the function initializating event
	public delegate void FunctionInitializingEventHandler( object sender, FunctionInitializingEventArgs e);
}
