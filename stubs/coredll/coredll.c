/*
 * Stand-in for Windows CE's coredll.dll, which no machine here has: the two functions that
 * fermeture declares, on X11 (Xlib). fermeture's VB Declare passes its strings as ANSI.
 *
 * FindWindow(class, title): the X window whose title (WM_NAME) equals title without regard to
 * case, searched from the root down, as its window id; 0 when there is none. The class is not
 * compared (fermeture passes none).
 * PostMessage(hwnd, WM_CLOSE, 0, 0): asks that window to close with the WM_DELETE_WINDOW client
 * message, which Mono's Windows Forms turns into a close; other messages do nothing. Returns
 * nonzero when the message was sent.
 */
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <stdint.h>
#include <strings.h>

#define WM_CLOSE 0x10

static Window find(Display *display, Window window, const char *title)
{
    char *name = NULL;
    Window root, parent, *children = NULL, found = 0;
    unsigned int count, i;

    if (XFetchName(display, window, &name) && name) {
        if (strcasecmp(name, title) == 0)
            found = window;
        XFree(name);
    }
    if (!found && XQueryTree(display, window, &root, &parent, &children, &count)) {
        for (i = 0; i < count && !found; i++)
            found = find(display, children[i], title);
        if (children)
            XFree(children);
    }
    return found;
}

intptr_t FindWindow(const char *className, const char *windowName)
{
    Display *display = XOpenDisplay(NULL);
    Window found;

    (void)className;
    if (!display)
        return 0;
    found = windowName ? find(display, DefaultRootWindow(display), windowName) : 0;
    XCloseDisplay(display);
    return (intptr_t)found;
}

int PostMessage(intptr_t hwnd, int msg, int wParam, int lParam)
{
    Display *display;
    XEvent event = { 0 };
    Status sent;

    (void)wParam;
    (void)lParam;
    if (msg != WM_CLOSE || !(display = XOpenDisplay(NULL)))
        return 0;
    event.xclient.type = ClientMessage;
    event.xclient.window = (Window)hwnd;
    event.xclient.message_type = XInternAtom(display, "WM_PROTOCOLS", False);
    event.xclient.format = 32;
    event.xclient.data.l[0] = XInternAtom(display, "WM_DELETE_WINDOW", False);
    event.xclient.data.l[1] = CurrentTime;
    sent = XSendEvent(display, (Window)hwnd, False, NoEventMask, &event);
    XCloseDisplay(display);
    return sent != 0;
}
