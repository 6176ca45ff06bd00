/*
 * ddwin.c - stands in for the Windows DLLs the program P/Invokes (user32.dll,
 * shell32.dll, Gdi32). Built as libddwin.so beside the .exe; App.config maps
 * user32.dll, user32, shell32.dll and Gdi32 to it with <dllmap>.
 *   EnumWindows / GetWindowTextA: the X display's top-level windows (children of
 *     the root; under a window manager, the program window that each frame holds,
 *     the one with WM_STATE, as libXmu's XmuClientWindow finds it); hWnd is the X window id,
 *     the text _NET_WM_NAME or WM_NAME.
 *   SHGetFileInfo (SHGFI_ICON): the file (its names' case ignored, as on Windows)
 *     loaded by libgdiplus, scaled to 32x32 (16x16 with SHGFI_SMALLICON); hIcon is
 *     the libgdiplus image pointer.
 *   GetIconInfo: hbmColor is a clone of that image; DestroyIcon disposes one.
 *   CreateDC / GetDeviceCaps / DeleteDC: a dummy DC of 32 bits and 1 plane.
 * Build: gcc -shared -fPIC -O2 -o libddwin.so ddwin.c -lX11 -lXmu -ldl
 */
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <X11/Xmu/WinUtil.h>
#include <dirent.h>
#include <dlfcn.h>
#include <iconv.h>
#include <stdint.h>
#include <string.h>
#include <strings.h>
#include <unistd.h>

/* ---- user32: EnumWindows, GetWindowTextA ---- */

typedef int (*EnumWindowsProc)(int hWnd, int lParam);

static Display *display(void)
{
    static Display *dpy;
    return dpy ? dpy : (dpy = XOpenDisplay(NULL));
}

static int ignore_x_error(Display *d, XErrorEvent *e) { (void)d; (void)e; return 0; }

/* calls back with each child of the root window, or the program window its frame holds,
   until the callback returns 0 */
int EnumWindows(EnumWindowsProc callback, int lParam)
{
    Display *dpy = display();
    Window root, parent, *children = NULL;
    unsigned int n = 0;
    if (!dpy || !XQueryTree(dpy, DefaultRootWindow(dpy), &root, &parent, &children, &n))
        return 1;
    /* a window may go while it is looked into: ignore X errors meanwhile */
    XErrorHandler old = XSetErrorHandler(ignore_x_error);
    for (unsigned int i = 0; i < n && callback((int)XmuClientWindow(dpy, children[i]), lParam); i++)
        ;
    XSync(dpy, False);
    XSetErrorHandler(old);
    if (children)
        XFree(children);
    return 1;
}

int GetWindowTextA(int hWnd, char *buf, int max)
{
    Display *dpy = display();
    Atom type;
    int format, len = 0;
    unsigned long count = 0, after;
    unsigned char *text = NULL;
    char *name = NULL;
    if (max <= 0)
        return 0;
    buf[0] = 0;
    if (!dpy)
        return 0;
    /* the window may be gone by now: ignore X errors during this call only */
    XErrorHandler old = XSetErrorHandler(ignore_x_error);
    if (XGetWindowProperty(dpy, (Window)(unsigned int)hWnd, XInternAtom(dpy, "_NET_WM_NAME", False), 0, max,
                           False, XInternAtom(dpy, "UTF8_STRING", False), &type, &format, &count, &after,
                           &text) == Success && text && count) {
        len = count < (unsigned long)max ? (int)count : max - 1;
        memcpy(buf, text, len);
    } else if (XFetchName(dpy, (Window)(unsigned int)hWnd, &name) && name) {
        strncpy(buf, name, max - 1);
        len = (int)strlen(buf);
    }
    buf[len] = 0;
    if (text)
        XFree(text);
    if (name)
        XFree(name);
    XSync(dpy, False);
    XSetErrorHandler(old);
    return len;
}

/* ---- shell32 / user32 icons over libgdiplus image pointers ---- */

typedef struct { /* SHFILEINFO as Mono marshals it: ByValTStr is UTF-8 here, 360 bytes */
    void *hIcon;
    int iIcon, dwAttributes;
    char szDisplayName[260], szTypeName[80];
} SHFILEINFO;

