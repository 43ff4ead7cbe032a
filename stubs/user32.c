/*
 * Stand-in for the desktop functions of user32 that Breakfirst calls (GetDesktopWindow,
 * SendMessageA), for Mono off Windows. There is no desktop to command here: a system
 * command that asks for the screensaver is said on standard error.
 */
#include <stdio.h>

#define WM_SYSCOMMAND 0x112
#define SC_SCREENSAVE 0xF140
#define DESKTOP_WINDOW 1

int GetDesktopWindow(void)
{
    return DESKTOP_WINDOW;
}

int SendMessageA(int window, int message, int wparam, int *lparam)
{
    (void)lparam;
    if (window == DESKTOP_WINDOW && message == WM_SYSCOMMAND && wparam == SC_SCREENSAVE)
        fprintf(stderr, "user32 stand-in: the screensaver starts\n");
    return 0;
}
