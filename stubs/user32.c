/*
 * Stand-in for the Windows user32.dll functions that Form1 calls, for Mono on Linux under X11.
 * It is not Windows: it does just enough of each call on the X display for the screen pick to work.
 * Mono resolves "user32.dll" to this library (libuser32.so) through LD_LIBRARY_PATH.
 *
 * SetWindowsHookEx keeps the low-level mouse or keyboard callback and starts a thread that polls
 * the whole display (XQueryPointer for the left button, XQueryKeymap for keys); each new press is
 * handed to the callback as WM_LBUTTONDOWN with an MSLLHOOKSTRUCT, or WM_KEYDOWN with a
 * KBDLLHOOKSTRUCT. The cursor calls set and reset a crosshair on the root window.
 */
#include <X11/Xlib.h>
#include <X11/XKBlib.h>
#include <X11/cursorfont.h>
#include <X11/keysym.h>
#include <pthread.h>
#include <stdint.h>
#include <string.h>
#include <unistd.h>

#define WH_KEYBOARD_LL 13
#define WH_MOUSE_LL 14
#define WM_KEYDOWN 0x100
#define WM_LBUTTONDOWN 0x201
#define IDC_CROSS 32515
#define OCR_NORMAL 32512
#define SPI_SETCURSORS 87

typedef intptr_t (*HookProc)(int nCode, intptr_t wParam, void *lParam);

typedef struct { int32_t x, y; uint32_t mouseData, flags, time; uintptr_t dwExtraInfo; } MSLLHOOKSTRUCT;
typedef struct { uint32_t vkCode, scanCode, flags, time; uintptr_t dwExtraInfo; } KBDLLHOOKSTRUCT;

static pthread_mutex_t hook_lock = PTHREAD_MUTEX_INITIALIZER;
static HookProc mouse_proc, keyboard_proc;
static int watching;

static pthread_mutex_t cursor_lock = PTHREAD_MUTEX_INITIALIZER;
static Display *cursor_display;

/* Windows virtual-key code for an X key symbol, or 0 for keys the stand-in does not map. */
static uint32_t virtual_key(KeySym sym)
{
    if (sym == XK_Escape) return 0x1B;
    if (sym == XK_Return) return 0x0D;
    if (sym == XK_Tab) return 0x09;
    if (sym == XK_space) return 0x20;
    if (sym >= XK_0 && sym <= XK_9) return (uint32_t)sym;
    if (sym >= XK_a && sym <= XK_z) return (uint32_t)(sym - XK_a + 'A');
    return 0;
}

/* Reads a callback under the lock and calls it outside it, since the callback may unhook itself. */
static HookProc current(HookProc *slot)
{
    pthread_mutex_lock(&hook_lock);
    HookProc proc = *slot;
    pthread_mutex_unlock(&hook_lock);
    return proc;
}

static void *watch(void *unused)
{
    Display *dpy = XOpenDisplay(NULL);
    char keys[32], old_keys[32];
    unsigned int old_mask = 0;
    int first = 1;

    for (;;) {
        pthread_mutex_lock(&hook_lock);
        if (!dpy || (!mouse_proc && !keyboard_proc)) {
            watching = 0;
            pthread_mutex_unlock(&hook_lock);
            break;
        }
        pthread_mutex_unlock(&hook_lock);

        Window r, child;
        int rx, ry, wx, wy;
        unsigned int mask;
        XQueryPointer(dpy, DefaultRootWindow(dpy), &r, &child, &rx, &ry, &wx, &wy, &mask);
        XQueryKeymap(dpy, keys);
        if (first) {
            /* What is already held when the hook is set is not a new press. */
            old_mask = mask;
            memcpy(old_keys, keys, sizeof keys);
            first = 0;
        }

        HookProc proc = current(&mouse_proc);
        if (proc && (mask & Button1Mask) && !(old_mask & Button1Mask)) {
            MSLLHOOKSTRUCT info = { rx, ry, 0, 0, 0, 0 };
            proc(0, WM_LBUTTONDOWN, &info);
        }
        for (int code = 8; code < 256; code++) {
            int down = keys[code / 8] & (1 << (code % 8));
            int was_down = old_keys[code / 8] & (1 << (code % 8));
            uint32_t vk = down && !was_down ? virtual_key(XkbKeycodeToKeysym(dpy, code, 0, 0)) : 0;
            if (vk && (proc = current(&keyboard_proc))) {
                KBDLLHOOKSTRUCT info = { vk, (uint32_t)code, 0, 0, 0 };
                proc(0, WM_KEYDOWN, &info);
            }
        }
        old_mask = mask;
        memcpy(old_keys, keys, sizeof keys);
        usleep(10000);
    }
    if (dpy) XCloseDisplay(dpy);
    return NULL;
}