typedef struct { /* ICONINFO; fIcon is a 4-byte BOOL */
    int fIcon, xHotspot, yHotspot;
    void *hbmMask, *hbmColor;
} ICONINFO;

#define SHGFI_ICON 0x100
#define SHGFI_SMALLICON 0x1

/* libgdiplus, the library System.Drawing already loaded in this process */
static int (*LoadImageFromFile)(const uint16_t *path, void **image);
static int (*GetImageThumbnail)(void *image, unsigned w, unsigned h, void **thumb, void *abort, void *data);
static int (*CloneImage)(void *image, void **clone);
static int (*DisposeImage)(void *image);

static int gdip(void)
{
    static void *lib;
    if (!lib && (lib = dlopen("libgdiplus.so.0", RTLD_LAZY))) {
        *(void **)&LoadImageFromFile = dlsym(lib, "GdipLoadImageFromFile");
        *(void **)&GetImageThumbnail = dlsym(lib, "GdipGetImageThumbnail");
        *(void **)&CloneImage = dlsym(lib, "GdipCloneImage");
        *(void **)&DisposeImage = dlsym(lib, "GdipDisposeImage");
    }
    return lib != NULL;
}

/* a Windows path: '\' separates, and each name matches whatever its case on disk */
static void unix_path(const char *path, char *real, size_t size)
{
    char *name, *end, keep;
    strncpy(real, path, size - 1);
    real[size - 1] = 0;
    for (name = real; *name; name++)
        if (*name == '\\')
            *name = '/';
    for (name = real; *name; name = end + (keep != 0)) {
        end = name + strcspn(name, "/");
        keep = *end;
        *end = 0;
        if (end > name && name > real && access(real, F_OK) != 0) {
            name[-1] = 0;
            DIR *dir = opendir(name - 1 == real ? "/" : real);
            name[-1] = '/';
            struct dirent *e;
            while (dir && (e = readdir(dir)))
                if (strcasecmp(e->d_name, name) == 0) {
                    memcpy(name, e->d_name, end - name);
                    break;
                }
            if (dir)
                closedir(dir);
        }
        *end = keep;
    }
}

intptr_t SHGetFileInfo(const char *path, int attrs, SHFILEINFO *psfi, int cb, int flags)
{
    uint16_t wpath[4096];
    char real[4096];
    void *image = NULL, *icon = NULL;
    (void)attrs; (void)cb;
    psfi->hIcon = NULL;
    if (!(flags & SHGFI_ICON) || !gdip())
        return 0;
    /* libgdiplus takes a UTF-16 path */
    unix_path(path, real, sizeof real);
    iconv_t cd = iconv_open("UTF-16LE", "UTF-8");
    char *in = real, *out = (char *)wpath;
    size_t inleft = strlen(real), outleft = sizeof wpath - 2;
    size_t r = iconv(cd, &in, &inleft, &out, &outleft);
    iconv_close(cd);
    if (r == (size_t)-1)
        return 0;
    *(uint16_t *)out = 0;
    if (LoadImageFromFile(wpath, &image) != 0)
        return 0;
    unsigned size = (flags & SHGFI_SMALLICON) ? 16 : 32;
    int status = GetImageThumbnail(image, size, size, &icon, NULL, NULL);
    DisposeImage(image);
    if (status != 0)
        return 0;
    psfi->hIcon = icon;
    return 1;
}

int GetIconInfo(void *hIcon, ICONINFO *info)
{
    void *copy = NULL;
    if (!gdip() || CloneImage(hIcon, &copy) != 0)
        return 0;
    info->fIcon = 1;
    info->xHotspot = info->yHotspot = 0;
    info->hbmMask = NULL;
    info->hbmColor = copy;
    return 1;
}

int DestroyIcon(void *hIcon)
{
    return gdip() && DisposeImage(hIcon) == 0;
}

/* ---- Gdi32: a display DC of 32 bits per pixel, 1 plane ---- */

static int dummy_dc;

void *CreateDC(const char *driver, const char *device, const char *output, void *devmode)
{
    (void)driver; (void)device; (void)output; (void)devmode;
    return &dummy_dc;
}

int GetDeviceCaps(void *hdc, int index) { (void)hdc; return index == 12 ? 32 : index == 14 ? 1 : 0; } /* BITSPIXEL, PLANES */

int DeleteDC(void *hdc) { (void)hdc; return 1; }
