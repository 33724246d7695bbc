using System.Windows.Forms;

using Infragistics.Win.UltraWinDock;

namespace Infragistics.Win
{
    /// <summary>
    /// Extends Infragistics.Win.IGPanel.
    /// </summary>
    internal class IGPanelEx : IGPanel, Infragistics.Win.UltraWinDock.IDockingArea
    {
        /// <summary>
        /// Serialized only when it differs from the default, which ranks 50 above the vertical
        /// unpinned tab area.
        /// </summary>
        private int dockPriorityLevel = DockPriorityLevelDefault;



        /// <summary>
        /// Initializes a new <see cref="IGPanelEx"/>.
        /// </summary>
        public IGPanelEx()
        {
        }



        /// <summary>
        /// Returns or sets the priority level the panel reports as a docking area.
        /// Changing the value causes the parent to perform a layout.
        /// </summary>
        public virtual int DockPriorityLevel
        {
            get { return this.dockPriorityLevel; }

            set
            {
                if (this.dockPriorityLevel != value)
                {
                    this.dockPriorityLevel = value;

                    // Layout is requested only when there is a parent. A SecurityException from
                    // PerformLayout is swallowed, so the new value is still stored.
                    try
                    {
                        if (this.Parent != null)
                            this.Parent.PerformLayout(this, "DockPriorityLevel");
                    }
                    catch (System.Security.SecurityException)
                    {
                    }
                }
            }
        }


        /// <summary>
        /// Determines when the property <see cref="DockPriorityLevel"/> needs to be serialized.
        /// </summary>
        protected virtual bool ShouldSerializeDockPriorityLevel()
        {
            return this.DockPriorityLevel != DockPriorityLevelDefault;
        }


        /// <summary>
        /// Resets the property <see cref="DockPriorityLevel"/>.
        /// </summary>
        public void ResetDockPriorityLevel()
        {
            this.DockPriorityLevel = DockPriorityLevelDefault;
        }


        int IDockingArea.PriorityLevel
        {
            get { return this.DockPriorityLevel; }
        }


        /// <summary>
        /// Offset from the dock manager's vertical unpinned tab area priority, so this panel is
        /// ordered relative to that area.
        /// </summary>
        private static readonly int DockPriorityLevelDefault = Infragistics.Win.UltraWinDock.DockingAreaManager.PRIORITY_LEVEL_UNPINNED_TAB_AREA_VERTICAL + 50;
    }
}
