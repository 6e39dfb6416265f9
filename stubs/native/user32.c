/*
 * Stand-in for Windows user32.dll (Mono finds it as libuser32.so): FindWindow and SendMessage
 * as the program uses them, to find a message box by its caption and close it. Here the windows
 * are X11 windows: FindWindow looks the caption up among the X windows of the display
 * ($DISPLAY) and returns that window's id, or 0; SendMessage with WM_SYSCOMMAND/SC_CLOSE asks
 * that window to close (WM_DELETE_WINDOW, as the close button does). Other messages do nothing
 * and return 0.
 */
#include <stdint.h>
#include <string.h>
#include <X11/Xlib.h>
#include <X11/Xatom.h>

#define WM_SYSCOMMAND 0x0112
#define SC_CLOSE 0xF060

/* Window caption: _NET_WM_NAME (UTF-8) or else WM_NAME. */
static int has_title(Display *dpy, Window w, const char *title)
{
    Atom net_wm_name = XInternAtom(dpy, "_NET_WM_NAME", False);
    Atom utf8 = XInternAtom(dpy, "UTF8_STRING", False);
    Atom type;
    int format, match = 0;
    unsigned long n, after;
    unsigned char *data = NULL;
    char *name = NULL;

    if (XGetWindowProperty(dpy, w, net_wm_name, 0, 1024, False, utf8, &type, &format, &n, &after, &data) == Success && data) {
        match = strcmp((char *)data, title) == 0;
        XFree(data);
        if (type == utf8) return match;
    }
    if (XFetchName(dpy, w, &name) && name) {
        match = strcmp(name, title) == 0;
        XFree(name);
    }
    return match;
}

/* A window can go away while it is looked at: its errors are ignored meanwhile. */
static int ignore_error(Display *dpy, XErrorEvent *e) { (void)dpy; (void)e; return 0; }

static Window search(Display *dpy, Window w, const char *title)
{
    Window root, parent, *children = NULL, found = 0;
    unsigned int n, i;
    if (w != DefaultRootWindow(dpy) && has_title(dpy, w, title)) return w;
    if (!XQueryTree(dpy, w, &root, &parent, &children, &n)) return 0;
    for (i = 0; i < n && !found; i++) found = search(dpy, children[i], title);
    if (children) XFree(children);
    return found;
}

int32_t FindWindow(const char *className, const char *windowName)
{
    Display *dpy;
    Window w;
    int (*old)(Display *, XErrorEvent *);
    (void)className;
    if (!windowName || !(dpy = XOpenDisplay(NULL))) return 0;
    old = XSetErrorHandler(ignore_error);
    w = search(dpy, DefaultRootWindow(dpy), windowName);
    XSync(dpy, False);
    XSetErrorHandler(old);
    XCloseDisplay(dpy);
    return (int32_t)w;
}

intptr_t SendMessage(int32_t hWnd, uint32_t msg, int32_t wParam, int32_t lParam)
{
    Display *dpy;
    XEvent ev;
    (void)lParam;
    if (hWnd == 0 || msg != WM_SYSCOMMAND || (wParam & 0xFFF0) != SC_CLOSE) return 0;
    if (!(dpy = XOpenDisplay(NULL))) return 0;
    memset(&ev, 0, sizeof ev);
    ev.xclient.type = ClientMessage;
    ev.xclient.window = (Window)(uint32_t)hWnd;
    ev.xclient.message_type = XInternAtom(dpy, "WM_PROTOCOLS", False);
    ev.xclient.format = 32;
    ev.xclient.data.l[0] = XInternAtom(dpy, "WM_DELETE_WINDOW", False);
    ev.xclient.data.l[1] = CurrentTime;
    XSendEvent(dpy, ev.xclient.window, False, NoEventMask, &ev);
    XCloseDisplay(dpy);
    return 0;
}
