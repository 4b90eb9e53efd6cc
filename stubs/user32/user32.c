/* Stand-in for the Windows user32.dll under Mono (see README): exports only GetAsyncKeyState,
   which UcFunctionKey calls, and answers it from the keyboard state of the X display that the
   program runs on (libX11's XQueryKeymap). Mono is sent here by the dllmap in App.dll.config. */
#include <X11/Xlib.h>
#include <X11/keysym.h>

static Display *display;

/* F1 ... F12 (virtual-key codes 0x70 ... 0x7B) that are down give a negative value; every other
   key answers "not down". */
int GetAsyncKeyState(int vKey)
{
    char keys[32];
    KeyCode code;

    if (vKey < 0x70 || vKey > 0x7B)
        return 0;
    if (display == NULL && (display = XOpenDisplay(NULL)) == NULL)
        return 0;
    code = XKeysymToKeycode(display, XK_F1 + (vKey - 0x70));
    if (code == 0)
        return 0;
    XQueryKeymap(display, keys);
    return (keys[code / 8] & (1 << (code % 8))) ? -32768 : 0;
}
