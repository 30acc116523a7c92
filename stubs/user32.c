/* Stand-in for the Windows DLL user32, working on the X display this program runs on (DISPLAY).
 * Only the functions the suite calls, each under every name Mono looks up (Name, NameA, NameW).
 * - Windows: the top-level X windows; a window is handed out as the handle of its first child, which
 *   for a Mono form is the Form's Handle, so EnumWindows, GetForegroundWindow and Form.Handle agree.
 *   Titles come from _NET_WM_NAME / WM_NAME, owner pids from the X-Resource extension.
 * - SendMessage posts the message to the window's Mono message loop (a _SWF_PostMessageAtom
 *   ClientMessage) and returns 0 at once. WM_COPYDATA's COPYDATASTRUCT is copied into a POSIX shared
 *   memory block that every process using this library maps below 2 GB (ClientMessage data is 32
 *   bits) and whose address it publishes in the block under its pid. LB_ITEMFROMPOINT, sent by the
 *   program to its own list box, is answered at once from ListBox.IndexFromPoint.
 * - mouse_event, keybd_event: XTest. GetAsyncKeyState: XQueryKeymap. Scan codes are X keycodes - 8.
 * - WH_KEYBOARD_LL: F1-F12 with any modifiers are grabbed on the root window by a thread with its
 *   own connection; the hook procedure is called on the thread that installed it (through
 *   Control.BeginInvoke, reached with Mono's embedding API), as Windows calls it in that thread's
 *   message loop. A key the procedure does not swallow is passed on to the focus window.
 * - Cursors: X font cursors; LoadCursorFromFile gives a crosshair for any readable file and
 *   SetSystemCursor puts the cursor on the root window. */
#define _GNU_SOURCE
#include <X11/Xlib.h>
#include <X11/XKBlib.h>
#include <X11/Xatom.h>
#include <X11/cursorfont.h>
#include <X11/keysym.h>
#include <X11/extensions/XTest.h>
#include <X11/extensions/XRes.h>
#include <dlfcn.h>
#include <errno.h>
#include <fcntl.h>
#include <pthread.h>
#include <signal.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/mman.h>
#include <unistd.h>

#define EXPORT __attribute__((visibility("default")))
#define ALIAS(name, target) EXPORT __typeof__(target) name __attribute__((alias(#target)));

typedef uint16_t WCHAR;
static Display *dpy;
static pthread_mutex_t mtx = PTHREAD_RECURSIVE_MUTEX_INITIALIZER_NP;
static Display *hdpy; /* the keyboard hook thread's connection */
static XErrorHandler prev_handler;

/* Errors on our own connections (a window that went away, a key another client grabbed) are
 * ignored; errors on other connections of the process (Mono's) go on to their handler. */
static int on_error(Display *d, XErrorEvent *e)
{
    if (d == dpy || d == hdpy) return 0;
    return prev_handler ? prev_handler(d, e) : 0;
}

static void install_handler(void)
{
    XErrorHandler h = XSetErrorHandler(on_error);
    if (h != on_error) prev_handler = h;
}

/* Takes the lock and the connection; returns 0 (unlocked) when there is no display. */
static int lock(void)
{
    pthread_mutex_lock(&mtx);
    if (!dpy) dpy = XOpenDisplay(NULL);
    if (!dpy) { pthread_mutex_unlock(&mtx); return 0; }
    install_handler();
    return 1;
}

static void unlock(void) { XFlush(dpy); pthread_mutex_unlock(&mtx); }

static Atom atom(const char *name) { return XInternAtom(dpy, name, False); }

/* ---- text conversion ---- */

static int utf8_to_16(const unsigned char *s, int n, WCHAR *out, int max)
{
    int k = 0;
    for (int i = 0; i < n; ) {
        unsigned c = s[i], len = c < 0x80 ? 1 : c < 0xE0 ? 2 : c < 0xF0 ? 3 : 4;
        c = len == 1 ? c : len == 2 ? c & 0x1F : len == 3 ? c & 0x0F : c & 0x07;
        for (unsigned j = 1; j < len && i + j < (unsigned)n; j++) c = (c << 6) | (s[i + j] & 0x3F);
        i += len;
        if (c >= 0x10000) {
            if (k + 1 < max) { out[k] = 0xD800 | ((c - 0x10000) >> 10); out[k + 1] = 0xDC00 | (c & 0x3FF); }
            k += 2;
        } else {
            if (k < max) out[k] = c;
            k++;
        }
    }
    return k;
}

