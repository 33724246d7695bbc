// Stand-in for the UltraWinScrollBar part of the component suite's run-time (not to be had here):
// the scroll bar look settings that controls keep (the WinForms controls draw their own scroll bars).
namespace Infragistics.Win.UltraWinScrollBar
{
    public enum ScrollBarDisplayStyle { Automatic, Always, Never }
    public enum ScrollBarViewStyle { Default, Standard, Office2007, VisualStudio2005, Office2010, WindowsVista }

    public class ScrollBarLook
    {
        public ScrollBarViewStyle ViewStyle { get; set; }
        public Infragistics.Win.Appearance Appearance { get; set; }
    }
}
