/* Stand-in for the one Windows kernel32 call the program makes (frmTelnet's Declare Sub Sleep),
   so that Mono finds libkernel32.so beside TCManager.exe. It takes a DWORD, as Windows' does. */
#include <time.h>

void Sleep(unsigned int ms)
{
    struct timespec t;
    t.tv_sec = ms / 1000;
    t.tv_nsec = (ms % 1000) * 1000000L;
    nanosleep(&t, NULL);
}
