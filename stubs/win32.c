/*
 * Stand-in for the Windows DLLs user32 and gdi32, which frmMain calls through Declare and which
 * are not to be had off Windows. It has only the functions that frmMain calls and does their work
 * on the X display the program runs on: a window is an X window id, and a DC of a window is that
 * same id. src/App.config maps user32 and gdi32.dll here under Mono; src/DirectPen.vbproj builds
 * it off Windows.
 */
#include <X11/Xlib.h>
#include <X11/Xutil.h>

/* libgdiplus's flat API, which Mono's System.Drawing runs on. */
int GdipGetDC(void *graphics, void **hdc);
int GdipReleaseDC(void *graphics, void *hdc);
int GdipCreateBitmapFromScan0(int width, int height, int stride, int format, unsigned char *scan0, void **bitmap);
int GdipDrawImageRectI(void *graphics, void *image, int x, int y, int width, int height);
int GdipDisposeImage(void *image);

#define PixelFormat32bppARGB 0x26200A
#define WM_LBUTTONDOWN 0x201
#define WM_LBUTTONUP 0x202

static Display *display;

static Display *open_display(void)
{
    if (!display)
        display = XOpenDisplay(NULL);
    return display;
}

void *GetDesktopWindow(void)
{
    return open_display() ? (void *)DefaultRootWindow(display) : NULL;
}

void *GetDC(void *hwnd)
{
    return hwnd;
}

int ReleaseDC(void *hwnd, void *hdc)
{
    return 1;
}

/*
 * Copies w x h pixels of the source window at (xSrc, ySrc) to (x, y) of the destination. Under
 * Mono the destination DC is the GpGraphics that Graphics.GetHdc handed out, which refuses drawing
 * until it is released; it is taken again afterwards so that the caller's ReleaseHdc still pairs.
 * Only SRCCOPY is used, so the raster operation is not read.
 */
void *BitBlt(void *hDestDC, int x, int y, int w, int h, void *hSrcDC, int xSrc, int ySrc, int dwRop)
{
    XImage *image;
    void *bitmap, *hdc;
    int row, col;

    if (!open_display())
        return NULL;
    image = XGetImage(display, (Drawable)hSrcDC, xSrc, ySrc, w, h, AllPlanes, ZPixmap);
    if (!image)
        return NULL;
    /* A 24-bit image comes as 32 bits a pixel with the alpha byte 0: make it opaque. */
    for (row = 0; row < h; row++)
        for (col = 0; col < w; col++)
            image->data[row * image->bytes_per_line + col * 4 + 3] = (char)255;

    GdipReleaseDC(hDestDC, hDestDC);
    GdipCreateBitmapFromScan0(w, h, image->bytes_per_line, PixelFormat32bppARGB, (unsigned char *)image->data, &bitmap);
    GdipDrawImageRectI(hDestDC, bitmap, x, y, w, h);
    GdipDisposeImage(bitmap);
    GdipGetDC(hDestDC, &hdc);
    XDestroyImage(image);
    return (void *)1;
}

/* Delivers a left button press or release to the window; other messages are not sent. */
int SendMessageA(int hwnd, int msg, int wparam, int lparam)
{
    XEvent event = {0};

    if (!open_display() || (msg != WM_LBUTTONDOWN && msg != WM_LBUTTONUP))
        return 0;
    event.xbutton.type = msg == WM_LBUTTONDOWN ? ButtonPress : ButtonRelease;
    event.xbutton.display = display;
    event.xbutton.window = (Window)(unsigned int)hwnd;
    event.xbutton.root = DefaultRootWindow(display);
    event.xbutton.button = Button1;
    event.xbutton.state = msg == WM_LBUTTONUP ? Button1Mask : 0;
    event.xbutton.same_screen = True;
    XSendEvent(display, event.xbutton.window, True, ButtonPressMask | ButtonReleaseMask, &event);
    XFlush(display);
    return 0;
}
