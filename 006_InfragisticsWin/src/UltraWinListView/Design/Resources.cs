using Infragistics.Shared;

/// <summary>
/// Class used to lookup the <see cref="Infragistics.Shared.ResourceCustomizer"/>
/// </summary>
internal class ResourceCustomizerLocator
{
    // define a static instance of the resource customizer
    internal static readonly ResourceCustomizer Customizer = new ResourceCustomizer();
}

namespace Infragistics.Win.UltraWinListView.Design
{
    using System.Windows.Forms;
    using System.Resources;
    using Infragistics.Shared;

    /// <summary>
    /// Internal resource manager
    /// </summary>
    public class Resources
    {
        /// <summary>
        /// Private constructor, so the class is used only through its static members.
        /// </summary>
        private Resources()
        {
        }

        /// <summary>
        /// Resource customizer for this assembly. Caller may re-associate the resource set
        /// with a custom set for text customization.
        /// </summary>
        public static ResourceCustomizer Customizer
        {
            // Every caller shares the one static customizer, so re-associating it affects all text
            // lookups in this assembly.
            get { return ResourceCustomizerLocator.Customizer; }
        }

        /// <summary>
        /// For internal use only.
        /// </summary>
        /// <param name="name"></param>
        /// <param name="args"></param>
        /// <returns></returns>
        public static string GetString(string name, params object[] args)
        {
            // Both overloads and GetObject just forward to SR, so lookups stay routed through a
            // single place.
            return SR.GetString(name, args);
        }

        /// <summary>
        /// For internal use only.
        /// </summary>
        /// <param name="name"></param>
        /// <returns></returns>       
        public static string GetString(string name)
        {
            return SR.GetString(name);
        }

        /// <summary>
        /// For internal use only.
        /// </summary>
        /// <param name="name"></param>
        /// <returns></returns>
        public static object GetObject(string name)
        {
            return SR.GetObject(name);
        }
    }
}
