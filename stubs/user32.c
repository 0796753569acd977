/* Stand-in for the Windows DLL user32, for running gartarix under Mono on X11.
   EnumWindows, GetWindowTextA and ShowWindow work on the real X display;
   ExitWindowsEx never acts on the machine, it only reports the action (see power.h). */
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <X11/Xutil.h>
#include <string.h>
#include "power.h"

typedef int (*EnumWindowsProc)(void *hWnd, void *lParam);

static Display *display(void)
{
    static Display *dpy;
    if (!dpy)
        dpy = XOpenDisplay(NULL);
    return dpy;
}

/* Top-level windows: the window manager's client list where one runs, else the root's children. */
int EnumWindows(EnumWindowsProc callback, void *lParam)
{
    Display *dpy = display();
    Window root, parent, *children = NULL;
    unsigned int count = 0, i;
    Atom type;
    int format;
    unsigned long n = 0, after;
    unsigned char *list = NULL;
    if (!dpy)
        return 0;
    root = DefaultRootWindow(dpy);
    if (XGetWindowProperty(dpy, root, XInternAtom(dpy, "_NET_CLIENT_LIST", False), 0, 65536, False,
                           XA_WINDOW, &type, &format, &n, &after, &list) == Success && n > 0) {
        children = (Window *)list;
        count = n;
    } else {
        if (list)
            XFree(list);
        XQueryTree(dpy, root, &root, &parent, &children, &count);
    }
    for (i = 0; i < count; i++)
        if (!callback((void *)children[i], lParam))
            break;
    if (children)
        XFree(children);
    return 1;
}

/* The title as UTF-8; an untitled window gives an empty string. */
int GetWindowTextA(void *hWnd, char *text, int max)
{
    Display *dpy = display();
    XTextProperty prop;
    char **names = NULL;
    int count = 0;
    if (max <= 0)
        return 0;
    text[0] = 0;
    if (dpy && XGetWMName(dpy, (Window)hWnd, &prop) && prop.value) {
        if (Xutf8TextPropertyToTextList(dpy, &prop, &names, &count) >= Success && count > 0) {
            strncpy(text, names[0], max - 1);
            text[max - 1] = 0;
            XFreeStringList(names);
        }
        XFree(prop.value);
    }
    return strlen(text);
}

/* Asks a window manager, where one runs, to change the window's state. */
static void wm_message(Display *dpy, Window w, const char *type, long l0, long l1, long l2)
{
    XEvent e;
    memset(&e, 0, sizeof e);
    e.xclient.type = ClientMessage;
    e.xclient.window = w;
    e.xclient.message_type = XInternAtom(dpy, type, False);
    e.xclient.format = 32;
    e.xclient.data.l[0] = l0;
    e.xclient.data.l[1] = l1;
    e.xclient.data.l[2] = l2;
    XSendEvent(dpy, DefaultRootWindow(dpy), False,
               SubstructureRedirectMask | SubstructureNotifyMask, &e);
}

/* 6 (SW_MINIMIZE) iconifies the window, 3 (SW_MAXIMIZE) raises it and makes it fill the screen. */
int ShowWindow(void *hWnd, int nCmdShow)
{
    Display *dpy = display();
    Window w = (Window)hWnd;
    if (!dpy)
        return 0;
    if (nCmdShow == 6)
        XIconifyWindow(dpy, w, DefaultScreen(dpy));
    else if (nCmdShow == 3) {
        XMapRaised(dpy, w);
        XMoveResizeWindow(dpy, w, 0, 0, DisplayWidth(dpy, DefaultScreen(dpy)),
                          DisplayHeight(dpy, DefaultScreen(dpy)));
        wm_message(dpy, w, "_NET_ACTIVE_WINDOW", 2, CurrentTime, 0);
        wm_message(dpy, w, "_NET_WM_STATE", 1, XInternAtom(dpy, "_NET_WM_STATE_MAXIMIZED_VERT", False),
                   XInternAtom(dpy, "_NET_WM_STATE_MAXIMIZED_HORZ", False));
    }
    XFlush(dpy);
    return 1;
}

int ExitWindowsEx(unsigned int flags, unsigned int reason)
{
    report(flags & 8 ? "power off" : flags & 2 ? "reboot" : "log off");
    return 1;
}
