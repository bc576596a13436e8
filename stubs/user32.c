/* Stand-in for the two user32 functions that CDWForm's start calls, built into libuser32.so on
   the X display: FindWindowA finds a top-level window by its title, SetForegroundWindow raises it. */
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <string.h>

static int matches(Display *display, Window window, const char *className, const char *windowName)
{
    char *title = NULL;
    XClassHint hint = {NULL, NULL};
    int found = XFetchName(display, window, &title) && title != NULL
                && (windowName == NULL || strcmp(title, windowName) == 0);
    if (found && className != NULL)
        found = XGetClassHint(display, window, &hint) && strcmp(hint.res_class, className) == 0;
    if (title != NULL)
        XFree(title);
    if (hint.res_name != NULL)
        XFree(hint.res_name);
    if (hint.res_class != NULL)
        XFree(hint.res_class);
    return found;
}

int FindWindowA(const char *className, const char *windowName)
{
    Display *display = XOpenDisplay(NULL);
    Window root, parent, *children = NULL;
    unsigned int count = 0, i;
    int handle = 0;
    if (display == NULL)
        return 0;
    if (XQueryTree(display, DefaultRootWindow(display), &root, &parent, &children, &count)) {
        for (i = 0; i < count && handle == 0; i++)
            if (matches(display, children[i], className, windowName))
                handle = (int)children[i];
        if (children != NULL)
            XFree(children);
    }
    XCloseDisplay(display);
    return handle;
}

int SetForegroundWindow(int window)
{
    Display *display = XOpenDisplay(NULL);
    if (display == NULL)
        return 0;
    XRaiseWindow(display, (Window)window);
    XCloseDisplay(display);
    return 1;
}
