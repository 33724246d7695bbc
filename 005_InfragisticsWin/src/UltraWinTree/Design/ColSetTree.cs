/*
 * A design-time tree that keeps its own list of selected columns instead of selecting nodes, and
 * runs column dragging through a wrapping selection manager. A mouse press selects or toggles the
 * column under the pointer unless it lands on a resize handle, a double-click hides a column, and
 * any Visible property change on a column drops it from the selection. GetSelectionManager lazily
 * creates a TreeCustomSelectionManager, which forwards each ISelectionManager call to the tree's
 * own handling and overrides drag start, move and end. Those overrides set the tree's drag flags,
 * raise InitializeDragCursor and adjust the dragged column's Visible on drop. Each real change to
 * the selected list raises SelectedColumnsChanged and repaints the control.
 */
using System.Collections;
using System.Windows.Forms;
using System.Drawing;

namespace Infragistics.Win.UltraWinTree.Design
{
	[System.ComponentModel.ToolboxItem(false)]
	internal class ColumnSetLayoutTree : UltraTree
	{
    /// <summary>
    /// Set true after the base drag start returns and false at the end of OnDragEnd, both by the
    /// nested selection manager.
    /// </summary>
    private bool isDragInProgress = false;
    /// <summary>
    /// True only while the base OnDragStart call runs; a finally block resets it even if that call
    /// throws.
    /// </summary>
    private bool isDragStarting = false;

    /// <summary>
    /// Created by SelectColumn with capacity 3; until then it is null, and every reader treats null
    /// like an empty selection.
    /// </summary>
    private System.Collections.ArrayList selectedColumns = null;

    /// <summary>
    /// Created on the first GetSelectionManager call and reused afterwards.
    /// </summary>
    private TreeCustomSelectionManager selectionManager;


    #region constructor
    public ColumnSetLayoutTree()
		{
		}
    #endregion

    #region Events

    public event ColumnSelectedEventHandler ColumnSelected;
    /// <summary>
    /// Raised on each drag move so handlers can replace the default cursor.
    /// </summary>
    public event InitializeDragCursorEventHandler InitializeDragCursor;
    /// <summary>
    /// Raised by OnSelectedColumnsChanged only when the selected list actually changes.
    /// </summary>
    public event System.EventHandler SelectedColumnsChanged;
    #endregion Events

    #region Properties

    internal bool IsDragInProgress
    {
      get { return this.isDragInProgress; }
    }

    internal bool IsDragStarting
    {
      get { return this.isDragStarting; }
    }

    #endregion Properties

    #region Base Overides

    protected override void OnMouseDown(System.Windows.Forms.MouseEventArgs e)
    {
      Point clickPoint = new Point(e.X, e.Y);

            // This first hit test is unfiltered and only decides whether the press landed on a
            // span adorner.
            UIElement clickedElem = this.UIElement.ElementFromPoint(clickPoint, false, UIElementInputType.Mouse);

            ColumnSetAdornerFilter.AdornerUIElement adornerElem = clickedElem as ColumnSetAdornerFilter.AdornerUIElement;

      // Pressing a span adorner forces span resize mode, which stays on until mouse up or loss of
      // focus clears it.
      if (null != adornerElem && adornerElem.AdornerType == ColumnSetAdornerFilter.AdornerType.Span)
      {
          ((ITreeDesignInfo)this).ForceSpanResizeMode = true;
      }

      // A non-null result means the point is on an adjustable element; in that case the selection
      // is left as it is and the press goes to base handling only.
      UIElement postFilteredElem = this.UIElement.AdjustableElementFromPoint(clickPoint, UIElementInputType.MouseDown);
      bool handleHit = null != postFilteredElem;

      // Without an adjustable element, the column comes from a plain hit test; no element under
      // the point gives a null column and no selection change.
      UIElement uiElem = null != postFilteredElem ? postFilteredElem : this.UIElement.ElementFromPoint(clickPoint, false, UIElementInputType.MouseDown);

      UltraTreeNodeColumn clickedColumn = null == uiElem ? null : uiElem.GetContext(typeof(UltraTreeNodeColumn), true) as UltraTreeNodeColumn;

      if (null != clickedColumn  &&  !handleHit)
      {
        // Ctrl+click adds or removes the column; a plain click makes it the only selected column.
        if ((System.Windows.Forms.Control.ModifierKeys & Keys.Control) == Keys.Control)
        {
          this.ToggleSelectedColumn(clickedColumn);
        }
        else
        {
          this.SelectColumn(clickedColumn, true);
        }
      }

      // Base handling runs after the selection update.
      base.OnMouseDown(e);
    }


