/* Stand-in for wininet.dll, loaded by Mono as libwininet.so: the machine reports itself connected (LAN). */
#include <stdint.h>

int InternetGetConnectedState(int64_t *flags, int64_t reserved)
{
    if (flags) *flags = 0x02; /* INTERNET_CONNECTION_LAN */
    return 1;
}
