/* Stand-in for USER32.DLL's system menu calls on Linux, for clsWin32API in VisualBasicHelpers:
 * GetSystemMenu and RemoveMenu (by command only), on per-window menus kept in memory in a small
 * table keyed by window handle; nothing is drawn. Built as libUSER32.DLL.so, a name Mono probes
 * beside the assembly for DllImport "USER32.DLL". */
#include <string.h>

#define MF_BYPOSITION 0x400
#define WINDOWS 64

/* The standard commands of a new system menu: SC_RESTORE, SC_MOVE, SC_SIZE, SC_MINIMIZE,
 * SC_MAXIMIZE, SC_CLOSE. */
static const unsigned standard[] = { 0xF120, 0xF010, 0xF000, 0xF020, 0xF030, 0xF060 };
#define ITEMS (sizeof standard / sizeof standard[0])

typedef struct { void *hwnd; unsigned items[ITEMS]; int count; } Menu;
static Menu menus[WINDOWS];

/* With revert 0, returns the window's current system menu (made from the standard commands on
 * first use); otherwise resets it to the standard commands and returns NULL, as Windows does. */
void *GetSystemMenu(void *hwnd, int revert)
{
    Menu *menu = NULL;
    int fresh = 0;
    if (!hwnd) return NULL;
    for (int i = 0; i < WINDOWS && !menu; i++)
        if (menus[i].hwnd == hwnd) menu = &menus[i];
    for (int i = 0; i < WINDOWS && !menu; i++)
        if (!menus[i].hwnd) { menu = &menus[i]; menu->hwnd = hwnd; fresh = 1; }
    if (!menu) return NULL;
    if (fresh || revert) { memcpy(menu->items, standard, sizeof standard); menu->count = ITEMS; }
    return revert ? NULL : menu;
}

/* Removes the item whose command is position (MF_BYCOMMAND, flags 0); returns 0 when the menu
 * is unknown, the flags ask for MF_BYPOSITION, or no item holds that command. */
int RemoveMenu(void *hmenu, unsigned position, unsigned flags)
{
    Menu *menu = hmenu;
    if (menu < menus || menu >= menus + WINDOWS || !menu->hwnd || (flags & MF_BYPOSITION)) return 0;
    for (int i = 0; i < menu->count; i++)
        if (menu->items[i] == position) {
            memmove(&menu->items[i], &menu->items[i + 1], (menu->count - i - 1) * sizeof menu->items[0]);
            menu->count--;
            return 1;
        }
    return 0;
}
