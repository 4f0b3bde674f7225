/*
 * Stand-in for the Windows DLL shell32 under Mono on Linux (part of libnorroviowinapi.so):
 * SHGetFileInfo with SHGFI_ICON. Linux has no shell icon associations, so every existing file
 * gets a plain document icon of the asked size (16 or 32 pixels) as an HICON in Mono's form.
 */
#include <dlfcn.h>
#include <stddef.h>
#include <stdint.h>
#include <string.h>
#include <sys/stat.h>
#include "winapi.h"

/* Under Mono an HICON is a libgdiplus bitmap (Icon.FromHandle and Bitmap.FromHicon read it so). */
#define PixelFormat32bppARGB 0x26200A

typedef int (*create_fn)(int, int, int, int, void *, void **);
typedef int (*set_pixel_fn)(void *, int, int, uint32_t);
typedef int (*dispose_fn)(void *);
typedef int (*startup_fn)(uintptr_t *, const void *, void *);

#define GdiplusNotInitialized 18

static void *gdiplus(const char *name)
{
    static void *lib;
    if (!lib) lib = dlopen("libgdiplus.so.0", RTLD_NOW);
    return lib ? dlsym(lib, name) : NULL;
}

/* A plain document icon of size x size pixels: a white page with a grey border. */
static void *winapi_icon_create(int size)
{
    create_fn create = (create_fn)gdiplus("GdipCreateBitmapFromScan0");
    set_pixel_fn set_pixel = (set_pixel_fn)gdiplus("GdipBitmapSetPixel");
    void *bitmap = NULL;
    int x, y, left = size / 8, right = size - 1 - size / 8;
    startup_fn startup = (startup_fn)gdiplus("GdiplusStartup");
    struct { uint32_t version; void *callback; int noThread, noCodecs; } input = { 1, NULL, 0, 0 };
    uintptr_t token;
    int status;
    if (!create || !set_pixel || !startup) return NULL;
    status = create(size, size, 0, PixelFormat32bppARGB, NULL, &bitmap);
    if (status == GdiplusNotInitialized && startup(&token, &input, NULL) == 0)   /* before System.Drawing did */
        status = create(size, size, 0, PixelFormat32bppARGB, NULL, &bitmap);
    if (status != 0) return NULL;
    for (y = 0; y < size; y++)
        for (x = left; x <= right; x++)
            set_pixel(bitmap, x, y, (x == left || x == right || y == 0 || y == size - 1) ? 0xFF808080u : 0xFFFFFFFFu);
    return bitmap;
}

int winapi_icon_destroy(void *icon)
{
    dispose_fn dispose = (dispose_fn)gdiplus("GdipDisposeImage");
    return icon && dispose && dispose(icon) == 0;
}

#define SHGFI_SMALLICON          0x1
#define SHGFI_USEFILEATTRIBUTES  0x10
#define SHGFI_ICON               0x100

typedef struct {
    void *hIcon;
    int iIcon;
    DWORD dwAttributes;
    char szDisplayName[260];
    char szTypeName[80];
} SHFILEINFOA;

WINAPI_EXPORT uintptr_t SHGetFileInfoA(const char *path, DWORD attributes, SHFILEINFOA *info, unsigned int size, unsigned int flags)
{
    struct stat st;
    (void)attributes; (void)size;
    if (!path || (!(flags & SHGFI_USEFILEATTRIBUTES) && stat(path, &st) != 0)) return 0;
    if (info && (flags & SHGFI_ICON)) {
        info->hIcon = winapi_icon_create((flags & SHGFI_SMALLICON) ? 16 : 32);
        info->iIcon = 0;
        if (!info->hIcon) return 0;
    }
    return 1;
}
WINAPI_EXPORT uintptr_t SHGetFileInfo(const char *, DWORD, SHFILEINFOA *, unsigned int, unsigned int)
    __attribute__((alias("SHGetFileInfoA")));
