/*
 * Native stand-in for the few user32.dll and gdi32.dll functions that VelteRio calls, for Mono off
 * Windows, where App.config maps both DLL names to this library. It is not Windows: a window handle
 * is an X window id on the display that Mono draws on (DISPLAY), GetDC(0) is that display's root
 * window, and BitBlt draws into the libgdiplus Graphics that Graphics.GetHdc() hands out.
 */
#include <stdlib.h>
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <X11/Xutil.h>

/* libgdiplus: GetHdc() returns the GpGraphics itself and marks it busy until GdipReleaseDC. */
extern int GdipGetDC(void *graphics, void **hdc);
extern int GdipReleaseDC(void *graphics, void *hdc);
extern int GdipCreateBitmapFromScan0(int width, int height, int stride, int format, unsigned char *scan0, void **bitmap);
extern int GdipDrawImageRectI(void *graphics, void *image, int x, int y, int width, int height);
extern int GdipDisposeImage(void *image);
#define PixelFormat32bppARGB 0x0026200A
#define GW_HWNDNEXT 2

typedef struct { int left, top, right, bottom; } RECT;
/* A device context: the window whose top-left corner its coordinates start at. */
typedef struct { Window window; } DC;

static Display *display(void)
{
    static Display *connection;
    if (!connection)
        connection = XOpenDisplay(NULL);
    return connection;
}

static Window parent_of(Window window, Window **children, unsigned int *count)
{
    Window root, parent = 0;
    *children = NULL;
    *count = 0;
    if (!XQueryTree(display(), window, &root, &parent, children, count))
        return 0;
    return parent;
}

DC *GetDC(Window hwnd)
{
    DC *dc;
    if (!display())
        return NULL;
    dc = malloc(sizeof *dc);
    dc->window = hwnd ? hwnd : DefaultRootWindow(display());
    return dc;
}

DC *GetWindowDC(Window hwnd)
{
    return GetDC(hwnd);
}

int ReleaseDC(Window hwnd, DC *dc)
{
    free(dc);
    return 1;
}

/*
 * The window at the front: the highest mapped top-level window in the stacking order. A window
 * manager raises the window it gives the focus to; without one, the X focus does not follow Mono's
 * activation, so the stacking order is what tells.
 */
Window GetForegroundWindow(void)
{
    Window *children, front = 0;
    unsigned int count, i;
    XWindowAttributes attributes;
    if (!display())
        return 0;
    parent_of(DefaultRootWindow(display()), &children, &count);
    for (i = count; i-- > 0 && !front;)
        if (XGetWindowAttributes(display(), children[i], &attributes) && attributes.map_state == IsViewable && !attributes.override_redirect)
            front = children[i];
    if (children)
        XFree(children);
    return front;
}

int GetWindowRect(Window hwnd, RECT *rect)
{
    XWindowAttributes attributes;
    Window child;
    if (!hwnd || !display() || !XGetWindowAttributes(display(), hwnd, &attributes))
        return 0;
    XTranslateCoordinates(display(), hwnd, attributes.root, 0, 0, &rect->left, &rect->top, &child);
    rect->right = rect->left + attributes.width;
    rect->bottom = rect->top + attributes.height;
    return 1;
}

/* Copies the screen's pixels under the source rectangle; what lies off the screen stays black. */
int BitBlt(void *graphics, int x, int y, int width, int height, DC *source, int xSource, int ySource, int rop)
{
    Display *d = display();
    Window root, child;
    XWindowAttributes screen;
    XImage *image;
    void *bitmap, *hdc;
    unsigned char *pixels, *pixel;
    unsigned long value;
    int left, top, right, bottom, i, j;

    if (!d || !source || width <= 0 || height <= 0)
        return 0;
    root = DefaultRootWindow(d);
    XTranslateCoordinates(d, source->window, root, xSource, ySource, &xSource, &ySource, &child);
    XGetWindowAttributes(d, root, &screen);
    left = xSource < 0 ? 0 : xSource;
    top = ySource < 0 ? 0 : ySource;
    right = xSource + width < screen.width ? xSource + width : screen.width;
    bottom = ySource + height < screen.height ? ySource + height : screen.height;

    pixels = calloc((size_t)width * height, 4);
    for (i = 3; i < width * height * 4; i += 4)
        pixels[i] = 0xff;
    if (right > left && bottom > top) {
        image = XGetImage(d, root, left, top, right - left, bottom - top, AllPlanes, ZPixmap);
        for (j = 0; image && j < bottom - top; j++)
            for (i = 0; i < right - left; i++) {
                /* A 24-bit TrueColor visual (Xvfb's default): red, green, blue from high to low. */
                value = XGetPixel(image, i, j);
                pixel = pixels + 4 * ((size_t)(top - ySource + j) * width + (left - xSource + i));
                pixel[0] = value & 0xff;
                pixel[1] = (value >> 8) & 0xff;
                pixel[2] = (value >> 16) & 0xff;
            }
        if (image)
            XDestroyImage(image);
    }

    GdipCreateBitmapFromScan0(width, height, width * 4, PixelFormat32bppARGB, pixels, &bitmap);
    GdipReleaseDC(graphics, graphics);
    GdipDrawImageRectI(graphics, bitmap, x, y, width, height);
    GdipGetDC(graphics, &hdc);
    GdipDisposeImage(bitmap);
    free(pixels);
    return 1;
}

/* The highest child of the window (of the root for 0) in the stacking order. */
Window GetTopWindow(Window hwnd)
{
    Window *children, top = 0;
    unsigned int count;
    if (!display())
        return 0;
    parent_of(hwnd ? hwnd : DefaultRootWindow(display()), &children, &count);
    if (count)
        top = children[count - 1];
    if (children)
        XFree(children);
    return top;
}

/* GW_HWNDNEXT: the sibling just below the window in the stacking order. */
Window GetWindow(Window hwnd, unsigned int command)
{
    Window *children, next = 0;
    unsigned int count, i;
    Window parent = display() && command == GW_HWNDNEXT ? parent_of(hwnd, &children, &count) : 0;
    if (!parent)
        return 0;
    if (children)
        XFree(children);
    parent_of(parent, &children, &count);
    for (i = 1; i < count; i++)
        if (children[i] == hwnd)
            next = children[i - 1];
    if (children)
        XFree(children);
    return next;
}

/* The process is the window's _NET_WM_PID; X knows no threads, so 1 stands for found. */
unsigned int GetWindowThreadProcessId(Window hwnd, unsigned int *processId)
{
    Atom type;
    int format;
    unsigned long count, after;
    unsigned char *data = NULL;
    *processId = 0;
    if (display() && XGetWindowProperty(display(), hwnd, XInternAtom(display(), "_NET_WM_PID", False), 0, 1, False,
                                        XA_CARDINAL, &type, &format, &count, &after, &data) == Success && data && count)
        *processId = (unsigned int)*(unsigned long *)data;
    if (data)
        XFree(data);
    return *processId ? 1 : 0;
}

int IsWindowVisible(Window hwnd)
{
    XWindowAttributes attributes;
    return display() && XGetWindowAttributes(display(), hwnd, &attributes) && attributes.map_state == IsViewable;
}

/* Raises the window to the front and gives it the keyboard focus. */
int SetForegroundWindow(Window hwnd)
{
    if (!hwnd || !display())
        return 0;
    XRaiseWindow(display(), hwnd);
    XSetInputFocus(display(), hwnd, RevertToPointerRoot, CurrentTime);
    XSync(display(), False);
    return 1;
}
