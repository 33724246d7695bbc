using System;

namespace Infragistics.Win.UltraWinListView.Design
{
	/// <summary>
	/// COlumn Keys to be used when creating temporary columns for data source
	/// </summary>
	internal class ColumnKeys
	{
		#region KeyColumn

		/// <summary>
		/// Gets the column key used for the key column
		/// </summary>
		public static string KeyColumn
		{
			// A new GUID per process means this key cannot collide with a column key taken from a
			// real data source.
			get { return ColumnKeys.keyColumn; }
		}

		#endregion // KeyColumn

		#region Member Variables

		/// <summary>
		/// The key column definition
		/// </summary>
		private static string keyColumn = Guid.NewGuid().ToString();

		#endregion // Member Variables
	}
}
