/*
 * Stand-in for user32.dll, which can't be had off Windows: a small native library that Mono
 * loads as libuser32.so for Form1's Declare lines. It exports only the two functions the program
 * calls, and hands them on to the X server through XTEST (libXtst) on the display in DISPLAY.
 */
#include <X11/Xlib.h>
#include <X11/extensions/XTest.h>

#define MOUSEEVENTF_LEFTDOWN 0x2
#define MOUSEEVENTF_LEFTUP 0x4
#define VK_LBUTTON 0x1

static Display *display(void)
{
    static Display *dpy;
    if (!dpy)
        dpy = XOpenDisplay(NULL);
    return dpy;
}

/* Presses and releases the left button where the pointer is; dx, dy and the rest are unused. */
void mouse_event(int dwFlags, int dx, int dy, int cButtons, int dwExtraInfo)
{
    Display *dpy = display();
    if (!dpy)
        return;
    if (dwFlags & MOUSEEVENTF_LEFTDOWN)
        XTestFakeButtonEvent(dpy, 1, True, CurrentTime);
    if (dwFlags & MOUSEEVENTF_LEFTUP)
        XTestFakeButtonEvent(dpy, 1, False, CurrentTime);
    XFlush(dpy);
}

/* Bit 0x8000 is set while the left button is down, as the X server's pointer state says. */
long long GetAsyncKeyState(int vKey)
{
    Display *dpy = display();
    Window root, child;
    int rx, ry, wx, wy;
    unsigned int mask = 0;
    if (!dpy || vKey != VK_LBUTTON)
        return 0;
    XQueryPointer(dpy, DefaultRootWindow(dpy), &root, &child, &rx, &ry, &wx, &wy, &mask);
    return (mask & Button1Mask) ? 0x8000 : 0;
}
