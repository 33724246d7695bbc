// Stand-in for the chart core's wrap, stagger and rotate axis-label layout behaviours
// (Infragistics.UltraChart.Resources.Appearance; not to be had here).
namespace Infragistics.UltraChart.Resources.Appearance
{
	using System;
	using System.Drawing;
	using Infragistics.UltraChart.Core;
	using Infragistics.UltraChart.Core.Layers;
	using Infragistics.UltraChart.Resources;
	using Infragistics.UltraChart.Shared.Styles;

	/// <summary>Lets the labels wrap onto more lines.</summary>
	public class WrapTextAxisLabelLayoutBehavior : AxisLabelLayoutBehavior
	{
		public WrapTextAxisLabelLayoutBehavior() : this(null) { }
		public WrapTextAxisLabelLayoutBehavior(IChartComponent chartComponent) : base(chartComponent) { }
		/// <summary>
		/// This Apply, like the stagger and rotate ones below, changes every label whatever
		/// UseOnlyToPreventCollisions holds. In UltraChart, when that flag is set, the behaviour is
		/// applied only if the labels collide.
		/// </summary>
		public override bool Apply(Rectangle bounds, IAdvanceAxis axis, AxisAppearance axisApp, AxisLabelInfoCollection labels, out Rectangle boundsUsed)
		{
			foreach (AxisLabelInfo l in labels)
				if (l.TextPrimitive != null) { l.TextPrimitive.labelStyle = l.TextPrimitive.labelStyle.Clone(); l.TextPrimitive.labelStyle.WrapText = true; }
			boundsUsed = bounds;
			return true;
		}
		protected override AxisLabelLayoutBehavior OnClone() { WrapTextAxisLabelLayoutBehavior b = new WrapTextAxisLabelLayoutBehavior(ChartComponent); b.Enabled = Enabled; b.EnableRollback = EnableRollback; b.UseOnlyToPreventCollisions = UseOnlyToPreventCollisions; return b; }
		public override string ToString() { return "Wrap Text Behavior"; }
	}

	/// <summary>Puts every other label on a second row.</summary>
	public class StaggerAxisLabelLayoutBehavior : AxisLabelLayoutBehavior
	{
		public StaggerAxisLabelLayoutBehavior() : this(null) { }
		public StaggerAxisLabelLayoutBehavior(IChartComponent chartComponent) : base(chartComponent) { }
		public override bool Apply(Rectangle bounds, IAdvanceAxis axis, AxisAppearance axisApp, AxisLabelInfoCollection labels, out Rectangle boundsUsed)
		{
			Axis layer = axis as Axis;
			bool vertical = layer != null && (0x00010000 & layer.drawingStyle) > 0;
			for (int i = 0; i < labels.Count; i++)
			{
				Infragistics.UltraChart.Core.Primitives.Text t = labels[i].TextPrimitive;
				if (t == null) continue;
				if (vertical) { t.bounds.Width = t.bounds.Width / 2; if (i % 2 == 0) t.bounds.X += t.bounds.Width; }
				else { t.bounds.Height = t.bounds.Height / 2; if (i % 2 == 1) t.bounds.Y += t.bounds.Height; t.bounds.Inflate(t.bounds.Width / 2, 0); }
			}
			boundsUsed = bounds;
			return true;
		}
		protected override AxisLabelLayoutBehavior OnClone() { StaggerAxisLabelLayoutBehavior b = new StaggerAxisLabelLayoutBehavior(ChartComponent); b.Enabled = Enabled; b.EnableRollback = EnableRollback; b.UseOnlyToPreventCollisions = UseOnlyToPreventCollisions; return b; }
		public override string ToString() { return "Stagger Behavior"; }
	}

	/// <summary>Turns the labels by an angle.</summary>
	public class RotateAxisLabelLayoutBehavior : AxisLabelLayoutBehavior
	{
		private int _RotationAngle = 45;
		public RotateAxisLabelLayoutBehavior() : this(null) { }
		public RotateAxisLabelLayoutBehavior(IChartComponent chartComponent) : base(chartComponent) { }
		public int RotationAngle { get { return _RotationAngle; } set { _RotationAngle = value; Invalidate(); } }
		public override bool Apply(Rectangle bounds, IAdvanceAxis axis, AxisAppearance axisApp, AxisLabelInfoCollection labels, out Rectangle boundsUsed)
		{
			foreach (AxisLabelInfo l in labels)
				if (l.TextPrimitive != null) { l.TextPrimitive.labelStyle = l.TextPrimitive.labelStyle.Clone(); l.TextPrimitive.labelStyle.Orientation = TextOrientation.Custom; l.TextPrimitive.labelStyle.RotationAngle = _RotationAngle; }
			boundsUsed = bounds;
			return true;
		}
		protected override AxisLabelLayoutBehavior OnClone() { RotateAxisLabelLayoutBehavior b = new RotateAxisLabelLayoutBehavior(ChartComponent); b.Enabled = Enabled; b.EnableRollback = EnableRollback; b.UseOnlyToPreventCollisions = UseOnlyToPreventCollisions; b.RotationAngle = RotationAngle; return b; }
		public override string ToString() { return "Rotate Behavior"; }
	}
}
