using System;
using System.Collections;
using System.Collections.Generic;
using System.Threading;
using System.Text;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinTree;
using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Shared.Serialization;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.Layout;

namespace Infragistics.Win.UltraWinTree.Design
{
	#region ColumnSetColumnList Class

	[System.ComponentModel.ToolboxItem(false)]
	internal partial class ColumnSetColumnList : UserControl
	{
		#region ColumnSortType Enum

		private enum ColumnSortType
		{
			/// <summary>
			/// Sort columns by the internal ColumnIndex
			/// </summary>
			ColumnIndex = 0,

			/// <summary>
			/// Sort columns alphabetically by Header.Caption
			/// </summary>
			Caption = 1,
		}

		#endregion // ColumnSortType Enum

		#region Private Members

		/// <summary>
		/// This marks that no list item is armed for dragging.
		/// </summary>
		private const int InvalidIndex = -1;

		private System.ComponentModel.IContainer components;
		private UltraTreeColumnSet columnSet;
		private System.Windows.Forms.Label lblDragEventListener;
		private ColumnListBox					columnListBox;

		// Points used during the immediate drag navigation code
		private Point itemMouseDownPoint;
		private Rectangle itemDragBounds;
		private int itemDragIndex = InvalidIndex;

		// The timers that are enabled when dragging gets close to the edge
		// of the TreeControl
		private System.Windows.Forms.Timer dragTimerVert;
		private System.Windows.Forms.Timer dragTimerHorz;

		private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Top;
		private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Bottom;
		private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Left;
		private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _RowLayoutDesignerColumnListControl_Toolbars_Dock_Area_Right;
		private Infragistics.Win.UltraWinToolbars.UltraToolbarsManager toolbarManager;

		// Internal flag to keep track of when re-initializing drag actions
		private bool hasDragEnteredTreeBounds = false;

		#endregion // Private Members

		#region Constructor

		public ColumnSetColumnList()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
			this.SuspendLayout();

			columnListBox = new ColumnListBox();
			columnListBox.Dock = DockStyle.Fill;
			// Turning off IntegralHeight lets the filled list take the panel's exact height
			// instead of snapping to whole items.
			columnListBox.IntegralHeight = false;
			columnListBox.ItemHeight = 20;
			columnListBox.MouseDown += new MouseEventHandler(this.OnListBoxMouseDown);
			columnListBox.MouseMove += new MouseEventHandler(this.OnListBoxMouseMove);
			columnListBox.DoubleClick += new System.EventHandler(this.OnListBoxDoubleClick);

			this.Controls.Add(columnListBox);
			this.ResumeLayout();

			// Set the static string values of the controls
			this.InitializeDialogStrings();
		}

		#endregion // Constructor

		#region Dispose

		/// <summary>
		/// Performs clean-up for this object.
		/// </summary>
		/// <param name="disposing"><b>True</b> if from Component.Dispose(); 
		/// <b>false</b> if from finalizer.</param>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (this.columnSet != null)
					this.columnSet.SubObjectPropChanged -= this.OnSubObjectPropChanged;

				this.DisposeDragTimers();

