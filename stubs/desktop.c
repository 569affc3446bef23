/* Stand-in for the Windows desktop shell (user32.dll and Shell32.dll), which these machines lack.
   Built twice, as libuser32.so and libShell32.so, for Mono to load in their place. It holds the
   desktop's window chain, Progman > SHELLDLL_DefView > SysListView32 (the icons), all visible at
   load, with an empty WorkerW window beside Progman, and prints each change on stderr. */
#include <stdint.h>
#include <stdio.h>
#include <string.h>

static struct { const char *class_name; intptr_t parent; int visible; } windows[] = {
    { "", 0, 0 }, { "WorkerW", 0, 1 }, { "Progman", 0, 1 },
    { "SHELLDLL_DefView", 2, 1 }, { "SysListView32", 3, 1 } };
static const int count = sizeof windows / sizeof windows[0];

/* Titles are not kept: any title matches. */
intptr_t FindWindowEx(intptr_t parent, intptr_t after, const char *class_name, const char *title)
{
    for (intptr_t h = after + 1; h < count; h++)
        if (windows[h].parent == parent && (!class_name || !strcmp(windows[h].class_name, class_name)))
            return h;
    return 0;
}

intptr_t FindWindow(const char *class_name, const char *title)
{
    return FindWindowEx(0, 0, class_name, title);
}

int ShowWindow(intptr_t hwnd, int cmd)
{
    if (hwnd <= 0 || hwnd >= count)
        return 0;
    int was_visible = windows[hwnd].visible;
    windows[hwnd].visible = cmd != 0;
    fprintf(stderr, "desktop: %s %s\n", hwnd == count - 1 ? "icons" : windows[hwnd].class_name, cmd ? "shown" : "hidden");
    return was_visible;
}

/* Moves a window under another, as the shell moves SHELLDLL_DefView under WorkerW. */
intptr_t SetParent(intptr_t hwnd, intptr_t parent)
{
    intptr_t was = windows[hwnd].parent;
    windows[hwnd].parent = parent;
    return was;
}

int IsWindowVisible(intptr_t hwnd)
{
    return hwnd > 0 && hwnd < count && windows[hwnd].visible;
}

int SHChangeNotify(int event_id, int flags, int item1, int item2)
{
    fprintf(stderr, "desktop: refreshed\n");
    return 0;
}