    protected override void OnMouseUp(System.Windows.Forms.MouseEventArgs e)
    {
      // Clears the span resize mode that OnMouseDown may have set.
      if (((ITreeDesignInfo)this).ForceSpanResizeMode)
      {
          ((ITreeDesignInfo)this).ForceSpanResizeMode = false;
      }

      base.OnMouseUp(e);
    }


    /// <summary>
    /// Also cleared on focus loss, so the mode is reset even when no mouse up arrives.
    /// </summary>
    protected override void OnLostFocus(System.EventArgs e)
    {
        ((ITreeDesignInfo)this).ForceSpanResizeMode = false;
        base.OnLostFocus(e);
    }


    protected override void OnDoubleClick(System.EventArgs e)
    {
      base.OnDoubleClick (e);

      // The event carries no position, so the current mouse position is converted to client
      // coordinates, which needs a handle.
      if (this.IsHandleCreated)
      {
        Point postion = this.PointToClient(Control.MousePosition);
        UIElement elem = this.UIElement.AdjustableElementFromPoint(postion, UIElementInputType.DoubleClick);

        // A double-click on an adjustable element is left to the base handling.
        if (null != elem)
          return;

        UIElement uiElem = this.UIElement.ElementFromPoint(postion, false, UIElementInputType.DoubleClick);
        UltraTreeNodeColumn clickedColumn = null == uiElem ? null : uiElem.GetContext(typeof(UltraTreeNodeColumn), true) as UltraTreeNodeColumn;

        if ( null != clickedColumn )
        {
          // Setting Visible to false hides the double-clicked column; if this raises a Visible
          // property change, OnPropertyChanged also unselects it.
          clickedColumn.Visible = false;
        }
      }
    }

    protected override void OnBeforeSelect(BeforeSelectEventArgs e)
    {
      // Base handlers run first; the cancel below is then applied whatever they set.
      base.OnBeforeSelect (e);

      // never select nodes
      e.Cancel = true;
    }


        protected override ISelectionManager GetSelectionManager()
        {
            // Lazily created so the wrapper is built only when the base asks for a selection
            // manager.
            if (this.selectionManager == null)
                this.selectionManager = new TreeCustomSelectionManager(this);

            return this.selectionManager;
        }

    protected override void OnPropertyChanged(Infragistics.Win.PropertyChangedEventArgs e)
    {
      // The triggering change is found from the chain, and its source decides whether a column
      // changed.
      Infragistics.Shared.PropChangeInfo change = e.ChangeInfo.FindTrigger(null);

      UltraTreeNodeColumn column = change.Source as UltraTreeNodeColumn;
      
      // Any Visible change on a column unselects it, whether the column was shown or hidden;
      // unselecting a column not in the list does nothing.
      if ( null != column && change.PropId is Infragistics.Win.UltraWinTree.PropertyIds &&
        ((Infragistics.Win.UltraWinTree.PropertyIds)change.PropId) == PropertyIds.Visible )
      {
        this.UnselectColumn(column);
      }

      base.OnPropertyChanged (e);
    }


    #endregion Base Overides

    #region Custom SelectionManagers

    #region CustomSelectionManager Class

