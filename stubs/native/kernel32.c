/* Stand-in for the one kernel32.dll function ValriTec calls, Sleep (PComm.vb:
 * `Declare Sub Sleep Lib "kernel32"`), built as libkernel32.so; Mono looks for libkernel32.so for
 * `Lib "kernel32"` (its own dllmap for kernel32.dll covers only the memory functions). */
#include <errno.h>
#include <time.h>

void Sleep(unsigned int dwMilliseconds)
{
    struct timespec ts;
    ts.tv_sec = dwMilliseconds / 1000;
    ts.tv_nsec = (long)(dwMilliseconds % 1000) * 1000000L;
    while (nanosleep(&ts, &ts) != 0 && errno == EINTR) { }
}