static char *utf16_to_8(const WCHAR *w)
{
    size_t n = 0;
    while (w && w[n]) n++;
    char *s = malloc(n * 3 + 1), *p = s;
    for (size_t i = 0; i < n; i++) {
        unsigned c = w[i];
        if (c >= 0xD800 && c < 0xDC00 && i + 1 < n) c = 0x10000 + ((c - 0xD800) << 10) + (w[++i] - 0xDC00);
        if (c < 0x80) *p++ = c;
        else if (c < 0x800) { *p++ = 0xC0 | c >> 6; *p++ = 0x80 | (c & 0x3F); }
        else if (c < 0x10000) { *p++ = 0xE0 | c >> 12; *p++ = 0x80 | ((c >> 6) & 0x3F); *p++ = 0x80 | (c & 0x3F); }
        else { *p++ = 0xF0 | c >> 18; *p++ = 0x80 | ((c >> 12) & 0x3F); *p++ = 0x80 | ((c >> 6) & 0x3F); *p++ = 0x80 | (c & 0x3F); }
    }
    *p = 0;
    return s;
}

/* ---- windows ---- */

/* A property's bytes (8-bit format) or 32-bit items; caller XFree()s. */
static unsigned char *prop(Window w, Atom name, Atom type, int *count)
{
    Atom t; int fmt; unsigned long n, after; unsigned char *data = NULL;
    if (XGetWindowProperty(dpy, w, name, 0, 65536, False, type, &t, &fmt, &n, &after, &data) != Success || !data)
        return NULL;
    if (t == None) { XFree(data); return NULL; }
    *count = (int)n;
    return data;
}

/* The title of window w as UTF-16 into out (up to max units); returns its length, -1 if none. */
static int title(Window w, WCHAR *out, int max)
{
    int n, k;
    unsigned char *s = prop(w, atom("_NET_WM_NAME"), atom("UTF8_STRING"), &n);
    if (s) { k = utf8_to_16(s, n, out, max); XFree(s); return k; }
    if (!(s = prop(w, XA_WM_NAME, XA_STRING, &n))) return -1;
    for (k = 0; k < n; k++) if (k < max) out[k] = s[k]; /* Latin-1 */
    XFree(s);
    return n;
}

static Window parent_of(Window w)
{
    Window root, parent = 0, *kids = NULL; unsigned n;
    if (XQueryTree(dpy, w, &root, &parent, &kids, &n) && kids) XFree(kids);
    return parent;
}

static Window first_child(Window w)
{
    Window root, parent, *kids = NULL, c = 0; unsigned n = 0;
    if (XQueryTree(dpy, w, &root, &parent, &kids, &n) && kids) { if (n) c = kids[0]; XFree(kids); }
    return c;
}

/* A handed-out handle names the window that carries the title: itself or its parent. */
static Window titled(Window h)
{
    WCHAR c;
    if (!h || title(h, &c, 0) >= 0) return h;
    Window p = parent_of(h);
    return p && title(p, &c, 0) >= 0 ? p : h;
}

static int has_wm_state(Window w)
{
    int n; unsigned char *s = prop(w, atom("WM_STATE"), AnyPropertyType, &n);
    if (s) XFree(s);
    return s != NULL;
}

/* The application window under a child of the root: itself when it has a title or WM_STATE,
 * else the window with WM_STATE inside a window manager's frame. */
static Window client_of(Window w, int depth)
{
    WCHAR c;
    if (has_wm_state(w) || (depth == 0 && title(w, &c, 0) >= 0)) return w;
    if (depth == 2) return 0;
    Window root, parent, *kids = NULL, found = 0; unsigned n = 0;
    if (XQueryTree(dpy, w, &root, &parent, &kids, &n) && kids) {
        for (unsigned i = 0; i < n && !found; i++) found = client_of(kids[i], depth + 1);
        XFree(kids);
    }
    return found || depth ? found : w;
}

