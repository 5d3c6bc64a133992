/* Stand-in for the two hot-key functions of Windows' User32.dll, for the program under Mono on X11.
 * Not the Windows library: RegisterHotKey grabs the key on the X root window over a connection of its
 * own, and a reader thread turns each press into WM_HOTKEY, posted to the form's window the way Mono's
 * X11 driver posts messages. Built into libUser32.so beside the program. */
#include <X11/Xlib.h>
#include <X11/keysym.h>
#include <pthread.h>
#include <stdint.h>

#define WM_HOTKEY 0x312
#define MAX_KEYS 32

typedef struct { long hwnd; int id, mods, vk; KeyCode code; unsigned int xmods; } HotKey;

static Display *dpy;
static HotKey keys[MAX_KEYS];
static int count;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static int (*previous_handler)(Display *, XErrorEvent *);
static const unsigned int lock_variants[] = { 0, LockMask, Mod2Mask, LockMask | Mod2Mask };

/* BadAccess comes here when another client holds the key: ignore errors on this connection only. */
static int on_error(Display *d, XErrorEvent *e)
{
    if (d == dpy || previous_handler == NULL)
        return 0;
    return previous_handler(d, e);
}

static void post_hotkey(HotKey *k)
{
    XEvent ev = { 0 };
    ev.xclient.type = ClientMessage;
    ev.xclient.window = (Window)k->hwnd;
    ev.xclient.message_type = XInternAtom(dpy, "_SWF_PostMessageAtom", False);
    ev.xclient.format = 32;
    ev.xclient.data.l[0] = k->hwnd;
    ev.xclient.data.l[1] = WM_HOTKEY;
    ev.xclient.data.l[2] = k->id;
    ev.xclient.data.l[3] = ((long)k->vk << 16) | k->mods;
    XSendEvent(dpy, (Window)k->hwnd, False, NoEventMask, &ev);
    XFlush(dpy);
}

static void *reader(void *unused)
{
    XEvent ev;
    (void)unused;
    for (;;) {
        XNextEvent(dpy, &ev);
        if (ev.type != KeyPress)
            continue;
        /* The passive grab turns into a keyboard grab: give it back at once, or Mono keeps Alt down. */
        XUngrabKeyboard(dpy, CurrentTime);
        XFlush(dpy);
        pthread_mutex_lock(&lock);
        for (int i = 0; i < count; i++)
            if (keys[i].code == ev.xkey.keycode && keys[i].xmods == (ev.xkey.state & ~(LockMask | Mod2Mask)))
                post_hotkey(&keys[i]);
        pthread_mutex_unlock(&lock);
    }
    return NULL;
}

static int open_display(void)
{
    pthread_t thread;
    if (dpy)
        return 1;
    XInitThreads();
    dpy = XOpenDisplay(NULL);
    if (!dpy)
        return 0;
    previous_handler = XSetErrorHandler(on_error);
    XSelectInput(dpy, DefaultRootWindow(dpy), KeyPressMask);
    pthread_create(&thread, NULL, reader, NULL);
    pthread_detach(thread);
    return 1;
}

/* Windows virtual-key codes of letters and digits are their upper-case ASCII codes. */
static KeySym keysym_of(int vk)
{
    if (vk >= 'A' && vk <= 'Z')
        return XK_a + (vk - 'A');
    return (KeySym)vk;
}

static unsigned int xmods_of(int mods)
{
    return ((mods & 1) ? Mod1Mask : 0) | ((mods & 2) ? ControlMask : 0) | ((mods & 4) ? ShiftMask : 0) | ((mods & 8) ? Mod4Mask : 0);
}

static void grab(HotKey *k, int on)
{
    for (int i = 0; i < 4; i++) {
        if (on)
            XGrabKey(dpy, k->code, k->xmods | lock_variants[i], DefaultRootWindow(dpy), False, GrabModeAsync, GrabModeAsync);
        else
            XUngrabKey(dpy, k->code, k->xmods | lock_variants[i], DefaultRootWindow(dpy));
    }
    XFlush(dpy);
}

int RegisterHotKey(intptr_t hwnd, int id, int mods, int vk)
{
    int ok = 0;
    if (!open_display())
        return 0;
    pthread_mutex_lock(&lock);
    if (count < MAX_KEYS) {
        HotKey *k = &keys[count++];
        k->hwnd = (long)hwnd;
        k->id = id;
        k->mods = mods;
        k->vk = vk;
        k->code = XKeysymToKeycode(dpy, keysym_of(vk));
        k->xmods = xmods_of(mods);
        grab(k, 1);
        ok = 1;
    }
    pthread_mutex_unlock(&lock);
    return ok;
}

int UnregisterHotKey(intptr_t hwnd, int id)
{
    int ok = 0;
    if (!dpy)
        return 0;
    pthread_mutex_lock(&lock);
    for (int i = 0; i < count; i++) {
        if (keys[i].hwnd == (long)hwnd && keys[i].id == id) {
            grab(&keys[i], 0);
            keys[i] = keys[--count];
            ok = 1;
            break;
        }
    }
    pthread_mutex_unlock(&lock);
    return ok;
}
