/*
 * Stand-in for the keyboard part of Windows' user32 (a device): GetAsyncKeyState for cCaptureKey.
 * It reads the keys of the X display (XQueryKeymap) and its pointer buttons (XQueryPointer), and
 * answers with the high bit set while the key of the virtual-key code is down, else 0.
 * The codes that cCaptureKey names, the letters and the digits are mapped; any other answers 0.
 */
#include <X11/Xlib.h>
#include <X11/keysym.h>
#define XK_3270
#include <X11/keysymdef.h>

static const struct { int vk; KeySym sym[2]; } keys[] = {
    { 0x08, { XK_BackSpace } }, { 0x09, { XK_Tab } }, { 0x0C, { XK_Clear } }, { 0x0D, { XK_Return } },
    { 0x10, { XK_Shift_L, XK_Shift_R } }, { 0x11, { XK_Control_L, XK_Control_R } },
    { 0x12, { XK_Alt_L, XK_Alt_R } }, { 0x13, { XK_Pause } }, { 0x14, { XK_Caps_Lock } },
    { 0x03, { XK_Cancel } }, { 0x1B, { XK_Escape } }, { 0x20, { XK_space } }, { 0x21, { XK_Prior } },
    { 0x22, { XK_Next } }, { 0x23, { XK_End } }, { 0x24, { XK_Home } }, { 0x25, { XK_Left } },
    { 0x26, { XK_Up } }, { 0x27, { XK_Right } }, { 0x28, { XK_Down } }, { 0x29, { XK_Select } },
    { 0x2A, { XK_Print } }, { 0x2B, { XK_Execute } }, { 0x2C, { XK_Print } }, { 0x2D, { XK_Insert } },
    { 0x2E, { XK_Delete } }, { 0x2F, { XK_Help } }, { 0x6A, { XK_KP_Multiply } }, { 0x6B, { XK_KP_Add } },
    { 0x6C, { XK_KP_Separator } }, { 0x6D, { XK_KP_Subtract } }, { 0x6E, { XK_KP_Decimal } },
    { 0x6F, { XK_KP_Divide } }, { 0x90, { XK_Num_Lock } }, { 0x91, { XK_Scroll_Lock } },
    { 0xA0, { XK_Shift_L } }, { 0xA1, { XK_Shift_R } }, { 0xA2, { XK_Control_L } },
    { 0xA3, { XK_Control_R } }, { 0xA4, { XK_Alt_L } }, { 0xA5, { XK_Alt_R } },
    { 0xF6, { XK_3270_Attn } }, { 0xF7, { XK_3270_CursorSelect } }, { 0xF8, { XK_3270_ExSelect } },
    { 0xF9, { XK_3270_EraseEOF } }, { 0xFA, { XK_3270_Play } }, { 0xFD, { XK_3270_PA1 } },
};

static Display *display;

static int key_down(char map[32], KeySym sym)
{
    KeyCode code = sym ? XKeysymToKeycode(display, sym) : 0;
    return code && (map[code / 8] & (1 << (code % 8)));
}

short GetAsyncKeyState(int vKey)
{
    char map[32];
    KeySym sym = 0;
    unsigned int i, mask = 0;
    Window root, child;
    int rx, ry, wx, wy;

    if (!display && !(display = XOpenDisplay(NULL))) return 0;
    if (vKey == 0x01 || vKey == 0x02 || vKey == 0x04) {
        XQueryPointer(display, DefaultRootWindow(display), &root, &child, &rx, &ry, &wx, &wy, &mask);
        return (mask & (vKey == 0x01 ? Button1Mask : vKey == 0x02 ? Button3Mask : Button2Mask)) ? (short)0x8000 : 0;
    }
    if (vKey >= 'A' && vKey <= 'Z') sym = XK_a + (vKey - 'A');
    else if (vKey >= '0' && vKey <= '9') sym = XK_0 + (vKey - '0');
    else if (vKey >= 0x60 && vKey <= 0x69) sym = XK_KP_0 + (vKey - 0x60);
    else if (vKey >= 0x70 && vKey <= 0x87) sym = XK_F1 + (vKey - 0x70);
    XQueryKeymap(display, map);
    if (sym) return key_down(map, sym) ? (short)0x8000 : 0;
    for (i = 0; i < sizeof keys / sizeof keys[0]; i++)
        if (keys[i].vk == vKey)
            return key_down(map, keys[i].sym[0]) || key_down(map, keys[i].sym[1]) ? (short)0x8000 : 0;
    return 0;
}