    /// <summary>
    /// A pass-through ISelectionManager: each member forwards unchanged to the wrapped manager, so
    /// subclasses override only what they change. The protected constructor means only subclasses
    /// create it.
    /// </summary>
    internal class CustomSelectionManager : Infragistics.Win.ISelectionManager
		{
			private Infragistics.Win.ISelectionManager baseSelectionMgr;

			protected CustomSelectionManager(Infragistics.Win.ISelectionManager baseSelectionManager)
			{
				this.baseSelectionMgr = baseSelectionManager;
			}

			public virtual bool DoesDragNeedScrollVertical(System.Drawing.Point mouseLocation, ref int timerInterval)  { return this.baseSelectionMgr.DoesDragNeedScrollVertical(mouseLocation, ref timerInterval); } 
			public virtual void DoDragScrollHorizontal(int timerInterval)  { this.baseSelectionMgr.DoDragScrollHorizontal(timerInterval); }
			public virtual void OnMouseUp(ref Infragistics.Win.MouseMessageInfo msginfo)  { this.baseSelectionMgr.OnMouseUp(ref msginfo); }
			public virtual System.Windows.Forms.Control GetControl()  { return this.baseSelectionMgr.GetControl(); }
			public virtual bool UnselectItem(Infragistics.Shared.ISelectableItem item, bool forceToggle)  { return this.baseSelectionMgr.UnselectItem(item, forceToggle); }
			public virtual Infragistics.Shared.ISelectableItem ItemNearestPoint(System.Drawing.Point point, Infragistics.Shared.ISelectableItem item)  { return this.baseSelectionMgr.ItemNearestPoint(point, item); }
			public virtual bool IsItemSelectableWithCurrentSelection(Infragistics.Shared.ISelectableItem item)  { return this.baseSelectionMgr.IsItemSelectableWithCurrentSelection(item); }
			public virtual bool SelectItem(Infragistics.Shared.ISelectableItem item, bool forceToggle)  { return this.baseSelectionMgr.SelectItem(item, forceToggle); }
			public virtual void ClearInitialSelection()  { this.baseSelectionMgr.ClearInitialSelection(); }
			public virtual void TranslateItem(ref Infragistics.Shared.ISelectableItem item)  { this.baseSelectionMgr.TranslateItem(ref item); }
			public virtual Infragistics.Shared.ISelectableItem GetPivotItem(Infragistics.Shared.ISelectableItem item)  { return this.baseSelectionMgr.GetPivotItem(item); }
			public virtual void EnterSnakingMode(Infragistics.Shared.ISelectableItem item)  { this.baseSelectionMgr.EnterSnakingMode(item); }
			public virtual bool SelectRange(Infragistics.Shared.ISelectableItem item, bool forceToggle)  { return this.baseSelectionMgr.SelectRange(item, forceToggle); }
			public virtual bool ActivateItem(Infragistics.Shared.ISelectableItem item)  { return this.baseSelectionMgr.ActivateItem(item); }
			public virtual Infragistics.Win.ISelectionStrategy GetSelectionStrategy(Infragistics.Shared.ISelectableItem item)  { return this.baseSelectionMgr.GetSelectionStrategy(item); }
			public virtual bool UnselectRange(Infragistics.Shared.ISelectableItem item, bool forceToggle)  { return this.baseSelectionMgr.UnselectRange(item, forceToggle); }
			public virtual void OnDragEnd(bool cancelled)  { this.baseSelectionMgr.OnDragEnd(cancelled); }
			public virtual void SetInitialSelection(Infragistics.Shared.ISelectableItem item)  { this.baseSelectionMgr.SetInitialSelection(item); }
			public virtual void SetPivotItem(Infragistics.Shared.ISelectableItem item, bool isRangeSelect)  { this.baseSelectionMgr.SetPivotItem(item, isRangeSelect); }
			public virtual void DoDragScrollVertical(int timerInterval)  { this.baseSelectionMgr.DoDragScrollVertical(timerInterval); }
			public virtual bool OnDragStart(Infragistics.Shared.ISelectableItem item, System.Drawing.Point mousePosition)  { return this.baseSelectionMgr.OnDragStart(item, mousePosition); }
			public virtual void OnDragMove(ref Infragistics.Win.MouseMessageInfo msginfo)  { this.baseSelectionMgr.OnDragMove(ref msginfo); }
			public virtual bool IsMaxSelectedItemsExceeded(Infragistics.Shared.ISelectableItem item)  { return this.baseSelectionMgr.IsMaxSelectedItemsExceeded(item); }
			public virtual bool DoesDragNeedScrollHorizontal(System.Drawing.Point mouseLocation, ref int timerInterval)  { return this.baseSelectionMgr.DoesDragNeedScrollHorizontal(mouseLocation, ref timerInterval); }
		}
    #endregion // CustomSelectionManager Class
    #region TreeCustomSelectionManager Class