intptr_t SetWindowsHookEx(int idHook, HookProc lpfn, void *hMod, uint32_t dwThreadId)
{
    if (idHook != WH_MOUSE_LL && idHook != WH_KEYBOARD_LL) return 0;
    pthread_mutex_lock(&hook_lock);
    if (idHook == WH_MOUSE_LL) mouse_proc = lpfn; else keyboard_proc = lpfn;
    if (!watching && lpfn) {
        pthread_t thread;
        watching = pthread_create(&thread, NULL, watch, NULL) == 0;
        if (watching) pthread_detach(thread);
    }
    pthread_mutex_unlock(&hook_lock);
    return idHook;
}

int UnhookWindowsHookEx(intptr_t hhk)
{
    pthread_mutex_lock(&hook_lock);
    if (hhk == WH_MOUSE_LL) mouse_proc = NULL;
    if (hhk == WH_KEYBOARD_LL) keyboard_proc = NULL;
    pthread_mutex_unlock(&hook_lock);
    return 1;
}

intptr_t CallNextHookEx(intptr_t hhk, int nCode, intptr_t wParam, void *lParam)
{
    return 0;
}

/* Runs fn on the display kept for cursor calls, which may come from the UI or the hook thread. */
static intptr_t with_cursor_display(intptr_t (*fn)(Display *, intptr_t), intptr_t arg)
{
    pthread_mutex_lock(&cursor_lock);
    if (!cursor_display) cursor_display = XOpenDisplay(NULL);
    intptr_t result = cursor_display ? fn(cursor_display, arg) : 0;
    if (cursor_display) XFlush(cursor_display);
    pthread_mutex_unlock(&cursor_lock);
    return result;
}

static intptr_t create_cursor(Display *dpy, intptr_t name)
{
    return (intptr_t)XCreateFontCursor(dpy, name == IDC_CROSS ? XC_crosshair : XC_left_ptr);
}

static intptr_t define_root_cursor(Display *dpy, intptr_t cursor)
{
    XDefineCursor(dpy, DefaultRootWindow(dpy), (Cursor)cursor);
    return 1;
}

static intptr_t undefine_root_cursor(Display *dpy, intptr_t unused)
{
    XUndefineCursor(dpy, DefaultRootWindow(dpy));
    return 1;
}

intptr_t LoadCursor(void *hInstance, int lpCursorName)
{
    return with_cursor_display(create_cursor, lpCursorName);
}

intptr_t CopyIcon(intptr_t hIcon)
{
    return hIcon;
}

int SetSystemCursor(intptr_t hcur, uint32_t id)
{
    return id == OCR_NORMAL && hcur ? (int)with_cursor_display(define_root_cursor, hcur) : 0;
}

int SystemParametersInfo(uint32_t uiAction, uint32_t uiParam, void *pvParam, uint32_t fWinIni)
{
    return uiAction == SPI_SETCURSORS ? (int)with_cursor_display(undefine_root_cursor, 0) : 0;
}
