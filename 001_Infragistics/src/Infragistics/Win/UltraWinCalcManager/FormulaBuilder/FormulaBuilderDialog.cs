using System.Windows.Forms;
using Infragistics.Win.CalcEngine;

namespace Infragistics.Win.UltraWinCalcManager.FormulaBuilder
{
	/// <summary>
	/// The Formula Builder window: here the part of it that opens the Function Builder for a
	/// function and takes the call text it builds.
	/// </summary>
	public class FormulaBuilderDialog : System.Windows.Forms.Form
	{
		// The formula provider whose formula is built, and the references and functions it hides.
		internal IFormulaProvider formulaProvider = null;
		internal AliasManager aliasManager = null;

		public FormulaBuilderDialog(IFormulaProvider formulaProvider)
		{
			this.formulaProvider = formulaProvider;
			IFormulaBuilderInfo designInfo = formulaProvider.CalcManager as IFormulaBuilderInfo;
			this.aliasManager = new AliasManager(designInfo != null ? designInfo.GetReferenceTree(formulaProvider) : null);
		}

		/// <summary>
		/// Opens the Function Builder on the function; after OK it returns the call text, after
		/// Cancel null.
		/// </summary>
		public string ShowFunctionBuilder(UltraCalcFunction function)
		{
			using (FunctionBuilderDialog dialog = new FunctionBuilderDialog(this, function))
			{
				if (dialog.ShowDialog(this) != DialogResult.OK)
					return null;

				return dialog.Function;
			}
		}
	}
}
