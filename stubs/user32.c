/* Stand-in for user32's SystemParametersInfoA, which DSPModel.adjustSize calls to lay the main
 * form out for the screen. It is not Windows: it answers SPI_GETWORKAREA (48) with the size of the
 * X display named by DISPLAY, and fails every other action. Mono finds it as libuser32.so through
 * LD_LIBRARY_PATH. */
#include <X11/Xlib.h>

typedef struct { int left, top, right, bottom; } RECT;

int SystemParametersInfoA(int action, int param, RECT *rect, int winIni)
{
    Display *dpy;
    (void)param;
    (void)winIni;
    if (action != 48 || rect == 0 || (dpy = XOpenDisplay(0)) == 0)
        return 0;
    rect->left = 0;
    rect->top = 0;
    rect->right = DisplayWidth(dpy, DefaultScreen(dpy));
    rect->bottom = DisplayHeight(dpy, DefaultScreen(dpy));
    XCloseDisplay(dpy);
    return 1;
}
