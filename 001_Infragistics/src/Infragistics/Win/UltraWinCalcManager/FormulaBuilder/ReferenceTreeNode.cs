/*
 * A tree node that carries a calc reference, the name used for it in formulas, and a
 * base-reference flag alongside its display text.
 */
using Infragistics.Win.UltraWinTree;
using Infragistics.Win.CalcEngine;

//extension of ultratreenode that adds custom properties
namespace Infragistics.Win.UltraWinCalcManager.FormulaBuilder
{
	internal class ReferenceTreeNode : UltraTreeNode
	{
		private IUltraCalcReference reference = null;
		private string relativeName = null;
		private bool isBaseReference = false;

		/// <summary>
		/// A null key is passed to the base, so only the text is set. IsBaseReference stays false
		/// until a caller sets it.
		/// </summary>
		public ReferenceTreeNode( string text, IUltraCalcReference reference, string relativeName) : base( (string)null, text)
		{
			this.reference = reference;
			this.relativeName = relativeName;
		}

		public IUltraCalcReference Reference
		{
			get{ return this.reference; }
			set{ this.reference = value; }
		}

		/// <summary>
		/// The operand drag helper drags this name, not the display text.
		/// </summary>
		public string RelativeName
		{
			get{ return this.relativeName; }
			set{ this.relativeName = value; }
		}

		public bool IsBaseReference
		{
			get{ return this.isBaseReference; }
			set{ this.isBaseReference = value; }
		}
	}
}
