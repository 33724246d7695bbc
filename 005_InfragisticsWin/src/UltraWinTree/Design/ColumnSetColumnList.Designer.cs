using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinToolbars;

namespace Infragistics.Win.UltraWinTree.Design
{
	internal partial class ColumnSetColumnList
	{
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.UltraWinToolbars.UltraToolbar ultraToolbar1 = new Infragistics.Win.UltraWinToolbars.UltraToolbar("columnListToolbar");
			Infragistics.Win.UltraWinToolbars.StateButtonTool stateButtonTool1 = new Infragistics.Win.UltraWinToolbars.StateButtonTool("sortColumns", "");
			Infragistics.Win.UltraWinToolbars.ButtonTool buttonTool1 = new Infragistics.Win.UltraWinToolbars.ButtonTool("showAllColumns");
			Infragistics.Win.UltraWinToolbars.ButtonTool buttonTool2 = new Infragistics.Win.UltraWinToolbars.ButtonTool("hideAllColumns");
			Infragistics.Win.UltraWinToolbars.StateButtonTool stateButtonTool2 = new Infragistics.Win.UltraWinToolbars.StateButtonTool("sortColumns", "");
			Infragistics.Win.UltraWinToolbars.ButtonTool buttonTool3 = new Infragistics.Win.UltraWinToolbars.ButtonTool("showAllColumns");
			Infragistics.Win.UltraWinToolbars.ButtonTool buttonTool4 = new Infragistics.Win.UltraWinToolbars.ButtonTool("hideAllColumns");
			this.lblDragEventListener = new System.Windows.Forms.Label();
			this.toolbarManager = new Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(this.components);
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Left = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Right = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Top = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Bottom = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
			((System.ComponentModel.ISupportInitialize)(this.toolbarManager)).BeginInit();
			this.SuspendLayout();
			// 
			// lblDragEventListener
			// 
			this.lblDragEventListener.Location = new System.Drawing.Point(0, 0);
			this.lblDragEventListener.Name = "lblDragEventListener";
			this.lblDragEventListener.Size = new System.Drawing.Size(0, 0);
			this.lblDragEventListener.TabIndex = 0;
			this.lblDragEventListener.MouseMove += new System.Windows.Forms.MouseEventHandler(this.lblDragEventListener_MouseMove);
			this.lblDragEventListener.MouseUp += new System.Windows.Forms.MouseEventHandler(this.lblDragEventListener_MouseUp);
			// 
			// toolbarManager
			// 
			this.toolbarManager.DesignerFlags = 0;
			this.toolbarManager.DockWithinContainer = this;
			this.toolbarManager.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2003;
			ultraToolbar1.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top;
			ultraToolbar1.Text = "Columns";
			ultraToolbar1.Tools.AddRange(new Infragistics.Win.UltraWinToolbars.ToolBase[] {
				stateButtonTool1,
				buttonTool1,
				buttonTool2});
			this.toolbarManager.Toolbars.AddRange(new Infragistics.Win.UltraWinToolbars.UltraToolbar[] {
				ultraToolbar1});
			stateButtonTool2.SharedProps.Caption = "Sort";
			buttonTool3.SharedProps.Caption = "Show All";
			buttonTool4.SharedProps.Caption = "Hide All";
			this.toolbarManager.Tools.AddRange(new Infragistics.Win.UltraWinToolbars.ToolBase[] {
				stateButtonTool2,
				buttonTool3,
				buttonTool4});
			this.toolbarManager.ToolClick += new Infragistics.Win.UltraWinToolbars.ToolClickEventHandler(this.toolbarManager_ToolClick);
			// 
			// _RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Left
			// 
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left;
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Left.Name = "_RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Left";
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Left.Size = new System.Drawing.Size(0, 150);
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Left.ToolbarsManager = this.toolbarManager;
			// 
			// _RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Right
			// 
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right;
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Right.Name = "_RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Right";
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Right.Size = new System.Drawing.Size(0, 150);
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Right.ToolbarsManager = this.toolbarManager;
			// 
			// _RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Top
			// 
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top;
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Top.Name = "_RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Top";
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Top.Size = new System.Drawing.Size(150, 25);
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Top.ToolbarsManager = this.toolbarManager;
			// 
			// _RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Bottom
			// 
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom;
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Bottom.Name = "_RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Bottom";
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Bottom.Size = new System.Drawing.Size(150, 0);
			this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Bottom.ToolbarsManager = this.toolbarManager;
			// 
			// ColumnSetColumnList
			// 
			this.Controls.Add(this.lblDragEventListener);
			this.Controls.Add(this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Left);
			this.Controls.Add(this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Right);
			this.Controls.Add(this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Top);
			this.Controls.Add(this._RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Bottom);
			this.Name = "ColumnSetColumnList";
			this.Size = new System.Drawing.Size(150, 150);
			((System.ComponentModel.ISupportInitialize)(this.toolbarManager)).EndInit();
			this.ResumeLayout(false);
		}

		#region OnListBoxMouseDown

		/// <summary>
		/// Arms a drag of the pressed item: the drag starts (in OnListBoxMouseMove) once the mouse
		/// leaves a drag-size rectangle around the press point.
		/// </summary>
		private void OnListBoxMouseDown( object sender, MouseEventArgs e )
		{
			this.itemDragIndex = InvalidIndex;
			this.hasDragEnteredTreeBounds = false;

			if ( e.Button != MouseButtons.Left || this.ColumnSet == null )
				return;

			int index = this.columnListBox.IndexFromPoint( e.X, e.Y );
			if ( index < 0 )
				return;

			Size dragSize = SystemInformation.DragSize;
			this.itemDragIndex = index;
			this.itemMouseDownPoint = new Point( e.X, e.Y );
			this.itemDragBounds = new Rectangle(
				new Point( e.X - dragSize.Width / 2, e.Y - dragSize.Height / 2 ), dragSize );
		}

		#endregion // OnListBoxMouseDown
	}
}