static Window handle_of(Window client)
{
    Window c = first_child(client);
    return c ? c : client;
}

static int owner_pid(Window w)
{
    XResClientIdSpec spec = { w, XRES_CLIENT_ID_PID_MASK };
    XResClientIdValue *ids = NULL; long n = 0; int pid = 0;
    if (XResQueryClientIds(dpy, 1, &spec, &n, &ids) != Success) return 0;
    for (long i = 0; i < n && pid <= 0; i++) pid = XResGetClientPid(&ids[i]);
    XResClientIdsDestroy(n, ids);
    return pid > 0 ? pid : 0;
}

EXPORT int EnumWindows(int (*proc)(intptr_t hwnd, int lParam), intptr_t lParam)
{
    Window root, parent, *kids = NULL; unsigned n = 0, k = 0;
    Window *list = NULL;
    if (!lock()) return 0;
    if (XQueryTree(dpy, DefaultRootWindow(dpy), &root, &parent, &kids, &n) && kids) {
        list = malloc(n * sizeof *list);
        for (unsigned i = n; i-- > 0; ) { /* top of the stacking order first, as Windows does */
            Window c = client_of(kids[i], 0);
            if (c) list[k++] = handle_of(c);
        }
        XFree(kids);
    }
    unlock();
    for (unsigned i = 0; i < k && proc((intptr_t)list[i], (int)lParam); i++) ;
    free(list);
    return 1;
}

EXPORT int GetWindowTextLength(intptr_t hwnd)
{
    if (!lock()) return 0;
    int n = title(titled((uint32_t)hwnd), NULL, 0);
    unlock();
    return n > 0 ? n : 0;
}
ALIAS(GetWindowTextLengthA, GetWindowTextLength)
ALIAS(GetWindowTextLengthW, GetWindowTextLength)

EXPORT int GetWindowTextW(intptr_t hwnd, WCHAR *buf, int max)
{
    if (!buf || max <= 0 || !lock()) return 0;
    int n = title(titled((uint32_t)hwnd), buf, max - 1);
    unlock();
    if (n < 0) n = 0;
    if (n > max - 1) n = max - 1;
    buf[n] = 0;
    return n;
}

/* Writes the owner's pid; returns the id of its main thread, which on Linux is the pid. */
EXPORT unsigned GetWindowThreadProcessId(intptr_t hwnd, int *pid)
{
    int p = 0;
    if (lock()) { p = owner_pid((uint32_t)hwnd); unlock(); }
    if (pid) *pid = p;
    return p;
}

EXPORT intptr_t GetForegroundWindow(void)
{
    Window w = 0; int n;
    if (!lock()) return 0;
    unsigned char *s = prop(DefaultRootWindow(dpy), atom("_NET_ACTIVE_WINDOW"), XA_WINDOW, &n);
    if (s) { if (n) w = (Window)((long *)s)[0]; XFree(s); }
    if (w) w = handle_of(w);
    unlock();
    return w;
}

/* The desktop: the root window, which no program window equals. */
EXPORT intptr_t GetShellWindow(void)
{
    intptr_t r = 0;
    if (lock()) { r = DefaultRootWindow(dpy); unlock(); }
    return r;
}

/* The same id for the same string in every process on this display: 0xC000 + the string's atom. */
EXPORT unsigned RegisterWindowMessage(const char *s)
{
    unsigned id = 0;
    if (s && *s && lock()) { id = 0xC000 | (atom(s) & 0x3FFF); unlock(); }
    return id;
}
ALIAS(RegisterWindowMessageA, RegisterWindowMessage)

EXPORT unsigned RegisterWindowMessageW(const WCHAR *s)
{
    char *u = utf16_to_8(s);
    unsigned id = RegisterWindowMessage(u);
    free(u);
    return id;
}

/* ---- the shared block for WM_COPYDATA ---- */

typedef struct { intptr_t dwData; int cbData; intptr_t lpData; } COPYDATASTRUCT;
#define NPROC 128
#define NSLOT 256
static struct shared {
    struct { int pid; uint32_t base; } proc[NPROC];
    unsigned next;
    COPYDATASTRUCT slot[NSLOT];
} *shm;

