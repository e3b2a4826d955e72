/*
 * Stand-in for the two functions of Windows' user32.dll that the program calls, built as
 * libuser32.so beside Swex.exe, where Mono looks for "user32". SendMessageA (WM_SETREDRAW)
 * does nothing. SystemParametersInfoA, which sets the desktop wallpaper on Windows, records
 * the wallpaper it is given as one line on standard error and reports success. The program
 * declares it Auto: Windows binds SystemParametersInfoW, Mono here the A form with UTF-8.
 */
#include <stdio.h>

int SendMessageA(void *hwnd, int msg, int wparam, int lparam)
{
    return 0;
}

int SystemParametersInfoA(int action, int param, const char *value, int winini)
{
    fprintf(stderr, "SystemParametersInfoA: wallpaper %s\n", value ? value : "");
    return 1;
}
