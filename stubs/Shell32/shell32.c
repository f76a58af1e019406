/*
 * Stand-in for shell32.dll's SHGetFileInfo (the Windows shell, not to be had here). Built by the build
 * with gcc as libshell32.so, which Mono loads for "shell32.dll". Whatever the file, it answers a blank
 * (transparent) 16 x 16 icon: a bitmap of libgdiplus, which is what Mono's System.Drawing takes as an
 * icon handle.
 */
#include <dlfcn.h>

typedef struct { void *hIcon; int iIcon; int dwAttributes; } SHFILEINFO;

void *SHGetFileInfo(const void *path, int attributes, SHFILEINFO *info, int size, int flags)
{
    int (*create)(int, int, int, int, void *, void **) = dlsym(dlopen("libgdiplus.so.0", RTLD_LAZY), "GdipCreateBitmapFromScan0");
    void *bitmap = 0;
    if (!create || create(16, 16, 0, 0x26200A, 0, &bitmap) != 0) return 0;
    info->hIcon = bitmap;
    info->iIcon = 0;
    return (void *)1;
}
