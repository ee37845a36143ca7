/* Stand-in for Windows' user32, built as libuser32.so for Mono's P/Invoke of "user32".
   It exports SystemParametersInfoA alone, and handles only SPI_SETSCREENSAVEACTIVE, by switching
   the screen saver of the X display in DISPLAY: off (timeout 0) for uParam 0, else back on
   (timeout -1, the server's default), keeping the other settings. Returns non-zero when done. */
#include <X11/Xlib.h>

#define SPI_SETSCREENSAVEACTIVE 17

int SystemParametersInfoA(int uAction, int uParam, int lpvParam, int fuWinIni)
{
    int timeout, interval, blanking, exposures;
    Display *display;

    (void)lpvParam;
    (void)fuWinIni;
    if (uAction != SPI_SETSCREENSAVEACTIVE)
        return 0;
    display = XOpenDisplay(NULL);
    if (display == NULL)
        return 0;
    XGetScreenSaver(display, &timeout, &interval, &blanking, &exposures);
    XSetScreenSaver(display, uParam ? -1 : 0, interval, blanking, exposures);
    XCloseDisplay(display);
    return 1;
}
