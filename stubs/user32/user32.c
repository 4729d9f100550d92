/*
 * Stand-in for Windows' user32.dll, for running the calculator under Mono on an X display.
 * Only the two functions that Calculator declares are here, working on the display that DISPLAY
 * names. Built into libuser32.so, which Mono finds through LD_LIBRARY_PATH.
 */
#include <X11/Xlib.h>
#include <X11/keysym.h>
#include <X11/extensions/XInput2.h>
#include <pthread.h>
#include <time.h>

static Display *display;
static pthread_mutex_t presses_lock = PTHREAD_MUTEX_INITIALIZER;
/* When each key code was last pressed (ms on the monotonic clock), until a call reads it; 0 if not. */
static long pressed_at[256];

static long now_ms(void)
{
    struct timespec now;

    clock_gettime(CLOCK_MONOTONIC, &now);
    return now.tv_sec * 1000L + now.tv_nsec / 1000000;
}

/* Notes every key press on the display, whatever window has the focus, on a connection of its own. */
static void *watch_presses(void *watcher)
{
    XEvent event;

    for (;;) {
        XNextEvent(watcher, &event);
        if (event.xcookie.type == GenericEvent && XGetEventData(watcher, &event.xcookie)) {
            pthread_mutex_lock(&presses_lock);
            pressed_at[((XIRawEvent *)event.xcookie.data)->detail & 255] = now_ms();
            pthread_mutex_unlock(&presses_lock);
            XFreeEventData(watcher, &event.xcookie);
        }
    }
    return NULL;
}

static Display *open_display(void)
{
    Display *watcher;
    unsigned char bits[XIMaskLen(XI_RawKeyPress)] = { 0 };
    XIEventMask mask = { XIAllMasterDevices, sizeof bits, bits };
    int major = 2, minor = 2;
    pthread_t thread;

    if (display)
        return display;
    display = XOpenDisplay(NULL);
    /* Raw key presses reach the root window whatever has the focus, from XInput 2.1 on. */
    watcher = XOpenDisplay(NULL);
    if (watcher && XIQueryVersion(watcher, &major, &minor) == Success) {
        XISetMask(bits, XI_RawKeyPress);
        XISelectEvents(watcher, DefaultRootWindow(watcher), &mask, 1);
        XSync(watcher, False);
        pthread_create(&thread, NULL, watch_presses, watcher);
    }
    return display;
}

/* The X key symbols that stand for one Windows virtual-key code; none for an unknown code. */
static int keysyms_for(long vKey, KeySym *syms)
{
    if (vKey >= '0' && vKey <= '9') { syms[0] = XK_0 + (vKey - '0'); return 1; }
    if (vKey >= 'A' && vKey <= 'Z') { syms[0] = XK_a + (vKey - 'A'); return 1; }
    switch (vKey) {
    case 0x08: syms[0] = XK_BackSpace; return 1;
    case 0x0D: syms[0] = XK_Return; syms[1] = XK_KP_Enter; return 2;
    case 0x10: syms[0] = XK_Shift_L; syms[1] = XK_Shift_R; return 2;
    case 0x6A: syms[0] = XK_KP_Multiply; return 1;
    case 0x6B: syms[0] = XK_KP_Add; return 1;
    case 0x6D: syms[0] = XK_KP_Subtract; return 1;
    case 0x6E: syms[0] = XK_KP_Decimal; return 1;
    case 0x6F: syms[0] = XK_KP_Divide; return 1;
    case 187: syms[0] = XK_equal; return 1;
    case 189: syms[0] = XK_minus; return 1;
    case 190: syms[0] = XK_period; return 1;
    case 191: syms[0] = XK_slash; return 1;
    }
    return 0;
}

/*
 * For a key with that virtual-key code: 0x8000 while it is held down, and 1 if it was pressed since
 * the previous call for that code. A press that no call read within 300 ms is forgotten.
 */
int GetAsyncKeyState(int vKey)
{
    Display *dpy = open_display();
    KeySym syms[2];
    char keys[32];
    int i, state = 0, count = keysyms_for(vKey, syms);
    long now = now_ms();

    if (!dpy || count == 0)
        return 0;
    XQueryKeymap(dpy, keys);
    pthread_mutex_lock(&presses_lock);
    for (i = 0; i < count; i++) {
        KeyCode code = XKeysymToKeycode(dpy, syms[i]);
        if (code && (keys[code / 8] & (1 << (code % 8))))
            state |= 0x8000;
        if (code && pressed_at[code] && now - pressed_at[code] <= 300)
            state |= 1;
        pressed_at[code] = 0;
    }
    pthread_mutex_unlock(&presses_lock);
    return state;
}

static int has_wm_state(Display *dpy, Window w)
{
    Atom type;
    int format;
    unsigned long count, after;
    unsigned char *data = NULL;

    if (XGetWindowProperty(dpy, w, XInternAtom(dpy, "WM_STATE", False), 0, 0, False,
                           AnyPropertyType, &type, &format, &count, &after, &data) != Success)
        return 0;
    if (data)
        XFree(data);
    return type != None;
}

/* The window below w (or w itself) that a window manager has marked with WM_STATE; None if none. */
static Window managed_below(Display *dpy, Window w)
{
    Window root, parent, *children, found = None;
    unsigned int count, i;

    if (has_wm_state(dpy, w))
        return w;
    if (!XQueryTree(dpy, w, &root, &parent, &children, &count))
        return None;
    for (i = 0; i < count && found == None; i++)
        found = managed_below(dpy, children[i]);
    if (children)
        XFree(children);
    return found;
}

/*
 * The window that has the keyboard focus, as Mono's Form.Handle names it: the client window, the
 * only child of the program's top-level window. The top-level window is the one a window manager
 * marked with WM_STATE, or with no window manager the child of the root. With the focus at
 * PointerRoot (no window manager), the top-level window under the mouse pointer counts.
 */
void *GetForegroundWindow(void)
{
    Display *dpy = open_display();
    Window focus, root, parent, top, *children;
    unsigned int count, mask;
    int revert, x, y;

    if (!dpy)
        return 0;
    XGetInputFocus(dpy, &focus, &revert);
    root = DefaultRootWindow(dpy);
    if (focus == PointerRoot || focus == None) {
        if (!XQueryPointer(dpy, root, &root, &focus, &x, &y, &x, &y, &mask) || focus == None)
            return 0;
    }
    /* Up to the child of the root, stopping at a window that a window manager manages. */
    while (focus != root && !has_wm_state(dpy, focus) && XQueryTree(dpy, focus, &root, &parent, &children, &count)) {
        if (children)
            XFree(children);
        if (parent == root)
            break;
        focus = parent;
    }
    top = managed_below(dpy, focus);
    if (top == None)
        top = focus;
    if (top == root || !XQueryTree(dpy, top, &root, &parent, &children, &count))
        return (void *)top;
    if (count > 0)
        top = children[0];
    if (children)
        XFree(children);
    return (void *)top;
}
