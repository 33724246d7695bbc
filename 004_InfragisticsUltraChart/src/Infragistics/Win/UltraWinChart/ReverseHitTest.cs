/*
 * Carries one hit-test result: a primitive, the hull points outlining it, a center derived from
 * that hull, and an exclusive point that the chart's ResolveExclusivePoint later sets to a pixel
 * where that primitive itself is found.
 */
namespace Infragistics.Win.UltraWinChart
{
	using Infragistics.UltraChart.Core;
	using Infragistics.UltraChart.Core.Primitives;
	
	public class ReverseHitTest
	{
		private System.Drawing.Point[] _Hull;

		private Primitive _Primitive;
		private System.Drawing.Point _Center = new System.Drawing.Point();
		private System.Drawing.Point _ExclusivePoint = new System.Drawing.Point();
		
		public ReverseHitTest(System.Drawing.Point[] hull, Primitive p)
		{
			Primitive = p;
			Hull = hull;
		}

		public System.Drawing.Point[] Hull
		{
			get
			{
				return _Hull;
			}
			set
			{
				_Hull = value;
				// The center is the integer average of the hull points. For example, (0,0) and
				// (4,2) give (2,1). It is computed afresh each time Hull is set.
				_Center = new System.Drawing.Point();
				// A null or empty hull leaves Center at (0,0), which equals Point.Empty, and
				// ResolveExclusivePoint treats that as having no center.
				if(_Hull != null && _Hull.Length > 0)
				{
					foreach(System.Drawing.Point p in _Hull)
					{
						_Center.X += p.X;
						_Center.Y += p.Y;
					}
					_Center.X /= _Hull.Length;
					_Center.Y /= _Hull.Length;
				}
			}
		}

		public Primitive Primitive
		{
			get
			{
				return _Primitive;
			}
			set
			{
				_Primitive = value;
			}
		}

		public System.Drawing.Point Center
		{
			get
			{
				return _Center;
			}
			// A Center set here lasts only until Hull is next assigned, which recomputes it.
			set
			{
				_Center = value;
			}
		}

		public System.Drawing.Point ExclusivePoint
		{
			get
			{
				return _ExclusivePoint;
			}
			set
			{
				_ExclusivePoint = value;
			}
		}
	}
}
