/*
 * Stand-in for user32.dll's DestroyIcon (Windows, not to be had here). Built by the build with gcc as
 * libuser32.so, which Mono loads for "user32.dll". The icons of the shell32 stand-in are libgdiplus
 * bitmaps, so destroying one disposes that bitmap.
 */
#include <dlfcn.h>

int DestroyIcon(void *icon)
{
    int (*dispose)(void *) = dlsym(dlopen("libgdiplus.so.0", RTLD_LAZY), "GdipDisposeImage");
    return icon && dispose && dispose(icon) == 0;
}
