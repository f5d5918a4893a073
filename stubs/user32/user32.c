/* Stand-in for the Windows user32.dll: the four calls the program makes, answered from the X display
   (idle time from the MIT-SCREEN-SAVER extension, the focused window and its _NET_WM_PID, screen off
   through DPMS or the X screen saver). Mono maps user32.dll to it with a <dllmap> in the .config. */
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <X11/extensions/scrnsaver.h>
#include <X11/extensions/XRes.h>
#include <X11/extensions/dpms.h>
#include <pthread.h>
#include <stdint.h>
#include <time.h>

typedef struct { uint32_t cbSize; uint32_t dwTime; } LASTINPUTINFO;

static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static Display *dpy;
static XErrorHandler saved;

static int ignore_error(Display *d, XErrorEvent *e) { (void)d; (void)e; return 0; }

/* One connection of our own, opened on first use; callers hold the lock, and X errors (a window that
   went away) are ignored for the time of the call instead of ending the process. */
static Display *begin(void)
{
    pthread_mutex_lock(&lock);
    if (!dpy) dpy = XOpenDisplay(NULL);
    if (!dpy) { pthread_mutex_unlock(&lock); return NULL; }
    saved = XSetErrorHandler(ignore_error);
    return dpy;
}

static void end(void)
{
    XSync(dpy, False);
    XSetErrorHandler(saved);
    pthread_mutex_unlock(&lock);
}

static Window window_property(Display *d, Window w, const char *name)
{
    Atom type; int format; unsigned long n, left; unsigned char *data = NULL; Window found = 0;
    if (XGetWindowProperty(d, w, XInternAtom(d, name, False), 0, 1, False, AnyPropertyType,
                           &type, &format, &n, &left, &data) == Success && data) {
        if (n == 1 && format == 32) found = (Window)*(unsigned long *)data;
        XFree(data);
    }
    return found;
}

/* The tick of the last input, on Environment.TickCount's clock under Mono (milliseconds of
   CLOCK_MONOTONIC_COARSE where Linux has it, cut to 32 bits), so that TickCount - dwTime is the idle time. */
#ifdef CLOCK_MONOTONIC_COARSE
#define TICK_CLOCK CLOCK_MONOTONIC_COARSE
#else
#define TICK_CLOCK CLOCK_MONOTONIC
#endif

int GetLastInputInfo(LASTINPUTINFO *plii)
{
    XScreenSaverInfo info; struct timespec ts; int ev, er, ok = 0;
    Display *d;
    if (!plii || plii->cbSize != sizeof *plii || !(d = begin())) return 0;
    if (XScreenSaverQueryExtension(d, &ev, &er) && XScreenSaverQueryInfo(d, DefaultRootWindow(d), &info)) {
        clock_gettime(TICK_CLOCK, &ts);
        plii->dwTime = (uint32_t)((uint64_t)ts.tv_sec * 1000 + ts.tv_nsec / 1000000 - info.idle);
        ok = 1;
    }
    end();
    return ok;
}

/* The window manager's active window, else the top-level window that holds the input focus (with
   focus PointerRoot, as on a display without a window manager, the one under the pointer). */
void *GetForegroundWindow(void)
{
    Window w, root, parent, *children, focus = 0; unsigned int n, mask; int revert, x, y;
    Display *d = begin();
    if (!d) return NULL;
    root = DefaultRootWindow(d);
    w = window_property(d, root, "_NET_ACTIVE_WINDOW");
    if (!w) {
        XGetInputFocus(d, &w, &revert);
        if (w == PointerRoot) XQueryPointer(d, root, &parent, &w, &x, &y, &x, &y, &mask);
        while (w != None && w != PointerRoot && w != root && XQueryTree(d, w, &root, &parent, &children, &n)) {
            if (children) XFree(children);
            focus = w;
            w = parent;
        }
        w = (w == root) ? focus : 0;
    }
    end();
    return (void *)(uintptr_t)w;
}

/* Gives the process id from _NET_WM_PID of the window, or of the first window under it that has one
   (the client inside a window manager's frame), else from the X-Resource extension; returns it as the thread id too, 0 when none. */
static uint32_t window_pid(Display *d, Window w, int depth)
{
    Window root, parent, *children = NULL; unsigned int n, i; uint32_t pid = (uint32_t)window_property(d, w, "_NET_WM_PID");
    if (!pid && depth < 3 && XQueryTree(d, w, &root, &parent, &children, &n)) {
        for (i = 0; i < n && !pid; i++) pid = window_pid(d, children[i], depth + 1);
        if (children) XFree(children);
    }
    if (!pid && !depth) {   /* windows without _NET_WM_PID (Mono's own): the X server names their client */
        XResClientIdSpec spec = { w, XRES_CLIENT_ID_PID_MASK };
        long n = 0; XResClientIdValue *ids = NULL;
        if (XResQueryClientIds(d, 1, &spec, &n, &ids) == Success) {
            for (i = 0; i < (unsigned int)n; i++)
                if (XResGetClientIdType(&ids[i]) == XRES_CLIENT_ID_PID) pid = (uint32_t)XResGetClientPid(&ids[i]);
            XResClientIdsDestroy(n, ids);
        }
    }
    return pid;
}

uint32_t GetWindowThreadProcessId(void *hwnd, uint32_t *lpdwProcessId)
{
    uint32_t pid = 0;
    Display *d;
    if (hwnd && (d = begin())) {
        pid = window_pid(d, (Window)(uintptr_t)hwnd, 0);
        end();
    }
    if (lpdwProcessId) *lpdwProcessId = pid;
    return pid;
}

/* Only WM_SYSCOMMAND / SC_MONITORPOWER with 2 (off) is acted on: DPMS off where the server has it,
   else the X screen saver; any input turns the screen on again. Other messages are not posted. */
int PostMessageA(void *hwnd, uint32_t msg, int32_t wParam, int32_t lParam)
{
    int ev, er;
    Display *d;
    (void)hwnd;
    if (msg != 0x112 || (wParam & 0xFFF0) != 0xF170 || lParam != 2 || !(d = begin())) return 0;
    if (DPMSQueryExtension(d, &ev, &er) && DPMSCapable(d)) {
        DPMSEnable(d);
        DPMSForceLevel(d, DPMSModeOff);
    } else {
        XForceScreenSaver(d, ScreenSaverActive);
    }
    end();
    return 1;
}