    /// <summary>
    /// Wraps the tree itself, passed to the base as the inner manager, and adds column drag
    /// handling; as a nested class it writes the tree's private drag flags directly.
    /// </summary>
    private class TreeCustomSelectionManager : ColumnSetLayoutTree.CustomSelectionManager
		{
			private ColumnSetLayoutTree tree = null;
			/// <summary>
			/// The column being dragged, or null when the dragged item is not a column; cleared at
			/// the end of OnDragEnd.
			/// </summary>
			private Infragistics.Win.UltraWinTree.UltraTreeNodeColumn columnBeingDragged = null;

            internal TreeCustomSelectionManager(ColumnSetLayoutTree tree)
				: base(tree)
			{
				this.tree = tree;
			}

			internal Infragistics.Win.UltraWinTree.UltraTreeNodeColumn ColumnBeingDragged
			{
				get													{ return this.columnBeingDragged; }
			}

			public override bool OnDragStart(Infragistics.Shared.ISelectableItem item, System.Drawing.Point mousePosition)
			{
				bool startDrag = false;

				// Marked before the base call so code reached during drag start can see
				// IsDragStarting.
				this.tree.isDragStarting = true;

				try
				{
					this.columnBeingDragged = item as Infragistics.Win.UltraWinTree.UltraTreeNodeColumn;

					startDrag = base.OnDragStart (item, mousePosition);
				}
				finally
				{
					this.tree.isDragStarting = false;
					
				}

				// Set after drag start even when the base returns false.
				this.tree.isDragInProgress = true;

				return startDrag;
			}

			public override void OnDragMove(ref Infragistics.Win.MouseMessageInfo msginfo)
			{
				base.OnDragMove(ref msginfo);

				// The message coordinates are used as tree client coordinates; the default cursor
				// is Arrow over the tree and No outside it.
				bool isOnTree = this.GetControl().ClientRectangle.Contains(msginfo.X, msginfo.Y);
        
				Point screenLocation = this.tree.PointToScreen(new System.Drawing.Point(msginfo.X, msginfo.Y));

				InitializeDragCursorEventArgs args = new InitializeDragCursorEventArgs(
													 screenLocation, isOnTree, 
													 isOnTree ? Cursors.Arrow : Cursors.No );

				this.tree.OnInitializeDragCursor(args);

				// A handler that sets Cursor to null leaves the current cursor unchanged.
				if (args.Cursor != null)
					Cursor.Current = args.Cursor;
			}
			
