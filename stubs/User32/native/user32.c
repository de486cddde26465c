/* User32: a stand-in for the two Windows user32.dll functions that the main window imports
 * (A010_Principale.GetAsyncKeyState and GetLastInputInfo), which Mono lacks. They read the
 * X display that the program runs on: the keyboard state (XQueryKeymap) and the time since the
 * last keyboard or mouse input (the MIT-SCREEN-SAVER extension). Mono finds libuser32.so for
 * "user32.dll" beside the assembly that imports it. */
#include <X11/Xlib.h>
#include <X11/keysym.h>
#include <X11/extensions/scrnsaver.h>
#include <stdint.h>
#include <time.h>

static Display *display;

static Display *apri(void)
{
    if (!display) display = XOpenDisplay(NULL);
    return display;
}

/* the X key symbol of a Windows virtual-key code, 0 when it has none */
static KeySym simbolo(int vk)
{
    if (vk >= 0x30 && vk <= 0x39) return XK_0 + (vk - 0x30);
    if (vk >= 0x41 && vk <= 0x5A) return XK_a + (vk - 0x41);
    if (vk >= 0x70 && vk <= 0x87) return XK_F1 + (vk - 0x70);
    if (vk >= 0x60 && vk <= 0x69) return XK_KP_0 + (vk - 0x60);
    switch (vk) {
    case 0x08: return XK_BackSpace;  case 0x09: return XK_Tab;      case 0x0D: return XK_Return;
    case 0x10: return XK_Shift_L;    case 0x11: return XK_Control_L; case 0x12: return XK_Alt_L;
    case 0x1B: return XK_Escape;     case 0x20: return XK_space;    case 0x21: return XK_Prior;
    case 0x22: return XK_Next;       case 0x23: return XK_End;      case 0x24: return XK_Home;
    case 0x25: return XK_Left;       case 0x26: return XK_Up;       case 0x27: return XK_Right;
    case 0x28: return XK_Down;       case 0x2D: return XK_Insert;   case 0x2E: return XK_Delete;
    }
    return 0;
}

/* the high bit (the value is negative) while the key is down; 0 when it is up or unknown */
int16_t GetAsyncKeyState(int vk)
{
    Display *d = apri();
    KeySym ks = simbolo(vk);
    if (!d || !ks) return 0;
    KeyCode kc = XKeysymToKeycode(d, ks);
    char tasti[32];
    XQueryKeymap(d, tasti);
    return (kc && (tasti[kc >> 3] & (1 << (kc & 7)))) ? (int16_t)0x8000 : 0;
}

typedef struct { uint32_t cbSize; uint32_t dwTime; } LASTINPUTINFO;

/* dwTime: the tick count (ms, as Mono's Environment.TickCount) of the last input */
int GetLastInputInfo(LASTINPUTINFO *info)
{
    Display *d = apri();
    if (!info || info->cbSize != sizeof(LASTINPUTINFO) || !d) return 0;
    XScreenSaverInfo *ss = XScreenSaverAllocInfo();
    if (!ss) return 0;
    int ok = XScreenSaverQueryInfo(d, DefaultRootWindow(d), ss);
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    uint64_t ora = (uint64_t)t.tv_sec * 1000 + t.tv_nsec / 1000000;
    if (ok) info->dwTime = (uint32_t)(ora - ss->idle);
    XFree(ss);
    return ok != 0;
}
