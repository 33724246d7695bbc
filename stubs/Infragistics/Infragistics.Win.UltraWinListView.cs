// Stand-in for the UltraWinListView part of the component suite's run-time (not to be had here):
// UltraListView over the WinForms ListView.
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinListView
{
    public enum UltraListViewStyle { List, Details, Icons, Tiles, Thumbnails }

    /// <summary>A list view (a WinForms ListView); its View maps to the WinForms view.</summary>
    [System.ComponentModel.Designer("Infragistics.Win.UltraWinListView.Design.UltraListViewDesigner, Infragistics.Win.v6.3.Design")]
    public class UltraListView : ListView, System.ComponentModel.ISupportInitialize
    {
        private UltraListViewStyle view = UltraListViewStyle.Details;
        // Details shows the items' text in the main column, as wide as the list (a WinForms list in Details view without a column draws no items)
        public UltraListView() { base.View = System.Windows.Forms.View.Details; FullRowSelect = true; Columns.Add(string.Empty, -2); }
        protected override void OnClientSizeChanged(System.EventArgs e) { base.OnClientSizeChanged(e); Columns[0].Width = -2; }
        public new UltraListViewStyle View
        {
            get { return view; }
            set
            {
                view = value;
                base.View = value == UltraListViewStyle.List ? System.Windows.Forms.View.List : value == UltraListViewStyle.Icons || value == UltraListViewStyle.Thumbnails ? System.Windows.Forms.View.LargeIcon : value == UltraListViewStyle.Tiles ? System.Windows.Forms.View.Tile : System.Windows.Forms.View.Details;
            }
        }
        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace Infragistics.Win.UltraWinListView
{
    /// <summary>An item of a list view (a WinForms ListViewItem).</summary>
    public class UltraListViewItem : ListViewItem
    {
        public UltraListViewItem() { }
        public UltraListViewItem(string text) : base(text) { }
    }
}