__attribute__((constructor)) static void map_shared(void)
{
    char name[64];
    snprintf(name, sizeof name, "/user32-stand-in.%u", (unsigned)getuid());
    int fd = shm_open(name, O_RDWR | O_CREAT, 0600);
    if (fd < 0) return;
    if (ftruncate(fd, sizeof *shm) == 0) {
#ifdef MAP_32BIT
        void *p = mmap(NULL, sizeof *shm, PROT_READ | PROT_WRITE, MAP_SHARED | MAP_32BIT, fd, 0);
#else   /* x86-64 only: elsewhere (aarch64) a hint address asks for the block below 2 GB */
        void *p = mmap((void *)0x40000000, sizeof *shm, PROT_READ | PROT_WRITE, MAP_SHARED, fd, 0);
#endif
        if (p != MAP_FAILED && (uintptr_t)p < 0x80000000u) shm = p;
    }
    close(fd);
    if (!shm) return;
    for (int i = 0; i < NPROC; i++) { /* take a free entry or one of a process that has ended */
        int old = shm->proc[i].pid;
        if (old == getpid() || old == 0 || (kill(old, 0) < 0 && errno == ESRCH)) {
            if (!__sync_bool_compare_and_swap(&shm->proc[i].pid, old, getpid())) { i--; continue; }
            shm->proc[i].base = (uint32_t)(uintptr_t)shm;
            break;
        }
    }
}

static uint32_t shared_base(int pid)
{
    for (int i = 0; shm && pid && i < NPROC; i++)
        if (shm->proc[i].pid == pid) return shm->proc[i].base;
    return 0;
}

/* ---- messages ---- */

#define WM_COPYDATA 0x4A
#define LB_ITEMFROMPOINT 0x1A9
static intptr_t item_from_point(Window w, int xy);

EXPORT intptr_t SendMessage(intptr_t hwnd, int msg, intptr_t wParam, intptr_t lParam)
{
    Window w = (uint32_t)hwnd;
    long lp = (int)lParam;
    if (msg == LB_ITEMFROMPOINT) return item_from_point(w, (int)lParam);
    if (!w || !lock()) return 0;
    if (msg == WM_COPYDATA) {
        uint32_t base = shared_base(owner_pid(w));
        if (!base || !lParam) { unlock(); return 0; } /* the receiver could not read it */
        unsigned i = __sync_fetch_and_add(&shm->next, 1) % NSLOT;
        memcpy(&shm->slot[i], (void *)lParam, sizeof(COPYDATASTRUCT));
        lp = base + (long)((char *)&shm->slot[i] - (char *)shm);
    }
    XEvent ev = { 0 };
    ev.xclient.type = ClientMessage;
    ev.xclient.window = w;
    ev.xclient.message_type = atom("_SWF_PostMessageAtom");
    ev.xclient.format = 32;
    ev.xclient.data.l[0] = w;
    ev.xclient.data.l[1] = msg;
    ev.xclient.data.l[2] = (int)wParam;
    ev.xclient.data.l[3] = lp;
    XSendEvent(dpy, w, False, NoEventMask, &ev);
    unlock();
    return 0;
}
ALIAS(SendMessageA, SendMessage)
ALIAS(SendMessageW, SendMessage)

/* ---- keys and mouse ---- */

static KeySym vk_to_sym(int vk)
{
    static const unsigned short t[][2] = {
        {0x08, XK_BackSpace}, {0x09, XK_Tab}, {0x0D, XK_Return}, {0x10, XK_Shift_L}, {0x11, XK_Control_L},
        {0x12, XK_Alt_L}, {0x13, XK_Pause}, {0x14, XK_Caps_Lock}, {0x1B, XK_Escape}, {0x20, XK_space},
        {0x21, XK_Prior}, {0x22, XK_Next}, {0x23, XK_End}, {0x24, XK_Home}, {0x25, XK_Left},
        {0x26, XK_Up}, {0x27, XK_Right}, {0x28, XK_Down}, {0x2D, XK_Insert}, {0x2E, XK_Delete},
        {0x5B, XK_Super_L}, {0x90, XK_Num_Lock}, {0xA0, XK_Shift_L}, {0xA1, XK_Shift_R},
        {0xA2, XK_Control_L}, {0xA3, XK_Control_R}, {0xA4, XK_Alt_L}, {0xA5, XK_Alt_R} };
    if (vk >= 'A' && vk <= 'Z') return XK_a + vk - 'A';
    if (vk >= '0' && vk <= '9') return XK_0 + vk - '0';
    if (vk >= 0x60 && vk <= 0x69) return XK_KP_0 + vk - 0x60;
    if (vk >= 0x70 && vk <= 0x87) return XK_F1 + vk - 0x70;
    for (unsigned i = 0; i < sizeof t / sizeof t[0]; i++) if (t[i][0] == vk) return t[i][1];
    return NoSymbol;
}

