// Stand-in for the UltraWinTabs part of the component suite's run-time (not to be had here): shared tab settings.
namespace Infragistics.Win.UltraWinTabs
{
    public enum TabStyle { Default, Flat, PropertyPage, Excel, VisualStudio, VisualStudio2005, Office2003, Office2007 }
    public enum TabOrientation { Default, TopLeft, TopRight, BottomLeft, BottomRight, LeftTop, LeftBottom, RightTop, RightBottom }
}
