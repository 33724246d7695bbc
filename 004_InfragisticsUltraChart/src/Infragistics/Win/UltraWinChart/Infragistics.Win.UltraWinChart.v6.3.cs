namespace Infragistics.Win.UltraWinChart
{

	#region Infragistics Source Cleaner Generated Code (8/7/2006)
	using System;
	using System.Collections;
	using System.ComponentModel;
	using System.Drawing;
	using System.Drawing.Drawing2D;
	using System.Web.UI;
	using System.Windows.Forms;
	using System.Windows.Forms.Design;
	using Infragistics.UltraChart.Core;
	using Infragistics.UltraChart.Core.Primitives;
	using Infragistics.UltraChart.Data.Series;
	using Infragistics.UltraChart.Resources;
	using Infragistics.UltraChart.Resources.Appearance;
	using Infragistics.UltraChart.Resources.Editor;
	using Infragistics.UltraChart.Shared.Events;
	using Infragistics.UltraChart.Shared.Styles;
	using Infragistics.Win.UltraWinChart.WinChartHelper;
	using Infragistics.Win.UltraWinChart.WinChartHelper.Shared;
	#endregion // Infragistics Source Cleaner Generated Code


	public partial class UltraChart : System.Windows.Forms.UserControl, IChartComponent, System.ComponentModel.ISupportInitialize, ISupportPresetSerialization, IUltraLicensedComponent
	{
		#region Primitives

		#region HitTest

		#region HitTest Method

		/// <summary>
		/// Gets the SceneGraph primitive associated with a row/column pair and a specific primitive type.
		/// </summary>
		/// <param name="row1">The row to search.</param>
		/// <param name="column1">The column to search.</param>
		/// <param name="prim">Primitive to search for.</param>
		public ReverseHitTest HitTest(int row1, int column1, Infragistics.UltraChart.Core.Primitives.Primitive prim)
		{
			// The primitive's own Value is used as the value to match.
			return HitTest(row1, column1, prim, prim.Value);
		}

		/// <summary>
		/// Gets the SceneGraph primitive associated with a row/column pair and a specific primitive type.
		/// </summary>
		/// <param name="row1">The row to search.</param>
		/// <param name="column1">The column to search.</param>
		/// <param name="primitiveType">Type of primitive to search for.</param>
		public ReverseHitTest HitTest(int row1, int column1, System.Type primitiveType)
		{
			return HitTest(row1, column1, null, null, primitiveType);
		}

		/// <summary>
		/// Searches for the primitive matching row, column and value across all primitive types.
		/// </summary>
		private ReverseHitTest HitTest(int row1, int column1,
			Infragistics.UltraChart.Core.Primitives.Primitive prim, object val)
		{
			return HitTest(row1, column1, prim, val, typeof(Infragistics.UltraChart.Core.Primitives.Primitive));
		}

		/// <summary>
		/// Finds a screen point where hit testing returns this hit's primitive and stores it in
		/// ExclusivePoint. It tries the center first, then shape-specific probe points.
		/// </summary>
		private void ResolveExclusivePoint(ReverseHitTest hit)
		{
			// Composite charts need the clip bounds refreshed for this primitive's layer before
			// they are tested below.
			if(this.ChartType == ChartType.Composite)
			{
				adornmentLayer.RefreshClipBoundsForCompositeChart(hit.Primitive);
			}

			hit.ExclusivePoint = hit.Center;

			if(hit.Hull != null &&
				hit.Hull.Length == 1 &&
				!Infragistics.UltraChart.Core.Util.Geometry.PointInsideRectangle(hit.Center, adornmentLayer.ClipBounds))
			{
				// A single-point hull whose center lies outside the clip bounds is pulled one
				// pixel inside each edge, so the probe point lands within the plot area. For
				// example, a center at X=5 with Left=10 becomes X=11.
				hit.ExclusivePoint = new Point(Math.Min(Math.Max(hit.Center.X, this.adornmentLayer.ClipBounds.Left + 1), this.adornmentLayer.ClipBounds.Right - 1),
					Math.Min(Math.Max(hit.Center.Y, this.adornmentLayer.ClipBounds.Top + 1), this.adornmentLayer.ClipBounds.Bottom - 1));
			}

			// The probe point only counts if hit testing at it returns this same primitive. If
			// another primitive sits on top, alternate points on the shape are sampled below.
			if(this.chartCore.GetChartPrimitiveFromPoint(hit.ExclusivePoint) != hit.Primitive)
			{
				if(hit.Primitive is Ellipse)
				{
					Ellipse e = (Ellipse)hit.Primitive;
					Point p = e.GetCenterPoint();
					// The probes are placed one pixel inside the shape along each axis, using half
					// of p2 as the half-extent. Each probe that hits overwrites the earlier ones,
					// so the last matching probe wins.
					int height = e.p2.Y / 2 - 1;
					int width = e.p2.X / 2 - 1;

					Point p1 = new Point(p.X, p.Y - height);
					if(this.chartCore.GetChartPrimitiveFromPoint(p1) == hit.Primitive)
					{
						hit.ExclusivePoint = p1;
					}
					Point p2 = new Point(p.X + width, p.Y);
					if(this.chartCore.GetChartPrimitiveFromPoint(p2) == hit.Primitive)
					{
						hit.ExclusivePoint = p2;
					}
					Point p3 = new Point(p.X, p.Y + height);
					if(this.chartCore.GetChartPrimitiveFromPoint(p3) == hit.Primitive)
					{
						hit.ExclusivePoint = p3;
					}
					Point p4 = new Point(p.X - width, p.Y);
					if(this.chartCore.GetChartPrimitiveFromPoint(p4) == hit.Primitive)
					{
						hit.ExclusivePoint = p4;
					}
				}

				if(hit.Primitive is Infragistics.UltraChart.Core.Primitives.Path)
				{
					Infragistics.UltraChart.Core.Primitives.Path path =
						(hit.Primitive as Infragistics.UltraChart.Core.Primitives.Path);
					
					// A point found earlier for this path is reused, which skips the per-vertex
					// sampling below.
					if(path.ExclusivePoint != Point.Empty)
					{
						hit.ExclusivePoint = path.ExclusivePoint;
						return;
					}

					System.Collections.ArrayList clipPath = this.FindHighlightedPrimitives(path);

					foreach(Infragistics.UltraChart.Core.Primitives.Path p in clipPath)
					{
						PointF[] points = p.GraphicsPath.PathPoints;
						for(int i = 0;i < points.Length;i++)
						{
							Point pt = RoundCoordinates(points, i);
							Primitive prim = this.chartCore.GetChartPrimitiveFromPoint(pt);
							// For paths, any primitive with the same row and column counts as a
							// hit, not only the identical object. A point on another segment of
							// the same data item is therefore accepted.
							if(prim != null
								&& prim.Column == path.Column
								&& prim.Row == path.Row)
							{
								// Every path in the highlighted set caches this point, so later
								// lookups on any of them return early.
								hit.ExclusivePoint = pt;
									
								foreach(Infragistics.UltraChart.Core.Primitives.Path pth in clipPath)
								{
									pth.ExclusivePoint = pt;
								}	
								return;
							}
						}	
					}
				}
					// Support rectangular Primitives
				else if(hit.Primitive is Infragistics.UltraChart.Core.Primitives.Box)
				{
					Infragistics.UltraChart.Core.Primitives.Box b = (Infragistics.UltraChart.Core.Primitives.Box)hit.Primitive;


					// Check upper left corner of rectangle
					Point p1 = new Point(b.rect.Left + 1, b.rect.Top + 1);
					if(this.chartCore.GetChartPrimitiveFromPoint(p1) == hit.Primitive)
					{
						hit.ExclusivePoint = p1;
					}

					//upper right corner of rectangle
					Point p2 = new Point(b.rect.Right - 1, b.rect.Top + 1);
					if(this.chartCore.GetChartPrimitiveFromPoint(p2) == hit.Primitive)
					{
						hit.ExclusivePoint = p2;
					}


					//lower right corner of rectangle
					Point p3 = new Point(b.rect.Right - 1, b.rect.Bottom - 1);
					if(this.chartCore.GetChartPrimitiveFromPoint(p3) == hit.Primitive)
					{
						hit.ExclusivePoint = p3;
					}
					// lower left corner of rectangle
					Point p4 = new Point(b.rect.Left + 1, b.rect.Bottom - 1);
					if(this.chartCore.GetChartPrimitiveFromPoint(p4) == hit.Primitive)
					{
						hit.ExclusivePoint = p4;
					}
				}
					// handle data point primitives.
				else if(hit.Primitive is Infragistics.UltraChart.Core.Primitives.DataPoint)
				{
					{
						// It's easier to sample a bigger hittest width because a graphicspath is not
						// defined to thin lines.

						// Check upper left corner of regular hit test rectangle
						Infragistics.UltraChart.Core.Primitives.DataPoint dot = (Infragistics.UltraChart.Core.Primitives.DataPoint)hit.Primitive;
						// The corners of the square of side 2 * hitTestRadius around the dot are
						// sampled, since a thin drawn mark is hard to hit exactly.
						Point p1 = new Point(dot.point.X - dot.hitTestRadius,dot.point.Y - dot.hitTestRadius);
						if(this.chartCore.GetChartPrimitiveFromPoint(p1) == hit.Primitive)
						{
							hit.ExclusivePoint = p1;
						}

							//upper right corner of hit test rect
						Point p2 = new Point(dot.point.X + dot.hitTestRadius, dot.point.Y - dot.hitTestRadius);
						if(this.chartCore.GetChartPrimitiveFromPoint(p2) == hit.Primitive)
						{
							hit.ExclusivePoint = p2;
						}


							//lower right corner of hit test rect
						Point p3 = new Point(dot.point.X + dot.hitTestRadius, dot.point.Y + dot.hitTestRadius);
						if(this.chartCore.GetChartPrimitiveFromPoint(p3) == hit.Primitive)
						{
							hit.ExclusivePoint = p3;
						}
							// lower left corner of hit test rect
						Point p4 = new Point(dot.point.X - dot.hitTestRadius, dot.point.Y + dot.hitTestRadius);
						if(this.chartCore.GetChartPrimitiveFromPoint(p4) == hit.Primitive)
						{
							hit.ExclusivePoint = p4;
						}

						// If no corner hit the dot, the point is cleared here. The final step
						// below then falls back to the center.
						if(this.ChartCore.GetChartPrimitiveFromPoint(hit.ExclusivePoint) != dot)
							hit.ExclusivePoint = Point.Empty;
					}
				}
			}

			// When every probe failed, the hull center is used so the caller still receives a
			// point.
			if(hit.ExclusivePoint == Point.Empty && hit.Center != Point.Empty)
			{
				hit.ExclusivePoint = hit.Center;
			}
		}

		/// <summary>
		/// Converts one path vertex to integer pixels, rounding inward relative to its neighbours.
		/// The first and last vertices wrap around to each other as neighbours. Throws when the
		/// index is past the end of the array.
		/// </summary>
		private Point RoundCoordinates(PointF[] points, int index)
		{
			if(index > points.Length - 1)
				throw new System.ArgumentException("Index out of PointF array.", "index");

			Point p = new Point(0, 0);
			PointF p0;
			PointF p2;
			PointF p1 = points[index];

			// Previous point
			if(index == 0)
			{
				// Wrap around
				p0 = points[points.Length - 1];
			}
			else
			{
				p0 = points[index - 1];
			}

			// Subsequent point
			if(index == points.Length - 1)
			{
				// Wrap around
				p2 = points[0];
			}
			else
			{
				p2 = points[index + 1];
			}
			
			// The point is rounded toward the midpoint of its two neighbours, which lies on the
			// inner side of a convex outline. For example, p1.X=10.6 with a neighbour midpoint of
			// 8 floors to 10, staying inside the path rather than on its edge.
			PointF midpoint = new PointF((p0.X + p2.X) / 2, (p0.Y + p2.Y) / 2);

			if(p1.X > midpoint.X)
			{
				p.X =(int) Math.Floor((double)p1.X);
			}
			else
			{
				p.X = (int) Math.Ceiling((double)p1.X);
			}
			if(p1.Y > midpoint.Y)
			{
				p.Y = (int) Math.Floor((double)p1.Y);
			}
			else
			{
				p.Y = (int) Math.Ceiling((double)p1.Y);
			}

			return p;
		}

		#endregion

		#region HitTest Events

		/// <summary>
		/// Occurs when a chart item is about to be drawn.
		/// </summary>
		/// <remarks>
		/// Handle this event to customize the appearance of individual chart items (e.g. a <see cref="DataPoint"/>,
		/// a tick marks on an axis, <see cref="Caption"/>, etc).  Properties of the <see cref="ChartDrawItemEventArgs"/> 
		/// can be used to determine what the current item is, as well as supporting functionality such as drawing text or measuring text.
		/// <see cref="ChartDrawItemEventArgs"/> also includes <see cref="ChartDrawItemEventArgs.UnscaledRectangle"/>, which specifies a rectangle
		/// in 96 dpi image units that will be scaled upon image generation.
		/// </remarks>
		public event ChartDrawItemEventHandler ChartDrawItem
		{
			add
			{
				// Handlers are stored on the renderer, not on this control.
				renderCS.ChartDrawItem += value;
			}
			remove
			{
				renderCS.ChartDrawItem -= value;
			}
		}

		#endregion

		#endregion

		#endregion

		#region Composite Chart

		[LocalizedDescription("SR_20053_4"), PersistenceMode(PersistenceMode.InnerProperty), EditorAttribute("Infragistics.UltraChart.Resources.Editor.SeriesCollectionEditor, Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor)), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public SeriesCollection Series
		{
			get
			{
				return this.CompositeChart.Series;
			}
		}		

		[LocalizedDescription("SR_20053_5"), TypeConverter(typeof(ExpandableObjectConverter)), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), PersistenceMode(PersistenceMode.InnerProperty)]
		public CompositeChartAppearance CompositeChart
		{
			get
			{
				return _CompositeChart;
			}
			set
			{
				// A null value is ignored and the current appearance is kept.
				if(value == null)
					return;
				// The appearance is bound to this chart before it is stored.
				value.SetComponent( this );				
				_CompositeChart = value;
			}
		}
		#endregion //Composite Chart

		public virtual void BringToFront()
		{
			base.BringToFront();
			// The tooltip is brought forward too, so it stays above the chart.
			if (tooltip != null)
				tooltip.BringToFront();
		}
		#region PointChart3D
		[LocalizedDescription("SR_20062_54"), TypeConverter(typeof(ExpandableObjectConverter)), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), PersistenceMode(PersistenceMode.InnerProperty)]
		public PointChart3DAppearance PointChart3D
		{
			get
			{
				return (PointChart3DAppearance)this.chartTypeAppearance[42];
			}
			set
			{
				// Null resets to a fresh appearance. Slot 42 holds this chart type's appearance,
				// and the layer cache is invalidated to redraw.
				if(value == null)
					value = new PointChart3DAppearance(this);
				this.chartTypeAppearance[42] = value;
				this.chartTypeAppearance[42].SetComponent(this);
				((IChartComponent)this).Invalidate(CacheLevel.LayerLevelCache);
			}
		}

		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializePointChart3D()
		{
			return PointChart3D.ShouldSerialize();
		}

		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		public virtual void ResetPointChart3D()
		{
			PointChart3D.Reset();
		}
		#endregion //PointChart3D

		#region FunnelChart

		[LocalizedDescription("SR_20062_47"), TypeConverter(typeof(ExpandableObjectConverter)), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), PersistenceMode(PersistenceMode.InnerProperty)]
		public FunnelChartAppearance FunnelChart
		{
			get
			{
				return (FunnelChartAppearance)this.chartTypeAppearance[44];
			}
			set
			{
				// Null resets to a fresh appearance stored in slot 44.
				if(value == null)
					value = new FunnelChartAppearance(this);
				this.chartTypeAppearance[44]  = value;
				value.SetComponent(this);
				((IChartComponent)this).Invalidate(CacheLevel.LayerLevelCache);
			}
		}

		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializeFunnelChart()
		{
			return this.FunnelChart.ShouldSerialize();
		}

		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		public virtual void ResetFunnelChart()
		{
			this.FunnelChart.Reset();
		}
		#endregion //FunnelChart

		#region FunnelChart3D
		[LocalizedDescription("SR_20062_48"), TypeConverter(typeof(ExpandableObjectConverter)), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), PersistenceMode(PersistenceMode.InnerProperty)]
		public Funnel3DAppearance FunnelChart3D
		{
			get
			{
				return (Funnel3DAppearance)this.chartTypeAppearance[45];
			}
			set
			{
				// Null resets to a fresh appearance stored in slot 45.
				if(value == null)
					value = new Funnel3DAppearance(this);
				this.chartTypeAppearance[45] = value;
				this.chartTypeAppearance[45].SetComponent(this);
				((IChartComponent)this).Invalidate(CacheLevel.LayerLevelCache);
			}
		}

		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializeFunnelChart3D()
		{
			return this.FunnelChart3D.ShouldSerialize();
		}

		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		public virtual void ResetFunnelChart3D()
		{
			this.FunnelChart3D.Reset();
		}
		#endregion //FunnelChart3D

		#region PyramidChart

		[LocalizedDescription("SR_20062_49"), TypeConverter(typeof(ExpandableObjectConverter)), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), PersistenceMode(PersistenceMode.InnerProperty)]
		public PyramidChartAppearance PyramidChart
		{
			get
			{
				return (PyramidChartAppearance)this.chartTypeAppearance[46];
			}
			set
			{
				// Null resets to a fresh appearance stored in slot 46.
				if(value == null)
					value = new PyramidChartAppearance(this);
				this.chartTypeAppearance[46]  = value;
				this.chartTypeAppearance[46].SetComponent(this);
				((IChartComponent)this).Invalidate(CacheLevel.LayerLevelCache);
			}
		}

		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializePyramidChart()
		{
			return this.PyramidChart.ShouldSerialize();
		}

		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		public virtual void ResetPyramidChart()
		{
			this.PyramidChart.Reset();
		}
		#endregion //PyramidChart

		#region PyramidChart3D
		[LocalizedDescription("SR_20062_50"), TypeConverter(typeof(ExpandableObjectConverter)), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), PersistenceMode(PersistenceMode.InnerProperty)]
		public Pyramid3DAppearance PyramidChart3D
		{
			get
			{
				return (Pyramid3DAppearance)this.chartTypeAppearance[47];
			}
			set
			{
				// Null resets to a fresh appearance stored in slot 47.
				if(value == null)
					value = new Pyramid3DAppearance(this);
				this.chartTypeAppearance[47] = value;
				this.chartTypeAppearance[47].SetComponent(this);
				((IChartComponent)this).Invalidate(CacheLevel.LayerLevelCache);
			}
		}

		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializePyramidChart3D()
		{
			return this.PyramidChart3D.ShouldSerialize();
		}

		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		public virtual void ResetPyramidChart3D()
		{
			this.PyramidChart3D.Reset();
		}
		#endregion //PyramidChart3D
		#region Cone3DChart

		[LocalizedDescription("SR_20062_51"), TypeConverter(typeof(ExpandableObjectConverter)), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), PersistenceMode(PersistenceMode.InnerProperty)]
		public Cone3DAppearance ConeChart3D
		{
			get
			{
				return (Cone3DAppearance)this.chartTypeAppearance[48];
			}
			set
			{
				// Null resets to a fresh appearance stored in slot 48.
				if(value == null)
					value = new Cone3DAppearance(this);
				this.chartTypeAppearance[48] = value;
				this.chartTypeAppearance[48].SetComponent(this);
				((IChartComponent)this).Invalidate(CacheLevel.LayerLevelCache);
			}
		}

		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializeConeChart3D()
		{
			return this.ConeChart3D.ShouldSerialize();
		}

		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		public virtual void ResetConeChart3D()
		{
			this.ConeChart3D.Reset();
		}
		#endregion //Cone3DChart

		#region SaveTo

		/// <summary>
		/// Saves the chart using the specified stream, rendering type constant (if applicable) and image format constant (if applicable).
		/// </summary>
		/// <param name="stream">The stream to save the chart to.</param>
		/// <param name="renderingType">The rendering type of the chart</param>
		public virtual void SaveTo(System.IO.Stream stream, Infragistics.UltraChart.Shared.Styles.RenderingType renderingType)
		{
			#region Dirty Flag

			// back up the dirty flag
			bool dirtyStore = this.chartCore.Dirty;

			#endregion //Dirty Flag

			switch ( renderingType )
			{
				case RenderingType.Flash:
					// Rendering is locked on the renderer because the Flash and SVG containers are
					// set on it and read by IChartComponent.RenderingType. They must be cleared
					// before another render sees them.
					lock(this.renderCS)
					{
						this.renderCS.FlashContainer = new Infragistics.UltraChart.Render.FlashContainer();

						this.renderCS.FlashContainer.CreateFile(null, this, this.Width, this.Height, null);

						this.renderCS.RenderChart( this.Scene, this.Width, this.Height);

						// The Flash output is written to the stream only when the file is closed,
						// after rendering.
						this.renderCS.FlashContainer.CloseFile( stream, this );

						this.renderCS.FlashContainer = null;
					}
					break;
				case RenderingType.Svg:
					lock(this.renderCS)
					{
						this.renderCS.SvgContainer = new Infragistics.UltraChart.Render.SvgContainer();

						this.renderCS.SvgContainer.CreateFile(stream, null, this, this.Width, this.Height, null, null);
						
						this.renderCS.RenderChart( this.Scene, this.Width, this.Height);
						
						this.renderCS.SvgContainer.CloseFile(false);
						this.renderCS.SvgContainer = null;
					}
					break;
				case RenderingType.Image:
				default:
					// Image output, and any unknown rendering type, is saved as a BMP through the
					// image overload.
					SaveTo(stream, System.Drawing.Imaging.ImageFormat.Bmp);
					break;
			}

			// Restore dirty flag
			this.chartCore.Dirty = dirtyStore;
		}

		/// <summary>
		/// Saves the chart using the specified stream, format and image size constant.
		/// </summary>
		/// <param name="stream">The stream to save the chart to.</param>
		/// <param name="format">The format of the image to render.</param>
		/// <param name="imageSize">The size of the chart to render.</param>
		/// <param name="resolution">The DPI of the image to render.</param>
		public virtual void SaveTo(System.IO.Stream stream, System.Drawing.Imaging.ImageFormat format,
			System.Drawing.Size imageSize, System.Drawing.SizeF resolution)
		{
			this.SuspendLayout();

			// Update the ChartCore's size to the image...
			this.chartCore.SetSize(imageSize.Width, imageSize.Height);
			this.chartCore.DrawChart();

			// Paint the chart's primitives to the image
			this.renderCS.RenderChart(this.chartCore.SceneGraph, imageSize, resolution);

			// Save the chart now and restore the previous size of the ChartCore...		
			this.renderCS.GetImage().Save(stream, format);
			// The core's size is restored to the control's own size after saving.
			this.chartCore.SetSize( this.Width, this.Height );
			
			this.ResumeLayout();
		}


		Infragistics.UltraChart.Shared.Styles.RenderingType IChartComponent.RenderingType
		{
			get
			{
				// The rendering type is inferred from which container is set during a SaveTo call.
				// Outside a SaveTo call it is always Image.
				if(renderCS != null)
				{
					if(renderCS.FlashContainer != null)
					{
						return RenderingType.Flash;
					}
					else if(renderCS.SvgContainer != null)
					{
						return RenderingType.Svg;
					}
				}
				return RenderingType.Image;
			}
		}
		#endregion //SaveTo
		#region SmoothingMode

		/// <summary>
		/// Gets or sets the smoothing mode that will be used. 
		/// </summary>
		/// <seealso cref="System.Drawing.Graphics.SmoothingMode"/>
		[DefaultValue(SmoothingMode.AntiAlias), LocalizedDescription("SR_20063_19")]
		public virtual System.Drawing.Drawing2D.SmoothingMode SmoothingMode
		{
			get
			{
				return _SmoothingMode;
			}
			set
			{
				_SmoothingMode = value;
				// The layers are redrawn so the new mode takes effect.
				InvalidateLayers();
			}
		}

		#endregion //SmoothingMode
	}


}