static int sym_to_vk(KeySym s)
{
    for (int vk = 1; vk < 0xA0; vk++) if (s != NoSymbol && vk_to_sym(vk) == s) return vk;
    return s == XK_Shift_R ? 0x10 : s == XK_Control_R ? 0x11 : s == XK_Alt_R ? 0x12 : 0;
}

EXPORT void mouse_event(int flags, int dx, int dy, int data, intptr_t extra)
{
    (void)data; (void)extra;
    if (!lock()) return;
    if (flags & 0x8000 && flags & 1) /* MOUSEEVENTF_ABSOLUTE: 0..65535 over the screen */
        XTestFakeMotionEvent(dpy, -1, (int)((long)dx * DisplayWidth(dpy, DefaultScreen(dpy)) / 65536),
                             (int)((long)dy * DisplayHeight(dpy, DefaultScreen(dpy)) / 65536), CurrentTime);
    else if (flags & 1)
        XTestFakeRelativeMotionEvent(dpy, dx, dy, CurrentTime);
    static const int bits[][3] = { {0x02, 1, 1}, {0x04, 1, 0}, {0x08, 3, 1}, {0x10, 3, 0}, {0x20, 2, 1}, {0x40, 2, 0} };
    for (int i = 0; i < 6; i++)
        if (flags & bits[i][0]) XTestFakeButtonEvent(dpy, bits[i][1], bits[i][2], CurrentTime);
    unlock();
}

EXPORT void keybd_event(unsigned char vk, unsigned char scan, int flags, intptr_t extra)
{
    (void)extra;
    if (!lock()) return;
    KeyCode k = XKeysymToKeycode(dpy, vk_to_sym(vk));
    if (!k && scan) k = scan + 8;
    if (k) XTestFakeKeyEvent(dpy, k, !(flags & 2), CurrentTime); /* KEYEVENTF_KEYUP = 2 */
    unlock();
}

/* 0: virtual key -> scan code (X keycode - 8); 1 and 3: scan code -> virtual key. */
EXPORT unsigned MapVirtualKey(unsigned code, unsigned type)
{
    unsigned r = 0;
    if (!lock()) return 0;
    if (type == 0) { KeyCode k = XKeysymToKeycode(dpy, vk_to_sym(code)); r = k ? k - 8 : 0; }
    else if (type == 1 || type == 3) r = sym_to_vk(XkbKeycodeToKeysym(dpy, code + 8, 0, 0));
    unlock();
    return r;
}
ALIAS(MapVirtualKeyA, MapVirtualKey)
ALIAS(MapVirtualKeyW, MapVirtualKey)

static __thread XKeyEvent *hook_event; /* the key event the hook procedure is looking at */

EXPORT short GetAsyncKeyState(int vk)
{
    KeySym s = vk_to_sym(vk);
    int down = 0;
    if (hook_event && (vk == 0x10 || vk == 0x11 || vk == 0x12)) { /* as they were at that key */
        unsigned st = hook_event->state;
        return (vk == 0x10 ? st & ShiftMask : vk == 0x11 ? st & ControlMask : st & Mod1Mask) ? (short)0x8000 : 0;
    }
    if (s == NoSymbol || !lock()) return 0;
    char keys[32];
    XQueryKeymap(dpy, keys);
    for (int i = 0; i < 2; i++) { /* the generic modifier keys are down when either side is */
        KeyCode k = XKeysymToKeycode(dpy, s + i);
        if (k && (keys[k >> 3] >> (k & 7)) & 1) down = 1;
        if (vk < 0x10 || vk > 0x12) break;
    }
    unlock();
    return down ? (short)0x8000 : 0;
}

