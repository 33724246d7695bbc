using System;
using System.ComponentModel;

namespace Infragistics.Win.UltraWinTree.Design
{
	/// <summary>
	/// A node of the layout options tree for one enum property of a column set. Its children are the
	/// property's values; the one the column set holds is checked, and clicking another sets it.
	/// </summary>
	internal class PropertyNode : UltraTreeNode
	{
		internal const int PropertyImageIndex = 0;

		private PropertyDescriptor property;
		private UltraTreeColumnSet columnSet;

		public PropertyNode( PropertyDescriptor property, UltraTreeColumnSet columnSet, string key, string text ) : base( key, text )
		{
			this.property = property;
			this.columnSet = columnSet;
			this.ImageIndex = this.SelectedImageIndex = PropertyImageIndex;

			foreach ( object value in Enum.GetValues( property.PropertyType ) )
				this.Nodes.Add( new EnumPropertyValueNode( value ) );

			this.RefreshProperty();
		}

		/// <summary>
		/// The column set property the node shows.
		/// </summary>
		public PropertyDescriptor Property
		{
			get { return this.property; }
		}

		/// <summary>
		/// Checks the value node of the value the column set holds now.
		/// </summary>
		public void RefreshProperty()
		{
			object current = this.property.GetValue( this.columnSet );

			foreach ( EnumPropertyValueNode node in this.Nodes )
				node.IsCurrentValue = object.Equals( node.EnumValue, current );
		}

		/// <summary>
		/// Sets the value on the column set and checks its value node.
		/// </summary>
		public void SetValue( object value )
		{
			this.property.SetValue( this.columnSet, value );
			this.RefreshProperty();
		}

	}
}
