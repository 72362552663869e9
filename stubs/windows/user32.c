/* Stand-in for Windows' user32 under Mono: the one call the program makes, which on Windows
   makes the desktop take the new wallpaper bitmap. It prints the call and reports success.
   Mono loads it as libuser32.so from beside the program. */
#include <stdio.h>

int SystemParametersInfoA(int action, int param, const char *path, int flags)
{
    printf("SystemParametersInfoA %d %s\n", action, path);
    fflush(stdout);
    return 1;
}