/* ---- Mono: calls into the program's runtime ---- */

#define MONO(f) ((void *(*)())dlsym(RTLD_DEFAULT, #f))

static int have_mono(void) { return dlsym(RTLD_DEFAULT, "mono_runtime_invoke") != NULL; }

static void *mono_class(const char *ns, const char *name)
{
    void *img = strcmp(ns, "System.Windows.Forms") ? MONO(mono_get_corlib)() : MONO(mono_image_loaded)(ns);
    return img ? MONO(mono_class_from_name)(img, ns, name) : NULL;
}

/* Calls klass's method with n arguments on obj (NULL: static); NULL when it throws. */
static void *mono_call(void *klass, const char *method, int n, void *obj, void **args)
{
    void *m = klass ? MONO(mono_class_get_method_from_name)(klass, method, n) : NULL, *exc = NULL;
    if (!m) return NULL;
    void *r = MONO(mono_runtime_invoke)(m, obj, args, &exc);
    return exc ? NULL : r;
}

/* LB_ITEMFROMPOINT to a list box of this process: the item index (ListBox.IndexFromPoint) in the
 * low word; the high word is 1 when the point is on no item. */
static intptr_t item_from_point(Window w, int xy)
{
    if (!have_mono()) return 0x10000;
    void *lb = mono_class("System.Windows.Forms", "ListBox"), *ctl, *r;
    intptr_t h = w;
    int x = (short)(xy & 0xFFFF), y = (short)(xy >> 16);
    void *a1[] = { &h }, *a2[] = { &x, &y };
    if (!lb || !(ctl = mono_call(mono_class("System.Windows.Forms", "Control"), "FromHandle", 1, NULL, a1))
        || !MONO(mono_object_isinst)(ctl, lb) || !(r = mono_call(lb, "IndexFromPoint", 2, ctl, a2)))
        return 0x10000;
    int i = *(int *)MONO(mono_object_unbox)(r);
    return i < 0 ? 0x10000 : i;
}

/* ---- WH_KEYBOARD_LL ---- */

typedef struct { int vkCode, scanCode, flags, time, dwExtraInfo; } KBDLLHOOKSTRUCT;
typedef int (*HOOKPROC)(int code, int wParam, KBDLLHOOKSTRUCT *kb);
static HOOKPROC hook_proc;
static int hook_id;
static uint32_t ui_control, ui_deliver; /* GC handles: a Control of the installing thread, a MethodInvoker */
static void *ui_domain;                 /* the application domain they live in */
static struct { XKeyEvent ev; int vk; } queue[64];
static unsigned q_head, q_tail;
static pthread_mutex_t q_mtx = PTHREAD_MUTEX_INITIALIZER;

/* Runs on the installing thread: hands each waiting key to the hook procedure; a key it does not
 * swallow goes on to the window with the input focus. */
static void deliver(void)
{
    XKeyEvent ev;
    for (;;) {
        pthread_mutex_lock(&q_mtx);
        int any = q_head != q_tail, vk = 0;
        if (any) { ev = queue[q_head % 64].ev; vk = queue[q_head++ % 64].vk; }
        pthread_mutex_unlock(&q_mtx);
        if (!any) return;
        HOOKPROC proc = hook_proc;
        if (!proc) continue;
        int up = ev.type == KeyRelease, alt = (ev.state & Mod1Mask) != 0;
        KBDLLHOOKSTRUCT kb = { vk, ev.keycode - 8,
                               (alt ? 0x20 : 0) | (up ? 0x80 : 0), (int)ev.time, 0 };
        hook_event = &ev;
        int r = proc(0, alt ? (up ? 0x105 : 0x104) : (up ? 0x101 : 0x100), &kb);
        hook_event = NULL;
        if (r == 0 && lock()) {
            Window focus; int revert;
            XGetInputFocus(dpy, &focus, &revert);
            if (focus != None && focus != PointerRoot) {
                XEvent out = { 0 };
                out.xkey = ev;
                out.xkey.display = dpy;
                out.xkey.window = focus;
                out.xkey.subwindow = None;
                XSendEvent(dpy, focus, True, up ? KeyReleaseMask : KeyPressMask, &out);
            }
            unlock();
        }
    }
}

