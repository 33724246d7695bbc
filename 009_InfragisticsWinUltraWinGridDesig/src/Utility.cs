using System;
using System.Data;
using System.Reflection;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;

namespace Infragistics.Win.UltraWinGrid.Design
{
	/// <summary>
	/// Helpers shared by the designer pages: check states, band names, and copying a grid's
	/// display layout onto another grid.
	/// </summary>
	internal sealed class Utility
	{
		private Utility()
		{
		}

		#region CheckStateFromBool / BoolFromCheckState

		internal static CheckState CheckStateFromBool( bool value )
		{
			return value ? CheckState.Checked : CheckState.Unchecked;
		}

		internal static bool BoolFromCheckState( CheckState checkState )
		{
			// Indeterminate counts as not checked.
			return checkState == CheckState.Checked;
		}

		#endregion // CheckStateFromBool / BoolFromCheckState

		#region FormatBandDisplayName

		/// <summary>
		/// The name a band is shown by, e.g. "Orders (Band 1)"; a band without a key shows as "Band 1".
		/// </summary>
		internal static string FormatBandDisplayName( UltraGridBand band )
		{
			if ( null == band.Key || band.Key.Length == 0 )
				return "Band " + band.Index.ToString( );

			return string.Format( "{0} (Band {1})", band.Key, band.Index );
		}

		#endregion // FormatBandDisplayName

		#region DoesGridHaveDataStructure

		/// <summary>
		/// True when the grid has a root band with at least one column, i.e. its data source
		/// has given it a structure to show.
		/// </summary>
		internal static bool DoesGridHaveDataStructure( UltraGridBase grid )
		{
			return null != grid &&
				grid.DisplayLayout.Bands.Count > 0 &&
				grid.DisplayLayout.Bands[ 0 ].Columns.Count > 0;
		}

		#endregion // DoesGridHaveDataStructure

		#region CopyDisplayLayout

		/// <summary>
		/// Copies the display settings of the source grid's layout onto the destination grid's
		/// layout: the layout's own settings and its override, and (with PropertyCategories.Bands)
		/// each band's settings, override and column headers, matched by key.
		/// </summary>
		internal static void CopyDisplayLayout( UltraGridBase source, UltraGridBase destination, PropertyCategories categories )
		{
			UltraGridLayout src = source.DisplayLayout;
			UltraGridLayout dst = destination.DisplayLayout;

			dst.AutoFitStyle = src.AutoFitStyle;
			dst.ScrollBounds = src.ScrollBounds;
			dst.ScrollStyle = src.ScrollStyle;
			dst.ViewStyleBand = src.ViewStyleBand;
			dst.UseFixedHeaders = src.UseFixedHeaders;
			dst.MaxRowScrollRegions = src.MaxRowScrollRegions;
			dst.MaxColScrollRegions = src.MaxColScrollRegions;
			dst.GroupByBox.Hidden = src.GroupByBox.Hidden;
			dst.AddNewBox.Hidden = src.AddNewBox.Hidden;
			dst.EmptyRowSettings.ShowEmptyRows = src.EmptyRowSettings.ShowEmptyRows;
			dst.EmptyRowSettings.Style = src.EmptyRowSettings.Style;
			CopyOverride( src.Override, dst.Override );

			if ( 0 == ( categories & PropertyCategories.Bands ) )
				return;

			foreach ( UltraGridBand srcBand in src.Bands )
			{
				UltraGridBand dstBand = FindByKey( dst.Bands, srcBand.Key, srcBand.Index ) as UltraGridBand;
				if ( null == dstBand )
					continue;

				dstBand.CardView = srcBand.CardView;
				dstBand.ScrollTipField = srcBand.ScrollTipField;
				CopyOverride( srcBand.Override, dstBand.Override );

				foreach ( UltraGridColumn srcColumn in srcBand.Columns )
				{
					UltraGridColumn dstColumn = FindByKey( dstBand.Columns, srcColumn.Key, srcColumn.Index ) as UltraGridColumn;
					if ( null == dstColumn )
						continue;

					dstColumn.Header.Fixed = srcColumn.Header.Fixed;
					dstColumn.Header.VisiblePosition = srcColumn.Header.VisiblePosition;
					dstColumn.Width = srcColumn.Width;
				}
			}
		}

		// Every setting of an override is a value (an enum or a number), so each readable and
		// writable one is copied as it is.
		private static void CopyOverride( UltraGridOverride src, UltraGridOverride dst )
		{
			foreach ( PropertyInfo property in typeof( UltraGridOverride ).GetProperties( BindingFlags.Public | BindingFlags.Instance ) )
			{
				if ( property.CanRead && property.CanWrite && property.PropertyType.IsValueType &&
					property.GetIndexParameters( ).Length == 0 )
					property.SetValue( dst, property.GetValue( src, null ), null );
			}
		}

		// By key when the item has one, else by position.
		private static object FindByKey( System.Collections.IEnumerable items, string key, int index )
		{
			int i = 0;
			object atIndex = null;
			foreach ( object item in items )
			{
				string itemKey = item is UltraGridBand ? ((UltraGridBand)item).Key : ((UltraGridColumn)item).Key;
				if ( null != key && key.Length > 0 && key == itemKey )
					return item;
				if ( i++ == index )
					atIndex = item;
			}

			return ( null == key || key.Length == 0 ) ? atIndex : null;
		}

		#endregion // CopyDisplayLayout

		#region SetupPreviewGridFromGrid

		/// <summary>
		/// Gives the destination grid the source grid's data and display layout. With
		/// useCopyOfData a DataSet or DataTable is copied first, so what the user does in the
		/// destination grid (the preview) never touches the designed grid's data.
		/// </summary>
		internal static void SetupPreviewGridFromGrid( UltraGridBase destination, UltraGridBase source, bool useCopyOfData )
		{
			object dataSource = source.DataSource;

			if ( useCopyOfData )
			{
				if ( dataSource is DataSet )
					dataSource = ((DataSet)dataSource).Copy( );
				else if ( dataSource is DataTable )
					dataSource = ((DataTable)dataSource).Copy( );
			}

			destination.SetDataBinding( dataSource, source.DataMember );

			CopyDisplayLayout( source, destination, PropertyCategories.All );
		}

		#endregion // SetupPreviewGridFromGrid
	}
}
