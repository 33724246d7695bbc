using System;
using Infragistics.UltraChart.Core;
using Infragistics.UltraChart.Core.Layout;
using System.ComponentModel;
using System.Drawing.Design;
using Infragistics.UltraChart.Shared.Styles;
using System.Web.UI;
using Infragistics.UltraChart.Resources.Serializers;
using Infragistics.UltraChart.Resources.Serializers.ResourceAppearances;

namespace Infragistics.UltraChart.Resources.Appearance
{
	/// <summary>
	/// Summary description for EmptyAppearanceCollection.
	/// </summary>
	[ Editor( "Infragistics.UltraChart.Resources.Editor.EmptyAppearanceCollectionEditor, Infragistics.Win.UltraChart.v6.3.Design, Version=6.3.20063.53, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof( UITypeEditor ) ) ]
	public class EmptyAppearanceCollection : ChartCollectionBase
	{
		/// <summary>
		/// Creates a new instance of the EmptyAppearanceCollection
		/// </summary>
		public EmptyAppearanceCollection() : this( null )
		{
		}

		/// <summary>
		/// Creates a new instance of the EmptyAppearanceCollection
		/// </summary>
		/// <param name="chartComponent"></param>
		public EmptyAppearanceCollection( IChartComponent chartComponent ) : base( chartComponent )
		{
		}

		#region Add

		/// <summary>
		/// Adds the specified item to the end of the collection.
		/// </summary>
		/// <param name="item">The <see cref="EmptyAppearance"/> to add to the collection.</param>
		/// <returns>The index within the collection at which the item was added.</returns>
		public virtual int Add( EmptyAppearance item )
		{
			// Returns the index reported by the base AddItem.
			return this.AddItem( item );
		}

		#endregion // Add

		#region Indexer

		/// <summary>
		/// Provides access to the elements of the collection by index.
		/// </summary>
		/// <param name="index">The index at which the item to access or assign is located.</param>
		/// <returns>The <see cref="EmptyAppearance"/> at the specified position.</returns>
		/// <exception cref="System.ArgumentOutOfRangeException">The supplied index is not within the boundaries of the collection.</exception>
		public EmptyAppearance this[ int index ] 
		{
			get
			{
				// Because "as" is used, a stored item that is not an EmptyAppearance comes back as
				// null rather than throwing.
				return this.GetItem( index ) as EmptyAppearance;
			}
			set
			{
				// Storage and range handling are left to the base SetItem.
				this.SetItem( index, value );
			}
		}

		#endregion // Indexer
		
		#region FromKey

		/// <summary>
		/// Returns an item from the collection based an its <see cref="EmptyAppearance.Key"/>
		/// </summary>
		/// <param name="key">The key of the item to retrieve</param>
		/// <returns>If no item exitsts with the specified key, null is returned.</returns>
		public virtual EmptyAppearance FromKey( string key )
		{
			// Returns the first match, so if several items share a key, the later ones cannot be
			// reached this way.
			foreach ( EmptyAppearance item in this )
			{
				// The string == operator compares ordinally and is case-sensitive. A null key
				// matches the first item whose Key is null.
				if ( item.Key == key )
					return item;
			}
			// Returns null when nothing matches, including when the collection is empty.
			return null;
		}

		#endregion // FromKey
	}
}