/* A short-lived thread asks the installing thread to run deliver(): the runtime knows it only while
 * it lives, so it neither stops it for a collection nor waits for it at exit. */
static void *post_thread(void *arg)
{
    (void)arg;
    MONO(mono_thread_attach)(ui_domain);
    void *args[] = { MONO(mono_gchandle_get_target)(ui_deliver) };
    void *ctl = MONO(mono_gchandle_get_target)(ui_control);
    if (ctl && args[0]) /* none once the hook is gone: a key that was still queued is dropped */
        mono_call(mono_class("System.Windows.Forms", "Control"), "BeginInvoke", 1, ctl, args);
    MONO(mono_thread_detach)(MONO(mono_thread_current)());
    return NULL;
}

static void post_to_installer(void)
{
    pthread_t t;
    if (!ui_control) deliver(); /* no Mono: call it here */
    else if (pthread_create(&t, NULL, post_thread, NULL) == 0) pthread_join(t, NULL);
}

static void grab_keys(int grab)
{
    Window root = DefaultRootWindow(hdpy);
    static const unsigned mods[] = { ShiftMask, ControlMask, Mod1Mask, Mod2Mask, LockMask };
    for (int f = 0; f < 12; f++) {
        KeyCode k = XKeysymToKeycode(hdpy, XK_F1 + f);
        for (unsigned m = 0; k && m < 32; m++) { /* every combination of the modifiers */
            unsigned mask = 0;
            for (int b = 0; b < 5; b++) if (m & (1u << b)) mask |= mods[b];
            if (grab) XGrabKey(hdpy, k, mask, root, False, GrabModeAsync, GrabModeAsync);
            else XUngrabKey(hdpy, k, mask, root);
        }
    }
    XSync(hdpy, False);
}

static void *hook_thread(void *arg)
{
    (void)arg;
    for (;;) {
        XEvent ev;
        XNextEvent(hdpy, &ev);
        if (ev.type != KeyPress && ev.type != KeyRelease) continue;
        pthread_mutex_lock(&q_mtx);
        if (q_tail - q_head < 64) {
            queue[q_tail % 64].ev = ev.xkey;
            queue[q_tail++ % 64].vk = sym_to_vk(XkbKeycodeToKeysym(hdpy, ev.xkey.keycode, 0, 0));
        }
        pthread_mutex_unlock(&q_mtx);
        post_to_installer();
        /* A key press is held at least as long as a finger holds it, so the program's timer that
         * the hook procedure starts can tick before the release arrives (Mono's timers tick about
         * every 30 ms; a typed chord can last less). */
        if (ev.type == KeyPress) usleep(60000);
    }
    return NULL;
}

/* On the installing thread: a Control to BeginInvoke on and a delegate that calls deliver(). */
static void make_invoker(void)
{
    void *dom = MONO(mono_domain_get)(), *control = mono_class("System.Windows.Forms", "Control");
    void *invoker = mono_class("System.Windows.Forms", "MethodInvoker");
    if (!control || !invoker) return;
    void *ctl = MONO(mono_object_new)(dom, control);
    MONO(mono_runtime_object_init)(ctl);
    mono_call(control, "get_Handle", 0, ctl, NULL);
    intptr_t fp = (intptr_t)deliver;
    void *args[] = { &fp, MONO(mono_type_get_object)(dom, MONO(mono_class_get_type)(invoker)) };
    void *d = mono_call(mono_class("System.Runtime.InteropServices", "Marshal"), "GetDelegateForFunctionPointer", 2, NULL, args);
    if (!d) return;
    ui_deliver = (uint32_t)(uintptr_t)MONO(mono_gchandle_new)(d, 0);
    ui_control = (uint32_t)(uintptr_t)MONO(mono_gchandle_new)(ctl, 0);
    ui_domain = dom;
}

