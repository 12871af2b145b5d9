/* Stand-in for kernel32.dll, loaded by Mono as libkernel32.so: SetThreadExecutionState keeps the state it is given
 * (nothing here sleeps or dims the screen) and returns the previous one, as Windows does. */
#include <stdint.h>

static uint32_t state = 0x80000000u; /* ES_CONTINUOUS */

uint32_t SetThreadExecutionState(uint32_t flags)
{
    uint32_t previous = state;
    state = flags;
    return previous;
}
