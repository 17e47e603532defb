/* Stand-in for user32.dll, the Windows DLL whose SystemParametersInfo sets the desktop
   wallpaper. There is no Windows desktop here: it prints what it was given and reports
   success. Built into libuser32.so beside APoD.exe, where Mono binds the Declare to it. */
#include <stdio.h>

int SystemParametersInfo(int action, int param, const char *path, int flags)
{
    printf("SystemParametersInfo action=%d param=%d path=%s flags=%d\n", action, param, path ? path : "", flags);
    fflush(stdout);
    return 1;
}