EXPORT int SetWindowsHookEx(int id, HOOKPROC proc, intptr_t hmod, int thread)
{
    (void)hmod; (void)thread;
    if (id != 13 || !proc) return 0; /* WH_KEYBOARD_LL only */
    if (!ui_control && have_mono()) make_invoker();
    if (!lock()) return 0;
    int ok = 1;
    if (!hdpy) {
        pthread_t t;
        ok = (hdpy = XOpenDisplay(NULL)) && pthread_create(&t, NULL, hook_thread, NULL) == 0;
    }
    if (ok) { hook_proc = proc; grab_keys(1); }
    unlock();
    return ok ? ++hook_id : 0;
}
ALIAS(SetWindowsHookExA, SetWindowsHookEx)
ALIAS(SetWindowsHookExW, SetWindowsHookEx)

/* There is no other hook in the chain, so nothing further handles the key. */
EXPORT int CallNextHookEx(int hook, int code, intptr_t wParam, const KBDLLHOOKSTRUCT *kb)
{
    (void)hook; (void)code; (void)wParam; (void)kb;
    return 0;
}

EXPORT int UnhookWindowsHookEx(int hook)
{
    if (!hook_proc || hook != hook_id || !lock()) return 0;
    hook_proc = NULL;
    grab_keys(0);
    unlock();
    if (ui_control) { /* the next hook may be set in another application domain */
        MONO(mono_gchandle_free)(ui_deliver);
        MONO(mono_gchandle_free)(ui_control);
        ui_control = ui_deliver = 0;
    }
    return 1;
}

/* ---- cursors ---- */

static struct { Cursor id; unsigned shape; } cursors[64];

static intptr_t new_cursor(unsigned shape)
{
    Cursor c = 0;
    if (!lock()) return 0;
    for (int i = 0; i < 64; i++)
        if (!cursors[i].id) { cursors[i].id = c = XCreateFontCursor(dpy, shape); cursors[i].shape = shape; break; }
    unlock();
    return c;
}

static int cursor_slot(intptr_t h)
{
    for (int i = 0; h && i < 64; i++) if (cursors[i].id == (Cursor)(uint32_t)h) return i;
    return -1;
}

/* Any readable file gives a crosshair; the path may use Windows separators. */
EXPORT intptr_t LoadCursorFromFile(const char *path)
{
    if (!path) return 0;
    char *p = strdup(path);
    for (char *c = p; *c; c++) if (*c == '\\') *c = '/';
    int ok = access(p, R_OK) == 0;
    free(p);
    return ok ? new_cursor(XC_crosshair) : 0;
}
ALIAS(LoadCursorFromFileA, LoadCursorFromFile)

EXPORT intptr_t LoadCursorFromFileW(const WCHAR *path)
{
    char *u = utf16_to_8(path);
    intptr_t r = LoadCursorFromFile(u);
    free(u);
    return r;
}

/* The system cursors by id: 32512 (IDC_ARROW) is the arrow. */
EXPORT intptr_t LoadCursor(intptr_t hinst, intptr_t id)
{
    return (uint32_t)hinst == 0 && (uint32_t)id == 32512 ? new_cursor(XC_left_ptr) : 0;
}
ALIAS(LoadCursorA, LoadCursor)
ALIAS(LoadCursorW, LoadCursor)

EXPORT intptr_t CopyIcon(intptr_t h)
{
    int i = cursor_slot(h);
    return i < 0 ? 0 : new_cursor(cursors[i].shape);
}

EXPORT int DestroyCursor(intptr_t h)
{
    int i = cursor_slot(h);
    if (i < 0 || !lock()) return 0;
    XFreeCursor(dpy, cursors[i].id);
    cursors[i].id = 0;
    unlock();
    return 1;
}

/* Shows the cursor over the desktop (the root window) and, as Windows does, destroys it. */
EXPORT int SetSystemCursor(intptr_t h, int id)
{
    (void)id;
    int i = cursor_slot(h);
    if (i < 0 || !lock()) return 0;
    XDefineCursor(dpy, DefaultRootWindow(dpy), cursors[i].id);
    XFreeCursor(dpy, cursors[i].id);
    cursors[i].id = 0;
    unlock();
    return 1;
}
