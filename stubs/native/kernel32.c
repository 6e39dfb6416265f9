/*
 * Stand-in for Windows kernel32.dll (Mono finds it as libkernel32.so): GetTickCount, the
 * milliseconds since the system started, read here from the monotonic clock. Like the Windows
 * call it is a 32-bit count that wraps after about 49.7 days; it is handed back in a 64-bit
 * register with the upper half zero, so both `As Long` and `As UInteger` declarations read it.
 */
#include <stdint.h>
#include <time.h>

uint64_t GetTickCount(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    uint64_t ms = (uint64_t)ts.tv_sec * 1000u + (uint64_t)(ts.tv_nsec / 1000000);
    return ms & 0xFFFFFFFFu;
}
