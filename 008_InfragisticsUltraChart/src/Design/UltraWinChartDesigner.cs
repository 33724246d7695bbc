/*
 * Provides design-time support for a chart component, plus small message-box and list helpers. The
 * designer creates a layout wizard and a chart wizard when it is constructed. It hides from the
 * property grid each property whose name appears in the component's own GetComponentInfo list. It
 * also adds two verbs that open those wizards on the component being designed. MessageBox wraps
 * the Windows Forms message box, and Util has static routines that refresh a list box, refill an
 * item list and list the browsable values of an enum.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.Collections;
using System.ComponentModel.Design;
using Infragistics.UltraChart.Resources;
using System.Reflection;

namespace Infragistics.UltraChart.Design
{
    public class UltraWinChartDesigner : ControlDesigner
    {
        #region public UltraWinChartDesigner()
        public UltraWinChartDesigner()
        {

            Wizard = Infragistics.UltraChart.Resources.Editor.LayoutWizard.Create();
            ChartWiz = ChartWizard.Create();
        }
        #endregion

        #region protected override void PostFilterProperties(IDictionary properties)
        /// <summary>
        /// The component must implement IChartComponent and return an ArrayList or null from
        /// GetComponentInfo, or the casts throw. Each listed item's ToString text is treated as a
        /// property name and removed when present, so the grid no longer shows that property.
        /// </summary>
        protected override void PostFilterProperties(IDictionary properties)
        {
            ArrayList aryCompInfo = (ArrayList)((IChartComponent)Component).GetComponentInfo();
            if(aryCompInfo != null)
            {
                foreach (object item in aryCompInfo)
                {
                    if (properties.Contains(item.ToString()))
                            properties.Remove(item.ToString());
                }
            }
            base.PostFilterProperties( properties);
        }
        #endregion

        #region public override DesignerVerbCollection Verbs

        /// <summary>
        /// A new collection is built on each read: the base verbs come first, then the chart wizard
        /// verb and the layout wizard verb, whose captions come from the localized string provider.
        /// </summary>
        public override System.ComponentModel.Design.DesignerVerbCollection Verbs {
            get {
                System.ComponentModel.Design.DesignerVerbCollection mi = new System.ComponentModel.Design.DesignerVerbCollection();
                mi.AddRange(base.Verbs);
                mi.Add(new System.ComponentModel.Design.DesignerVerb(Infragistics.Win.UltraWinChart.SRProvider.GetString("Verb_ChartWizard"), new EventHandler(this.VerbChartWiz)));
                mi.Add(new System.ComponentModel.Design.DesignerVerb(Infragistics.Win.UltraWinChart.SRProvider.GetString("Verb_LayoutWizard"), new EventHandler(this.SaveLoadLayout)));
                return mi;
            }
        }
        #endregion

        #region public void SaveLoadLayout(object o, EventArgs e)
        public void SaveLoadLayout(object o, EventArgs e)
        {
            if (Wizard != null)
            {
                // The wizard is pointed at the designed component just before it is shown, so it
                // always works on the current component.
                Wizard.Component = Component;
                Wizard.Show();
            }
        }
        #endregion

        #region public void VerbChartWiz(object o, EventArgs e)
        public void VerbChartWiz(object o, EventArgs e)
        {
            // A fresh chart wizard replaces the one made in the constructor on every call; if
            // Create yields null, nothing is shown.
            ChartWiz = ChartWizard.Create();
            if (ChartWiz != null)
            {
                ChartWiz.ShowDialog(this.Component);
            }
        }
        #endregion

        #region private Infragistics.UltraChart.Resources.Editor.LayoutWizard Wizard

        private Infragistics.UltraChart.Resources.Editor.LayoutWizard Wizard;
        private ChartWizard ChartWiz;
        #endregion
    }

    #region public class MessageBox

    public class MessageBox
    {
        public bool MessageBoxYesNo(string message, string caption)
        {
            // Returns true only when the user picks Yes; the dialog title is looked up from the
            // string resources.
            if (System.Windows.Forms.MessageBox.Show(message, SR.GetString("SR_2039"), System.Windows.Forms.MessageBoxButtons.YesNo) == System.Windows.Forms.DialogResult.Yes)
                return true;
            else
                return false;
        }

        public void MessageBoxShow(string message, string caption)
        {
            System.Windows.Forms.MessageBox.Show(message, caption);
        }
    }

    #endregion 

    #region public class Util

    public class Util
    {
        /// <summary>
        /// Copies the items out, clears the list and adds them back, so every entry is redrawn from
        /// its object. The selection is then restored by reference, and a null selection stays
        /// unselected.
        /// </summary>
        public static void RefreshListBox(ListBox listBox)
        {
            object selectedItem = listBox.SelectedItem;
            object[] items = new object[listBox.Items.Count];
            listBox.Items.CopyTo( items, 0);
            listBox.Items.Clear();
            listBox.Items.AddRange( items);
            listBox.SelectedItem = selectedItem;
        }

        /// <summary>
        /// Clears items, then appends every value in order. For a ValueListItemsCollection the cast
        /// sends each value through that collection's own Add method rather than IList.Add.
        /// </summary>
        public static void PopulateItems( System.Collections.IList items, System.Collections.IList values)
        {
            items.Clear();

            if (items is Infragistics.Win.ValueListItemsCollection)
            {
                Infragistics.Win.ValueListItemsCollection valueListItems = ( Infragistics.Win.ValueListItemsCollection)items;
       
                foreach(object attrValue in values)
                {
                    valueListItems.Add(attrValue);
                }
            }
            else
            {
                foreach(object attrValue in values)
                {
                    items.Add(attrValue);
                }
            }
        }

        /// <summary>
        /// Adds the value of each member of enumType to items, skipping members marked with
        /// CompositeChartBrowsableAttribute. The fields are static, so GetValue ignores the
        /// enumType argument it is passed.
        /// </summary>
        public static void AddEnumValues(Type enumType, Infragistics.Win.ValueListItemsCollection items)
        {
            Array values = Enum.GetValues(enumType);

            // The set of name/value pairs in an enumeration can't exclude
            // non-display items, so we need to iterate through the fields
            // to weed them out.
            FieldInfo[] fields = enumType.GetFields();

            foreach(FieldInfo field in fields)
            {
                Type iterType = field.FieldType;
                if ( iterType == enumType )
                {
                    // Ignore fields flagged as composite chart only.
                    object[] attrs = field.GetCustomAttributes( typeof( Infragistics.UltraChart.Resources.Editor.CompositeChartBrowsableAttribute), false );
                    if (attrs.Length > 0)
                        continue;

                    // Only fields of the enumeration type itself get here;
                    // the underlying value field is skipped.
                    items.Add(field.GetValue(enumType));
                }
            }
        }
    }
    #endregion
}
