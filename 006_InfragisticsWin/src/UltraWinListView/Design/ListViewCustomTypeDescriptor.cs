/*
 * Type descriptors that trim what a property grid shows for a list view and its items. Both wrap
 * the object through CustomTypeDescriptorAdapter and change only which property descriptors come
 * back. The list view descriptor keeps only properties whose ComponentType is exactly
 * UltraListView and drops a fixed set of item, column, selection and view-settings names. The item
 * descriptor hides SubItems.
 */
namespace Infragistics.Win.UltraWinListView.Design
{
    using System;
    using System.ComponentModel;
    using System.Collections;
    using System.Windows.Forms;
    using System.Windows.Forms.Design;
    using Infragistics.Win;
    using Infragistics.Win.UltraWinListView;

    internal class ListViewCustomTypeDescriptor : Infragistics.Shared.CustomTypeDescriptorAdapter
    {
        internal ListViewCustomTypeDescriptor(UltraListView listView)
            : base(listView)
        {
        }

        public override PropertyDescriptorCollection GetProperties(Attribute[] attributes)
        {
            // Both overloads pass through the same filter, so the results agree with or without
            // attributes.
            PropertyDescriptorCollection pds = base.GetProperties(attributes);
            return this.FilterProperties(pds);
        }

        public override PropertyDescriptorCollection GetProperties()
        {
            PropertyDescriptorCollection pds = base.GetProperties();
            return this.FilterProperties(pds);
        }

        private PropertyDescriptorCollection FilterProperties(PropertyDescriptorCollection pds)
        {
            ArrayList list = new ArrayList();

            foreach (PropertyDescriptor pd in pds)
            {
                // This is an exact type comparison, so any descriptor whose ComponentType is some
                // other type is dropped too. StartsWith removes every property whose name begins
                // with ViewSettings.
                if (pd.ComponentType == typeof(Infragistics.Win.UltraWinListView.UltraListView) 
                    && !pd.Name.Equals("Items")
                    && !pd.Name.Equals("ItemSettings")
                    && !pd.Name.Equals("MainColumn")
                    && !pd.Name.Equals("SelectedItem")
                    && !pd.Name.Equals("SubItemColumns")
                    && !pd.Name.StartsWith("ViewSettings")
                    )
                {
                    list.Add(pd);
                }
            }

            // Builds a new collection from the kept descriptors, so an empty input gives an empty
            // collection.
            return new PropertyDescriptorCollection((PropertyDescriptor[])list.ToArray(typeof(PropertyDescriptor)));
        }
    }

    internal class ListViewItemCustomTypeDescriptor : Infragistics.Shared.CustomTypeDescriptorAdapter
    {
        internal ListViewItemCustomTypeDescriptor(UltraListViewItem listViewItem)
            : base(listViewItem)
        {
        }

        protected override bool ShouldIncludeProperty(PropertyDescriptor propertyDescriptor, Attribute[] attributes)
        {
            // Returning false excludes SubItems, and every other property falls back to the
            // adapter's own test.
            if (propertyDescriptor.Name == "SubItems")
                return false;

            return base.ShouldIncludeProperty(propertyDescriptor, attributes);
        }
    }
}
