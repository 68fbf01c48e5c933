/* Stand-in for Windows' User32.dll, built as libUser32.so: the pointer calls that the program
   makes (GetCursorPos, SetCursorPos), served by the X display that the program runs on. */
#include <X11/Xlib.h>

static Display *display;

static Window root_window(void)
{
    if (!display)
        display = XOpenDisplay(NULL);
    return display ? DefaultRootWindow(display) : None;
}

/* Fills point (X, then Y) with the pointer's position on the screen; 0 when it can't be read. */
int GetCursorPos(int *point)
{
    Window root = root_window(), child;
    int win_x, win_y;
    unsigned int mask;

    if (root == None)
        return 0;
    return XQueryPointer(display, root, &root, &child, &point[0], &point[1], &win_x, &win_y, &mask) ? 1 : 0;
}

/* Moves the pointer to (x, y), held inside the screen. */
int SetCursorPos(int x, int y)
{
    Window root = root_window();
    int width, height;

    if (root == None)
        return 0;
    width = DisplayWidth(display, DefaultScreen(display));
    height = DisplayHeight(display, DefaultScreen(display));
    x = x < 0 ? 0 : x >= width ? width - 1 : x;
    y = y < 0 ? 0 : y >= height ? height - 1 : y;
    XWarpPointer(display, None, root, 0, 0, 0, 0, x, y);
    XSync(display, False);
    return 1;
}
