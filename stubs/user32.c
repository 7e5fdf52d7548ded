/* Stand-in for the Windows API calls the program declares from user32 and kernel32
 * (../shared/STANDINS.md section 6), built into libuser32.so beside the program.
 * Hotkeys are grabbed on the X display; a press is posted to the window as WM_HOTKEY
 * through Mono's WinForms PostMessage client message. */
#include <X11/Xlib.h>
#include <X11/keysym.h>
#include <pthread.h>
#include <string.h>
#include <stdlib.h>
#include <unistd.h>

#define WM_HOTKEY 0x312
#define MAX_HOTKEYS 64
#define MAX_ATOMS 256

struct hotkey { long hwnd; int id; KeyCode code; unsigned int mods; int used; };
static struct hotkey hotkeys[MAX_HOTKEYS];
static Display *display;
static pthread_t watcher;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
/* Lock and NumLock must not stop a hotkey from matching. */
static const unsigned int ignored[] = { 0, LockMask, Mod2Mask, LockMask | Mod2Mask };

static Display *get_display(void)
{
    if (!display) display = XOpenDisplay(NULL);
    return display;
}

int GetSystemMetrics(int index)
{
    return (index == 68 || index == 69) ? 4 : 0;
}

long SetCursorPos(int x, int y)
{
    pthread_mutex_lock(&lock);
    Display *d = get_display();
    if (d) {
        XWarpPointer(d, None, DefaultRootWindow(d), 0, 0, 0, 0, x, y);
        XFlush(d);
    }
    pthread_mutex_unlock(&lock);
    return d != NULL;
}

long ReleaseCapture(void) { return 1; }

long SendMessageA(void *hwnd, int msg, int wparam, int lparam) { return 0; }

static void post_hotkey(Display *d, struct hotkey *h)
{
    XEvent ev;
    memset(&ev, 0, sizeof ev);
    ev.xclient.type = ClientMessage;
    ev.xclient.window = (Window)h->hwnd;
    ev.xclient.message_type = XInternAtom(d, "_SWF_PostMessageAtom", False);
    ev.xclient.format = 32;
    ev.xclient.data.l[0] = h->hwnd;
    ev.xclient.data.l[1] = WM_HOTKEY;
    ev.xclient.data.l[2] = h->id;
    ev.xclient.data.l[3] = 0;
    XSendEvent(d, (Window)h->hwnd, False, NoEventMask, &ev);
    XFlush(d);
}

static void *watch(void *unused)
{
    for (;;) {
        pthread_mutex_lock(&lock);
        while (XPending(display)) {
            XEvent ev;
            XNextEvent(display, &ev);
            if (ev.type != KeyPress) continue;
            unsigned int mods = ev.xkey.state & (ShiftMask | ControlMask | Mod1Mask);
            for (int i = 0; i < MAX_HOTKEYS; i++)
                if (hotkeys[i].used && hotkeys[i].code == ev.xkey.keycode && hotkeys[i].mods == mods)
                    post_hotkey(display, &hotkeys[i]);
        }
        pthread_mutex_unlock(&lock);
        usleep(20000);
    }
    return NULL;
}

static KeySym keysym_of(int vk)
{
    if (vk >= '0' && vk <= '9') return XK_0 + (vk - '0');
    if (vk >= 'A' && vk <= 'Z') return XK_a + (vk - 'A');
    if (vk >= 0x70 && vk <= 0x7B) return XK_F1 + (vk - 0x70);
    return NoSymbol;
}

static void grab(Display *d, struct hotkey *h, int on)
{
    for (unsigned i = 0; i < sizeof ignored / sizeof ignored[0]; i++) {
        if (on) XGrabKey(d, h->code, h->mods | ignored[i], DefaultRootWindow(d), False, GrabModeAsync, GrabModeAsync);
        else XUngrabKey(d, h->code, h->mods | ignored[i], DefaultRootWindow(d));
    }
    XSync(d, False);
}

int RegisterHotKey(int hwnd, int id, int modifiers, int vk)
{
    KeySym sym = keysym_of(vk);
    int done = 0;
    pthread_mutex_lock(&lock);
    Display *d = get_display();
    if (d && sym != NoSymbol) {
        unsigned int mods = ((modifiers & 1) ? Mod1Mask : 0) | ((modifiers & 2) ? ControlMask : 0) | ((modifiers & 4) ? ShiftMask : 0);
        for (int i = 0; i < MAX_HOTKEYS && !done; i++) {
            if (hotkeys[i].used) continue;
            hotkeys[i] = (struct hotkey){ (long)(unsigned int)hwnd, id, XKeysymToKeycode(d, sym), mods, 1 };
            grab(d, &hotkeys[i], 1);
            done = 1;
        }
        if (done && !watcher) pthread_create(&watcher, NULL, watch, NULL);
    }
    pthread_mutex_unlock(&lock);
    return done;
}

int UnregisterHotKey(int hwnd, int id)
{
    int done = 0;
    pthread_mutex_lock(&lock);
    for (int i = 0; i < MAX_HOTKEYS; i++) {
        if (hotkeys[i].used && hotkeys[i].hwnd == (long)(unsigned int)hwnd && hotkeys[i].id == id) {
            grab(display, &hotkeys[i], 0);
            hotkeys[i].used = 0;
            done = 1;
        }
    }
    pthread_mutex_unlock(&lock);
    return done;
}

/* kernel32 (reached through the dllmap in App.config): a small global atom table. */
static char *atoms[MAX_ATOMS];

short GlobalAddAtomA(const char *name)
{
    int i, free_slot = -1;
    pthread_mutex_lock(&lock);
    for (i = 0; i < MAX_ATOMS; i++) {
        if (atoms[i] && strcmp(atoms[i], name) == 0) break;
        if (!atoms[i] && free_slot < 0) free_slot = i;
    }
    if (i == MAX_ATOMS && free_slot >= 0) atoms[i = free_slot] = strdup(name);
    pthread_mutex_unlock(&lock);
    return i == MAX_ATOMS ? 0 : (short)(0xC000 + i);
}

int GlobalDeleteAtom(int atom)
{
    int i = (atom & 0xFFFF) - 0xC000;
    pthread_mutex_lock(&lock);
    if (i >= 0 && i < MAX_ATOMS && atoms[i]) { free(atoms[i]); atoms[i] = NULL; }
    pthread_mutex_unlock(&lock);
    return 0;
}
