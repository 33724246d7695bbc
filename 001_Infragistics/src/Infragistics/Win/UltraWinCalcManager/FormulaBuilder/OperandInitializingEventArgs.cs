#region Using directives
using System.ComponentModel;

using System.Windows.Forms;

using Infragistics.Win.UltraWinTree;
using Infragistics.Win.CalcEngine;

#endregion // Using directives

namespace Infragistics.Win.UltraWinCalcManager.FormulaBuilder
{
	/// <summary>
	/// Provides data for an event that is fired just before a FormulaBuilder control is initialized with an operand control.
	/// </summary>
	public class OperandInitializingEventArgs : CancelEventArgs
	{
		#region Member variables

		/// <summary>
		/// Set only by the constructor; no member changes them afterwards, so a handler reads the
		/// values it was raised with.
		/// </summary>
		private string operandName = null;
		private object operandContext = null;
		private IFormulaProvider formulaProvider = null;

		#endregion  // Member variables

		#region Constructor

		/// <summary>
		/// Initializes a new <see cref="OperandInitializingEventArgs"/> instance for the specified operand name.
		/// </summary>
		/// <param name="operandName">The name of the operand.</param>
		/// <param name="operandContext">The operand context.</param>
		/// <param name="formulaProvider">The <see cref="FormulaProvider"/>.</param>
		public OperandInitializingEventArgs(string operandName, object operandContext, IFormulaProvider formulaProvider)
		{
			// Stored as passed with no null check, so any of the three values may be null and
			// handlers must allow for it.
			this.operandName = operandName;
			this.operandContext = operandContext;
			this.formulaProvider = formulaProvider;
		}
		#endregion  // Constructor

		#region Properties

		/// <summary>
		/// Gets the name of the selected operand.
		/// </summary>
		public string OperandName
		{
			get { return this.operandName; }
		}

		/// <summary>
		/// Gets the operand context.
		/// </summary>
		public object OperandContext
		{
			// Typed as object, so a handler must test or cast it before use.
			get { return this.operandContext; }
		}

		/// <summary>
		/// Gets the FormulaProvider.
		/// </summary>
		public IFormulaProvider FormulaProvider
		{
			// Returns the provider that owns the formula, letting a handler decide based on the
			// owning object, not just on the operand name.
			get { return this.formulaProvider; }
		}
		#endregion  // Properties
	}

	public delegate void OperandInitializingEventHandler( object sender, OperandInitializingEventArgs e);
}
