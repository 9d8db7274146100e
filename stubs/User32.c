/*
 * Stand-in for Windows' User32.dll, which Linux does not have: it holds the one member the
 * program calls, GetAsyncKeyState, which the layout editor (ResizeableControl in
 * MovControl.class.vb, through LayoutDiagrama.GetAsyncKeyState) asks on every mouse move whether
 * the left Ctrl key is down, to keep an object's proportion while it is resized. The answer is
 * the real state of that key, read from the X server. src/ester21.vbproj builds it as
 * libUser32.so, and src/App.config maps User32.dll to it for Mono (dllmap).
 */

typedef struct _XDisplay Display;
extern Display *XOpenDisplay(const char *name);
extern unsigned char XKeysymToKeycode(Display *display, unsigned long keysym);
extern int XQueryKeymap(Display *display, char keys[32]);

#define VK_LCONTROL 0xA2       /* Keys.LControlKey */
#define XK_Control_L 0xffe3

static Display *display;

/* As Windows answers: a SHORT with its high bit set while the key is down, 0 otherwise. Widened
 * to the Integer the program declares, it is negative, -32768. */
int GetAsyncKeyState(int vkey)
{
    char keys[32];
    unsigned char code;

    if (vkey != VK_LCONTROL)
        return 0;
    if (display == 0)
        display = XOpenDisplay(0);
    if (display == 0)
        return 0;
    code = XKeysymToKeycode(display, XK_Control_L);
    XQueryKeymap(display, keys);
    return (keys[code / 8] >> (code % 8)) & 1 ? (short)0x8000 : 0;
}