			/// <summary>
			/// Drop handling checks twice around the base call. A drop outside the tree first sets
			/// the column visible, then after the base it is set hidden, so it ends hidden. A drop
			/// inside with no other visible root column forces it visible. A drop inside with one
			/// visible is left to the base.
			/// </summary>
			public override void OnDragEnd(bool cancelled)
			{
        if ( !cancelled  &&  
             this.tree.IsHandleCreated &&
             null != this.columnBeingDragged )
        {
          // the user could enter the grid and quikly drop it...
          // don't want a drop to happen on the grid either

          Point postion = this.tree.PointToClient(Control.MousePosition);

          // Stays false when the drop point is outside the client area, because the scan is
          // skipped.
          bool visibleColumnExist = false;

          if (this.tree.ClientRectangle.Contains(postion))
          {
            // Looks for any non-chaptered root column that resolves as visible; the first one
            // found ends the scan.
            foreach (UltraTreeNodeColumn column in this.tree.ColumnSettings.RootColumnSet.Columns)
            {
              if (!column.IsChaptered  &&  column.VisibleResolved )
              {
                visibleColumnExist = true;
                break;
              }
            }
          }

          // With no visible root column, the dragged column is made visible so the layout keeps at
          // least one.
          if ( !visibleColumnExist )
            this.columnBeingDragged.Visible = true;
        }
				
				base.OnDragEnd (cancelled);

        if ( !cancelled  &&  
          this.tree.IsHandleCreated &&
          null != this.columnBeingDragged )
        {
						// the user could leave the grid and quikly drop it...
						// don't want a drop to happen on the grid either
						Point postion = this.tree.PointToClient(Control.MousePosition);

						// Re-read after the base call: a pointer now outside the tree hides the
						// dragged column.
						if ( !this.tree.ClientRectangle.Contains(postion))
							this.columnBeingDragged.Visible = false;
          
				}

				// Drag state is reset on every end, cancelled or not.
				this.columnBeingDragged = null;

				this.tree.isDragInProgress = false;
			}
		}
    #endregion // TreeCustomSelectionManager Class

    #endregion // CustomSelectionManages

    #region protected virtual events
    /// <summary>
    /// No event is raised when there are no subscribers.
    /// </summary>
    protected virtual void OnColumnSelected(ColumnSelectedEventArgs e)
    {
      if (null != this.ColumnSelected)
        this.ColumnSelected(this, e);
    }

    protected virtual void OnInitializeDragCursor(InitializeDragCursorEventArgs e)
    {
      if (null != this.InitializeDragCursor)
        this.InitializeDragCursor(this, e);
    }
    #endregion
    
    #region ColumnSelection

    /// <summary>
    /// A null list means nothing has ever been selected.
    /// </summary>
    internal bool IsColumnSelected(UltraTreeNodeColumn column)
    {
      if ( null == this.selectedColumns )
        return false;

      return this.selectedColumns.Contains(column);
    }

    /// <summary>
    /// Null, hidden and chaptered columns are ignored. If the column is already the only selection,
    /// nothing changes and no event fires. For example, with [A] selected, SelectColumn(A, true)
    /// returns at once, but with [A, B] it clears and adds A, raising one event.
    /// </summary>
    internal void SelectColumn(UltraTreeNodeColumn column, bool clearSelectedFirst)
    {
      if ( null == column )
        return;

      if ( !column.Visible ) return;

      if ( column.IsChaptered ) return;

      if (null != this.selectedColumns &&
           this.selectedColumns.Count == 1 &&
           this.selectedColumns[0] == column)
        return;

      // A newly created list needs no clearing; without clearing, an existing member returns early
      // so the list holds no duplicates.
      if (null == this.selectedColumns)
        this.selectedColumns = new ArrayList(3);
      else if (clearSelectedFirst)
        this.selectedColumns.Clear();
      else if (this.selectedColumns.Contains(column))
        return;

      this.selectedColumns.Add(column);

      this.OnSelectedColumnsChanged(System.EventArgs.Empty);
    }

    /// <summary>
    /// Selecting through a toggle never clears other selected columns.
    /// </summary>
    internal void ToggleSelectedColumn(UltraTreeNodeColumn column)
    {
      if ( this.IsColumnSelected(column) )
        this.UnselectColumn(column);
      else
        this.SelectColumn(column, false);
    }

