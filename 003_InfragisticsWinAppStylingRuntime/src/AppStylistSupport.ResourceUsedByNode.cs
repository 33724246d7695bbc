/*
 * A tree node that records which style set, UI role and role state it stands for, along with its
 * display text. All three values are set once in the constructor and can only be read afterwards.
 */
namespace Infragistics.Win.AppStyling.Runtime
{
	internal class ResourceUsedByNode : Infragistics.Win.UltraWinTree.UltraTreeNode
	{
		public ResourceUsedByNode( string displayText, string styleSetName, string uiRoleName, RoleState roleState )
		{
			this.styleSetName = styleSetName;
			this.uiRoleName = uiRoleName;
			this.roleState = roleState;
			this.Text = displayText;
		}

		private string styleSetName = null;
		public string StyleSetName { get { return this.styleSetName; } }

		private string uiRoleName = null;
		public string UiRoleName { get { return this.uiRoleName; } }

		private RoleState roleState = RoleState.Normal;
		public RoleState RoleState { get { return this.roleState; } }
	}
}
