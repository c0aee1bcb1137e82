/* Stand-in for the Windows system DLLs kernel32 and user32, which can't be had under Mono.
   Built twice by the build (-DKERNEL32 -> libkernel32.so, -DUSER32 -> libuser32.so) and laid
   beside the executables, where Mono looks for lib<name>.so. Only the called members. */
#include <stdint.h>
#include <time.h>
#include <unistd.h>
#include <dlfcn.h>

#ifdef KERNEL32
/* Nonzero when the named file exists. The path may use backslashes. It comes as UTF-16, or, as
   Mono marshals a VB Declare's ByVal String (vbbyrefstr), as 8-bit text. */
int32_t LoadLibraryW(const void *name)
{
    const uint8_t *b = name;
    const uint16_t *w = name;
    char path[4096];
    size_t n = 0;
    int wide;
    unsigned c;
    if (!name) return 0;
    wide = b[0] && !b[1];
    for (; n < sizeof(path) - 1; n++) {
        c = wide ? w[n] : b[n];
        if (!c) break;
        path[n] = c == '\\' ? '/' : (c < 256 ? (char)c : '?');
    }
    path[n] = 0;
    return access(path, F_OK) == 0 ? 1 : 0;
}

/* Milliseconds from a monotonic clock. */
int32_t GetTickCount(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return (int32_t)((uint64_t)ts.tv_sec * 1000u + (uint64_t)ts.tv_nsec / 1000000u);
}
#endif

#ifdef USER32
typedef struct { int32_t x, y; } POINTAPI;

/* The pointer's screen position, asked of the X server named by DISPLAY. */
int32_t GetCursorPos(POINTAPI *p)
{
    typedef void *(*open_t)(const char *);
    typedef unsigned long (*root_t)(void *, int);
    typedef int (*query_t)(void *, unsigned long, unsigned long *, unsigned long *,
                           int *, int *, int *, int *, unsigned int *);
    typedef int (*close_t)(void *);
    static void *x11;
    void *dpy;
    unsigned long root, child;
    int rx, ry, wx, wy, ok;
    unsigned int mask;
    if (!p) return 0;
    if (!x11) x11 = dlopen("libX11.so.6", RTLD_LAZY);
    if (!x11) return 0;
    dpy = ((open_t)dlsym(x11, "XOpenDisplay"))(NULL);
    if (!dpy) return 0;
    root = ((root_t)dlsym(x11, "XRootWindow"))(dpy, ((int (*)(void *))dlsym(x11, "XDefaultScreen"))(dpy));
    ok = ((query_t)dlsym(x11, "XQueryPointer"))(dpy, root, &root, &child, &rx, &ry, &wx, &wy, &mask);
    ((close_t)dlsym(x11, "XCloseDisplay"))(dpy);
    if (!ok) return 0;
    p->x = rx;
    p->y = ry;
    return 1;
}

/* Mono's windows are not Windows' own: no message reaches them this way. */
int32_t SendMessageA(int32_t hwnd, int32_t msg, int32_t wparam, int32_t lparam)
{
    (void)hwnd; (void)msg; (void)wparam; (void)lparam;
    return 0;
}

/* No Windows handle stands under the pointer. */
int32_t WindowFromPoint(int32_t x, int32_t y)
{
    (void)x; (void)y;
    return 0;
}
#endif