    /// <summary>
    /// The event fires only when the column was actually removed.
    /// </summary>
    internal void UnselectColumn(UltraTreeNodeColumn column)
    {
      if ( this.IsColumnSelected(column) )
      {
        this.selectedColumns.Remove(column);
        this.OnSelectedColumnsChanged(System.EventArgs.Empty);
      }
    }

    /// <summary>
    /// Clearing an empty or missing list raises no event.
    /// </summary>
    internal void ClearSelectedColumns()
    {
      if ( null != this.selectedColumns && this.selectedColumns.Count > 0 )
      {
        this.selectedColumns.Clear();
        this.OnSelectedColumnsChanged(System.EventArgs.Empty);
      }
    }

    /// <summary>
    /// Returns null rather than an empty array when nothing is selected; the order follows the
    /// order of selection.
    /// </summary>
    internal UltraTreeNodeLayoutInfo[] SelectedColumnLayouts
    {
      get
      {
        if (null == this.selectedColumns || this.selectedColumns.Count == 0)
          return null;

        UltraTreeNodeLayoutInfo[] layouts = new UltraTreeNodeLayoutInfo[this.selectedColumns.Count];

        for (int i = 0; i < layouts.Length; i++)
        {
          // Only columns are ever added to the list, so the cast yields a column for each entry.
          UltraTreeNodeColumn column = this.selectedColumns[i] as UltraTreeNodeColumn;
          layouts[i] = column.LayoutInfo;
        }

        return layouts;
      }
    }

    /// <summary>
    /// Subscribers are notified first, then the control repaints if it has a handle.
    /// </summary>
    protected virtual void OnSelectedColumnsChanged(System.EventArgs e)
    {
      if (null != this.SelectedColumnsChanged)
        this.SelectedColumnsChanged(this, e);

      if (this.IsHandleCreated)
        this.Invalidate();
    }
    #endregion ColumnSelection
  }
	#region EventHandler Delegates


  /// <summary>
  /// Handler signature for ColumnSelected.
  /// </summary>
  internal delegate void ColumnSelectedEventHandler( object sender, ColumnSelectedEventArgs e );

  /// <summary>
  /// Handler signature for InitializeDragCursor.
  /// </summary>
  internal delegate void InitializeDragCursorEventHandler( object sender, InitializeDragCursorEventArgs e );


  #endregion EventHander Delegates

  #region EventArgs

  /// <summary>
  /// Passes drag position and whether the pointer is over the tree to handlers; after handlers run,
  /// OnDragMove reads back only Cursor.
  /// </summary>
  internal class InitializeDragCursorEventArgs : System.EventArgs
  {
    private System.Drawing.Point screenLocation;
    private bool isOverTree;
    private System.Windows.Forms.Cursor cursor;
    
    internal InitializeDragCursorEventArgs( Point screenLocation, bool isOverTree, Cursor defaultCursor )
    {
      this.screenLocation = screenLocation;
      this.isOverTree = isOverTree;
      // Starts as the cursor chosen by OnDragMove, which handlers may replace.
      this.cursor= defaultCursor;
    }
    internal System.Drawing.Point ScreenLocation
    {
      get { return this.screenLocation; }
      set { this.screenLocation = value; }
    }
    
    internal bool IsOverTree
    {
      get { return this.isOverTree; }
    }

    internal System.Windows.Forms.Cursor Cursor
    {
      get { return this.cursor; }
      set { this.cursor = value; }
    }

  }

  /// <summary>
  /// Carries the column for ColumnSelected.
  /// </summary>
  internal class ColumnSelectedEventArgs : System.EventArgs
  {
    private UltraTreeNodeColumn column;

    public ColumnSelectedEventArgs(UltraTreeNodeColumn column)
    {
      this.column = column;
    }

    public UltraTreeNodeColumn Column
    {
      get { return this.column; }
    }

  }

  #endregion

  
}
