/* Stand-in for the one call that BelnoRa makes into the Windows DLL user32: GetAsyncKeyState.
   Built into libuser32.so beside BelnoRa.exe, where Mono finds it for Lib "user32". It answers
   from the X server's key state (XQueryKeymap) on $DISPLAY. */
#include <X11/Xlib.h>
#include <X11/keysym.h>

static Display *display;

static int key_down(const char *keys, KeySym sym)
{
    KeyCode code = XKeysymToKeycode(display, sym);
    return code != 0 && (keys[code / 8] & (1 << (code % 8)));
}

/* Bit 0x8000 is set while the key is down. vKey is a Windows virtual-key code: VK_CONTROL (17)
   and VK_MENU (18, Alt) are the ones BelnoRa asks for. */
int GetAsyncKeyState(int vKey)
{
    char keys[32];
    int down = 0;
    if (display == NULL && (display = XOpenDisplay(NULL)) == NULL)
        return 0;
    XQueryKeymap(display, keys);
    if (vKey == 17)
        down = key_down(keys, XK_Control_L) || key_down(keys, XK_Control_R);
    else if (vKey == 18)
        down = key_down(keys, XK_Alt_L) || key_down(keys, XK_Alt_R);
    return down ? 0x8000 : 0;
}
