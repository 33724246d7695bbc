/// <summary>
/// Holds one static Hashtable field, Cache, which stays null until something assigns it.
/// </summary>
internal class ResourceFinder
{
    internal static System.Collections.Hashtable Cache;
}
