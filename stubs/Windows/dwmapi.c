/*
 * Stand-in for the two functions of Windows' dwmapi.dll (the desktop window manager) that the
 * program calls, built as libdwmapi.so beside Swex.exe. DwmIsCompositionEnabled reports
 * composition on. DwmSetColorizationParameters, exported on Windows only by ordinal #131 (the
 * program's Swex.exe.config maps that ordinal to this name), records the glass colour it is
 * given as one line on standard error and returns S_OK.
 */
#include <stdio.h>

typedef struct {
    int color1;
    int color2;
    unsigned int brightness;
    unsigned int saturation;
    unsigned int transparency;
    unsigned int forget1;
    unsigned int forget2;
} colorization_params;

int DwmIsCompositionEnabled(int *enabled)
{
    *enabled = 1;
    return 0;
}

int DwmSetColorizationParameters(const colorization_params *p, int unknown)
{
    fprintf(stderr, "DwmSetColorizationParameters: colour #%06X saturation %u transparency %u brightness %u\n",
            (unsigned int)p->color1 & 0xFFFFFF, p->saturation, p->transparency, p->brightness);
    return 0;
}
