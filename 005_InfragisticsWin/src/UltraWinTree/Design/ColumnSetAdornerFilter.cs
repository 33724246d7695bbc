/*
 * Serves a column set layout tree as its creation filter, draw filter and tooltip provider. Each
 * time the tree's root element creates its children, the filter saves the existing adorner areas.
 * It then forces one nested verify, guarded by a flag, and walks every descendant. Each cell and
 * column header gets a right-edge strip for horizontal drags and a bottom-edge strip for vertical
 * drags, and saved strips are reused before new ones are made. Each strip hosts a square resize
 * adorner and a diamond span adorner; span adorners use two lazily loaded cursors, and both kinds
 * take their tooltip text from this filter. The draw filter highlights selected columns and paints
 * each cell as its column key.
 */
using System;
using System.IO;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.ThemedHeader;
using Infragistics.Win.XPThemes;
using Infragistics.Win.UltraWinTree;

namespace Infragistics.Win.UltraWinTree.Design
{
	internal partial class ColumnSetAdornerFilter : Infragistics.Shared.DisposableObject,
		IUIElementCreationFilter, IUIElementDrawFilter, IToolTipItem
	{
		#region Members

		/// <summary>
		/// Filled from the root element's children in BeforeCreateChildElements. CreateAdornerArea
		/// takes entries out one at a time by nulling their slots, and AfterCreateChildElements
		/// clears the list once positioning is done.
		/// </summary>
		private ArrayList  oldAdorners = new ArrayList();
		/// <summary>
		/// True only while AfterCreateChildElements forces VerifyChildElements, so the nested
		/// creation pass that call starts returns early instead of recursing.
		/// </summary>
		private bool       isForcingVerifyElements = false;
		/// <summary>
		/// Both cursors are loaded on first use by the SpanResizeCursor properties and disposed in
		/// OnDispose.
		/// </summary>
		private Cursor     spanResizeCursorVert= null;
		private Cursor     spanResizeCursorHorz = null;

		/// <summary>
		/// When false, both creation callbacks return at once, so nothing is saved or added. The
		/// setter does no redraw, so a change shows on the next creation pass.
		/// </summary>
		private bool displayAdorners = true;

		#endregion Members

		#region Interface IMPlenentation

		/// <summary>
		/// Always returns false so the default child creation still runs; this callback only
		/// records adorners that can be reused.
		/// </summary>
		bool IUIElementCreationFilter.BeforeCreateChildElements(UIElement parent)
		{
			if ( !this.displayAdorners )
				return false;

			// if it's the root element, backup all the existing adorner elements
			// so that we can reuse them rather that breaking and creating new
			// ones.
			if (    parent.HasChildElements
				 && parent is Infragistics.Win.UltraWinTree.UltraTreeUIElement )
			{
				for ( int i = 0; i < parent.ChildElements.Count; i++ )
				{
					UIElement child = parent.ChildElements[i];

					// Only adorner areas are saved; cells, headers and other children are left to
					// the normal creation.
					if ( child is AdornerAreaUIElement )
						this.oldAdorners.Add( child );
				}
			}

			return false;
		}

		void IUIElementCreationFilter.AfterCreateChildElements( UIElement parent )
		{
			if ( !this.displayAdorners )
				return;

			// Skips the creation pass that the VerifyChildElements call below starts for this same
			// element.
			if ( this.isForcingVerifyElements )
				return;

			if ( parent is Infragistics.Win.UltraWinTree.UltraTreeUIElement )
			{
				// The flag is set before the forced verify and reset in finally, so an exception
				// there cannot leave every later pass returning early.
				this.isForcingVerifyElements = true;

				try
				{
					parent.VerifyChildElements(true);
				}
				finally
				{
					this.isForcingVerifyElements = false;

				}
				// The root element is passed both as the parent for new areas and as the start of
				// the search, so all strips become direct children of the root.
				this.FindAndPositionAdornerAreas( parent, parent.ChildElements );

				// Saved areas are only valid for this pass; the next BeforeCreateChildElements
				// gathers a fresh set.
				this.oldAdorners.Clear();
			}
		}

		/// <summary>
		/// These are exactly the phases DrawElement handles. Every element gets AfterDrawElement,
		/// headers add the back-color and image-background phases, and cells add image background,
		/// focus and child elements.
		/// </summary>
		DrawPhase IUIElementDrawFilter.GetPhasesToFilter( ref UIElementDrawParams drawParams )
		{
            DrawPhase phases = DrawPhase.AfterDrawElement;

			if ( drawParams.Element is UltraTreeNodeColumnHeaderUIElement )
			{
				phases |=  DrawPhase.AfterDrawBackColor | DrawPhase.BeforeDrawImageBackground;
			}
			else if ( drawParams.Element is UltraTreeNodeCellUIElement )
			{
				phases |=	DrawPhase.BeforeDrawImageBackground |
							DrawPhase.BeforeDrawFocus | 
							DrawPhase.BeforeDrawChildElements;
			}

			return phases;
		}

		bool IUIElementDrawFilter.DrawElement( DrawPhase drawPhase, ref UIElementDrawParams drawParams )
		{
			// Null when the control is not a ColumnSetLayoutTree; the header branch checks for
			// that before use.
			ColumnSetLayoutTree tree = drawParams.ControlElement.Control as ColumnSetLayoutTree;

			switch ( drawPhase )
			{
				case DrawPhase.AfterDrawBackColor:
				{
					if ( drawParams.Element is UltraTreeNodeColumnHeaderUIElement )
					{
						UltraTreeNodeColumnHeaderUIElement labelElement = drawParams.Element as UltraTreeNodeColumnHeaderUIElement;

                    
						if ( tree != null && labelElement != null )
						{
							// A selected column's header is drawn again over its back color as a
							// pressed header item, with MouseDown and StateButtonDown, so
							// selection reads as a pushed header.
							if ( tree.IsColumnSelected( labelElement.Column ) )
								Header.DrawHeaderItem( HeaderItemType.Normal,
									ref drawParams, drawParams.Element.Rect, drawParams.InvalidRect, UIElementButtonState.MouseDown | UIElementButtonState.StateButtonDown );

						}
					}

					break;
				}
				case DrawPhase.BeforeDrawImageBackground:
				{
					if ( !tree.IsDragStarting )
					{
                        // The column comes from the element's context, so this one lookup serves
                        // both headers and cells.
                        UltraTreeNodeColumn column = drawParams.Element.GetContext( typeof(UltraTreeNodeColumn), false ) as UltraTreeNodeColumn;
                        if ( column!= null && tree.IsColumnSelected( column ) )
                        {
                            // Changing the appearance before the image background is drawn makes
                            // the remaining phases of this element use the highlight colors.
                            drawParams.AppearanceData.BackColor = SystemColors.Highlight;
                            drawParams.AppearanceData.ForeColor = SystemColors.HighlightText;
                            drawParams.AppearanceData.BorderColor = SystemColors.HighlightText;
                        }
                    }

					break;
				}
				case DrawPhase.BeforeDrawFocus:
				{
					if ( drawParams.Element is UltraTreeNodeCellUIElement )
					{
						UltraTreeNodeColumn column = drawParams.Element.GetContext(
							typeof(UltraTreeNodeColumn), false ) as UltraTreeNodeColumn;

						// The cell's text is replaced by its column key, drawn over the whole cell
						// rect. Returning true marks the focus phase as handled by the filter,
						// whether or not a column was found.
						if ( column != null )
							drawParams.DrawString( drawParams.Element.Rect, column.Key, false, false );

						return true;
					}					

					break;
				}
				case DrawPhase.BeforeDrawChildElements:
				{
					// Returning true for a cell's child-element phase marks it handled, so the key
					// drawn in the focus phase is what the cell shows.
					if ( drawParams.Element is UltraTreeNodeCellUIElement )
						return true;

					break;
				}
				case DrawPhase.AfterDrawElement:
					// Every element's after-draw phase is reported as handled.
					return true;
			}

			return false;
		}


		/// <summary>
		/// Only adorner elements get text. It is one of four resource strings, picked by adorner
		/// type (span or resize) and by the strip's drag orientation. Any other element gets
		/// toolTipInfoDefault back unchanged.
		/// </summary>
		ToolTipInfo IToolTipItem.GetToolTipInfo( Point mousePosition, UIElement element, UIElement previousToolTipElement, ToolTipInfo toolTipInfoDefault )
		{
			AdornerUIElement adornerElement =
				element as AdornerUIElement;

			if ( adornerElement != null )
			{
				string toolTipText = null;
				// Vertical orientation belongs to the bottom-edge strips and horizontal to the
				// right-edge ones; see AddAdornerAreas.
				bool vertical = adornerElement.AdornerAreaElement.DragOrientation == Orientation.Vertical;

				if ( adornerElement.AdornerType == AdornerType.Span )
				{
					if ( vertical )
						toolTipText =  SR.GetString("ColumnSetLayout_VerticalSpanTooltip");
                    else
                        toolTipText =  SR.GetString("ColumnSetLayout_HorizontalSpanTooltip");
                }
                else if ( vertical )
                    toolTipText =  SR.GetString("ColumnSetLayout_VerticalSizeTooltip");
                else
                    toolTipText =  SR.GetString("ColumnSetLayout_HorizontalSizeTooltip");

				toolTipInfoDefault.ToolTipText = toolTipText;
			}

			return toolTipInfoDefault;
		}

		#endregion Interface Implementation

		#region Dispose
		
		/// <summary>
		/// Only the two lazily created cursors are owned here. Nulling the fields means a later
		/// getter call would load them again.
		/// </summary>
		protected override void OnDispose()
		{
            if ( this.spanResizeCursorVert != null )
            {
                this.spanResizeCursorVert.Dispose();
                this.spanResizeCursorVert = null;
            }

            if ( this.spanResizeCursorHorz != null )
            {
                this.spanResizeCursorHorz.Dispose();
                this.spanResizeCursorHorz = null;
            }
		}
		
		#endregion Dispose

		#region Cursors

		/// <summary>
		/// Loads the cursor from an embedded resource beside the tree type on first use and caches
		/// it. The stream is closed once the Cursor has been built from it.
		/// </summary>
		internal Cursor SpanResizeCursorVertical
		{
			get
			{
                if ( null == this.spanResizeCursorVert )
                {
                    Stream stream = typeof(Infragistics.Win.UltraWinTree.UltraTree).Module.Assembly.GetManifestResourceStream( typeof(Infragistics.Win.UltraWinTree.UltraTree), "SpanResizeVert.cur" ) ;
                    this.spanResizeCursorVert = new Cursor( stream );
                    stream.Close();
                }

                return this.spanResizeCursorVert;
			}
		}

		/// <summary>
		/// Same lazy load and cache as SpanResizeCursorVertical, from the horizontal cursor
		/// resource.
		/// </summary>
		internal Cursor SpanResizeCursorHorizontal
		{
			get
			{
                if ( null == this.spanResizeCursorHorz )
                {
                    Stream stream = typeof(Infragistics.Win.UltraWinTree.UltraTree).Module.Assembly.GetManifestResourceStream( typeof(Infragistics.Win.UltraWinTree.UltraTree), "SpanResizeHorz.cur" ) ;
                    this.spanResizeCursorHorz = new Cursor( stream );
                    stream.Close();
                }

                return this.spanResizeCursorHorz;
			}
		}

		public bool DisplayAdorners
		{
			get
			{
				return this.displayAdorners;
			}
			set
			{
				this.displayAdorners = value;
			}
		}


		#endregion Cursors

		#region UI Adorner Support

		/// <summary>
		/// Walks children from last to first. Every cell or header gets two strips, and any other
		/// element with children is searched recursively; the insides of cells and headers are not
		/// searched.
		/// </summary>
		private void FindAndPositionAdornerAreas(
			UIElement adornerParent,
			ArrayList childElements )
		{
			for ( int i = childElements.Count - 1; i >= 0; i-- )
			{
				UIElement element = childElements[i] as UIElement;

				if ( element is UltraTreeNodeCellUIElement ||
					element is UltraTreeNodeColumnHeaderUIElement )
				{
					this.AddAdornerAreas( element, adornerParent );
				}
				else if ( element.HasChildElements )
				{
					this.FindAndPositionAdornerAreas( adornerParent, element.ChildElements );
				}
			}
		}

		private void AddAdornerAreas(
			UIElement elementToAdorn,
			UIElement adornerParentElement )
		{
			// Column headers get the Label owner and every other element reaching here (cells)
			// gets Cell. The horizontal strip goes on the right edge and the vertical one on the
			// bottom edge.
			AdornerOwner owner = elementToAdorn is UltraTreeNodeColumnHeaderUIElement ? AdornerOwner.Label : AdornerOwner.Cell;

			AdornerAreaUIElement adornerAreaRight = this.CreateAdornerArea( adornerParentElement, owner, Orientation.Horizontal, elementToAdorn );
			AdornerAreaUIElement adornerAreaBottom =this.CreateAdornerArea( adornerParentElement, owner, Orientation.Vertical, elementToAdorn );

			this.PositionAdornerArea( elementToAdorn, adornerAreaRight );
			this.PositionAdornerArea( elementToAdorn, adornerAreaBottom );
		}

		/// <summary>
		/// Centres a strip AdornerAreaExtent (8) pixels thick on one edge. For a cell at (0, 20,
		/// 100, 18) the right strip is (96, 20, 8, 18), and the bottom strip (Bottom 38) is (0, 34,
		/// 100, 8).
		/// </summary>
		private void PositionAdornerArea( UIElement elementToAdorn,
			AdornerAreaUIElement adornerAreaElement )
		{
			Rectangle rect = elementToAdorn.Rect;

			if ( adornerAreaElement.DragOrientation == Orientation.Horizontal )
			{
				adornerAreaElement.Rect = new Rectangle (
					rect.Right - ColumnSetAdornerFilter.AdornerAreaExtent / 2, rect.Top,
                    ColumnSetAdornerFilter.AdornerAreaExtent, rect.Height );
            }
            else
            {
				adornerAreaElement.Rect = new Rectangle (
					rect.Left,
					rect.Bottom - ColumnSetAdornerFilter.AdornerAreaExtent / 2,
					rect.Width, ColumnSetAdornerFilter.AdornerAreaExtent );
			}

			// New strips are created with the root as parent, and reused ones were taken from the
			// root's children, so either way the strip joins the root's child list.
			adornerAreaElement.Parent.ChildElements.Add( adornerAreaElement );
		}

		/// <summary>
		/// Takes the first saved area still in the list and nulls its slot so no later call reuses
		/// it. Emptied slots are skipped because null fails the type test. When none remain, a new
		/// area is built with the filter passed in.
		/// </summary>
		private AdornerAreaUIElement CreateAdornerArea( UIElement adornerParentElement, AdornerOwner adornerOwner, Orientation dragOrientation, UIElement elementToAdorn )
		{
			// see if we have an old one we can use
			AdornerAreaUIElement adornerAreaElement = null;

			for ( int i = 0; i < oldAdorners.Count; i++ )
			{
				if ( oldAdorners[i] is AdornerAreaUIElement )
				{
					adornerAreaElement = oldAdorners[i] as AdornerAreaUIElement;
					oldAdorners[i] = null;
					break;
				}
			}

			// reinitialize the old one or create one anew
			if ( adornerAreaElement != null )
				adornerAreaElement.Initialize( adornerOwner, dragOrientation, elementToAdorn );
			else
				adornerAreaElement = new AdornerAreaUIElement( adornerParentElement,
                    this, adornerOwner, dragOrientation, elementToAdorn );
			
			return adornerAreaElement;
		}
		
		#endregion UI Adorner Support

        #region Constants

        /// <summary>
        /// Pixel sizes: the resize square is 6, the span diamond's box is 7, and each strip is 8
        /// across the edge it straddles.
        /// </summary>
        internal const int ResizeAdornerExtent = 6;
        internal const int SpanAdornerExtent = 7;
        internal const int AdornerAreaExtent = 8;

        #endregion Constants

        #region Nested classes

        internal enum AdornerOwner
		{
			Label,
			Cell
		}

		internal enum AdornerType
		{
			Resize,
			Span
		}

		/// <summary>
		/// Strip without background that straddles a cell or header edge. It reports itself
		/// adjustable and hosts one resize and one span adorner, each created on first access.
		/// </summary>
		internal class AdornerAreaUIElement : UIElement
		{
			private AdornerOwner adornerOwner;
			private Orientation  dragOrientation;
			private AdornerUIElement spanResizeAdorner;
			private AdornerUIElement resizeAdorner;

			private ColumnSetAdornerFilter filter;
			private UIElement elementToAdorn;

			internal AdornerAreaUIElement( UIElement parent,
				ColumnSetAdornerFilter filter,
				AdornerOwner adornerOwner,
				Orientation dragOrientation,
				UIElement elementToAdorn )
                : base( parent )
            {
				this.filter = filter;
				Initialize( adornerOwner, dragOrientation, elementToAdorn );
			}

            public AdornerOwner AdornerOwner
			{
				get
				{
					return this.adornerOwner;
				}
			}

			public Orientation DragOrientation
			{
				get
				{
					return this.dragOrientation;
				}
			}

			/// <summary>
			/// Created on first access with this strip as parent and the filter as tooltip item, so
			/// GetToolTipInfo supplies its text.
			/// </summary>
			private AdornerUIElement SpanResizeAdorner
			{
				get
				{
                    if ( null == this.spanResizeAdorner )
                    {
                        this.spanResizeAdorner =
							new AdornerUIElement( this, AdornerType.Span );

                        this.spanResizeAdorner.ToolTipItem = this.Filter;
                    }

                    return this.spanResizeAdorner;
				}
			}

			private AdornerUIElement ResizeAdorner
			{
				get
				{
                    if ( null == this.resizeAdorner )
                    {
                        this.resizeAdorner =
							new AdornerUIElement( this, AdornerType.Resize );

                        this.resizeAdorner.ToolTipItem = this.Filter;
                    }

                    return this.resizeAdorner;
				}
			}

			internal ColumnSetAdornerFilter Filter
			{
				get
				{
					return this.filter;
				}
			}

			internal UIElement ElementToAdorn
			{
				get
				{
					return this.elementToAdorn;
				}
			}

			/// <summary>
			/// Runs from the constructor and again whenever CreateAdornerArea reuses the strip.
			/// Existing child adorners are kept and only repositioned on the next layout.
			/// </summary>
			internal void Initialize( AdornerOwner adornerOwner,
				Orientation dragOrientation,
				UIElement elementToAdorn )
			{
				this.adornerOwner		= adornerOwner;
				this.dragOrientation	= dragOrientation;
				this.elementToAdorn		= elementToAdorn;
			}

			/// <summary>
			/// Places an extent-sized square near the strip's far edge, with resize just before the
			/// middle and span just after it. For a horizontal strip (96, 20, 8, 18), resize gets x
			/// = 104-6-2 = 96, y = 20+9-8 = 21, giving (96, 21, 6, 6). Span gets x = 104-7-1 = 96,
			/// y = 29+2 = 31, giving (96, 31, 7, 7).
			/// </summary>
			private void PositionAdorner( AdornerUIElement adornerElement )
			{
				Rectangle thisRect = this.Rect;
				int x, y;

				int extent = adornerElement.AdornerType == AdornerType.Resize ? ColumnSetAdornerFilter.ResizeAdornerExtent : ColumnSetAdornerFilter.SpanAdornerExtent;

				if ( this.DragOrientation == Orientation.Horizontal )
				{
					x = thisRect.Right - extent;
					y = thisRect.Top + thisRect.Height / 2;

					if ( adornerElement.AdornerType == AdornerType.Resize )
						y -= extent + 2;
                    else
                        y += 2;

					// Even extents step back 2 pixels and odd ones 1, so both squares line up at
					// the same offset in the example above.
					if ( extent % 2 == 0)
                        x -= 2;
					else
						x--;
				}
				else
				{
					y = thisRect.Bottom - extent;

					x = thisRect.Left + thisRect.Width / 2;

					if ( adornerElement.AdornerType == AdornerType.Resize )
						x -= extent + 2;
					else
						x += 2;

					if ( extent % 2 == 0)
						y -= 2;
					else
						y--;
				}

				adornerElement.Rect = new Rectangle( x, y, extent, extent );
			}

			#region UIElement overrides

			public override bool Adjustable
			{
				get
				{
					return true;
				}
			}

			public override bool PointInAdjustableArea( Point point )
			{
				return this.PointInElement( point, false, true );
			}

			/// <summary>
			/// Empty override, so the strip paints no background and only its adorners show.
			/// </summary>
			protected override void DrawBackColor( ref UIElementDrawParams drawParams )
			{
			}

			/// <summary>
			/// Over an adorner the adorner's own rules decide, so the resize square declines mouse
			/// down, up and move while the span diamond accepts mouse down. Elsewhere the strip
			/// takes mouse and drag enter/leave input.
			/// </summary>
			protected override bool WantsInputNotification( UIElementInputType inputType, Point point )
			{
				if ( this.ResizeAdorner.Contains(point) )
					return this.ResizeAdorner.InternalWantsInputNotification( inputType, point );

				if ( this.SpanResizeAdorner.Contains(point) )
					return this.SpanResizeAdorner.InternalWantsInputNotification( inputType, point );

				switch ( inputType  )
				{
					case UIElementInputType.MouseEnter:
					case UIElementInputType.MouseUp:
					case UIElementInputType.MouseDoubleClick:
					case UIElementInputType.MouseMove:
						return true;

					case UIElementInputType.MouseDown:
						return true;

					case UIElementInputType.MouseLeave:
					case UIElementInputType.DragEnter:
					case UIElementInputType.DragLeave:
						return true;

					default:
						return false;
				}
			}

			/// <summary>
			/// Rebuilds the child list on every layout. The property getters create the adorners on
			/// first access before positioning them, so the fields read afterwards are already set.
			/// </summary>
			protected override void PositionChildElements()
			{
                this.ChildElements.Clear();

				this.PositionAdorner( this.ResizeAdorner );
				this.PositionAdorner( this.SpanResizeAdorner );

                this.ChildElements.Add( this.resizeAdorner );
                this.ChildElements.Add( this.spanResizeAdorner );
            }

			#endregion UIElement overrides
		}

		internal partial class AdornerUIElement : UIElement
		{
			private AdornerType adornerType;

			internal AdornerUIElement( AdornerAreaUIElement parent,
                AdornerType adornerType )
                : base( parent )
			{
				this.adornerType = adornerType;
			}

			public AdornerType AdornerType
			{
				get
				{
					return this.adornerType;
				}
			}

			/// <summary>
			/// The parent cast to a strip, or null when the parent is some other element.
			/// </summary>
			internal AdornerAreaUIElement AdornerAreaElement
			{
				get
				{
					return this.parentElement as AdornerAreaUIElement;
				}
			}

			/// <summary>
			/// Exposes the protected WantsInputNotification so the owning strip can defer to it.
			/// </summary>
			internal bool InternalWantsInputNotification( UIElementInputType inputType, Point point )
			{
				return this.WantsInputNotification( inputType, point );
			}

			#region UIElement overrides

			public override bool Adjustable
			{
				get{ return true; }
			}

			/// <summary>
			/// Only span adorners supply a cursor, chosen by the strip's orientation; resize
			/// adorners and parentless ones return null.
			/// </summary>
			public override Cursor GetAdjustableCursor( Point point )
			{
                if ( this.adornerType == AdornerType.Span )
                {
                    AdornerAreaUIElement adornerAreaElement = this.Parent as AdornerAreaUIElement;

                    if ( adornerAreaElement != null )
                    {
                        if ( adornerAreaElement.DragOrientation == Orientation.Horizontal )
                            return adornerAreaElement.Filter.SpanResizeCursorHorizontal;
                        else
                            return adornerAreaElement.Filter.SpanResizeCursorVertical;
                    }
                }

				return null;
			}

			public override bool PointInAdjustableArea(Point point)
			{
				return false;
			}

			/// <summary>
			/// Supplies a white back and black border only where nothing else has set them, and
			/// removes those flags from requestedProps to mark them resolved.
			/// </summary>
			protected override void InitAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
			{
				if ( 0 != (requestedProps & AppearancePropFlags.BackColor) && !appearance.HasPropertyBeenSet( AppearancePropFlags.BackColor ) )
				{
					appearance.BackColor = Color.White;
					requestedProps = requestedProps & ~AppearancePropFlags.BackColor;
				}

				if ( 0 != (requestedProps & AppearancePropFlags.BorderColor) && !appearance.HasPropertyBeenSet(AppearancePropFlags.BorderColor) )
				{
					appearance.BorderColor = Color.Black;
					requestedProps = requestedProps & ~AppearancePropFlags.BorderColor;
				}
			}

			/// <summary>
			/// A resize adorner fills its rect inset by 1 pixel; a span adorner fills the diamond
			/// from CalculateDiamondPoints.
			/// </summary>
			protected override void DrawBackColor( ref UIElementDrawParams drawParams )
			{
				if ( adornerType == AdornerType.Resize )
					drawParams.DrawBackColor( Rectangle.Inflate( this.Rect, -1, -1 ) );
				else
					drawParams.Graphics.FillPolygon( drawParams.BackBrush, this.CalculateDiamondPoints() );
			}

			protected override void DrawBorders( ref UIElementDrawParams drawParams )
			{
				System.Drawing.Pen pen = drawParams.GetPen( DrawCache.PenType.Color, drawParams.AppearanceData.BorderColor );
				Graphics graphics = drawParams.Graphics;

				Rectangle rect = this.Rect;

				// Four lines that each stop 1 pixel short of the corners, giving a square with
				// clipped corners around the inset fill.
				if ( adornerType == AdornerType.Resize )
				{
					graphics.DrawLine( pen, rect.Left + 1, rect.Top, rect.Right - 2, rect.Top );
					graphics.DrawLine( pen, rect.Left + 1, rect.Bottom - 1, rect.Right - 2, rect.Bottom - 1 );
					graphics.DrawLine( pen, rect.Left, rect.Top + 1, rect.Left, rect.Bottom - 2);
					graphics.DrawLine( pen, rect.Right - 1, rect.Top + 1, rect.Right - 1, rect.Bottom - 2 );
				}
				else
				{
					drawParams.Graphics.DrawPolygon( pen, this.CalculateDiamondPoints() );
				}
			}

			/// <summary>
			/// Outside its own bounds, as narrowed by Contains, the adorner declines everything.
			/// Inside, it accepts mouse down only for the span type, and mouse leave and drag
			/// enter/leave for both types.
			/// </summary>
			protected override bool WantsInputNotification( UIElementInputType inputType, Point point )
			{
                if ( !this.Contains(point) )
                    return false;

				switch ( inputType  )
				{
					case UIElementInputType.MouseDown:
						return this.adornerType == AdornerType.Span;

					case UIElementInputType.MouseUp:
					case UIElementInputType.MouseDoubleClick:
					case UIElementInputType.MouseMove:
						return false;

					case UIElementInputType.MouseEnter:
						return false;

					case UIElementInputType.MouseLeave:
					case UIElementInputType.DragEnter:
					case UIElementInputType.DragLeave:
						return true;

					default:
						return false;
				}
			}

			/// <summary>
			/// Same cursor choice as GetAdjustableCursor, but falls back to the base cursor rather
			/// than null.
			/// </summary>
			public override Cursor Cursor
			{
                get
                {
                    if ( this.adornerType == AdornerType.Span )
                    {
                        AdornerAreaUIElement adornerAreaElement = this.Parent as AdornerAreaUIElement;

                        if ( adornerAreaElement != null )
                        {
                            if ( adornerAreaElement.DragOrientation == Orientation.Horizontal )
                                return adornerAreaElement.Filter.SpanResizeCursorHorizontal;
                            else
                                return adornerAreaElement.Filter.SpanResizeCursorVertical;
                        }
                    }

                    return base.Cursor;
                }
            }

            public override bool Contains( Point point )
            {
				// because our adorners are outside the bounds of the cells and labels,
				// we can get into a situation where more than one element wants to
				// respond to the same mouse action. In this case, an element that absolutely
				// shouldn't be responding is responding. To remedy this, we check to see if
				// the cell or the label should really be responding, and if so, we don't
				UIElement elementWantsInput =  this.AdornerAreaElement.ElementToAdorn.AdjustableElementFromPoint( point, UIElementInputType.MouseUp );

				// The adorned element is asked which element would take a mouse up at this point;
				// any answer other than itself makes the adorner report the point as outside.
				if ( this.AdornerAreaElement.ElementToAdorn != elementWantsInput )
					return false;

                return base.Contains( point );
            }

			#endregion UIElement overrides
		}

		#endregion Nested classes

	}
}
