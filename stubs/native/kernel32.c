/* Stand-in for the Windows kernel32 function that GARVONO calls through Declare Lib "kernel32"
 * (Sleep, StdModule.vb), built as libkernel32.so for Mono on Linux, where kernel32.dll does not
 * exist. */
#include <errno.h>
#include <time.h>

/* Waits the milliseconds given. */
void Sleep(int dwMilliseconds)
{
    struct timespec left = { dwMilliseconds / 1000, (long)(dwMilliseconds % 1000) * 1000000L };
    while (nanosleep(&left, &left) != 0 && errno == EINTR)
        ;
}
