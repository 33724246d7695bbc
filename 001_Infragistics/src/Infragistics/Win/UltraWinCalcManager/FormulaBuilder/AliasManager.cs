/*
 * Tracks which reference nodes and calc functions are excluded, using two hashtables as plain key
 * sets with null values, each created on first use. Callers add items one at a time with
 * AddExclude, then ask whether a single item, or every item in an array, is excluded. The
 * reference tree handed to the constructor is only stored.
 */
using Infragistics.Win.CalcEngine;

namespace Infragistics.Win.UltraWinCalcManager.FormulaBuilder
{
	//manages the lists of excluded aliases
	internal class AliasManager
	{	
		private System.Collections.Hashtable referenceExcludeTable = null;

		private System.Collections.Hashtable functionExcludeTable = null;

		internal ReferenceNode[] refTree = null;

		internal AliasManager( ReferenceNode[] refTree)
		{
			this.refTree = refTree;
		}

		internal System.Collections.Hashtable ReferenceExcludeTable
		{
			get{ 
					// Because the table is created on first access, callers never see null, and
					// IsExcluded on a fresh manager simply returns false.
					if ( this.referenceExcludeTable == null)
						this.referenceExcludeTable = new System.Collections.Hashtable();
					
					return this.referenceExcludeTable;
				}
		}

		internal System.Collections.Hashtable FunctionExcludeTable
		{
			get{
					if ( this.functionExcludeTable == null)
						this.functionExcludeTable = new System.Collections.Hashtable();

					return this.functionExcludeTable;
				}
		}

		internal void AddExclude( ReferenceNode refNode)
		{
			// Hashtable.Add throws ArgumentException on a duplicate key, so the same node cannot
			// be excluded twice.
			this.ReferenceExcludeTable.Add( refNode, null);
		}

		internal void AddExclude( UltraCalcFunction function)
		{
			// The same duplicate rule applies to functions.
			this.FunctionExcludeTable.Add( function, null);
		}

		internal bool IsExcluded( ReferenceNode refNode)
		{	
			return this.ReferenceExcludeTable.ContainsKey(refNode);
		}

		internal bool IsExcluded( UltraCalcFunction function)
		{
			return this.FunctionExcludeTable.ContainsKey(function);
		}


		//true if are excluded functions
		internal bool AreExcluded( UltraCalcFunction[] functions)
		{
			// An empty array returns true because no element fails. For three functions where only
			// the second is not excluded, the loop returns false at the second.
			foreach ( UltraCalcFunction function in functions)
			{
				if (!this.IsExcluded(function))
					return false;
			}

			return true;
		}

		//true if all are excluded nodes
		internal bool AreExcluded( ReferenceNode[] refNodes)
		{
			foreach ( ReferenceNode refNode in refNodes)
			{
				if (!this.IsExcluded(refNode))
					return false;
			}
		

			return true;
		}

	}
}
