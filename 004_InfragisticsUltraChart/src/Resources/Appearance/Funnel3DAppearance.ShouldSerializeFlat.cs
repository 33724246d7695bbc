/*
 * Tells the designer's property serializer to save Flat only when it is true, keeping it hidden
 * from editors.
 */
namespace Infragistics.UltraChart.Resources.Appearance
{
	using System.ComponentModel;

	public partial class Funnel3DAppearance
	{
		#region ShouldSerializeFlat
		[EditorBrowsableAttribute( EditorBrowsableState.Never )]
		protected virtual bool ShouldSerializeFlat()
		{
			return this.Flat != false;
		}
		#endregion ShouldSerializeFlat
	}
}
