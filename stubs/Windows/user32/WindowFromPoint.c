/* Stand-in for user32's WindowFromPoint (Windows; not to be had here), for code that P/Invokes it
 * under Mono, whose Windows Forms draw through X11: the innermost X window at the screen point,
 * which Mono's Control.FromChildHandle maps back to its control. Built as libuser32.so, the name
 * Mono probes for [DllImport("user32")]. */
#include <stdint.h>
#include <X11/Xlib.h>

static Display *display;

void *WindowFromPoint(int x, int y)
{
	Window root, window, child = None;
	int childX, childY;

	if (display == NULL)
		display = XOpenDisplay(NULL);
	if (display == NULL)
		return NULL;

	root = DefaultRootWindow(display);
	window = root;
	while (XTranslateCoordinates(display, root, window, x, y, &childX, &childY, &child) && child != None)
		window = child;

	return window == root ? NULL : (void *)(uintptr_t)window;
}
