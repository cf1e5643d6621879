/* Stand-in for Windows' shell32.dll SHGetFileInfo (and user32's DestroyIcon), which DSTBench's disk-usage tab declares
 * to get a file's small icon (SHGFI_ICON | SHGFI_SMALLICON). There is no shell icon store here:
 * the icon is a blank placeholder, 16x16 for SHGFI_SMALLICON and 32x32 otherwise, made through
 * libgdiplus, whose image handle is what Mono's Icon.FromHandle takes as an HICON. Only the
 * hIcon field is written; the path's text is not read. Built as libshell32.so. */
#include <dlfcn.h>
#include <stddef.h>
#include <stdint.h>

#define SHGFI_ICON 0x100
#define SHGFI_SMALLICON 0x1
#define PixelFormat32bppARGB 0x26200A

typedef struct { void *hIcon; int32_t iIcon; uint32_t dwAttributes; } SHFILEINFO_HEAD;

static int (*disposeImage)(void *);

uintptr_t SHGetFileInfo(const void *path, uint32_t attributes, SHFILEINFO_HEAD *info, uint32_t size, uint32_t flags)
{
    static int (*createBitmap)(int, int, int, int, void *, void **);
    static int (*createIcon)(void *, void **);
    void *gdiplus, *bitmap = NULL;
    if (!(flags & SHGFI_ICON) || info == NULL) return 0;
    if (!createIcon && (gdiplus = dlopen("libgdiplus.so.0", RTLD_LAZY))) {
        createBitmap = dlsym(gdiplus, "GdipCreateBitmapFromScan0");
        disposeImage = dlsym(gdiplus, "GdipDisposeImage");
        createIcon = dlsym(gdiplus, "GdipCreateHICONFromBitmap");
    }
    int side = flags & SHGFI_SMALLICON ? 16 : 32;
    info->hIcon = NULL;
    if (!createIcon || createBitmap(side, side, 0, PixelFormat32bppARGB, NULL, &bitmap) != 0) return 0;
    createIcon(bitmap, &info->hIcon);
    disposeImage(bitmap);
    return info->hIcon != NULL;
}

/* user32's DestroyIcon, for the icons made above (DSTBench.exe.config maps that one entry here). */
int DestroyIcon(void *icon)
{
    return icon != NULL && disposeImage != NULL && disposeImage(icon) == 0;
}
