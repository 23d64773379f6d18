/* Stand-in for the hot key calls of Windows' user32 (RegisterHotKey, UnregisterHotKey) on X11.
   A registered key is grabbed on the root window of its own X connection; when it is pressed, the
   registering window gets a ClientMessage of Mono's atom _SWF_PostMessageAtom (hwnd, WM_HOTKEY,
   id, lParam), which Mono's message loop hands to the window as WM_HOTKEY. */
#include <X11/Xlib.h>
#include <X11/keysym.h>
#include <poll.h>
#include <pthread.h>

#define MOD_ALT 1
#define MOD_CONTROL 2
#define MOD_SHIFT 4
#define MOD_WIN 8
#define WM_HOTKEY 0x312
#define MAX_KEYS 64
#define MOD_MASKS (ShiftMask | ControlMask | Mod1Mask | Mod4Mask)

static Display *dpy;
static Atom post_atom;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static struct { int used; Window hwnd; int id; unsigned mods, vk, xmods; KeyCode code; } keys[MAX_KEYS];
/* The key is grabbed also with Caps Lock and Num Lock on. */
static const unsigned locks[] = { 0, LockMask, Mod2Mask, LockMask | Mod2Mask };

static KeySym keysym(unsigned vk)
{
    if (vk >= 'A' && vk <= 'Z') return XK_a + (vk - 'A');
    if (vk >= '0' && vk <= '9') return XK_0 + (vk - '0');
    if (vk >= 0x60 && vk <= 0x69) return XK_KP_0 + (vk - 0x60);
    if (vk >= 0x70 && vk <= 0x87) return XK_F1 + (vk - 0x70);
    if (vk == 0x20) return XK_space;
    return NoSymbol;
}

static void *listen_keys(void *arg)
{
    struct pollfd p = { ConnectionNumber(dpy), POLLIN, 0 };
    XEvent e, msg;
    int i;
    (void)arg;
    for (;;) {
        pthread_mutex_lock(&lock);
        while (XPending(dpy)) {
            XNextEvent(dpy, &e);
            if (e.type != KeyPress) continue;
            for (i = 0; i < MAX_KEYS; i++) {
                if (!keys[i].used || keys[i].code != e.xkey.keycode || keys[i].xmods != (e.xkey.state & MOD_MASKS))
                    continue;
                msg.xclient.type = ClientMessage;
                msg.xclient.serial = 0;
                msg.xclient.send_event = True;
                msg.xclient.display = dpy;
                msg.xclient.window = keys[i].hwnd;
                msg.xclient.message_type = post_atom;
                msg.xclient.format = 32;
                msg.xclient.data.l[0] = (long)keys[i].hwnd;
                msg.xclient.data.l[1] = WM_HOTKEY;
                msg.xclient.data.l[2] = keys[i].id;
                msg.xclient.data.l[3] = (long)(keys[i].vk << 16 | keys[i].mods);
                msg.xclient.data.l[4] = 0;
                XSendEvent(dpy, keys[i].hwnd, False, NoEventMask, &msg);
            }
            XFlush(dpy);
        }
        pthread_mutex_unlock(&lock);
        poll(&p, 1, 100);
    }
    return 0;
}

int RegisterHotKey(void *hwnd, int id, unsigned mods, unsigned vk)
{
    pthread_t thread;
    KeySym sym = keysym(vk);
    int i, free_slot = -1, ok = 0;
    unsigned l;
    pthread_mutex_lock(&lock);
    if (!dpy && (dpy = XOpenDisplay(0))) {
        post_atom = XInternAtom(dpy, "_SWF_PostMessageAtom", False);
        pthread_create(&thread, 0, listen_keys, 0);
    }
    for (i = 0; i < MAX_KEYS; i++) {
        if (keys[i].used && keys[i].hwnd == (Window)hwnd && keys[i].id == id) free_slot = -2;
        if (!keys[i].used && free_slot == -1) free_slot = i;
    }
    if (dpy && sym != NoSymbol && free_slot >= 0) {
        keys[free_slot].used = 1;
        keys[free_slot].hwnd = (Window)hwnd;
        keys[free_slot].id = id;
        keys[free_slot].mods = mods;
        keys[free_slot].vk = vk;
        keys[free_slot].code = XKeysymToKeycode(dpy, sym);
        keys[free_slot].xmods = (mods & MOD_ALT ? Mod1Mask : 0) | (mods & MOD_CONTROL ? ControlMask : 0) |
                                (mods & MOD_SHIFT ? ShiftMask : 0) | (mods & MOD_WIN ? Mod4Mask : 0);
        for (l = 0; l < sizeof locks / sizeof *locks; l++)
            XGrabKey(dpy, keys[free_slot].code, keys[free_slot].xmods | locks[l], DefaultRootWindow(dpy), False,
                     GrabModeAsync, GrabModeAsync);
        XFlush(dpy);
        ok = 1;
    }
    pthread_mutex_unlock(&lock);
    return ok;
}

int UnregisterHotKey(void *hwnd, int id)
{
    int i, ok = 0;
    unsigned l;
    pthread_mutex_lock(&lock);
    for (i = 0; i < MAX_KEYS; i++) {
        if (!keys[i].used || keys[i].hwnd != (Window)hwnd || keys[i].id != id) continue;
        for (l = 0; l < sizeof locks / sizeof *locks; l++)
            XUngrabKey(dpy, keys[i].code, keys[i].xmods | locks[l], DefaultRootWindow(dpy));
        XFlush(dpy);
        keys[i].used = 0;
        ok = 1;
    }
    pthread_mutex_unlock(&lock);
    return ok;
}
