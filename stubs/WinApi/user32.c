/*
 * Stand-in for the Windows DLL user32 under Mono on Linux (part of libnorroviowinapi.so).
 * Only the entry points that the program's Declare/DllImport lines name. Mono's Windows Forms
 * draws its own windows, so SendMessage (WM_SETREDRAW) does nothing; LockWindowUpdate keeps
 * the one locked window as Windows does; the DPI calls keep the thread's setting and hand back
 * the previous one; DestroyIcon frees an icon made by SHGetFileInfo.
 */
#include <stddef.h>
#include <stdint.h>
#include "winapi.h"

WINAPI_EXPORT LRESULT SendMessageA(void *hWnd, unsigned int msg, uintptr_t wParam, intptr_t lParam)
{
    (void)hWnd; (void)msg; (void)wParam; (void)lParam;
    return 0;
}
WINAPI_EXPORT LRESULT SendMessage(void *, unsigned int, uintptr_t, intptr_t) __attribute__((alias("SendMessageA")));
WINAPI_EXPORT LRESULT SendMessageW(void *, unsigned int, uintptr_t, intptr_t) __attribute__((alias("SendMessageA")));

/* Only one window can be locked at a time; NULL unlocks it. */
static void *locked_window;

WINAPI_EXPORT BOOL LockWindowUpdate(void *hWnd)
{
    if (hWnd && locked_window) return 0;
    locked_window = hWnd;
    return 1;
}

/* The thread's DPI awareness context (DPI_AWARENESS_CONTEXT_UNAWARE = -1 to begin with). */
static __thread intptr_t dpi_context = -1;
static __thread int dpi_hosting;

WINAPI_EXPORT intptr_t SetThreadDpiAwarenessContext(intptr_t context)
{
    intptr_t previous = dpi_context;
    if (context > -1 || context < -5) return 0;
    dpi_context = context;
    return previous;
}

/* DPI_HOSTING_BEHAVIOR: -1 invalid, 0 default, 1 mixed. */
WINAPI_EXPORT int SetThreadDpiHostingBehavior(int value)
{
    int previous = dpi_hosting;
    if (value != 0 && value != 1) return -1;
    dpi_hosting = value;
    return previous;
}

WINAPI_EXPORT BOOL DestroyIcon(void *hIcon)
{
    return winapi_icon_destroy(hIcon);
}
