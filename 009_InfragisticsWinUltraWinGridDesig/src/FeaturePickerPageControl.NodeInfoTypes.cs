/*
 * Defines small private holder classes nested in the feature picker page control: one pairs a
 * description with an arbitrary data object and a flag, and two carry band and column indexes.
 * None of them validates or reacts to its values; each constructor sets every field, and each
 * read-write property can overwrite it later.
 */
#region Using directives

using Infragistics.Win.UltraWinGrid.Design;
using ShowHideFeaturePickerPageEventArgs = Infragistics.Win.UltraWinDataSource.Design.ShowHideFeaturePickerPageEventArgs;
using FeaturePickerHelper = Infragistics.Win.UltraWinDataSource.Design.FeaturePickerHelper;
using Infragistics.Win.UltraWinTree;

using System.Windows.Forms;
using Infragistics.Win.UltraWinDataSource;

#endregion // Using directives


namespace Infragistics.Win.UltraWinGrid.Design
{
    /// <summary>
    /// UserControl that represents the FeaturePicker PageControl component.
    /// </summary>
    internal partial class FeaturePickerPageControl : System.Windows.Forms.UserControl, Infragistics.Win.IToolTipItem
    {
        /// <summary>
        /// Registry key for this page
        /// </summary>
        private static readonly string FEATUREPICKER_REG_KEY = 
            UltraGridDesignerDialog.DESIGNER_REG_KEY + "\\FeaturePickerPage";

		#region NodeInfo

		/// <summary>
		/// Holds a description, an untyped data object that may be null, and a flag; callers must
		/// cast NodeData back to whatever type they stored.
		/// </summary>
		private class NodeInfo
		{
			private string description = string.Empty;
			private object nodeData = null;
			private bool isValueNode = false;

			internal NodeInfo(string description, object nodeData, bool isValueNode)
			{
				this.description = description;
				this.nodeData = nodeData;
				this.isValueNode = isValueNode;
			}

			internal string Description
			{
				get { return this.description; }
				set { this.description = value; }
			}

			internal bool IsValueNode
			{
				get { return this.isValueNode; }
				set { this.isValueNode = value; }
			}

			internal object NodeData
			{
				get { return this.nodeData; }
				set { this.nodeData = value; }
			}
		}

		#endregion // NodeInfo

		#region BandInfo

		private class BandInfo
		{
			/// <summary>
			/// -1 is only the field initializer; the constructor always overwrites it, so a
			/// BandInfo holds whatever index was passed, unchecked.
			/// </summary>
			private int bandIndex = -1;

			internal BandInfo(int bandIndex)
			{
				this.bandIndex = bandIndex;
			}

			internal int BandIndex
			{
				get { return this.bandIndex; }
				set { this.bandIndex = value; }
			}
		}

		#endregion // BandInfo

		#region ColumnInfo

		private class ColumnInfo
		{
			/// <summary>
			/// Both indexes default to -1 but are replaced by the constructor arguments with no
			/// range check.
			/// </summary>
			private int bandIndex = -1;
			private int columnIndex = -1;

			internal ColumnInfo(int bandIndex, int columnIndex)
			{
				this.bandIndex = bandIndex;
				this.columnIndex = columnIndex;
			}

			internal int BandIndex
			{
				get { return this.bandIndex; }
				set { this.bandIndex = value; }
			}

			internal int ColumnIndex
			{
				get { return this.columnIndex; }
				set { this.columnIndex = value; }
			}
		}

		#endregion // ColumnInfo
	}
}
