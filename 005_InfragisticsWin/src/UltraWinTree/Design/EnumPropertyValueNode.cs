namespace Infragistics.Win.UltraWinTree.Design
{
	/// <summary>
	/// A value of the enum property its parent PropertyNode shows.
	/// </summary>
	internal class EnumPropertyValueNode : UltraTreeNode
	{
		private static readonly System.Drawing.Font CurrentValueFont = new System.Drawing.Font( System.Windows.Forms.Control.DefaultFont, System.Drawing.FontStyle.Bold );

		private object enumValue;
		private bool isCurrentValue;

		public EnumPropertyValueNode( object enumValue ) : base( enumValue.ToString(), enumValue.ToString() )
		{
			this.enumValue = enumValue;
			this.IsCurrentValue = false;
		}

		/// <summary>
		/// The enum value the node stands for.
		/// </summary>
		public object EnumValue
		{
			get { return this.enumValue; }
		}

		/// <summary>
		/// Whether the column set holds this value; shown in bold.
		/// </summary>
		internal bool IsCurrentValue
		{
			get { return this.isCurrentValue; }
			set
			{
				this.isCurrentValue = value;
				this.NodeFont = value ? CurrentValueFont : null;
			}
		}
	}
}
