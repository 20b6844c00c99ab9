/* Stand-in for winmm.dll (Windows MCI sound device), which does not exist off Windows.
   mciSendStringA writes each command it gets to standard error and reports success (0);
   it plays nothing.  Build: gcc -shared -fPIC -o libwinmm.so winmm.c */
#include <stdio.h>

unsigned int mciSendStringA(const char *cmd, char *ret, unsigned int len, void *hwnd)
{
    fprintf(stderr, "%s\n", cmd);
    fflush(stderr);
    return 0;
}