				if(components != null)
				{
					components.Dispose();
				}
			}

			// Call the base classes Dispose function which will clean up the 
			// references/handles in the framework.
			base.Dispose(disposing);
		}

		#endregion //Dispose

		#region Properties

		#region Public Properties

		public UltraTreeColumnSet ColumnSet
		{
			get 
			{ 
				return this.columnSet; 
			}

			set
			{
				// Assigning the same set does nothing, and the list is not rebuilt.
				if (this.columnSet != value)
				{
					// The handler is detached from the old set before switching, so only the
					// current set can update the list.
					if (this.columnSet != null)
						this.columnSet.SubObjectPropChanged -= this.OnSubObjectPropChanged;

					this.columnSet = value;

					if (this.columnSet != null)
						this.columnSet.SubObjectPropChanged += this.OnSubObjectPropChanged;

					this.VerifyToolbarButtonState();
					this.RefreshColumnList();
				}
			}
		}

		/// <summary>
		/// This is null when there is no column set or the set has no tree.
		/// </summary>
		private ISelectionManager TreeSelectionManager
		{
			get
			{
				UltraTree tree = this.ColumnSet == null ? null : this.ColumnSet.Control;
				ISelectionManager selectionManager = tree == null ? null : tree.SelectionManager;

				return selectionManager;
			}
		}

		#endregion // Public Properties

		#endregion // Properties

		#region Methods

		#region Private Methods

		private void OnSubObjectPropChanged(PropChangeInfo propChangeInfo)
		{
			// FindTrigger walks back to the change that started the notification, so the column is
			// the original source even when the change arrives nested.
			PropChangeInfo trigger = propChangeInfo.FindTrigger( null );

			// Only Visible changes matter. A column that became visible leaves the list and a
			// hidden one joins it, so the list always holds the hidden columns.
			if ( trigger.PropId is PropertyIds && (PropertyIds) trigger.PropId == PropertyIds.Visible )
			{
				UltraTreeNodeColumn column = trigger.Source as UltraTreeNodeColumn;

				if ( column != null )
				{
					if ( column.Visible )					
						this.RemoveColumn( column );
					else
						this.AddColumn( column );
				}
			}
		}

		private void RemoveColumn(UltraTreeNodeColumn column)
		{
			for (int i = 0; i < this.columnListBox.Items.Count; i++)
			{
				CustomColumnHeaderUIElement item = this.columnListBox.Items[i] as CustomColumnHeaderUIElement;

				if (item.Column == column)
				{
					this.columnListBox.Items.RemoveAt(i);
					// Only the first matching item is removed. Returning right away also avoids
					// walking indexes that shifted after RemoveAt.
					return;
				}
			}
		}

		// Add the column and resort the list
		private void AddColumn(UltraTreeNodeColumn column)
		{
			this.columnListBox.Items.Add(this.CreateHeaderElement(column));
			this.RefreshSort();
		}

		/// <summary>
		/// The list is cleared and rebuilt from scratch. Only hidden, non-chaptered columns are
		/// listed, and the list stays empty when ColumnSet is null.
		/// </summary>
		private void RefreshColumnList()
		{
			this.columnListBox.BeginUpdate();

			this.columnListBox.Items.Clear();

			#region AddColumns

			if (this.ColumnSet != null)
			{
				UltraTreeNodeColumn col = null;
				foreach (UltraTreeNodeColumn tmpCol in this.ColumnSet.Columns)
				{
					col = tmpCol as UltraTreeNodeColumn;

					// Don't add/modify any chaptered columns
					//
                    if (col.IsChaptered)
                        continue;

					if (!col.Visible)
					{
						this.AddColumn(col);
					}
				}
			}

			#endregion // AddColumns

			// AddColumn already sorts after each add. This final sort also covers the case where
			// nothing was added.
			this.RefreshSort();

			this.columnListBox.EndUpdate();
		}

		private CustomColumnHeaderUIElement CreateHeaderElement(UltraTreeNodeColumn column)
		{
			ColumnHeaderAreaUIElement headerAreaElem;
			return this.CreateHeaderElement(column, false, out headerAreaElem);
		}

		private CustomColumnHeaderUIElement CreateHeaderElement(UltraTreeNodeColumn column, bool forceCreateHeaderArea, out ColumnHeaderAreaUIElement headerArea)
		{
			UltraTree tree = column.Control;
			UltraTreeUIElement tuiRoot = tree == null ? null : tree.UIElement;

			headerArea = null;

			if (tuiRoot == null)
				return null;

			ColumnHeaderAreaUIElement colHeaderArea = null;

			// Outside a drag, an existing header area in the tree is reused as the parent. A drag
			// forces a new area so it can be sized to the list item, attached for the drag, and
			// then removed and disposed.
			if ( ! forceCreateHeaderArea )
				colHeaderArea = tuiRoot.GetDescendant(typeof(ColumnHeaderAreaUIElement)) as ColumnHeaderAreaUIElement;

			if (colHeaderArea == null)
			{
				// The 2nd parameter is the column set and not the column.
				//
				colHeaderArea = new ColumnHeaderAreaUIElement( tuiRoot, column.ColumnSet );
			}

			headerArea = colHeaderArea;

			// Need to use a custom column header element since the 
			// UltraTreeNodeColumnHeaderUIElement hides the hot tracking and the
			// element state support exposed on this class.
			//
			CustomColumnHeaderUIElement result = new CustomColumnHeaderUIElement(colHeaderArea, column);

			return result;
		}

		private void InitializeDialogStrings()
		{
			UltraToolbarsManager tm = this.toolbarManager;

			ToolBase tool = tm.Tools["sortColumns"];
			tool.SharedProps.Caption = SR.GetString( "ColumnSetLayout_Tools_SortColumns" );
			tool.SharedProps.ToolTipText = SR.GetString( "ColumnSetLayout_Tools_SortColumnsTooltip" );

			tool = tm.Tools["showAllColumns"];
			tool.SharedProps.Caption = SR.GetString( "ColumnSetLayout_Tools_ShowAllColumns" );
			tool.SharedProps.ToolTipText = SR.GetString( "ColumnSetLayout_Tools_ShowAllColumnsTooltip" );

			tool = tm.Tools["hideAllColumns"];
			tool.SharedProps.Caption = SR.GetString( "ColumnSetLayout_Tools_HideAllColumns" );
			tool.SharedProps.ToolTipText = SR.GetString( "ColumnSetLayout_Tools_HideAllColumnsTooltip" );
		}

		#endregion // Private Methods

		#region Internal Methods

		#region Drag Timers

		/// <summary>
		/// Creates and/or enables the drag timer (if needed)
		/// </summary>
		/// <param name="clientPt">The client point in tree coordinates</param>
		private void ManageDragTimers(Point clientPt)
		{
			// Do nothing if the mouse has never entered the tree boudns
			if (!this.hasDragEnteredTreeBounds)
				return;

			ISelectionManager selectionManager = this.TreeSelectionManager;

			int horzInterval = 0;
			int vertInterval = 0;
			// The interval comes back by ref. When no scroll is needed, the existing timer is
			// disabled rather than disposed.
			if (selectionManager.DoesDragNeedScrollHorizontal(clientPt, ref horzInterval))
				this.SetDragTimerInterval(Orientation.Horizontal, horzInterval);
			else if (this.dragTimerHorz != null)
				this.dragTimerHorz.Enabled = false;

			if (selectionManager.DoesDragNeedScrollVertical(clientPt, ref vertInterval))
				this.SetDragTimerInterval(Orientation.Vertical, vertInterval);
			else if (this.dragTimerVert != null)
				this.dragTimerVert.Enabled = false;
		}

		/// <summary>
		/// Helper method for ManageDragTimers.  
		/// 
		/// This is used just to centralize the creation of the timers
		/// </summary>
		/// <param name="orientation">The scroll direction</param>
		/// <param name="interval">The timer interval</param>
		private void SetDragTimerInterval(Orientation orientation, int interval)
		{
			// Timers are created only for a positive interval. An interval of zero or less just
			// disables any existing timer, and the timer is kept for reuse.
			if (interval > 0)
			{
				if (orientation == Orientation.Horizontal && this.dragTimerHorz == null)
				{
					this.dragTimerHorz = Utilities.CreateTimer();
					this.dragTimerHorz.Tick += new EventHandler(this.OnDragTimerHorzTick);
				}
				else if (orientation == Orientation.Vertical && this.dragTimerVert == null)
				{
					this.dragTimerVert = Utilities.CreateTimer();
					this.dragTimerVert.Tick += new EventHandler(this.OnDragTimerVertTick);
				}
			}

			System.Windows.Forms.Timer timer = orientation == Orientation.Horizontal ? this.dragTimerHorz : this.dragTimerVert;
			if (timer != null)
			{
				// Turn off the timer
				if (interval <= 0)
				{
					timer.Enabled = false;
				}

					// Enable or recreate it
				else
				{
					// The timer is only touched when it is off or the interval changed. Repeated
					// mouse moves with the same interval leave a running timer alone.
					if (!timer.Enabled || timer.Interval != interval)
					{
						timer.Interval = interval;
						timer.Enabled = true;
					}
				}
			}
		}

		/// <summary>
		/// This should only be called when we are completely done with the drag events
		/// </summary>
		private void DisposeDragTimers()
		{
			System.Windows.Forms.Timer timerV = this.dragTimerVert;
			System.Windows.Forms.Timer timerH = this.dragTimerHorz;

			// The fields are cleared before the timers are disposed. A late Tick then finds null,
			// computes an interval of -1 and does not scroll.
			this.dragTimerHorz = this.dragTimerVert = null;
			if (timerH != null)
			{
				timerH.Tick -= new EventHandler(this.OnDragTimerHorzTick);
				timerH.Dispose();
			}
			if (timerV != null)
			{
				timerV.Tick -= new EventHandler(this.OnDragTimerVertTick);
				timerV.Dispose();
			}
		}
		#endregion //Drag Timers

		#region RefreshSort

		private void RefreshSort()
		{
			StateButtonTool tool = this.toolbarManager.Tools["sortColumns"] as StateButtonTool;
			if (tool != null)
			{
				// The checked state of the sortColumns tool picks the order: checked sorts by
				// caption, unchecked by column index. If the tool is missing or is not a
				// StateButtonTool, the list is left unsorted.
				this.columnListBox.Sort( tool.Checked
					? ColumnSortType.Caption
					: ColumnSortType.ColumnIndex );
			}
		}
		#endregion //RefreshSort

		#region SetColumnVisible

		private void SetColumnVisible(bool visible)
		{
			this.columnListBox.BeginUpdate();

			// The list is not edited here. It changes only through OnSubObjectPropChanged as each
			// Visible value flips. BeginUpdate/EndUpdate batch those updates into one redraw.
			foreach (UltraTreeNodeColumn column in this.ColumnSet.Columns)
			{
				//	Don't change/add any chaptered columns
				//
				if ( column.IsChaptered )
					continue;

				column.Visible = visible;
			}

			this.columnListBox.EndUpdate();
		}


		#endregion //SetColumnVisible

		#region VerifyToolbarButtonState

		private void VerifyToolbarButtonState()
		{
			// With no column set the toolbar is disabled, so the tool handlers never reach
			// SetColumnVisible with a null ColumnSet.
			this.toolbarManager.Enabled = !( this.columnSet == null );
		}

		#endregion //VerifyToolbarButtonState

		#endregion // Internal Methods

		#endregion // Methods

		#region Events

		#region OnListBoxMouseMove

		// ***********************************************************
		// These methods and the ones that start with Drag... were
		// used to drag from the ListBox to the TreeControl
		// ***********************************************************
		private void OnListBoxMouseMove(object sender, MouseEventArgs e)
		{
			// A drag starts only when an item index is set and the mouse has left itemDragBounds.
			// The index is reset to -1 below, so each set index starts at most one drag.
			if ((e.Button == MouseButtons.Left) && 
				(this.itemDragIndex > InvalidIndex) && 
				!this.itemDragBounds.Contains(e.X, e.Y))
			{
				// Get the drag column's detail material
				CustomColumnHeaderUIElement element = 
					this.columnListBox.GetHeaderElement(this.itemDragIndex);

				UltraTreeNodeColumn		column = element.Column;
				UltraTree				tree = this.ColumnSet.Control;
				ISelectionManager		selectionManager = tree.SelectionManager;
				Rectangle				itemRect = this.columnListBox.GetItemRectangle(this.itemDragIndex);
				Size					itemSize = itemRect.Size;

				// To avoid any sort of internal column styling semantics get the element
				// from an area that already exists and create a custom element with it
				ColumnHeaderAreaUIElement headerArea;
				CustomColumnHeaderUIElement newElement = 
					this.CreateHeaderElement(column, true, out headerArea);

				// Get an element for the column header that is in the tree's area.  This is different
				// from the normal column set area determined by the overall bounds.  To make clear
				// when this is used it is done through a direct interface
				headerArea.Rect = new Rectangle(Point.Empty, itemSize);
				// Both rectangles are itemSize at the origin, so the drag point computed below is
				// just the mouse-down offset inside the list item. For example, an item at (0, 40,
				// 200, 20) pressed at (50, 45) gives a drag point of (50, 5).
				newElement.Rect = new Rectangle(Point.Empty, itemSize);
				headerArea.ChildElements.Add(newElement);
				// The temporary area has to be in the tree's element tree before OnDragStart so
				// the drag can resolve it. It is detached and disposed right after the drag
				// starts.
				tree.UIElement.ChildElements.Add(headerArea);

				// Create a Drag start point that is at a reasonable place corresponding to
				// where it was in the non-tree control. This is only used for the border purposes
				Point dragPoint = new Point(
					newElement.Rect.X + (int)((double)(this.itemMouseDownPoint.X - itemRect.X) / itemRect.Width * newElement.Rect.Width),
					newElement.Rect.Y + (int)((double)(this.itemMouseDownPoint.Y - itemRect.Y) / itemRect.Height * newElement.Rect.Height));

				// Turn off the standard index
				this.itemDragIndex = InvalidIndex;

				// Capture the mouse to the event listener control
				lblDragEventListener.Capture = true;

				// The HasEnteredTree bounds indicates is here to handle slight differences
				// between where the mouse is and where the cursor element is. If it enters
				// the tree we need to start it that way since we are redirecting the mouse
				// coords.  This only works since MouseEnter doesn't get called after this is
				// set.
				Point ptMouse = columnListBox.PointToScreen( new Point( e.X, e.Y ) );
				// ManageDragTimers does nothing until this flag is set. Setting it here covers a
				// drag that begins with the cursor already over the tree.
				if (tree.ClientRectangle.Contains(tree.PointToClient(ptMouse)))
					this.hasDragEnteredTreeBounds = true;

				// Start a general purpose drag
				selectionManager.OnDragStart( column, dragPoint );

				// Dispose of both temp elements.  They will recreate it on every drag to be
				// sure that the sizes are exactly correct
				headerArea.Parent.ChildElements.Remove(headerArea);
				// The area is detached from its parent first, so the tree never holds a disposed
				// element.
				headerArea.Dispose();
			}
		}

		#endregion // OnListBoxMouseMove

		#region OnListBoxDoubleClick

		// Double clicking on the list box item will move it back to the Tree Control
		// Set the Column.Visible = true. The Column.Visible has been changed to mean
		// whether the column will be created on pre-draw or not.
		private void OnListBoxDoubleClick(object sender, System.EventArgs e)
		{
			Point pt = this.columnListBox.PointToClient(MousePosition);
			int index = this.columnListBox.IndexFromPoint(pt);
			// IndexFromPoint gives a negative index when the double-click was not on an item, and
			// then nothing happens.
			UltraTreeNodeColumn column = index < 0 ? null : this.columnListBox.GetHeaderElement(index).Column;
			if (column != null)
			{
				// Temporarily prevent column overlap while the column is made visible
				UltraTree control = column.Control;
				// The old PreventColumnOverlap value is saved, forced on only while Visible is
				// set, and then restored.
				bool prevColOverlap = ((ITreeDesignInfo)control).PreventColumnOverlap;
				
				((ITreeDesignInfo)control).PreventColumnOverlap = true;

				column.Visible = true;

				((ITreeDesignInfo)control).PreventColumnOverlap = prevColOverlap;
			}
		}
		#endregion // OnListBoxDoubleClick

		#region OnDrag
		// The in-between interface used for drag management
		private void lblDragEventListener_MouseMove(object sender, MouseEventArgs e)
		{
			UltraTree tree = this.ColumnSet.Control;
			ISelectionManager selectionManager = tree.SelectionManager;

			// Convert the mouse action info
			Point screenPt = ((Control)sender).PointToScreen(new Point(e.X, e.Y));
			Point treePt = tree.PointToClient(screenPt);
			MouseMessageInfo messageInfo = new MouseMessageInfo(e.Button, MouseMessageType.Move, treePt.X, treePt.Y);
			
			// Verify that if the mouse has entered the tree bounds
			if (!hasDragEnteredTreeBounds)
			{
				if (tree.ClientRectangle.Contains(treePt))
					this.hasDragEnteredTreeBounds = true;
			}

			// Create/Turn on or off the drag timers
			this.ManageDragTimers(treePt);

			// Move the drag
			selectionManager.OnDragMove(ref messageInfo);
		}

		private void lblDragEventListener_MouseUp(object sender, MouseEventArgs e)
		{
			UltraTree tree = this.ColumnSet.Control;
			ISelectionManager selectionManager = tree.SelectionManager;
			
			this.DisposeDragTimers();
			// This passes false, whereas the dialog-key path passes true.
			selectionManager.OnDragEnd(false);
		}
		#endregion // OnDrag

		#region OnDragTick
		private void OnDragTimerHorzTick(object sender, EventArgs e)
		{
			// The interval is -1 when the timer is gone or disabled. Otherwise the timer's own
			// interval is passed as the scroll amount.
			int interval = this.dragTimerHorz == null || !this.dragTimerHorz.Enabled ? -1 : this.dragTimerHorz.Interval;
			ISelectionManager selectionManager = this.TreeSelectionManager;

			// If there is a timer, use its interval.  This is kind of confusing
			// but if we use the interval instead of a constant we can turn on
			// and off the test and it will go faster at low frequencies.
			if (interval > 0 && selectionManager != null)
				selectionManager.DoDragScrollHorizontal(interval);
		}

		private void OnDragTimerVertTick(object sender, EventArgs e)
		{
			int interval = this.dragTimerVert == null || !this.dragTimerVert.Enabled ? -1 : this.dragTimerVert.Interval;
			ISelectionManager selectionManager = this.TreeSelectionManager;

			// If there is a timer, use its interval.  This is kind of confusing
			// but if we use the interval instead of a constant we can turn on
			// and off the test and it will go faster at low frequencies.
			if (interval > 0 && selectionManager != null)
				selectionManager.DoDragScrollVertical(interval);
		}

		#endregion //OnDragTick

		#region OnToolbarToolClick

		/// <summary>
		/// Handles toolbar tool clicks for the column list.
		/// Three tools = Sort Columns, Show All Columns, Hide All Columns.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void toolbarManager_ToolClick(object sender, Infragistics.Win.UltraWinToolbars.ToolClickEventArgs e)
		{
			switch( e.Tool.Key )
			{
				case "sortColumns": 
					this.RefreshSort();
					break;
				case "showAllColumns":
					this.SetColumnVisible( true );
					break;
				case "hideAllColumns":
					this.SetColumnVisible( false );
					break;
			}
		}

		#endregion //OnToolbarToolClick

		#region ProcessDialogKey

		protected override bool ProcessDialogKey( Keys keyData )
		{
			// If we reach the dialog at this stage, we should clean up the current drag state, if there is one in progress
			if (lblDragEventListener != null && lblDragEventListener.IsHandleCreated && lblDragEventListener.Capture)
			{
				ISelectionManager selectionManager = this.TreeSelectionManager;

				this.DisposeDragTimers();
				selectionManager.OnDragEnd(true);
				return true;
			}
	
			return base.ProcessDialogKey( keyData );
		}

		#endregion //ProcessDialogKey

		#endregion // Events

		#region CustomColumnHeaderUIElement Class

		/// <summary>
		/// Custom header element for the Column Set dialog for setting the correct
		/// colors of the headers
		/// </summary>
		private class CustomColumnHeaderUIElement : UltraTreeNodeColumnHeaderUIElement
		{
			#region Member Variables

			/// <summary>
			/// Normal is the "not set" value that HeaderState treats as deferring to the base.
			/// </summary>
			private UIElementButtonState buttonState = UIElementButtonState.Normal;

			#endregion // Member Variables

			#region Constructor

			public CustomColumnHeaderUIElement(NodeSelectableAreaUIElement parent, UltraTreeNodeColumn column)
                : base(parent, column)
			{
			}

			public CustomColumnHeaderUIElement( ColumnHeaderAreaUIElement parent, UltraTreeNodeColumn column )
				: base( parent, column )
			{
			}

			#endregion // Constructor

			#region Properties

			#region Internal Properties

			internal UIElementButtonState ButtonState
			{
				get { return this.buttonState; }
				set { this.buttonState = value; }
			}

			#endregion // Internal Properties

			#region Protected Properties
			/// <summary>
			/// This is an override to the default visual state property.  The base
			/// element normally returns Disabled no matter what, so to specifically
			/// set the colors we need to override this.
			/// </summary>
			protected override Infragistics.Win.UIElementButtonState HeaderState
			{
				get
				{
					// Any state other than Normal set on this element, including Hot, overrides
					// the base. Normal means unset and defers to the base.
					if (this.ButtonState != UIElementButtonState.Normal)
						return this.ButtonState;

					// If we reach this stage, our own property has not been set.  Call
					// the base element's HeaderState for further information.
					return base.HeaderState;
				}
			}

			#endregion // Protected Properties

			#endregion // Properties
		}

		#endregion // CustomColumnHeaderUIElement Class

		#region ColumnListBox Class

		private class ColumnListBox : ListBox
		{
			internal ColumnListBox()
			{
				// The control repaints on resize, so header elements are redrawn at the new item
				// width.
				this.SetStyle( ControlStyles.ResizeRedraw, true );
				// With fixed owner draw, every item uses the 20-pixel ItemHeight and is painted
				// through OnDrawItem.
				this.DrawMode = DrawMode.OwnerDrawFixed;
			}

			protected override void OnDrawItem( DrawItemEventArgs e )
			{
				if( e.Index >= 0 )
				{
					CustomColumnHeaderUIElement element = this.Items[e.Index] as CustomColumnHeaderUIElement;

					// Sync up the UIElement for the drawing
					element.Rect = e.Bounds;
					// One element per item is reused for painting. Its Rect is synced to the
					// current bounds first, because the bounds move as the list scrolls.
					element.Draw(e.Graphics, e.Bounds, false, AlphaBlendMode.Optimized, false);
				}

				// Draw a focus rectangle if we get focus
				base.OnDrawItem(e);
			}

			protected override void OnMouseMove( MouseEventArgs e )
			{
				base.OnMouseMove(e);

				this.VerifyHotTrackItem(e);
			}

			protected override void OnMouseLeave( EventArgs e )
			{
				base.OnMouseLeave(e);

				// Reset our items state
				this.SetHotTrackItem(this.GetCurrentHotTrackHeaderIndex(), false);
			}

			protected override void OnMouseWheel( MouseEventArgs e )
			{
				base.OnMouseWheel(e);
				this.VerifyHotTrackItem(e);
			}

			internal CustomColumnHeaderUIElement GetHeaderElement(int index)
			{
				// Be sure we're in bounds
				if (index >= 0 && index < this.Items.Count)
					return this.Items[index] as CustomColumnHeaderUIElement;

				// If not then return a null value
				return null;
			}

			#region Hot Tracking
			private int GetCurrentHotTrackHeaderIndex()
			{
				for (int i = 0; i < this.Items.Count; i++)
				{
					CustomColumnHeaderUIElement element = this.GetHeaderElement(i);
					// This returns the first item with the Hot flag, or -1 when none is hot.
					if ((element.ButtonState & UIElementButtonState.Hot) != 0)
						return i;
				}
				return -1;
			}

			private void SetHotTrackItem(int index, bool isHotTracked)
			{
				if (index < 0)
					return;

				// Verify that the new item state is visible
				Rectangle itemRect = this.GetItemRectangle(index);
				// Only a visible item is repainted, but the state is updated either way.
				if (this.ClientRectangle.IntersectsWith(itemRect))
					this.Invalidate(itemRect);

				// Update the UIElement's state
				CustomColumnHeaderUIElement element = this.Items[index] as CustomColumnHeaderUIElement;
				if (element != null)
				{
					if (isHotTracked)
						element.ButtonState |= UIElementButtonState.Hot;
					else element.ButtonState &= ~UIElementButtonState.Hot;
				}
			}

			private void VerifyHotTrackItem(MouseEventArgs e)
			{
				int currentHotTrackHeader = this.IndexFromPoint(e.X, e.Y);
				int lastHotTrackHeader = this.GetCurrentHotTrackHeaderIndex();

				// If the two indexes differ then the mouse has really changed columns
				if (currentHotTrackHeader != lastHotTrackHeader)
				{
					// Update the hot tracked items
					this.SetHotTrackItem(currentHotTrackHeader, true);
					// The new item is marked before the old one is cleared, and both are
					// invalidated. A -1 index on either side is ignored by SetHotTrackItem.
					this.SetHotTrackItem(lastHotTrackHeader, false);
				}
			}
			#endregion HotTracking

			#region Sorting
			/// <summary>
			/// Sort the list by the given sort type
			/// </summary>
			internal void Sort(ColumnSortType sortType)
			{
				// Don't do anything if we're getting disposed
				if (this.Disposing || this.IsDisposed)
					return;

				// Create an array of only the contained elements
				CustomColumnHeaderUIElement[] items = new CustomColumnHeaderUIElement[this.Items.Count];
				// The items are copied out so they can be sorted as an array. SetItemsCore then
				// replaces the whole list in one step.
				this.Items.CopyTo(items, 0);

				// Sort the array
				Array.Sort(items, new ColumnHeaderSortComparer(sortType));

				// Reset the items into the list
				this.SetItemsCore(items);
			}

			private class ColumnHeaderSortComparer : IComparer
			{
				// Determines the type of sort used in this sorter
				private ColumnSortType sortType;
				internal ColumnHeaderSortComparer(ColumnSortType sortType)
				{
					this.sortType = sortType;
				}

				int IComparer.Compare(object x, object y)
				{
					CustomColumnHeaderUIElement xElement = x as CustomColumnHeaderUIElement;
					CustomColumnHeaderUIElement yElement = y as CustomColumnHeaderUIElement;

					// If both are null then they're equaL
					if (xElement == null && yElement == null)
						return 0;

					// If only one is null then it's lower than the other
					if (xElement == null)
						return -1;
					// Null entries sort before all elements.
					if (yElement == null)
						return 1;

					if(this.sortType == ColumnSortType.Caption)
					{
						// String.CompareTo compares with the current culture. Equal captions fall
						// through to the index, so two columns titled "Name" keep the order of
						// their Index values.
						int captionResult = xElement.Column.TextResolved.CompareTo(yElement.Column.TextResolved);
						if (captionResult != 0)
							return captionResult;
					}
					// Index is the whole key for ColumnIndex sorting and the tie-breaker for
					// Caption sorting.
					return xElement.Column.Index.CompareTo(yElement.Column.Index);
				}
			}
			#endregion Sorting
		}
		#endregion // ColumnListBox Class
	}
	#endregion // ColumnSetColumnList Class
}
