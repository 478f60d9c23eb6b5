/*
 * Stand-in for the Windows user32 DLL under Mono on X11: only GetAsyncKeyState, the one
 * member MainForm calls. It asks the X server (DISPLAY) which keys are down and answers
 * like Windows: negative (high bit set) while the key is down, 0 while it is up.
 * Keys are System.Windows.Forms.Keys codes, mapped here to X key symbols.
 */
#include <X11/Xlib.h>
#include <X11/keysym.h>

static KeySym KeySymOf(int vk)
{
    static const struct { int vk; KeySym sym; } table[] = {
        {0x08, XK_BackSpace}, {0x09, XK_Tab}, {0x0D, XK_Return}, {0x10, XK_Shift_L},
        {0x11, XK_Control_L}, {0x12, XK_Alt_L}, {0x13, XK_Pause}, {0x14, XK_Caps_Lock},
        {0x1B, XK_Escape}, {0x20, XK_space}, {0x21, XK_Prior}, {0x22, XK_Next},
        {0x23, XK_End}, {0x24, XK_Home}, {0x25, XK_Left}, {0x26, XK_Up},
        {0x27, XK_Right}, {0x28, XK_Down}, {0x2C, XK_Print}, {0x2D, XK_Insert},
        {0x2E, XK_Delete}, {0x6A, XK_KP_Multiply}, {0x6B, XK_KP_Add}, {0x6D, XK_KP_Subtract},
        {0x6E, XK_KP_Decimal}, {0x6F, XK_KP_Divide}, {0x90, XK_Num_Lock}, {0x91, XK_Scroll_Lock},
        {0xA0, XK_Shift_L}, {0xA1, XK_Shift_R}, {0xA2, XK_Control_L}, {0xA3, XK_Control_R},
        {0xA4, XK_Alt_L}, {0xA5, XK_Alt_R}, {0xBA, XK_semicolon}, {0xBB, XK_equal},
        {0xBC, XK_comma}, {0xBD, XK_minus}, {0xBE, XK_period}, {0xBF, XK_slash},
        {0xC0, XK_grave}, {0xDB, XK_bracketleft}, {0xDC, XK_backslash}, {0xDD, XK_bracketright},
        {0xDE, XK_apostrophe},
    };
    unsigned i;

    if ((vk >= '0' && vk <= '9') || (vk >= 'A' && vk <= 'Z'))
        return vk;
    if (vk >= 0x60 && vk <= 0x69)
        return XK_KP_0 + (vk - 0x60);
    if (vk >= 0x70 && vk <= 0x87)
        return XK_F1 + (vk - 0x70);
    for (i = 0; i < sizeof table / sizeof table[0]; i++)
        if (table[i].vk == vk)
            return table[i].sym;
    return NoSymbol;
}

short GetAsyncKeyState(int vKey)
{
    static Display *display;
    char keys[32];
    KeySym sym = KeySymOf(vKey);
    KeyCode code;

    if (display == NULL)
        display = XOpenDisplay(NULL);
    if (display == NULL || sym == NoSymbol)
        return 0;
    code = XKeysymToKeycode(display, sym);
    if (code == 0)
        return 0;
    XQueryKeymap(display, keys);
    return (keys[code / 8] & (1 << (code % 8))) ? (short)0x8000 : 0;
}
