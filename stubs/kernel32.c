/* Stand-in for Windows' kernel32, which this machine lacks: only GetTickCount, as ModVars declares it
   (a 32-bit DWORD, UInteger). It returns milliseconds from a monotonic clock. Mono loads it as
   libkernel32.so. */
#include <stdint.h>
#include <time.h>

uint32_t GetTickCount(void)
{
    struct timespec now;
    clock_gettime(CLOCK_MONOTONIC, &now);
    return (uint32_t)((uint64_t)now.tv_sec * 1000 + now.tv_nsec / 1000000);
}
